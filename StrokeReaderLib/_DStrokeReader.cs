/*
 * Dispatch interface of the serial-port control: properties for port choice, speed, data mode and
 * connection state, plus methods to send data, name a port, set a break and show an about box. The
 * interface is IDispatch-only and hidden, so calls are made by dispatch ID rather than by vtable
 * slot. The DispId values here must therefore stay equal to those on StrokeReaderClass and in the
 * control's type library.
 */
namespace StrokeReaderLib
{
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("A39BFC6D-6071-4CD1-99DA-02D365BB4B80")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DStrokeReader
    {
        /// <summary>
        /// The ports found, as a comma-separated list of port numbers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        string PortsAvailable { get; }

        [System.Runtime.InteropServices.DispId(2)]
        int Port { get; set; }

        [System.Runtime.InteropServices.DispId(3)]
        int BaudRate { get; set; }

        [System.Runtime.InteropServices.DispId(4)]
        DataMode DataMode { get; set; }

        /// <summary>
        /// Setting it opens or closes the port; the control answers with EVT_CONNECT or EVT_DISCONNECT.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        bool Connected { get; set; }

        /// <summary>
        /// An object argument goes out as a VARIANT (UnmanagedType.Struct), so strings, numbers and
        /// arrays can all be passed; the control decides what each one means.
        /// </summary>
        [System.Runtime.InteropServices.DispId(40)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int Send(            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]            object data);

        /// <summary>
        /// Takes a port number and returns a BSTR converted to a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(41)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetPortFriendlyName(int Port);

        [System.Runtime.InteropServices.DispId(42)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBreak(bool Break);

        /// <summary>
        /// Dispatch ID -552 is reserved by OLE for showing a control's about box.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.CompilerServices.MethodImpl(               System.Runtime.CompilerServices.MethodImplOptions.PreserveSig |               System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
