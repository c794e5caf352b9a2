/*
 * Bridges COM connection-point events to the .NET Unload event: subscribing attaches a new sink
 * helper to the container's connection point, and unsubscribing detaches it. The connection point
 * is looked up lazily on the first subscription and released when the last helper is removed, so a
 * later subscription looks it up again. Each handler gets its own helper and advise cookie, kept
 * in a list that removal searches. Add and remove both lock on the instance, so they run one at a
 * time.
 */
namespace SendSMS {
    internal sealed partial class __BsSendSMS_EventProvider : 
            SendSMS.__BsSendSMS_Event,
            System.IDisposable {
        
        // Connection point container and one connection point which
        //  is responsible for the events we expose.
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        // Collection of IConnectionPoint event helpers to maintain.
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        // Find the connection point of the default source interface.
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            // The bytes form the interface ID passed to FindConnectionPoint.
            System.Guid container = new System.Guid(new byte[] {13, 
                        64, 
                        144, 
                        124, 
                        25, 
                        20, 
                        74, 
                        66, 
                        188, 
                        162, 
                        16, 
                        224, 
                        50, 
                        20, 
                        49, 
                        131});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref container, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            // A fresh list is made on each lookup, because the last removal sets the list to null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public event SendSMS.__BsSendSMS_UnloadEventHandler Unload { add { AddUnload(value); } remove { RemoveUnload(value); } }
        
        private void AddUnload(SendSMS.__BsSendSMS_UnloadEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means either no handler was ever added or the last one
                // was removed.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SendSMS.__BsSendSMS_SinkHelper helper = new SendSMS.__BsSendSMS_SinkHelper();
                int cookie = 0;
                // Advise returns the cookie that Unadvise needs later, so it is stored on the
                // helper.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_UnloadDelegate = handler;
                // Adding the same handler twice creates two helpers, and each removal detaches
                // only one of them.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        private void RemoveUnload(SendSMS.__BsSendSMS_UnloadEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // The list is null before the first add and after the last removal, so removal
                // then does nothing.
                if ((this.m_aEventSinkHelpers != null)) {
                    int numSinks = this.m_aEventSinkHelpers.Count;
                    for (int sinkIndex = 0; (sinkIndex < numSinks); sinkIndex = (sinkIndex + 1)) {
                        SendSMS.__BsSendSMS_SinkHelper helper = ((SendSMS.__BsSendSMS_SinkHelper)(this.m_aEventSinkHelpers[sinkIndex]));
                        if (((helper.m_UnloadDelegate != null) 
                                    && (helper.m_UnloadDelegate.Equals(handler) == true))) {
                            this.m_aEventSinkHelpers.RemoveAt(sinkIndex);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // numSinks is the count before RemoveAt, so 1 means the list is now
                            // empty.
                            if ((numSinks == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Only the first match is removed; stopping here also avoids indexing
                            // past the shortened list.
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public __BsSendSMS_EventProvider(object container) {
            // The cast fails with InvalidCastException if the object lacks
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Only suppresses finalization; advised sinks are detached solely through the event's
            // remove accessor.
            System.GC.SuppressFinalize(this);
        }
    }
}
