Imports System.Data.OleDb
Imports Microsoft.Win32
Imports StrokeReaderLib
Imports System.Xml.Serialization
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Windows
Imports System.IO
Imports TeeChart.Styles
Imports TeeChart

Partial Public Class Pulltest
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects at least five comma-separated fields: 1 and 2 are displacement mV, 3 is pressure and
    ''' 4 is load. Field 0 is never read. Fewer fields make the indexing below throw.
    ''' </summary>
    Private Sub Datastream(ByVal message As String)
        ' While running, take each parsed string from received data and add it as a point to the correct series of its corresponding chart
        ' This represents the incoming data stream

        Dim data(5) As String
        If message = "" Then Exit Sub
        Dim mymessage As String = "Split"

        'Split received data into array of strings
        data = Split(message, ",")

        'Simplify changing mV outputs from load cells
        DispmV1 = data(1)
        DispmV2 = data(2)

        'If using slidepots displacement reading will already be in mm
        'So simply need to adjust for zero
        ' Otherwise, convert mV to %FS and then translate %FS to displacement dependent on LVDT range
        If selPot.Checked Then
            ' Convert slidepot mV output to mm

            If String.IsNullOrEmpty(txtD1sen.Text) Then
                ' An empty sensitivity box falls back to 1, so the divisor below is then 5.
                D1Sensitivity = 1
            Else
                D1Sensitivity = Val(txtD1sen.Text)
            End If

            ' Example: 1000 mV with sensitivity 2 gives 1000 / (2 * 5) = 100 before the zero
            ' offset is taken off.
            Disp1 = DispmV1 / (D1Sensitivity * 5)
            Disp1 = Disp1 - DispZero1

            If String.IsNullOrEmpty(txtD2sen.Text) Then
                D2Sensitivity = 1
            Else
                D2Sensitivity = Val(txtD2sen.Text)
            End If
            Disp2 = DispmV2 / (D2Sensitivity * 5)
            Disp2 = Disp2 - DispZero2
            '----------------------------------------------------------------------
        Else
            ' Convert linear pot mV output to %FS and then mm

            'If selected linear pot has no sensitivity stored, use default value
            If String.IsNullOrEmpty(cboRange.Text) Then
                ' An empty range box uses 128.3 as the full-scale displacement.
                DispRange = 128.3
            Else
                DispRange = Val(cboRange.Text)
            End If

            ' Convert each displacement reading from millivolts to percentage of full scale
            If DispmV1 < 100 Then
                Disp1 = 0
            ElseIf DispmV1 > 4900 Then
                Disp1 = DispRange
            Else
                ' Example: 2500 mV with range 128.3 gives (2400 / 4800) * 128.3 = 64.15.
                Disp1 = ((DispmV1 - 100) / 4800) * DispRange
            End If

            'Adjust for zero
            Disp1 = Disp1 - DispZero1

            If DispmV2 < 100 Then
                Disp2 = 0
            ElseIf DispmV2 > 4900 Then
                Disp2 = DispRange
            Else
                Disp2 = ((DispmV2 - 100) / 4800) * DispRange
            End If

            'Adjust for zero
            Disp2 = Disp2 - DispZero2
        End If
        '----------------------------------------------------------------------

        'Convert load cell reading from mV to kN using conversion for one of
        'two load cells, as chosen on screen
        mymessage = "Load"
        ' Val returns 0 for a field with no leading number, so a bad load field reads as zero load
        ' instead of throwing.
        LoadmV = Val(data(4))
        LoadmV = LoadmV - LoadZero
        Dim span As Single
        Dim calcoeff As Single
        ' Any selection other than the exact text "Load Cell 2", including an empty box, uses load
        ' cell 1's span and coefficient.
        If cboLoadCell.Text = "Load Cell 2" Then
            ' Measuring by displacement only corresponds to pre-cracking brittle
            ' material tests, for which high strength load cell 2 is used
            span = Val(txtL2span.Text) / 2204
            calcoeff = Val(txtL2calcoeff.Text)
        Else
            span = Val(txtL1span.Text) / 2204
            calcoeff = Val(txtL1calcoeff.Text)
        End If
        LoadT = LoadmV * span / (1000 * calcoeff)
        '-----------------------------------------------------------------------

        ' Convert received pressure transducer voltage (0.5 to 4.5V output) to machine pressure (psi)
        ' then to pressure on notch tip (Mpa) for different samples
        mymessage = "Pressure"
        ' Taking off 500 maps the 500..4500 mV transducer output to 0..4000.
        Pressure = Val(data(3)) - 500
        'Adjust for zero
        Pressure = Pressure - PressureZero
        ' Example: a raw 2500 becomes 2000 after the offset, which gives 2000 / 4000 * 10000 =
        ' 5000 psi.
        Dim machinepressure As Single = Pressure / 4000 * 10000       '10,000 psi full scale
        Dim machinepressuremPa As Single = machinepressure * 6.894
        ' Multiplying by 25.4 twice turns square inches into square millimetres, so 1 in² gives
        ' 645.16 mm².
        Areamm2 = Val(txtArea.Text) * 25.4 * 25.4
        LoadPressure = machinepressuremPa * Areamm2 / 10000000
        '-------------------------------------------------------------------------


        'Choose displacement and load variables to add to chart depending what available on screen
        Select Case cboDisp.Text
            Case "Disp 2"
                Dpoint = Disp2
            Case "Average"
                Dpoint = (Disp1 + Disp2) / 2
            Case "Difference (1-2)"
                Dpoint = Disp1 - Disp2
            ' Both "Both1" and "Both2" plot displacement 1 only.
            Case "Both1"
                Dpoint = Disp1
            Case "Both2"
                Dpoint = Disp1
            Case Else
                Dpoint = Disp1
        End Select

        ' Only this exact text selects the pressure-derived load. Every other value plots the load
        ' cell reading.
        If cboLoad.Text = "Pressure Cell (Port 3)" Then
            Lpoint = LoadPressure
        Else
            Lpoint = LoadT
        End If

        ' Change settings depending on what units desired by experimenter
        mymessage = "Units"
        ' Imperial factors are 1.1023 on load and 0.0394 on displacement, so 10 metric load shows
        ' as 11.02.
        Select Case cboUnits.Text
            Case "All Metric"
                txtD1.Text = Format(Dpoint, "###0.0#")
                txtL.Text = Format(Lpoint, "###0.0#")
            Case "All Imperial"
                txtL.Text = Format(Lpoint * 1.1023, "###0.0#")
                txtD1.Text = Format(Dpoint * (0.0394), "###0.0#")
            Case "Metric Disp, Imperial Load"
                txtL.Text = Format(Lpoint * 1.1023, "###0.0#")
                txtD1.Text = Format(Dpoint, "###0.0#")
            Case "Imperial Disp, Metric Load"
                txtD1.Text = Format(Dpoint * (0.0394), "###0.0#")
                txtL.Text = Format(Lpoint, "###0.0#")
            Case Else
                txtD1.Text = Format(Dpoint, "###0.0#")
                txtL.Text = Format(Lpoint, "###0.0#")
        End Select

        'Add readings as points on chart
        AddPoints()

        'Save data if desired
        If TestRunning = True Then
            If cboSaveInt.Text = "All Incoming" Then
                SavePoints()
            End If
        End If
    End Sub

    Private Sub AddPoints()
        If AxStrokeReader1.Connected = True Then

            'Find time elapsed since zero time and create arrays of this for each reading
            elapsedT = DateDiff("s", StartTime, Now) 'gives elapsed time in seconds
            ' CInt throws OverflowException once the elapsed milliseconds pass Integer.MaxValue,
            ' which is about 24.8 days after StartTime.
            Dim L As Integer = CInt((DateTime.Now - StartTime).TotalMilliseconds)
            elapsedM = (L / 1000) 'gives elapsed time in seconds to the millisecond


            ' Continuously scroll through data as it is being recorded so that only the most recent data can be seen
            ' All data can still be scrolled to view if desired
            If Chart2.Axis.Bottom.Maximum < (elapsedT + 15) Then
                Dim LV As Double = elapsedT - Chart2.Axis.Bottom.Maximum + 15
                Chart2.Axis.Bottom.Scroll(LV, False)
            End If

            ' Add a point to each hidden series for current time and place on X axis of each chart
            Select Case cboUnits.Text
                Case "All Metric"
                    ' Chart2 Series(1) is displacement against time, Series(0) is load against
                    ' time, and Chart1 Series(0) is load against displacement.
                    Chart2.Series(1).AddXY(elapsedT, Dpoint, "", 0)
                    Chart2.Series(0).AddXY(elapsedT, Lpoint, "", 0)
                    Chart1.Series(0).AddXY(Dpoint, Lpoint, "", 0)
                Case "All Imperial"
                    Chart2.Series(1).AddXY(elapsedT, Dpoint * 0.0394, "", 0)
                    Chart2.Series(0).AddXY(elapsedT, Lpoint * 1.1023, "", 0)
                    Chart1.Series(0).AddXY(Dpoint * 0.0394, Lpoint * 1.1023, "", 0)
                Case "Metric Disp, Imperial Load"
                    Chart2.Series(1).AddXY(elapsedT, Dpoint, "", 0)
                    Chart2.Series(0).AddXY(elapsedT, Lpoint * 1.1023, "", 0)
                    Chart1.Series(0).AddXY(Dpoint, Lpoint * 1.1023, "", 0)
                Case "Imperial Disp, Metric Load"
                    Chart2.Series(1).AddXY(elapsedT, Dpoint * 0.0394, "", 0)
                    Chart2.Series(0).AddXY(elapsedT, Lpoint, "", 0)
                    Chart1.Series(0).AddXY(Dpoint * 0.0394, Lpoint, "", 0)
                Case Else
                    Chart2.Series(1).AddXY(elapsedT, Dpoint, "", 0)
                    Chart2.Series(0).AddXY(elapsedT, Lpoint, "", 0)
                    Chart1.Series(0).AddXY(Dpoint, Lpoint, "", 0)
            End Select

        Else
            lblMessage.ForeColor = Color.Red 'Color
            lblMessage.Text = "COM" & cboCOMs.Text & " DISCONNECTED" ' Message
        End If
    End Sub

    '------------------------------------------------------------------------------------

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        'Only moves entry panels to appropriate place for entry in TLDList and NewList table
        'tabs, and not in other tabs
        Select Case TabControl1.SelectedIndex
            Case 0
                Me.Panel1.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
            Case 1
                btnZeroTime.Visible = True
                Me.Panel1.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
                Me.Panel2.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
            Case 2
                btnZeroTime.Visible = False
                Me.Panel1.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
                Me.Panel2.Parent = TabControl1.TabPages(TabControl1.SelectedIndex)
            Case 3
                ' The report tables are rebuilt from scratch every time tab 3 or tab 4 is clicked.
                dtt2 = New DataTable
                OpenTexts2()
                DrawRTGraph()
            Case 4
                dtt1 = New DataTable
                OpenTexts()
                DrawRGraph()
            Case 5

        End Select

    End Sub

    '----------------------------SAVE TEST DATA---------------------------------------------

    Private Sub cboExistingSeries_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboExistingSeries.KeyPress

        'allows limited characters to be input by user for naming series - any displayed on chart will be text
        'any used for filenames must have certain limitations
        'Removed >,<,?,+,*,",=,., , ~. 
        Dim asciicode As Integer = Asc(e.KeyChar)
        ' Enter (13) submits the typed name as a new or existing series. Only digits, letters,
        ' space, &, _, #, backspace, delete and codes 14-15 are let through.
        If asciicode = 13 Then
            AddNewSeries(Me.cboExistingSeries.Text)
        ElseIf asciicode >= 14 AndAlso asciicode <= 15 Then
        ElseIf asciicode >= 48 AndAlso asciicode <= 57 Then
        ElseIf asciicode >= 65 AndAlso asciicode <= 90 Then
        ElseIf asciicode >= 97 AndAlso asciicode <= 122 Then
        ElseIf asciicode = 8 Then
        ElseIf asciicode = 127 Then
        ElseIf asciicode = 38 Then
        ElseIf asciicode = 95 Then
        ElseIf asciicode = 35 Then
        ElseIf asciicode = Keys.Space Then
        Else
            ' Setting ChrW(0) and Handled together discards the key so it never reaches the box.
            e.KeyChar = ChrW(0)
            e.Handled = True

        End If
    End Sub
    '-------------------------------------------------------------------------------------


    Private Sub AxStrokeReader1_CommEvent(ByVal sender As Object, ByVal e As AxStrokeReaderLib._DStrokeReaderEvents_CommEventEvent) Handles AxStrokeReader1.CommEvent

        ' Detects when a COM port connects or disconnects and 
        ' warns operator of any disconnections
        Dim data As String

        Select Case e.evt
            Case Is = StrokeReaderLib.Event.EVT_DATA
                ' Received data is parsed only in TEXT mode. In any other mode the data
                ' events are ignored.
                If AxStrokeReader1.DataMode = StrokeReaderLib.DataMode.TEXT Then
                    data = e.data
                    DisplayString(data)
                    ParseString(data)
                End If

            Case Is = StrokeReaderLib.Event.EVT_CONNECT

                txtData.Text = "COM" & cboCOMs.Text & " CONNECTED" & vbCrLf
                lblMessage.ForeColor = Color.DarkGreen 'Color
                lblMessage.Text = "COM" & cboCOMs.Text & " CONNECTED" ' Message

            Case Is = StrokeReaderLib.Event.EVT_DISCONNECT
                txtData.Text = "COM" & cboCOMs.Text & " DISCONNECTED" & vbCrLf
                lblMessage.ForeColor = Color.Red 'Color
                lblMessage.Text = "COM" & cboCOMs.Text & " DISCONNECTED" ' Message
                ' If this is not purposefully set then an avatronics receiver must have been disconnected
                ' and experimenter needs to be warned and test stopped
                TestRunning = False
        End Select

    End Sub

    '---------COM SPECIFICATION CHECKS FOR PARSING STRING---------------------------------

    Private Sub cboCOMs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCOMs.SelectedIndexChanged

        ' On selection of particular COM:
        ' Clear chart series
        ' Set to store rawstrings and parse them to take specific data points
        ' Zero load
        'if other zero settings were not performed, then set to zero at this time
        ' Start test straight away in case user doesn't press btnStartTest

        AxStrokeReader1.Port = Val(cboCOMs.Text)
        AxStrokeReader1.BaudRate = 9600
        AxStrokeReader1.DataMode = StrokeReaderLib.DataMode.TEXT ' = 1
        AxStrokeReader1.Connected = True

        ' Choosing a port restarts the time origin, clears all plotted series and resets every
        ' zero offset. Any zeroing done earlier is lost.
        StartTime = Now
        elapsedT = 0
        Chart1.Series(0).Clear()
        Chart2.Series(0).Clear()
        Chart2.Series(1).Clear()
        ' Zoom level for any or all series cleared
        Chart1.Zoom.Undo()
        Chart2.Zoom.Undo()

        LoadZero = 0
        DispZero1 = 0
        DispZero2 = 0
        PressureZero = 0
        btnStartTest.Enabled = True
        btnStopTest.Enabled = False
    End Sub
    '------------------------------------------------------------------------------------
    '--------------------------END COM SPECIFICATION CHECKS------------------------------



    '-----------------------START COMMENT BOX CODE----------------------------------------
    Private Sub AddNewSeries(ByVal newkey As String)
        'adds new Test Series to experimental details table with details from entry panel 1 plus the automatic
        'ID number set in tools/options

        'first check if series exists, then will find it in rows collection of main
        'TLDList table
        'If not, create a new record in the table based on existing series, make last
        'record in table equal to last record filled in on the grid in other tab then load
        'existing records into boxes.

        Dim builder As New SqliteCommandBuilder(da)
        Dim myRow As DataRow

        ' With no rows loaded there is nothing to search, so the Find lookup is skipped and the
        ' series is added straight away.
        If MaxRows = 0 Then ' Ensures that corrects count maintained for multiple new series entries
            ' The auto ID counter is incremented and saved before the row is written, so an ID is
            ' used up even if the update that follows fails.
            My.Settings.NumRecs = My.Settings.NumRecs + 1
            My.Settings.Save()
            myRow = ds.Tables("tests").NewRow
            ' Column layout is 0 name, 1 auto ID, 2 notes, 3 number of tests and 4 date.
            ' NavigateRecords reads the same positions.
            myRow(0) = newkey
            myRow(1) = My.Settings.NumRecs
            myRow(2) = ""
            myRow(3) = 0
            myRow(4) = Today
            ds.Tables("tests").Rows.Add(myRow)
            ' The command builder made from da supplies the insert command for this update.
            da.Update(ds, "tests")

            MaxRows = MaxRows + 1
            cboExistingSeries.Items.Add(newkey)
            lblNav.Text = MaxRows & " of " & MaxRows
            inc = MaxRows - 1
            ' NavigateRecords must run before the folder is made, because it sets TestName and
            ' AutoID, which the folder path is built from.
            NavigateRecords()

            If System.IO.Directory.Exists(DataFolder & "\" & TestName & " ID_" & AutoID) Then

            Else
                System.IO.Directory.CreateDirectory(DataFolder & "\" & TestName & " ID_" & AutoID)

            End If

        Else
            ' Rows.Find needs a primary key set on the "tests" table and matches newkey against
            ' that key.
            myRow = ds.Tables("tests").Rows.Find(newkey)
            If Not myRow Is Nothing Then
                inc = ds.Tables("tests").Rows.IndexOf(myRow)
                NavigateRecords()
                lblNav.Text = inc + 1 & " of " & MaxRows
                MsgBox("This test already exists in the database")
            Else
                My.Settings.NumRecs = My.Settings.NumRecs + 1
                My.Settings.Save()
                myRow = ds.Tables("tests").NewRow
                myRow(0) = newkey
                myRow(1) = My.Settings.NumRecs
                myRow(2) = ""
                myRow(3) = 0
                myRow(4) = Today
                ds.Tables("tests").Rows.Add(myRow)
                da.Update(ds, "tests")

                MaxRows = MaxRows + 1
                cboExistingSeries.Items.Add(newkey)
                lblNav.Text = MaxRows & " of " & MaxRows
                inc = MaxRows - 1
                NavigateRecords()
                If System.IO.Directory.Exists(DataFolder & "\" & TestName & " ID_" & AutoID) Then

                Else
                    System.IO.Directory.CreateDirectory(DataFolder & "\" & TestName & " ID_" & AutoID)

                End If

            End If
        End If

    End Sub


    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click


        'decrement on click of back arrow and render new values
        If inc > 0 Then
            inc = inc - 1
            NavigateRecords()
            lblNav.Text = inc + 1 & " of " & MaxRows
        ElseIf inc = -1 Then
            lblNav.Text = "0 of " & MaxRows
        ElseIf inc = 0 Then
            lblNav.Text = inc + 1 & " of " & MaxRows
        End If

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'increment on forward arrow and render new values
        If inc = -1 Then
            ' With no rows, Next does nothing and inc stays at -1.
            If MaxRows = 0 Then
            Else
                inc = 0
                NavigateRecords()
                lblNav.Text = inc + 1 & " of " & MaxRows
            End If
        ElseIf inc <> MaxRows - 1 Then
            inc = inc + 1
            NavigateRecords()
            lblNav.Text = inc + 1 & " of " & MaxRows
        End If
    End Sub

    Private Sub NavigateRecords()

        ' progdate is True only while the boxes are being filled from the record here.
        progdate = True

        'load selected record into memory variables and boxes
        TestName = ds.Tables("tests").Rows.Item(inc).Item(0)
        TestDate = Format(ds.Tables("tests").Rows.Item(inc).Item(4), "yyyy-MM-dd")
        NumTests = ds.Tables("tests").Rows.Item(inc).Item(3)
        AutoID = ds.Tables("tests").Rows.Item(inc).Item(1)

        Me.cboExistingSeries.Text = ds.Tables("tests").Rows.Item(inc).Item(0)
        Me.txttestdate.Value = ds.Tables("tests").Rows.Item(inc).Item(4)
        Me.txtnumtests.Text = ds.Tables("tests").Rows.Item(inc).Item(3)
        Me.txtnumtests2.Text = ds.Tables("tests").Rows.Item(inc).Item(3)
        Me.txtnotes.Text = ds.Tables("tests").Rows.Item(inc).Item(2)
        Me.txtautoid.Text = ds.Tables("tests").Rows.Item(inc).Item(1)
        progdate = False

    End Sub

    Public Sub CheckDataFolders()

        Dim Filename As String
        Try
            ' Determine whether the data folder exists.
            If Directory.Exists(DataFolder) Then
            Else
                ' Try to create the data folder.
                Directory.CreateDirectory(DataFolder)

            End If

            If Directory.Exists(DataFolder & "\" & TestName & " ID_" & AutoID) Then
            Else

                ' Try to create the test folder.
                Directory.CreateDirectory(DataFolder & "\" & TestName & " ID_" & AutoID)

            End If

            Filename = DataFolder & "\" & TestName & " ID_" & AutoID & "\Test" & NumTests + 1 & ".txt"
            If File.Exists(Filename) Then

                ' Create or append to file
                fileStream = New FileStream(Filename, FileMode.Append, FileAccess.Write)
            Else
                ' Create new file
                fileStream = New FileStream(Filename, FileMode.Create, FileAccess.Write)
            End If

            streamWriter = New StreamWriter(fileStream)

        Catch ex As Exception
            ' No file to record into: btnStartTest_Click then starts no test.
            streamWriter = Nothing
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one line to the open test file: reading number, displacement (mm), load (tonnes) and
    ''' seconds since StartTime, as OpenTexts and OpenTexts2 read it.
    ''' </summary>
    Private Sub SavePoints()
        NumReading = NumReading + 1
        streamWriter.WriteLine(NumReading & "," & Dpoint & "," & Lpoint & "," & (Now - StartTime).TotalSeconds)
    End Sub

    Private Sub BtnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewData.Click
        ReportGrid.ShowDialog()
    End Sub

    Private Sub btnViewData2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData2.Click
        ReportGrid2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the report chart as a JPG in the series folder, named as the Word and Excel exports are.
    ''' </summary>
    Private Sub btnExportJPG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportJPG.Click, btnTimeReportPic.Click
        Dim file As String = DataFolder & "\" & TestName & " ID_" & AutoID & "\" & TestDate & " " & TestName
        Try
            If sender Is btnTimeReportPic Then
                ChartRtime.Export.SaveToJPEGFile(file & " with Time.jpg")
            Else
                ChartR.Export.SaveToJPEGFile(file & ".jpg")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Loadcells.ShowDialog()
    End Sub

    Private Sub btnExportGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportGraph.Click, btnExportTimeGraph.Click
        Dim objWord As Object
        Dim chart As AxTeeChart.AxTChart = ChartR, suffix As String = ""
        If sender Is btnExportTimeGraph Then
            chart = ChartRtime
            suffix = " with Time"
        End If
        Try

            ' Late binding through Object means Word must be installed and registered. A failure
            ' ends up in the message box below.
            objWord = CreateObject("Word.Application")
            objWord.Visible = True 'For testing purpose only, show word
            With objWord

                .Documents.Add()
                .selection.Font.Name = "Trebuchet MS"
                .selection.Font.Size = 12

                .selection.typetext("Name of Test Series: " & TestName & vbCrLf)
                .selection.typetext("Date of Test Series: " & TestDate & vbCrLf)
                .selection.typetext("Number of Tests: " & NumTests & vbCrLf)
                .selection.typetext("Notes: " & txtnotes.Text & vbCrLf)
                .selection.typeparagraph()
                .selection.typeparagraph()
                ' Clearing the clipboard first means ContainsImage can only be true for the chart
                ' bitmap copied on the next line.
                System.Windows.Forms.Clipboard.Clear()
                chart.Export.CopyToClipboardBitmap()

                Dim clipImage As System.Drawing.Image
                If My.Computer.Clipboard.ContainsImage Then 'paste pic of chart below any existing information, e.g. typed details above
                    clipImage = System.Windows.Forms.Clipboard.GetImage()
                    ' The chart is pasted at the cursor, below the details and the two blank
                    ' paragraphs typed above.
                    .selection.paste()
                End If

                ' The document is saved into the series folder made by AddNewSeries and
                ' CheckDataFolders, and its name begins with TestDate as converted to text.
                objWord.ActiveDocument.SaveAs(DataFolder & "\" & TestName & " ID_" & AutoID & _
                    "\" & TestDate & " " & TestName & suffix)

            End With

        Catch ex As Exception
            MsgBox("The following error occurred while trying to generate Word Document:" & vbCrLf & _
                   ex.Message & vbCrLf & "Check if MS Word is running and then try again")
        End Try
    End Sub

    Private Sub btnOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolder.Click, Button7.Click
        System.Diagnostics.Process.Start(DataFolder & "\" & TestName & " ID_" & AutoID)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        System.Diagnostics.Process.Start(DataFolder)
    End Sub


End Class
