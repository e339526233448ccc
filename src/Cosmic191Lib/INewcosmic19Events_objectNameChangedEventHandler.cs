/*
 * Handler type for objectNameChanged, receiving the new name marshalled as a BSTR.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComVisible(false)]
	public delegate void INewcosmic19Events_objectNameChangedEventHandler([MarshalAs(UnmanagedType.BStr), In] string p_objectName);
}
