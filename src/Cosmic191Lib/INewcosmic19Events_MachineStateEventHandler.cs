/*
 * Handler type for MachineState, receiving whether the machine is connected.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_MachineStateEventHandler([In] bool p_isConnected);
}
