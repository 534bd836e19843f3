/*
 * Serial line events, each a distinct single bit, so several can be OR-ed into one mask value.
 */
namespace StrokeReaderLib
{
    public enum SerialEvent
    {
        EV_BREAK = 0x0040,
        EV_CTS = 0x0008,
        EV_DSR = 0x0010,
        EV_ERR = 0x0080,
        EV_RING = 0x0100,
        EV_RLSD = 0x0020,
        EV_RXCHAR = 0x0001,
        EV_RXFLAG = 0x0002,
        EV_TXEMPTY = 0x0004
    }
}
