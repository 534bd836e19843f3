/*
 * Selects the data mode, assigned through the control's DataMode property.
 */
namespace StrokeReaderLib
{
    public enum DataMode
    {
        BINARY = 0,
        TEXT = 1,
        BINARYJS = 2
    }
}
