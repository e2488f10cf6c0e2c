/*
 * Bridges COM connection-point events to .NET delegates for the OnNotification event. The
 * constructor keeps the container, and the first add finds the connection point for the
 * IObdaNexEvents interface. Each added handler gets its own sink helper advised on that point, and
 * remove unadvises the first helper whose delegate equals the handler. Add and remove both lock on
 * the instance while changing the connection point and helper list.
 */
namespace ObdaNex {
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;
    
    
    sealed partial class IObdaNexEvents_EventProvider : IObdaNexEvents_Event, IDisposable {
        
        /// <summary>
        /// Set by the constructor, whose cast throws InvalidCastException if the object lacks
        /// IConnectionPointContainer.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One sink helper per added handler; null until the first add and again after the last
        /// helper is removed.
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected; add uses that to call Init, and remove resets it after the
        /// last subscription.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary> Connects to connection point for IObdaNexEvents</summary>
        void Init() {
            System.Guid eventInterfaceId = typeof(IObdaNexEvents).GUID;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary> 
        ///             Adds a new event handler for the OnNotification event.
        ///             </summary>
        public void add_OnNotification(IObdaNexEvents_OnNotificationEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IObdaNexEvents_SinkHelper sinkHelper = new IObdaNexEvents_SinkHelper();
                int cookie = 0;
                // Advise returns the cookie that Unadvise later needs to detach this exact sink.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnNotificationDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary> 
        ///             Removes an existing event handler for the OnNotification event.
        ///             </summary>
        public void remove_OnNotification(IObdaNexEvents_OnNotificationEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int helperCount = this.m_aEventSinkHelpers.Count;
                    int helperIndex = 0;
                    // Only the first match is removed, so a handler added twice needs two removes;
                    // the break after RemoveAt stops the loop from reading shifted indexes.
                    for (; (helperIndex < helperCount); helperIndex = (helperIndex + 1)) {
                        IObdaNexEvents_SinkHelper sinkHelper = ((IObdaNexEvents_SinkHelper)(this.m_aEventSinkHelpers[helperIndex]));
                        if (((sinkHelper.m_OnNotificationDelegate != null) 
                                    && sinkHelper.m_OnNotificationDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(helperIndex);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // helperCount was read before RemoveAt, so 1 means the list is now
                            // empty: one add then one remove releases the COM point, and the next
                            // add calls Init again.
                            if ((helperCount == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary> 
        ///             Initializes a new instance.
        ///             </summary>
        public IObdaNexEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
