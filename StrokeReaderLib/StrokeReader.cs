namespace StrokeReaderLib
{
    /// <summary>
    /// The coclass interface: the control's dispatch interface together with its events.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("A39BFC6D-6071-4CD1-99DA-02D365BB4B80")]
    [System.Runtime.InteropServices.CoClass(typeof(StrokeReaderClass))]
    public interface StrokeReader : _DStrokeReader, _DStrokeReaderEvents_Event
    {
    }
}
