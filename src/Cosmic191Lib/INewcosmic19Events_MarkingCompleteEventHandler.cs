/*
 * Handler type for MarkingComplete, receiving the marking time as an int.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_MarkingCompleteEventHandler([In] int p_marktime);
}
