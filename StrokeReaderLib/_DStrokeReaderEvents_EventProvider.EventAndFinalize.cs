/*
 * Completes the event provider. It routes the CommEvent interface event to add_CommEvent and
 * remove_CommEvent, and tears down every advised sink in Finalize under the same lock those
 * methods take.
 */
#pragma warning disable 465

namespace StrokeReaderLib {

    internal sealed partial class _DStrokeReaderEvents_EventProvider {

        event _DStrokeReaderEvents_CommEventEventHandler _DStrokeReaderEvents_Event.CommEvent {
            add { add_CommEvent(value); }
            remove { remove_CommEvent(value); }
        }

        /// <summary>
        /// Unadvises every sink still joined and releases the connection point.
        /// </summary>
        public void Finalize() {
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means no sink is advised, so Finalize does nothing and
                // can safely run again.
                if ((m_ConnectionPoint != null)) {
                    foreach (_DStrokeReaderEvents_SinkHelper helper in m_aEventSinkHelpers) {
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
