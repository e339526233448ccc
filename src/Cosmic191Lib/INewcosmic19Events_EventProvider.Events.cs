/*
 * Routes each INewcosmic19Events_Event subscription to the provider's add_ or remove_ method,
 * which handles the lock, the sink helper and Advise or Unadvise. Finalize undoes every remaining
 * subscription under the same instance lock, so it cannot run halfway through an add or remove.
 */
namespace Cosmic191Lib {
    using System;
    
    
    /// <summary>
    /// The rest of the event provider: its INewcosmic19Events_Event events, each forwarding to the
    /// add_/remove_ method of the same name, and Finalize, which Dispose calls.
    ///</summary>
    internal sealed partial class INewcosmic19Events_EventProvider {
        
        /// <summary>
        /// Unadvises every sink still in the list and releases the connection point. Like a
        /// finalizer, it lets no exception out.
        ///</summary>
        public void Finalize() {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                // The connection point is null before the first subscription and after the last
                // one is removed. The list is null then as well, so the loop is skipped.
                if ((this.m_ConnectionPoint != null)) {
                    int i = 0;
                    // The count is read once. Unadvise does not touch the list, so the indexes
                    // stay valid for the whole loop.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Each helper holds the cookie returned by its own Advise. Sinks for every
                        // event kind are disconnected here, not just one kind.
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    // The release comes after the loop because each Unadvise call needs the live
                    // connection point.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                }
            }
            catch (System.Exception ) {
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// The events are explicit interface implementations, so += and -= reach them only through
        /// an INewcosmic19Events_Event reference. Each += creates a separate sink, so a handler
        /// added twice needs two removals.
        /// </summary>
        event Cosmic191Lib.INewcosmic19Events_destroyed_1EventHandler Cosmic191Lib.INewcosmic19Events_Event.destroyed_1 {
            add {
                this.add_destroyed_1(value);
            }
            remove {
                this.remove_destroyed_1(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_objectNameChangedEventHandler Cosmic191Lib.INewcosmic19Events_Event.objectNameChanged {
            add {
                this.add_objectNameChanged(value);
            }
            remove {
                this.remove_objectNameChanged(value);
            }
        }
        
        /// <summary>
        /// MachineState, like the other events, shares one connection point and one helper list.
        /// Subscribing to one event keeps the connection open for all of them.
        /// </summary>
        event Cosmic191Lib.INewcosmic19Events_MachineStateEventHandler Cosmic191Lib.INewcosmic19Events_Event.MachineState {
            add {
                this.add_MachineState(value);
            }
            remove {
                this.remove_MachineState(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_ErrorEmittedEventHandler Cosmic191Lib.INewcosmic19Events_Event.ErrorEmitted {
            add {
                this.add_ErrorEmitted(value);
            }
            remove {
                this.remove_ErrorEmitted(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_MarkingCompleteEventHandler Cosmic191Lib.INewcosmic19Events_Event.MarkingComplete {
            add {
                this.add_MarkingComplete(value);
            }
            remove {
                this.remove_MarkingComplete(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_MarkingStoppedEventHandler Cosmic191Lib.INewcosmic19Events_Event.MarkingStopped {
            add {
                this.add_MarkingStopped(value);
            }
            remove {
                this.remove_MarkingStopped(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_MarkingStartedEventHandler Cosmic191Lib.INewcosmic19Events_Event.MarkingStarted {
            add {
                this.add_MarkingStarted(value);
            }
            remove {
                this.remove_MarkingStarted(value);
            }
        }
        
        event Cosmic191Lib.INewcosmic19Events_WaitingforStartSwitchEventHandler Cosmic191Lib.INewcosmic19Events_Event.WaitingforStartSwitch {
            add {
                this.add_WaitingforStartSwitch(value);
            }
            remove {
                this.remove_WaitingforStartSwitch(value);
            }
        }
        
        /// <summary>
        /// DebugMessage forwards the same way as the events above. Removing a handler that was
        /// never added does nothing.
        /// </summary>
        event Cosmic191Lib.INewcosmic19Events_DebugMessageEventHandler Cosmic191Lib.INewcosmic19Events_Event.DebugMessage {
            add {
                this.add_DebugMessage(value);
            }
            remove {
                this.remove_DebugMessage(value);
            }
        }
    }
}
