/*
 * Serial-line parity options, numbered from zero through four.
 */
namespace StrokeReaderLib
{
    public enum PARITY
    {
        NOPARITY = 0,
        ODDPARITY = 1,
        EVENPARITY = 2,
        MARKPARITY = 3,
        SPACEPARITY = 4
    }
}
