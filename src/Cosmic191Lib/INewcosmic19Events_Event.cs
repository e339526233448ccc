using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	/// <summary>
	/// Managed events of the source interface INewcosmic19Events; the runtime hands each handler to
	/// INewcosmic19Events_EventProvider, which advises a sink for it.
	/// </summary>
	[ComEventInterface(typeof(INewcosmic19Events), typeof(INewcosmic19Events_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
	public interface INewcosmic19Events_Event
	{
		event INewcosmic19Events_destroyed_1EventHandler destroyed_1;

		event INewcosmic19Events_objectNameChangedEventHandler objectNameChanged;

		event INewcosmic19Events_MachineStateEventHandler MachineState;

		event INewcosmic19Events_ErrorEmittedEventHandler ErrorEmitted;

		event INewcosmic19Events_MarkingCompleteEventHandler MarkingComplete;

		event INewcosmic19Events_MarkingStoppedEventHandler MarkingStopped;

		event INewcosmic19Events_MarkingStartedEventHandler MarkingStarted;

		event INewcosmic19Events_WaitingforStartSwitchEventHandler WaitingforStartSwitch;

		event INewcosmic19Events_DebugMessageEventHandler DebugMessage;
	}
}
