/*
 * Signature for CommEvent handlers: the event kind plus a VARIANT payload as object.
 */
namespace StrokeReaderLib
{
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DStrokeReaderEvents_CommEventEventHandler(
                    Event Evt,
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
                    object data);
}
