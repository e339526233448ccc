/*
 * Connects .NET delegates to a COM server's outgoing event interface, INewcosmic19Events, through
 * the connection point protocol. The provider is built around a connection point container. On the
 * first subscription it asks that container for the connection point of the interface, then keeps
 * it together with a list of sink helpers. Each add method creates a new sink helper, advises it
 * on the connection point, records the returned cookie and stores the handler in the helper's
 * field for that event. Each remove method finds the first helper whose field for its event equals
 * the handler, unadvises it by its cookie and drops it; when the last helper goes, the connection
 * point is released and the provider returns to its initial state. Every add and remove method
 * locks on the provider instance, so they run one at a time.
 */
namespace Cosmic191Lib {
    using System;
    
    
    /// <summary>
    ///INewcosmic19Events_EventProvider 
    ///This class implements the helper(sink helper) to advise event sink
    ///and to fire events for the user. 
    ///</summary>
    internal sealed partial class INewcosmic19Events_EventProvider : Cosmic191Lib.INewcosmic19Events_Event, IDisposable {
        
        /// <summary>
        ///m_ConnectionPointContainer 
        /// IConnectionPointContainer to locate the server's outgoing event interface
        ///</summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        ///m_aEventSinkHelpers 
        /// Arraylist contains helper classes of the sink
        ///</summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        ///m_ConnectionPoint 
        ///       IConnectionPoint object to advise the event sinks
        ///</summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the event connection point and starts an empty helper list. Add methods call it
        /// only when m_ConnectionPoint is null, which is before the first subscription or after
        /// remove dropped the last helper. In both cases the helper list is also null, so creating
        /// a new list here loses nothing.
        /// </summary>
        private void Init() {
            // Out target for the lookup; the field is assigned only after the call returns.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // The interface identifier of the event interface. It must match what the COM server
            // exposes through its connection point container.
            System.Guid tempEventsGuid_INewcosmic19Events = typeof(Cosmic191Lib.INewcosmic19Events).GUID;
            // The ComTypes declaration of FindConnectionPoint turns a failing HRESULT into an
            // exception, for example when the server does not support this interface. The fields
            // below then stay unchanged, and the calling add method throws before it advises
            // anything. If m_ConnectionPointContainer is null, this call throws
            // NullReferenceException.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempEventsGuid_INewcosmic19Events, out tempConnectionPoint);
            // This is set only after a successful lookup, so a failed lookup leaves
            // m_ConnectionPoint null and the next add retries Init.
            this.m_ConnectionPoint = tempConnectionPoint;
            // A fresh list goes with a fresh connection point, and every helper in it is advised
            // on this connection point.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes handler to destroyed_1 by giving it its own sink helper and its own
        /// connection on the server. Adding the same handler twice creates two helpers and two
        /// connections, so it needs two removes. A null handler is not rejected: its helper is
        /// still advised, but remove_destroyed_1 skips helpers whose field is null.
        /// </summary>
        public void add_destroyed_1(Cosmic191Lib.INewcosmic19Events_destroyed_1EventHandler handler) {
            bool lockToken = false;
            try {
                // Monitor.Enter sets lockToken to true only once the lock is taken. The finally
                // block therefore releases the monitor only if this call holds it, even when Enter
                // itself throws. Locking on this means any other code that locks the provider also
                // blocks subscriptions.
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                // Lazy setup: the connection point is looked up on the first add, and again after
                // the last helper has been removed.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                // Advise hands the helper to the server as its event sink and returns a cookie
                // naming this one connection. If Advise throws, the helper is never added to the
                // list.
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                // The cookie is kept on the helper because Unadvise needs it later to close
                // exactly this connection.
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // The helper is advised for the whole interface. This assignment decides which
                // handler and event it stands for.
                sinkHelper_INewcosmic19Events.m_destroyed_1Delegate = handler;
                // A helper is added only after Advise succeeded, so every helper in the list has a
                // live cookie.
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                // The monitor is released only if it was acquired.
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Unsubscribes one occurrence of handler from destroyed_1. Helpers are scanned in list
        /// order, and delegate equality compares target and method. The first helper that matches
        /// is removed and unadvised. If nothing matches, the call does nothing.
        /// </summary>
        public void remove_destroyed_1(Cosmic191Lib.INewcosmic19Events_destroyed_1EventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                // The list is null before the first add and after the last helper is removed.
                // Either way there is nothing to remove.
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    // count is read before any removal, so count == 1 below means this helper was
                    // the only one and the list is now empty. Example: with two helpers, the first
                    // removal sees count 2 and keeps the connection point. The second removal sees
                    // count 1 and releases it.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        // Helpers for all eight events share this list. Helpers added for other
                        // events are passed over unless their destroyed_1 field equals handler.
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_destroyed_1Delegate != null) 
                                    && sinkHelper.m_destroyed_1Delegate.Equals(handler))) {
                            // The helper leaves the list before Unadvise runs. If Unadvise throws,
                            // the helper is already out of the list, but the connection point is
                            // kept.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Passing the stored cookie tells the server to stop calling this
                            // helper.
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count == 1)) {
                                // Releasing the runtime callable wrapper drops the COM reference
                                // once no sink remains. Nulling both fields puts the provider back
                                // in its initial state, so the next add runs Init again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // After RemoveAt the list is one shorter than count, so continuing
                            // could index past its end. Breaking here also means duplicate
                            // subscriptions need one remove call each.
                            break;
                        }
                    }
                }
            }
            finally {
                // The monitor is released only if it was acquired.
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_destroyed_1, but the handler goes into the helper's objectNameChanged
        /// field. Each call opens its own connection, even for a handler that is already
        /// subscribed.
        /// </summary>
        public void add_objectNameChanged(Cosmic191Lib.INewcosmic19Events_objectNameChangedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                // Shares the connection point with the other events, so it is set up only when no
                // event has a helper.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // This field marks the helper as an objectNameChanged subscription for the
                // matching remove method.
                sinkHelper_INewcosmic19Events.m_objectNameChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose objectNameChanged field equals handler, using the same
        /// scan, Unadvise and last-helper release as remove_destroyed_1.
        /// </summary>
        public void remove_objectNameChanged(Cosmic191Lib.INewcosmic19Events_objectNameChangedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    // Counted before removal, so the count == 1 test below means the shared list
                    // becomes empty.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Helpers added by other add methods are matched only through this field.
                        if (((sinkHelper.m_objectNameChangedDelegate != null) 
                                    && sinkHelper.m_objectNameChangedDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // The connection point is released only when no helper of any event
                            // remains, because the list covers all events.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to MachineState with a new helper and cookie, using the same lazy
        /// Init and locking as the other add methods.
        /// </summary>
        public void add_MachineState(Cosmic191Lib.INewcosmic19Events_MachineStateEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                // The cookie from this Advise call is the only handle the matching remove has on
                // this connection.
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // Only this field ties the helper to MachineState.
                sinkHelper_INewcosmic19Events.m_MachineStateDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MachineState subscription. A handler added twice stays subscribed once after
        /// a single call.
        /// </summary>
        public void remove_MachineState(Cosmic191Lib.INewcosmic19Events_MachineStateEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    // Read before RemoveAt changes the list.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MachineStateDelegate != null) 
                                    && sinkHelper.m_MachineStateDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Reached only when the list held just this helper. After the release
                            // the next add runs Init.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to ErrorEmitted. An exception from Init or Advise leaves the list
        /// without a new helper.
        /// </summary>
        public void add_ErrorEmitted(Cosmic191Lib.INewcosmic19Events_ErrorEmittedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                // The server holds the helper as its sink from this point until Unadvise.
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // This field marks the helper as an ErrorEmitted subscription.
                sinkHelper_INewcosmic19Events.m_ErrorEmittedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose ErrorEmitted field equals handler. A null list or no
        /// match leaves everything unchanged.
        /// </summary>
        public void remove_ErrorEmitted(Cosmic191Lib.INewcosmic19Events_ErrorEmittedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Null fields are skipped, so helpers for other events never match here.
                        if (((sinkHelper.m_ErrorEmittedDelegate != null) 
                                    && sinkHelper.m_ErrorEmittedDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // This helper was the last one, so the shared connection point is
                            // released and both fields are reset.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to MarkingComplete with its own connection, following the same steps
        /// as the other add methods.
        /// </summary>
        public void add_MarkingComplete(Cosmic191Lib.INewcosmic19Events_MarkingCompleteEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // Only this field ties the helper to MarkingComplete.
                sinkHelper_INewcosmic19Events.m_MarkingCompleteDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MarkingComplete subscription in list order, so the earliest matching add is
        /// undone first.
        /// </summary>
        public void remove_MarkingComplete(Cosmic191Lib.INewcosmic19Events_MarkingCompleteEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MarkingCompleteDelegate != null) 
                                    && sinkHelper.m_MarkingCompleteDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Release happens only when the list empties, so other events keep
                            // their sinks.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to MarkingStopped. Init runs first if no helper of any event exists.
        /// </summary>
        public void add_MarkingStopped(Cosmic191Lib.INewcosmic19Events_MarkingStoppedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                // Each Advise yields a distinct cookie for this helper.
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // This field marks the helper as a MarkingStopped subscription.
                sinkHelper_INewcosmic19Events.m_MarkingStoppedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose MarkingStopped field equals handler, then stops scanning.
        /// </summary>
        public void remove_MarkingStopped(Cosmic191Lib.INewcosmic19Events_MarkingStoppedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MarkingStoppedDelegate != null) 
                                    && sinkHelper.m_MarkingStoppedDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // The count taken before removal makes this true only when no helper
                            // remains.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to MarkingStarted with a new helper, cookie and list entry.
        /// </summary>
        public void add_MarkingStarted(Cosmic191Lib.INewcosmic19Events_MarkingStartedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // Only this field ties the helper to MarkingStarted.
                sinkHelper_INewcosmic19Events.m_MarkingStartedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one MarkingStarted subscription and releases the connection point if it was the
        /// last helper of any event.
        /// </summary>
        public void remove_MarkingStarted(Cosmic191Lib.INewcosmic19Events_MarkingStartedEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MarkingStartedDelegate != null) 
                                    && sinkHelper.m_MarkingStartedDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Nulling both fields here makes the next add repeat the lookup
                            // through Init.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to WaitingforStartSwitch, using the same lock and lazy Init as the
        /// other add methods.
        /// </summary>
        public void add_WaitingforStartSwitch(Cosmic191Lib.INewcosmic19Events_WaitingforStartSwitchEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // This field marks the helper as a WaitingforStartSwitch subscription.
                sinkHelper_INewcosmic19Events.m_WaitingforStartSwitchDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first helper whose WaitingforStartSwitch field equals handler. No match
        /// means no change.
        /// </summary>
        public void remove_WaitingforStartSwitch(Cosmic191Lib.INewcosmic19Events_WaitingforStartSwitchEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_WaitingforStartSwitchDelegate != null) 
                                    && sinkHelper.m_WaitingforStartSwitchDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // True only if the list held just this helper before RemoveAt.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Subscribes handler to DebugMessage, with one connection per call.
        /// </summary>
        public void add_DebugMessage(Cosmic191Lib.INewcosmic19Events_DebugMessageEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper_INewcosmic19Events;
                int cookie;
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                sinkHelper_INewcosmic19Events = new Cosmic191Lib.INewcosmic19Events_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper_INewcosmic19Events, out cookie);
                sinkHelper_INewcosmic19Events.m_dwCookie = cookie;
                // Only this field ties the helper to DebugMessage.
                sinkHelper_INewcosmic19Events.m_DebugMessageDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper_INewcosmic19Events);
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one DebugMessage subscription, using the same scan, Unadvise and last-helper
        /// release as the other remove methods.
        /// </summary>
        public void remove_DebugMessage(Cosmic191Lib.INewcosmic19Events_DebugMessageEventHandler handler) {
            bool lockToken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockToken);
                if ((this.m_aEventSinkHelpers != null)) {
                    int i = 0;
                    int count = this.m_aEventSinkHelpers.Count;
                    for (
                    ; (i < count); i = (i + 1)) {
                        Cosmic191Lib.INewcosmic19Events_SinkHelper sinkHelper = ((Cosmic191Lib.INewcosmic19Events_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_DebugMessageDelegate != null) 
                                    && sinkHelper.m_DebugMessageDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Releases the shared connection point only when this removal empties
                            // the list.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                if (lockToken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Keeps the container but looks nothing up yet. The connection point is found only when
        /// the first handler is added.
        /// </summary>
        public INewcosmic19Events_EventProvider(object container) {
            // The cast queries the object for IConnectionPointContainer, and an object without it
            // throws InvalidCastException here. A null container passes the cast and makes Init
            // throw on the first add.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs the class's Finalize method directly, then tells the garbage collector not to run
        /// the finalizer for this object again.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            // Called after Finalize so the same work is not repeated during collection.
            System.GC.SuppressFinalize(this);
        }
    }
}
