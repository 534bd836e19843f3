Option Strict Off
Option Explicit On
Partial Public Class Pulltest
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opening the port also starts a fresh session: zero offsets, the clock and both charts are
    ''' reset, and only Start is enabled.
    ''' </summary>
    Private Sub btnOpenCom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOpenCom.Click
        ' Val reads only a leading number, so "3" gives port 3 but text starting with letters
        ' gives 0.
        AxStrokeReader1.Port = Val(cboCOMs.Text)
        AxStrokeReader1.BaudRate = 9600
        AxStrokeReader1.DataMode = StrokeReaderLib.DataMode.BINARY
        AxStrokeReader1.Connected = True
        StartTime = Now()
        elapsedT = 0
        Chart1.Series(0).Clear()
        Chart2.Series(0).Clear()
        Chart2.Series(1).Clear()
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

    ''' <summary>
    ''' Resets only the time-based chart and counters; Chart1 and the zero offsets are kept.
    ''' </summary>
    Private Sub btnZeroTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnZeroTime.Click
        Try
            StartTime = Now()
            elapsedT = 0
            elapsedM = 0
            Chart2.Series(0).Clear()
            Chart2.Series(1).Clear()
            Chart2.Zoom.Undo()
            ' Fixed 0 to 180 range in steps of 15 gives 12 divisions.
            Chart2.Axis.Bottom.SetMinMax(0, 180)
            Chart2.Axis.Bottom.Increment = 15
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
