namespace StrokeReaderLib
{
    /// <summary>
    /// The managed event view of _DStrokeReaderEvents; the event provider joins handlers to the
    /// control's connection point.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(_DStrokeReaderEvents), typeof(_DStrokeReaderEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisible(false)]
    public interface _DStrokeReaderEvents_Event
    {
        event _DStrokeReaderEvents_CommEventEventHandler CommEvent;
    }
}
