' Stand-in for the StrokeReader serial-port ActiveX control, which can't be had here. It does real
' serial I/O on device files: port N is the file COM<N> in the folder that the environment variable
' STROKEREADER_PORTS names (/dev when unset). Its events are posted to the thread that connected it.
Imports System.Collections.Generic
Imports System.IO
Imports System.Threading
Imports Mono.Unix.Native
Imports StrokeReaderLib

<System.Runtime.InteropServices.ProgId("StrokeReader.StrokeReaderCtrl.1")>
Public Class StrokeReaderCtrl
    Implements StrokeReader

    Private stream As FileStream
    Private context As SynchronizationContext

    Public Event CommEvent As _DStrokeReaderEvents_CommEventEventHandler Implements _DStrokeReaderEvents_Event.CommEvent

    Public Property Port As Integer Implements _DStrokeReader.Port
    ''' <summary>
    ''' A device file has no line speed to set; the value is kept as given.
    ''' </summary>
    Public Property BaudRate As Integer Implements _DStrokeReader.BaudRate
    Public Property DataMode As DataMode Implements _DStrokeReader.DataMode

    Private Shared ReadOnly Property Folder() As String
        Get
            Return If(Environment.GetEnvironmentVariable("STROKEREADER_PORTS"), "/dev")
        End Get
    End Property

    Public ReadOnly Property PortsAvailable() As String Implements _DStrokeReader.PortsAvailable
        Get
            Dim ports As New List(Of Integer)
            Dim n As Integer
            For Each file As String In Directory.GetFiles(Folder, "COM*")
                If Integer.TryParse(Path.GetFileName(file).Substring(3), n) Then ports.Add(n)
            Next
            ports.Sort()
            Return String.Join(",", ports)
        End Get
    End Property

    Public Property Connected() As Boolean Implements _DStrokeReader.Connected
        Get
            Return stream IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            Dim old As FileStream = Interlocked.Exchange(stream, Nothing)
            If old IsNot Nothing Then
                old.Close()
                Raise([Event].EVT_DISCONNECT, Nothing)
            End If
            If value Then
                context = If(SynchronizationContext.Current, New SynchronizationContext)
                stream = New FileStream(Path.Combine(Folder, "COM" & Port), FileMode.Open, FileAccess.ReadWrite)
                Dim reader As New Thread(AddressOf Read)
                reader.IsBackground = True
                reader.Start(stream)
                Raise([Event].EVT_CONNECT, Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads until the device goes away or the port is closed or reopened. In TEXT mode each received
    ''' line is one event, its line end kept; in the other modes each chunk read is one event of bytes.
    ''' </summary>
    Private Sub Read(ByVal state As Object)
        Dim source As FileStream = state
        Dim buffer(255) As Byte
        Dim line As String = ""
        Dim waiting() As Pollfd = {New Pollfd With {.fd = source.SafeFileHandle.DangerousGetHandle().ToInt32(), .events = PollEvents.POLLIN}}
        Try
            Do
                ' A read blocks until data comes, even when the port is closed meanwhile; so wait for
                ' data a little at a time, and leave a port that is closed meanwhile unread.
                Do While Syscall.poll(waiting, 100) < 1 AndAlso source Is stream
                Loop
                If source IsNot stream Then Exit Do
                Dim count As Integer = source.Read(buffer, 0, buffer.Length)
                If count = 0 Then Exit Do
                If DataMode = DataMode.TEXT Then
                    line &= System.Text.Encoding.ASCII.GetString(buffer, 0, count)
                    Dim cut As Integer = line.IndexOf(vbLf)
                    Do While cut >= 0
                        Raise([Event].EVT_DATA, line.Substring(0, cut + 1))
                        line = line.Substring(cut + 1)
                        cut = line.IndexOf(vbLf)
                    Loop
                Else
                    Dim chunk(count - 1) As Byte
                    Array.Copy(buffer, chunk, count)
                    Raise([Event].EVT_DATA, chunk)
                End If
            Loop
        Catch ex As IOException
        Catch ex As Exception When source IsNot stream
        End Try
        If Interlocked.CompareExchange(stream, Nothing, source) Is source Then
            source.Close()
            Raise([Event].EVT_DISCONNECT, Nothing)
        End If
    End Sub

    Private Sub Raise(ByVal evt As [Event], ByVal data As Object)
        context.Post(Sub(state) RaiseEvent CommEvent(evt, data), Nothing)
    End Sub

    Public Function Send(ByVal data As Object) As Integer Implements _DStrokeReader.Send
        Throw New NotSupportedException()
    End Function

    Public Function GetPortFriendlyName(ByVal Port As Integer) As String Implements _DStrokeReader.GetPortFriendlyName
        Throw New NotSupportedException()
    End Function

    Public Sub SetBreak(ByVal Break As Boolean) Implements _DStrokeReader.SetBreak
        Throw New NotSupportedException()
    End Sub

    Public Sub AboutBox() Implements _DStrokeReader.AboutBox
        Throw New NotSupportedException()
    End Sub
End Class
