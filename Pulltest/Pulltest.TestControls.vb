' Button handlers and two timers run a pull test from the form. Opening the port connects the
' stroke reader and resets the charts, the time origin and the zero offsets. Starting a test needs
' CheckDataFolders to leave an open streamWriter, then sets TestRunning and starts both timers.
' Stopping closes the writer and stores the raised test count through the data adapter. Both
' timers check TestRunning on each tick and stop themselves once it is False, so Stop does not
' need to stop them directly.
Option Strict Off
Option Explicit On
Partial Public Class Pulltest
	Inherits System.Windows.Forms.Form

    Private Sub btnOpenCom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOpenCom.Click
        ' Val reads the leading number of the combo text, so "3" or "3 (USB)" both give port 3,
        ' and text with no leading digits gives 0.
        AxStrokeReader1.Port = Val(cboCOMs.Text)
        AxStrokeReader1.BaudRate = 9600
        AxStrokeReader1.DataMode = StrokeReaderLib.DataMode.BINARY
        AxStrokeReader1.Connected = True
        StartTime = Now()
        elapsedT = 0
        Chart1.Series(0).Clear()
        Chart2.Series(0).Clear()
        Chart2.Series(1).Clear()
        ' Undoing the zoom returns both charts to full extent, so an earlier zoom does not hide
        ' the new session's data.
        Chart1.Zoom.Undo()
        Chart2.Zoom.Undo()
        LoadZero = 0
        DispZero1 = 0
        DispZero2 = 0
        PressureZero = 0
        btnStartTest.Enabled = True
        btnStopTest.Enabled = False
    End Sub

    Private Sub btnCloseCOM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCloseCOM.Click
        AxStrokeReader1.Connected = False
    End Sub

    Private Sub btnZeroTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnZeroTime.Click
        Try
            StartTime = Now()
            elapsedT = 0
            elapsedM = 0
            Chart2.Series(0).Clear()
            Chart2.Series(1).Clear()
            Chart2.Zoom.Undo()
            ' After the time origin moves, Chart2's time axis restarts at 0 to 180 with ticks
            ' every 15 units.
            Chart2.Axis.Bottom.SetMinMax(0, 180)
            Chart2.Axis.Bottom.Increment = 15
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the next test's file of the current series and records into it.
    ''' </summary>
    Private Sub btnStartTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStartTest.Click
        CheckDataFolders()
        ' With no writer there is no open test file, so the test does not start and the buttons
        ' stay as they were.
        If streamWriter Is Nothing Then Exit Sub
        NumReading = 0
        TestRunning = True
        btnStartTest.Enabled = False
        btnStopTest.Enabled = True
        Timer1.Start()
        Timer2.Start()
    End Sub

    ''' <summary>
    ''' Closes the test file and counts the test into the series, saved through the adapter.
    ''' </summary>
    Private Sub btnStopTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStopTest.Click
        ' The builder attaches to da so that da.Update can generate the command for the changed
        ' row of the tests table.
        Dim builder As New SqliteCommandBuilder(da)
        TestRunning = False
        streamWriter.Close()
        NumTests = NumTests + 1
        ' Column 3 of row inc holds the series' test count, and the Update below writes it back to
        ' the database.
        ds.Tables("tests").Rows(inc).Item(3) = NumTests
        da.Update(ds, "tests")
        txtnumtests.Text = NumTests
        txtnumtests2.Text = NumTests
        btnStartTest.Enabled = True
        btnStopTest.Enabled = False
    End Sub

    ''' <summary>
    ''' The present readings become the zeros that Datastream takes off.
    ''' </summary>
    Private Sub btnZeroLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnZeroLoad.Click
        ' The present reading is added to the zero already held, so a second press builds on the
        ' first: with LoadZero 2 and LoadmV 0.5, LoadZero becomes 2.5.
        LoadZero = LoadZero + LoadmV
        PressureZero = PressureZero + Pressure
    End Sub

    Private Sub btnZeroDisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnZeroDisp.Click
        DispZero1 = DispZero1 + Disp1
        DispZero2 = DispZero2 + Disp2
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        If TestRunning Then
            ' NumTests counts finished tests only, so the test under way is shown as NumTests + 1.
            lblWhatTest.Text = "Recording Test " & NumTests + 1 & " of " & TestName
        Else
            lblWhatTest.Text = ""
            Timer1.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Saves one line each chosen interval while a test records; "All Incoming" is saved by Datastream.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        ' Static keeps the tick count between calls, and it is cleared whenever the timer stops,
        ' so each test starts counting from zero.
        Static secs As Integer
        If TestRunning And cboSaveInt.Text <> "All Incoming" Then
            secs = secs + 1
            ' With interval "5", the fifth tick saves and resets the count; text that Val reads as
            ' 0 makes every tick save.
            If secs >= Val(cboSaveInt.Text) Then
                secs = 0
                SavePoints()
            End If
        Else
            secs = 0
            Timer2.Stop()
        End If
    End Sub

End Class
