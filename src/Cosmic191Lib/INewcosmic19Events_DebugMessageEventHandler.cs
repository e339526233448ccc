/*
 * Handler type for DebugMessage, receiving the message text marshalled as a BSTR.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_DebugMessageEventHandler([MarshalAs(UnmanagedType.BStr), In] string p_Message);
}
