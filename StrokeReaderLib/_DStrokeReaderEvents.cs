/*
 * Outgoing dispatch interface the control calls to report connects, disconnects, received data and
 * serial events through its single CommEvent method.
 */
namespace StrokeReaderLib
{
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("E63E7FB2-5382-41ED-BA52-8D4DE31B64E9")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DStrokeReaderEvents
    {
        /// <summary>
        /// data is marshaled from a VARIANT into an object; what it holds depends on Evt.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CommEvent(Event Evt,            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]            object data);
    }
}
