/*
 * Handler type for ErrorEmitted, receiving the error number and its description.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_ErrorEmittedEventHandler([In] int p_ErrNum, [MarshalAs(UnmanagedType.BStr), In] string p_ErrDescript);
}
