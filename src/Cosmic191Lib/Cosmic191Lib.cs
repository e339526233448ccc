/*
 * Declares a .NET wrapper for a COM class that connects to a machine by address string, assigns a
 * design file, starts marking and resets an emergency state, and reports back through events. It
 * also declares three integer structs laid out to match native memory.
 */
namespace Cosmic191Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The class has no body of its own. ComImport makes the runtime create the COM object named by
    /// this Guid and forward every call to it. ComSourceInterfaces names the event interface
    /// through which the object raises its events.
    /// </summary>
    [ComImport]
    [Guid("4B2125A6-746A-4BDA-8F20-D2B97DE8839E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FAggregatable)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Cosmic191Lib.INewcosmic19Events\0\0")]
    public class Newcosmic19Class : INewcosmic19, Newcosmic19, INewcosmic19Events_Event
    {
        /// <summary>
        /// PreserveSig hands back the int exactly as the component returns it, instead of turning
        /// it into an exception, so callers must check it. The call is dispatched by DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int ConnecttoMachine([In, MarshalAs(UnmanagedType.BStr)] string p_ipaddress);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void DisConnect();
        /// <summary>
        /// p_isswitch is marshalled as a VARIANT (UnmanagedType.Struct), so it may hold any boxed
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern int StartMarking([In] bool p_issimulate, [MarshalAs(UnmanagedType.Struct), In, Optional] object p_isswitch);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern int AssignDesign([MarshalAs(UnmanagedType.BStr), In] string p_designnamewithpath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void ResetEmergency();
        /// <summary>
        /// These extern events are wired by the runtime to the source interface. Adding a handler
        /// subscribes it to the COM object.
        /// </summary>
        public virtual extern event INewcosmic19Events_destroyed_1EventHandler destroyed_1;
        public virtual extern event INewcosmic19Events_objectNameChangedEventHandler objectNameChanged;
        public virtual extern event INewcosmic19Events_MachineStateEventHandler MachineState;
        public virtual extern event INewcosmic19Events_ErrorEmittedEventHandler ErrorEmitted;
        public virtual extern event INewcosmic19Events_MarkingCompleteEventHandler MarkingComplete;
        public virtual extern event INewcosmic19Events_MarkingStoppedEventHandler MarkingStopped;
        public virtual extern event INewcosmic19Events_MarkingStartedEventHandler MarkingStarted;
        public virtual extern event INewcosmic19Events_WaitingforStartSwitchEventHandler WaitingforStartSwitch;
        public virtual extern event INewcosmic19Events_DebugMessageEventHandler DebugMessage;
    }

    /// <summary>
    /// Two four-byte ints with Pack 4 give 8 bytes with no padding.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    [Guid("3BE838A3-3FAC-BFC4-4C6C-37C44D030252")]
    public struct QPoint
    {
        public int x;
        public int y;
    }

    /// <summary>
    /// The field order left, top, right, bottom fixes the 16-byte layout the native side reads.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    [Guid("34030F30-E359-4FE6-AB82-39766F5D91EE")]
    public struct QRect
    {
        public int left;
        public int top;
        public int right;
        public int bottom;
    }

    /// <summary>
    /// Width comes before height, 8 bytes in all.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    [Guid("CB5F84B3-29E5-491D-BA18-5472488EEFBA")]
    public struct QSize
    {
        public int width;
        public int height;
    }
}
