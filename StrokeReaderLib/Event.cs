/*
 * Kinds of notification the control passes to CommEvent handlers, alongside data.
 */
namespace StrokeReaderLib
{
    public enum Event
    {
        EVT_DISCONNECT = 0,
        EVT_DATA = 1,
        EVT_SERIALEVENT = 2,
        EVT_CONNECT = 3
    }
}
