/*
 * Stop-bit options: one, one and a half, or two.
 */
namespace StrokeReaderLib
{
    public enum STOPBITS
    {
        ONESTOPBIT = 0,
        ONE5STOPBITS = 1,
        TWOSTOPBITS = 2
    }
}
