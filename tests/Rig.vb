Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Runs a test on the UI thread with new default forms of the program, over an empty
''' data folder, a database made from the schema, no saved preferences and a folder of simulated
''' ports. Each message box that comes up is closed and its text kept; other dialogs are handed to
''' OnDialog, then closed.
''' </summary>
Public Class Rig
    Public Shared ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Public Shared ReadOnly Data As String = Home & "/Velvovo/Pulltest/datafiles"
    Public Shared ReadOnly Ports As String = Home & "/ports"
    Public ReadOnly Messages As New List(Of String)
    Public OnDialog As Action(Of Form)
    Private ReadOnly handled As New HashSet(Of Form)
    Private socat As Process

    Private Shared ReadOnly work As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>
    ''' One thread runs every test: Mono's WinForms posts to the thread that first made a control.
    ''' </summary>
    Private Shared ReadOnly ui As Thread = StartUi()

    Private Shared Function StartUi() As Thread
        Dim worker As New Thread(Sub()
                                     For Each job As Action In work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Return worker
    End Function

    Public Shared Sub Run(ByVal test As Action(Of Rig))
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim
        work.Add(
            Sub()
                Dim rig As Rig = Nothing
                Dim closer As New System.Windows.Forms.Timer With {.Interval = 50}
                Try
                    rig = New Rig
                    AddHandler closer.Tick, AddressOf rig.CloseDialogs
                    closer.Start()
                    test(rig)
                Catch ex As Exception
                    failure = ex
                Finally
                    closer.Dispose()
                    If rig IsNot Nothing Then
                        rig.Unplug()
                        rig.Main.Dispose()
                    End If
                    finished.Set()
                End Try
            End Sub)
        If Not finished.Wait(120000) Then Throw New TimeoutException("the test did not end")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub New()
        If Directory.Exists(Home & "/Velvovo") Then Directory.Delete(Home & "/Velvovo", True)
        Directory.CreateDirectory(Home & "/Velvovo/Pulltest")
        Execute(File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(Rig).Assembly.Location), "pulltest.sql")))
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Velvovo\Pulltest", False)
        Global.Pulltest.My.MySettings.Default.NumRecs = 0
        If Directory.Exists(Ports) Then Directory.Delete(Ports, True)
        Directory.CreateDirectory(Ports)
        Environment.SetEnvironmentVariable("STROKEREADER_PORTS", Ports)
    End Sub

    ''' <summary>
    ''' The main form as the program makes it: its default instance.
    ''' </summary>
    Public ReadOnly Property Main() As Global.Pulltest.Pulltest
        Get
            Return Global.Pulltest.My.MyProject.Forms.Pulltest
        End Get
    End Property

    Public Sub Start()
        Main.Show()
        Pump(Function() Main.Visible)
    End Sub

    Public Shared Function Execute(ByVal sql As String, ParamArray values() As Object) As Object
        Using con As New SqliteConnection("Data Source=" & Home & "/Velvovo/Pulltest/pulltest.mdb")
            con.Open()
            Using cmd As New SqliteCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Shared Sub AddSeries(ByVal name As String, ByVal id As Integer, ByVal tests As Integer)
        Execute("INSERT INTO tests VALUES (@p0, @p1, '', @p2, @p3)", name, id, tests, New DateTime(2026, 12, 16))
    End Sub

    ''' <summary>
    ''' Writes TestN.txt of a series as a recording writes it.
    ''' </summary>
    Public Shared Sub WriteTest(ByVal series As String, ByVal n As Integer, ParamArray lines() As String)
        Directory.CreateDirectory(Data & "/" & series)
        File.WriteAllLines(Data & "/" & series & "/Test" & n & ".txt", lines)
    End Sub

    ''' <summary>
    ''' Raises an event of a control or timer through its protected On... method, so the program's
    ''' handlers run as its event wiring joins them.
    ''' </summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, Optional ByVal args As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {If(args, EventArgs.Empty)})
    End Sub

    Public Shared Sub Click(ByVal target As Object)
        Raise(target, "OnClick")
    End Sub

    Public Function CallPrivate(ByVal method As String, ParamArray args() As Object) As Object
        Return GetType(Global.Pulltest.Pulltest).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Function

    Public Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until done()
            If DateTime.Now > limit Then Throw New TimeoutException("waited in vain")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' A data logger on port n, simulated by socat.
    ''' </summary>
    Public Sub Plug(ByVal n As Integer)
        socat = Process.Start("socat", String.Format("pty,raw,echo=0,link={0}/COM{1} pty,raw,echo=0,link={0}/LOGGER{1}", Ports, n))
        Pump(Function() File.Exists(Ports & "/COM" & n) AndAlso File.Exists(Ports & "/LOGGER" & n))
    End Sub

    Public Sub Send(ByVal n As Integer, ByVal text As String)
        Using logger As New FileStream(Ports & "/LOGGER" & n, FileMode.Open, FileAccess.Write)
            Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
            logger.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Public Sub Unplug()
        If socat IsNot Nothing AndAlso Not socat.HasExited Then
            Process.Start("kill", socat.Id.ToString()).WaitForExit()
            socat.WaitForExit()
        End If
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not handled.Add(f) Then Continue For
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(f))
                f.Close()
            Else
                ' Acted on from the dialog's own loop, so message boxes it opens are closed too.
                Dim dialog As Form = f
                f.BeginInvoke(New Action(Sub()
                                             If OnDialog IsNot Nothing Then OnDialog(dialog)
                                             dialog.Close()
                                         End Sub))
            End If
        Next
    End Sub
End Class
