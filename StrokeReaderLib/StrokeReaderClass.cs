/*
 * Managed handle for a COM control that lists serial ports, opens and closes one, sends data and
 * reports line activity. Creating it with new asks COM to create the control by the CLSID in its
 * Guid attribute. Every member is extern with no managed body, so each call goes to the COM object
 * through the dispatch ID it carries, and these IDs match those in _DStrokeReader. Notifications
 * come back through the CommEvent event, which is wired to the _DStrokeReaderEvents source
 * interface.
 */
namespace StrokeReaderLib
{
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ComSourceInterfaces("StrokeReaderLib._DStrokeReaderEvents\0\0")]
    [System.Runtime.InteropServices.Guid("7E42B8C5-73BE-4806-8904-FF4080A696EC")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class StrokeReaderClass : _DStrokeReader, StrokeReader, _DStrokeReaderEvents_Event
    {
        public virtual extern event _DStrokeReaderEvents_CommEventEventHandler CommEvent;

        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern string PortsAvailable { get; }

        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern int Port { get; set; }

        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern int BaudRate { get; set; }

        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern DataMode DataMode { get; set; }

        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern bool Connected { get; set; }

        /// <summary>
        /// data is marshaled as a VARIANT, so any value a VARIANT can hold may be passed; the
        /// control defines what the int result means.
        /// </summary>
        [System.Runtime.InteropServices.DispId(40)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int Send(            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]            object data);

        [System.Runtime.InteropServices.DispId(41)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return:            System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetPortFriendlyName(int Port);

        [System.Runtime.InteropServices.DispId(42)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetBreak(bool Break);

        /// <summary>
        /// -552 is the standard OLE dispatch ID for a control's about box.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
}
