/*
 * Receives the component's event calls and hands each one to the matching delegate field, with one
 * field per INewcosmic19Events method. Each method checks its own field for null first, so an
 * event with no handler attached is dropped and nothing is thrown back to the caller. The class
 * exposes no class interface of its own, so COM sees only INewcosmic19Events.
 */
using System.Runtime.InteropServices;

namespace Cosmic191Lib
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class INewcosmic19Events_SinkHelper : INewcosmic19Events
	{
		/// <summary>
		/// Cookie for this sink's registration; the constructor sets it to 0 and nothing in this
		/// class changes it afterwards.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// A null delegate field means its event is ignored; each field holds whatever delegate was
		/// assigned to it, which may be multicast.
		/// </summary>
		public INewcosmic19Events_destroyed_1EventHandler m_destroyed_1Delegate;

		public INewcosmic19Events_objectNameChangedEventHandler m_objectNameChangedDelegate;

		public INewcosmic19Events_MachineStateEventHandler m_MachineStateDelegate;

		public INewcosmic19Events_ErrorEmittedEventHandler m_ErrorEmittedDelegate;

		public INewcosmic19Events_MarkingCompleteEventHandler m_MarkingCompleteDelegate;

		public INewcosmic19Events_MarkingStoppedEventHandler m_MarkingStoppedDelegate;

		public INewcosmic19Events_MarkingStartedEventHandler m_MarkingStartedDelegate;

		public INewcosmic19Events_WaitingforStartSwitchEventHandler m_WaitingforStartSwitchDelegate;

		public INewcosmic19Events_DebugMessageEventHandler m_DebugMessageDelegate;

		// Methods

		public void destroyed_1()
		{
			// Because of this null check, a destroyed_1 call with no handler returns without
			// effect; every method below follows the same pattern.
			if (m_destroyed_1Delegate != null)
			{
				m_destroyed_1Delegate();
				return;
			}
		}

		public void objectNameChanged([In, MarshalAs(UnmanagedType.BStr)] string p_objectName)
		{
			if (m_objectNameChangedDelegate != null)
			{
				m_objectNameChangedDelegate(p_objectName);
				return;
			}
		}

		public void MachineState([In] bool p_isConnected)
		{
			if (m_MachineStateDelegate != null)
			{
				m_MachineStateDelegate(p_isConnected);
				return;
			}
		}

		public void ErrorEmitted([In] int p_ErrNum, [In, MarshalAs(UnmanagedType.BStr)] string p_ErrDescript)
		{
			if (m_ErrorEmittedDelegate != null)
			{
				m_ErrorEmittedDelegate(p_ErrNum, p_ErrDescript);
				return;
			}
		}

		public void MarkingComplete([In] int p_marktime)
		{
			if (m_MarkingCompleteDelegate != null)
			{
				m_MarkingCompleteDelegate(p_marktime);
				return;
			}
		}

		public void MarkingStopped()
		{
			if (m_MarkingStoppedDelegate != null)
			{
				m_MarkingStoppedDelegate();
				return;
			}
		}

		public void MarkingStarted()
		{
			if (m_MarkingStartedDelegate != null)
			{
				m_MarkingStartedDelegate();
				return;
			}
		}

		public void WaitingforStartSwitch()
		{
			if (m_WaitingforStartSwitchDelegate != null)
			{
				m_WaitingforStartSwitchDelegate();
				return;
			}
		}

		public void DebugMessage([In, MarshalAs(UnmanagedType.BStr)] string p_Message)
		{
			if (m_DebugMessageDelegate != null)
			{
				m_DebugMessageDelegate(p_Message);
				return;
			}
		}

		/// <summary>
		/// The constructor is internal, so only code in this assembly can create a sink. It starts
		/// with cookie 0 and no handlers, so every event is ignored until a delegate field is set.
		/// </summary>
		internal INewcosmic19Events_SinkHelper()
		{
			m_dwCookie = 0;
			m_destroyed_1Delegate = null;
			m_objectNameChangedDelegate = null;
			m_MachineStateDelegate = null;
			m_ErrorEmittedDelegate = null;
			m_MarkingCompleteDelegate = null;
			m_MarkingStoppedDelegate = null;
			m_MarkingStartedDelegate = null;
			m_WaitingforStartSwitchDelegate = null;
			m_DebugMessageDelegate = null;
		}
	}
}
