/*
 * Bridges the COM connection-point events of a stroke reader object to .NET CommEvent handlers.
 * The constructor stores the container, and the first add_CommEvent looks up the connection point.
 * Each handler then gets its own sink helper advised on that point, and the returned cookie is
 * kept for Unadvise. remove_CommEvent unadvises one matching helper; once the last one goes, it
 * releases the connection point so a later add starts over. Both accessors lock on the instance.
 */
#pragma warning disable 1591

namespace StrokeReaderLib {
    
    
    /// <summary>
    ///The _DStrokeReaderEvents_EventProvider class is meant for internal use only!
    ///</summary>
    internal sealed partial class _DStrokeReaderEvents_EventProvider : _DStrokeReaderEvents_Event, System.IDisposable {
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // FindConnectionPoint takes the interface ID by ref, so the GUID of
            // _DStrokeReaderEvents is copied to a local first.
            System.Guid tmp = typeof(_DStrokeReaderEvents).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public void add_CommEvent(_DStrokeReaderEvents_CommEventEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // This setup also runs again after the last handler was removed, because that
                // removal resets the point to null.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                _DStrokeReaderEvents_SinkHelper helper = new _DStrokeReaderEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                // remove_CommEvent later passes this cookie to Unadvise to detach exactly this
                // sink.
                helper.m_dwCookie = cookie;
                helper.m_CommEventDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_CommEvent(_DStrokeReaderEvents_CommEventEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int len = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < len); i = (i + 1)) {
                        _DStrokeReaderEvents_SinkHelper tmp = ((_DStrokeReaderEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((tmp.m_CommEventDelegate != null) 
                                    && tmp.m_CommEventDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(tmp.m_dwCookie);
                            // len is the count before removal. With 2 helpers, 1 remains and the
                            // point stays advised; with 1, the list is now empty and the point is
                            // released and all state cleared.
                            if ((len > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public _DStrokeReaderEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Runs the finalizer's cleanup now, then stops the GC from running it a second time.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}

#pragma warning restore 1591
