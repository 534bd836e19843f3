/*
 * Receives CommEvent calls from the control as a COM sink and forwards each one to the delegate in
 * m_CommEventDelegate.
 */
namespace StrokeReaderLib
{
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DStrokeReaderEvents_SinkHelper : _DStrokeReaderEvents
    {
        public _DStrokeReaderEvents_CommEventEventHandler m_CommEventDelegate;
        public int m_dwCookie;

        internal _DStrokeReaderEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_CommEventDelegate = null;
        }

        public void CommEvent(Event evt, object data)
        {
            // With no delegate assigned the event is dropped, so a call arriving before a handler
            // is set does not throw.
            if (this.m_CommEventDelegate != null)
            {
                this.m_CommEventDelegate(evt, data);
            }
        }
    }
}
