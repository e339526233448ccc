/*
 * Declares the dispatch interface through which managed code drives the machine component: connect
 * using an IP address string, assign a design file by path, start marking (optionally simulated),
 * reset an emergency state and disconnect. Calls are bound by DispId over IDispatch. Because the
 * methods keep their signature, the int results arrive as raw values and are not turned into
 * exceptions.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ComImport, Guid("FC4F46E8-7875-4157-BFD7-2A448BD73E9B"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface INewcosmic19
	{

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(8)]
		int ConnecttoMachine([MarshalAs(UnmanagedType.BStr), In] string p_ipaddress);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(9)]
		void DisConnect();

		/// <summary>
		/// p_isswitch is marshalled as a VARIANT and marked optional, so callers may leave it out;
		/// the simulate flag is passed on its own.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(10)]
		int StartMarking([In] bool p_issimulate, [Optional][MarshalAs(UnmanagedType.Struct), In] object p_isswitch);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(11)]
		int AssignDesign([MarshalAs(UnmanagedType.BStr), In] string p_designnamewithpath);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(12)]
		void ResetEmergency();
	}
}
