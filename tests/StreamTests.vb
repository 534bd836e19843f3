''' <summary>
''' Live data from a simulated logger, zeroing, and recording tests of a series.
''' </summary>
Public Class StreamTests

    ''' <summary>
    ''' Starts the program with load cell 1 of 22040 lbs span at 2 mV/V.
    ''' </summary>
    Private Shared Sub StartWithLoadCell(ByVal r As Rig)
        r.Start()
        ' Set after Start, because the form fills these boxes from the saved preferences when it
        ' loads.
        r.Main.txtL1span.Text = "22040"
        r.Main.txtL1calcoeff.Text = "2"
    End Sub

    ''' <summary>
    ''' Starts the program with a logger on port 3, with load cell 1 set unless told not to, and picks it.
    ''' </summary>
    Private Shared Sub Connect(ByVal r As Rig, Optional ByVal loadCell As Boolean = True)
        ' Plugging in before Start puts port 3 in the list built at start, where index 0 is COM3,
        ' the only port. The connection is made on the form's loop, so the test pumps until the
        ' status label confirms it.
        r.Plug(3)
        If loadCell Then StartWithLoadCell(r) Else r.Start()
        r.Main.cboCOMs.SelectedIndex = 0
        r.Pump(Function() r.Main.lblMessage.Text = "COM3 CONNECTED")
    End Sub

    Private Shared Sub Reading(ByVal r As Rig, ByVal line As String)
        ' The line goes in at the logger end of the pair that socat joins, and the form appends
        ' what arrives to txtData. The test waits until that box has grown by the line's length,
        ' then runs the message loop once more before asserting.
        Dim before As Integer = r.Main.txtData.TextLength
        r.Send(3, line & vbCrLf)
        r.Pump(Function() r.Main.txtData.TextLength >= before + line.Length)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Feeds one reading straight to the form's parser, as the data event does.
    ''' </summary>
    Private Shared Function Readout(ByVal r As Rig, ByVal line As String) As String
        ' Skips the port and feeds the line straight to ParseString. It returns displacement and
        ' load separated by a space, e.g. "64.15 6.0".
        r.CallPrivate("ParseString", line & vbCrLf)
        Return r.Main.txtD1.Text & " " & r.Main.txtL.Text
    End Function

    <Fact>
    Public Sub ReadingsReachTheReadoutsAndBothCharts()
        Rig.Run(Sub(r)
                    Connect(r)
                    ' The fields after "A:" are used across these tests as: reading number, Disp
                    ' 1, Disp 2, the pressure cell on port 3, and load.
                    Reading(r, "A: 1,2500,2600,2500,1200")
                    Assert.Equal("64.15", r.Main.txtD1.Text)
                    Assert.Equal("6.0", r.Main.txtL.Text)
                    ' One reading sets both charts: Chart1 plots load against displacement, and
                    ' Chart2 has load on the left axis and displacement on the right.
                    Assert.Equal(64.15, r.Main.Chart1.Axis.Bottom.Maximum, 6)
                    Assert.Equal(6.0, r.Main.Chart1.Axis.Left.Maximum, 6)
                    Assert.Equal(6.0, r.Main.Chart2.Axis.Left.Maximum, 6)
                    Assert.Equal(64.15, r.Main.Chart2.Axis.Right.Maximum, 6)
                End Sub)
    End Sub

    <Fact>
    Public Sub AReadingWithTheLoadCellBoxesEmptyStillPaints()
        Rig.Run(Sub(r)
                    Connect(r, loadCell:=False)
                    Reading(r, "A: 1,2500,2600,2500,1200")
                    Dim chart As AxTeeChart.AxTChart = r.Main.Chart1
                    ' Painted on a separate thread with a 5 second limit, so a chart that never
                    ' finishes drawing fails the test instead of blocking the UI thread that every
                    ' test shares.
                    Dim paint As New Threading.Thread(Sub() chart.DrawToBitmap(New Bitmap(600, 400), New Rectangle(0, 0, 600, 400)))
                    paint.IsBackground = True
                    paint.Start()
                    Assert.True(paint.Join(5000), "Chart1 did not paint")
                    ' A second reading checks that the form still takes data after that paint.
                    Reading(r, "A: 2,2500,2600,2500,1200")
                End Sub)
    End Sub

    <Fact>
    Public Sub ZeroLoadAndZeroDispBringTheReadoutsToZero()
        Rig.Run(Sub(r)
                    Connect(r)
                    Reading(r, "A: 1,2500,2600,2500,1200")
                    ' Both zeros take the last reading as their offset, so the same values read
                    ' 0.0 again. The pressure cell, given the same 2500 on port 3, also reads 0.0.
                    Rig.Click(r.Main.btnZeroLoad)
                    Rig.Click(r.Main.btnZeroDisp)
                    Reading(r, "A: 2,2500,2600,2500,1200")
                    Assert.Equal("0.0 0.0", r.Main.txtD1.Text & " " & r.Main.txtL.Text)
                    r.Main.cboLoad.Text = "Pressure Cell (Port 3)"
                    Assert.Equal("0.0", Readout(r, "A: 3,2500,2600,2500,1200").Split(" "c)(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub StartAndStopRecordATestIntoTheSeries()
        Rig.Run(Sub(r)
                    Rig.AddSeries("Pile", 4, 0)
                    Connect(r)
                    ' Start disables itself and enables Stop at once; the label then names the
                    ' test number and the series.
                    Rig.Click(r.Main.btnStartTest)
                    Assert.False(r.Main.btnStartTest.Enabled)
                    Assert.True(r.Main.btnStopTest.Enabled)
                    r.Pump(Function() r.Main.lblWhatTest.Text = "Recording Test 1 of Pile")
                    Reading(r, "A: 1,2500,2600,2500,1200")
                    ' 2980 in the Disp 1 field reads 76.98, and a load of 1400 reads 7 (6 × 1400 /
                    ' 1200), so load scales linearly.
                    Reading(r, "A: 2,2980,2600,2500,1400")
                    Rig.Click(r.Main.btnStopTest)
                    r.Pump(Function() r.Main.lblWhatTest.Text = "")
                    Dim lines() As String = File.ReadAllLines(Rig.Data & "/Pile ID_4/Test1.txt")
                    Assert.Equal(2, lines.Length)
                    ' The first line keeps values as written, "6" rather than "6.0". The second
                    ' line is rounded to 2 places before comparing.
                    Assert.Equal({"1", "64.15", "6"}, lines(0).Split(","c).Take(3))
                    Assert.Equal({"2", "76.98", "7"}, lines(1).Split(","c).Take(3).Select(Function(v) Math.Round(Val(v), 2).ToString()))
                    ' The fourth field is the reading's time, expected to fall within the first
                    ' minute of the test.
                    Assert.InRange(Val(lines(1).Split(","c)(3)), 0.0, 60.0)
                    ' Stopping adds one to NumTests in the series row and shows the new count on
                    ' the form.
                    Assert.Equal(1L, Rig.Execute("SELECT NumTests FROM tests"))
                    Assert.Equal("1", r.Main.txtnumtests2.Text)
                    Assert.True(r.Main.btnStartTest.Enabled)
                    Assert.False(r.Main.btnStopTest.Enabled)
                    ' The next test goes to the next file.
                    Rig.Click(r.Main.btnStartTest)
                    Reading(r, "A: 3,2500,2600,2500,1200")
                    Rig.Click(r.Main.btnStopTest)
                    ' Test2.txt holds only the one reading sent during the second test.
                    Assert.Single(File.ReadAllLines(Rig.Data & "/Pile ID_4/Test2.txt"))
                    Assert.Equal(2L, Rig.Execute("SELECT NumTests FROM tests"))
                End Sub)
    End Sub

    <Fact>
    Public Sub AnIntervalChoiceSavesOneLineEachInterval()
        Rig.Run(Sub(r)
                    Rig.AddSeries("Pile", 1, 0)
                    Connect(r)
                    ' With a save interval of 5, 14 ticks of Timer2 leave 2 lines. This fits one
                    ' line at tick 5 and one at tick 10, with only one reading ever sent.
                    r.Main.cboSaveInt.Text = "5"
                    Rig.Click(r.Main.btnStartTest)
                    Reading(r, "A: 1,2500,2600,2500,1200")
                    For second As Integer = 1 To 14
                        Rig.Raise(r.Main.Timer2, "OnTick")
                    Next
                    Rig.Click(r.Main.btnStopTest)
                    Assert.Equal(2, File.ReadAllLines(Rig.Data & "/Pile ID_1/Test1.txt").Length)
                End Sub)
    End Sub

    <Fact>
    Public Sub ReopeningUnpluggingOrClosingThePort()
        Rig.Run(Sub(r)
                    Connect(r)
                    ' Open COM while connected reopens the port, which reads on.
                    Rig.Click(r.Main.btnOpenCom)
                    ' The reading sent across the reopen and reselect is not waited on; the one
                    ' after it is, showing the port still reads.
                    r.Send(3, "A: 1,2500,2600,2500,1200" & vbCrLf)
                    Rig.Raise(r.Main.cboCOMs, "OnSelectedIndexChanged")
                    Reading(r, "A: 2,2500,2600,2500,1200")
                    ' Marks a test as running so the next steps can show that losing the port
                    ' stops it.
                    r.Main.TestRunning = True
                    r.Unplug()
                    r.Pump(Function() r.Main.lblMessage.Text = "COM3 DISCONNECTED")
                    Assert.False(r.Main.TestRunning)
                    r.Plug(3)
                    Rig.Click(r.Main.btnOpenCom)
                    r.Pump(Function() r.Main.lblMessage.Text = "COM3 CONNECTED")
                    Rig.Click(r.Main.btnCloseCOM)
                    r.Pump(Function() r.Main.lblMessage.Text = "COM3 DISCONNECTED")
                End Sub)
    End Sub

    <Fact>
    Public Sub RefreshListsThePortsAgain()
        Rig.Run(Sub(r)
                    r.Start()
                    Assert.Empty(r.Main.cboCOMs.Items)
                    r.Plug(3)
                    Rig.Click(r.Main.btnRefresh)
                    Assert.Equal({"3"}, r.Main.cboCOMs.Items.Cast(Of String))
                End Sub)
    End Sub

    <Fact>
    Public Sub UnitsChangeTheReadouts()
        Rig.Run(Sub(r)
                    StartWithLoadCell(r)
                    ' Imperial displacement is the metric value over 25.4 (64.15 / 25.4 = 2.53).
                    ' Imperial load is the metric value times about 1.102 (6.0 gives 6.61).
                    Dim expected As New Dictionary(Of String, String) From {
                        {"All Metric", "64.15 6.0"}, {"All Imperial", "2.53 6.61"},
                        {"Metric Disp, Imperial Load", "64.15 6.61"}, {"Imperial Disp, Metric Load", "2.53 6.0"}}
                    For Each units In expected
                        r.Main.cboUnits.Text = units.Key
                        Assert.Equal(units.Value, Readout(r, "A: 1,2500,2600,2500,1200"))
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub DisplacementChoicesAndSensorTypes()
        Rig.Run(Sub(r)
                    r.Start()
                    Dim expected As New Dictionary(Of String, String) From {
                        {"Disp 1", "64.15"}, {"Disp 2", "66.82"}, {"Average", "65.49"}, {"Difference (1-2)", "-2.67"}}
                    For Each choice In expected
                        r.Main.cboDisp.Text = choice.Key
                        Assert.Equal(choice.Value, Readout(r, "A: 1,2500,2600,0,0").Split(" "c)(0))
                    Next
                    r.Main.cboDisp.Text = "Disp 1"
                    ' With a range of 186.3, readings map linearly from 50 at 0 to 4950 at full
                    ' range: 2500 gives 2450 / 4900 × 186.3 = 93.15.
                    r.Main.cboRange.Text = "186.3"
                    Assert.Equal("0.0", Readout(r, "A: 1,50,0,0,0").Split(" "c)(0))
                    Assert.Equal("186.3", Readout(r, "A: 1,4950,0,0,0").Split(" "c)(0))
                    Assert.Equal("93.15", Readout(r, "A: 1,2500,0,0,0").Split(" "c)(0))
                    ' A potentiometer reads mm from mV by its sensitivity at 5 V.
                    r.Main.selPot.Checked = True
                    r.Main.txtD1sen.Text = "2"
                    ' 1000 / (2 × 5) = 100; with the sensitivity empty the reading is 200, as if
                    ' the sensitivity were 1.
                    Assert.Equal("100.0", Readout(r, "A: 1,1000,0,0,0").Split(" "c)(0))
                    r.Main.txtD1sen.Text = ""
                    Assert.Equal("200.0", Readout(r, "A: 1,1000,0,0,0").Split(" "c)(0))
                End Sub)
    End Sub

    <Fact>
    Public Sub LoadCellsAndThePressureCell()
        Rig.Run(Sub(r)
                    StartWithLoadCell(r)
                    r.Main.txtL2span.Text = "44080"
                    r.Main.txtL2calcoeff.Text = "4"
                    r.Main.txtArea.Text = "1"
                    ' Cell 2 has twice the span and twice the coefficient of cell 1, so the same
                    ' load field reads 6.0 on both, and 600 reads half as much, 3.0.
                    Assert.Equal("6.0", Readout(r, "A: 1,0,0,2500,1200").Split(" "c)(1))
                    r.Main.cboLoadCell.Text = "Load Cell 2"
                    Assert.Equal("6.0", Readout(r, "A: 1,0,0,2500,1200").Split(" "c)(1))
                    Assert.Equal("3.0", Readout(r, "A: 1,0,0,2500,600").Split(" "c)(1))
                    ' With the pressure cell, the load comes from the port 3 field and the area of
                    ' 1.
                    r.Main.cboLoad.Text = "Pressure Cell (Port 3)"
                    Assert.Equal("2.22", Readout(r, "A: 1,0,0,2500,1200").Split(" "c)(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub ParseStringCutsEachLineOutOfWhatArrives()
        Rig.Run(Sub(r)
                    StartWithLoadCell(r)
                    ' Text before the reading is skipped. A chunk without CrLf leaves the readout
                    ' unchanged until a chunk with a complete line arrives.
                    r.CallPrivate("ParseString", "noise A: 1,2500,2600,2500,1200" & vbCrLf)
                    Assert.Equal("64.15", r.Main.txtD1.Text)
                    r.CallPrivate("ParseString", "B: 2,2980,2600,2500,1400")
                    Assert.Equal("64.15", r.Main.txtD1.Text)
                    r.CallPrivate("ParseString", "C: 3,2980,2600,2500,1400" & vbCrLf)
                    Assert.Equal("76.98", r.Main.txtD1.Text)
                    ' A reading whose line break comes in the next chunk.
                    r.CallPrivate("ParseString", "D: 4,2500,2600,2500,1200")
                    r.CallPrivate("ParseString", vbCrLf)
                    Assert.Equal("64.15", r.Main.txtD1.Text)
                End Sub)
    End Sub
End Class
