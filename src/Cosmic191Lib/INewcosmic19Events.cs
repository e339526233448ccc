/*
 * Declares the outgoing event interface the machine component calls back on: connection state,
 * error number with text, marking started, stopped or completed with a time value, waiting for the
 * start switch, debug text, object name changes and destruction. Calls arrive over IDispatch and
 * are matched to methods by their DispId numbers, not by method names, so those numbers must agree
 * with the component's. INewcosmic19Events_SinkHelper implements this interface and forwards each
 * call to a delegate.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComImport, Guid("41D6CF05-462F-4DCE-A328-8037659BCDC0"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface INewcosmic19Events
	{

		/// <summary>
		/// These DispIds begin at 2 and are separate from the INewcosmic19 method DispIds, which
		/// use 8 through 10 for unrelated calls.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
		void destroyed_1();

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(3)]
		void objectNameChanged([MarshalAs(UnmanagedType.BStr), In] string p_objectName);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)]
		void MachineState([In] bool p_isConnected);

		/// <summary>
		/// The error number and its description arrive together in one call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(5)]
		void ErrorEmitted([In] int p_ErrNum, [MarshalAs(UnmanagedType.BStr), In] string p_ErrDescript);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(6)]
		void MarkingComplete([In] int p_marktime);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(7)]
		void MarkingStopped();

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
		void MarkingStarted();

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
		void WaitingforStartSwitch();

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(10)]
		void DebugMessage([MarshalAs(UnmanagedType.BStr), In] string p_Message);
	}
}
