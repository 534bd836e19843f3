Imports Pulltest

''' <summary>
''' The two report tabs, their data grids and the exports.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Folder of the series that OpenReport adds: the name "Bolt" and id 7 give "Bolt ID_7", the
    ''' same pattern SeriesTests finds for new series.
    ''' </summary>
    Private Const Folder As String = "Bolt ID_7"

    ''' <summary>
    ''' A series of two recorded tests, shown on the report tab at index tab.
    ''' </summary>
    Private Shared Sub OpenReport(ByVal r As Rig, ByVal tab As Integer, Optional ByVal tests As Integer = 2)
        ' The series row must exist before Start so the form finds it. Its test count is what the
        ' report goes by: a count of 0 gives the no-tests message, 11 gives the limit message, and
        ' 2 with one file gives the missing-file warning.
        Rig.AddSeries("Bolt", 7, tests)
        r.Start()
        ' Setting SelectedIndex alone does not load the report. The click on the tab control runs
        ' the loading handler: index 4 for the ChartR report, 3 for ChartRtime.
        r.Main.TabControl1.SelectedIndex = tab
        Rig.Click(r.Main.TabControl1)
    End Sub

    ''' <summary>
    ''' Each line holds the reading number, displacement, load and time, the order the time grid's
    ''' columns show. Over both tests the largest displacement is 5, the largest load 4 and the last
    ''' time 0.2.
    ''' </summary>
    Private Shared Sub TwoTests()
        Rig.WriteTest(Folder, 1, "1,1.5,0.5,0.1", "2,3,1,0.2")
        Rig.WriteTest(Folder, 2, "1,2,0.25,0.1", "2,5,4,0.2")
    End Sub

    ''' <summary>
    ''' Joins the header texts with commas, so one string comparison checks both the names and their
    ''' order.
    ''' </summary>
    Private Shared Function Columns(ByVal grid As DataGridView) As String
        Return String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
    End Function

    <Fact>
    Public Sub LoadDispReportDrawsEachTestAndItsGridCopiesAndExports()
        Rig.Run(Sub(r)
                    TwoTests()
                    OpenReport(r, 4)
                    ' Both maxima come from the second reading of Test 2: displacement 5 and load
                    ' 4.
                    Assert.Equal(5.0, r.Main.ChartR.Axis.Bottom.Maximum)
                    Assert.Equal(4.0, r.Main.ChartR.Axis.Left.Maximum)
                    ' Only the two test series, at indices 0 and 1, are listed in the legend.
                    Assert.Equal({True, True, False}, {0, 1, 2}.Select(Function(i) r.Main.ChartR.Series(i).ShowInLegend))
                    Assert.Equal({"2026-12-16 Bolt"}, r.Main.ChartR.Header.Text)
                    ' A second load reads the series anew into the same table.
                    Module1.OpenTexts()
                    Assert.Empty(r.Messages)
                    Dim shown As String = Nothing
                    ' Runs inside the grid dialog's own loop (see Rig.CloseDialogs), so the header
                    ' is read and both buttons are pressed while the dialog is open. The Click
                    ' below returns only after the dialog closes.
                    r.OnDialog = Sub(f)
                                     Dim grid As ReportGrid = f
                                     shown = Columns(grid.DataGridView1)
                                     Rig.Click(grid.Button2)
                                     Rig.Click(grid.Button1)
                                 End Sub
                    Rig.Click(r.Main.BtnViewData)
                    ' ReadNo plus displacement and load per test; the time of each test is left
                    ' out of this grid.
                    Assert.Equal("ReadNo,Disp1,Load1,Disp2,Load2", shown)
                    Assert.Contains("Data has been copied to the clipboard" & vbCrLf & "This data can now be pasted into most documents such as Notepad, Word, etc.", r.Messages)
                    Assert.Contains("ReadNo" & vbTab & "Disp1" & vbTab & "Load1" & vbTab & "Disp2" & vbTab & "Load2", Clipboard.GetText())
                    ' The first data row puts reading 1 of both tests side by side: 1.5 and 0.5
                    ' from Test 1, then 2 and 0.25 from Test 2.
                    Assert.Equal({"ReadNo" & vbTab & "Disp1" & vbTab & "Load1" & vbTab & "Disp2" & vbTab & "Load2", "1" & vbTab & "1.5" & vbTab & "0.5" & vbTab & "2" & vbTab & "0.25"},
                                 File.ReadAllLines(Rig.Data & "/" & Folder & "/2026-12-16 Bolt.xls").Take(2))
                End Sub)
    End Sub

    <Fact>
    Public Sub TimeReportDrawsEachTestAndItsGridExports()
        Rig.Run(Sub(r)
                    TwoTests()
                    OpenReport(r, 3)
                    ' Time is on the bottom axis (max 0.2), load on the left (max 4) and
                    ' displacement on the right (max 5).
                    Assert.Equal(0.2, r.Main.ChartRtime.Axis.Bottom.Maximum)
                    Assert.Equal(4.0, r.Main.ChartRtime.Axis.Left.Maximum)
                    Assert.Equal(5.0, r.Main.ChartRtime.Axis.Right.Maximum)
                    Module1.OpenTexts2()
                    Assert.Empty(r.Messages)
                    Dim shown As String = Nothing
                    r.OnDialog = Sub(f)
                                     Dim grid As ReportGrid2 = f
                                     shown = Columns(grid.DataGridView1)
                                     Rig.Click(grid.Button1)
                                 End Sub
                    Rig.Click(r.Main.btnViewData2)
                    Assert.Equal("ReadNo,Disp1,Load1,ReadTime1,Disp2,Load2,ReadTime2", shown)
                    ' A header plus one row per reading number, since both tests have two
                    ' readings.
                    Assert.Equal(3, File.ReadAllLines(Rig.Data & "/" & Folder & "/2026-12-16 Bolt with Time.xls").Length)
                End Sub)
    End Sub

    <Fact>
    Public Sub BothReportsExportToWordAndJpg()
        Rig.Run(Sub(r)
                    TwoTests()
                    OpenReport(r, 4)
                    ' The exported document turns each typed line break into "\par ", which is why
                    ' the lines checked below end in "\par".
                    Rig.Click(r.Main.btnExportGraph)
                    Rig.Click(r.Main.btnExportJPG)
                    ' The time report must be opened, which loads its data, before its own export
                    ' buttons are used.
                    r.Main.TabControl1.SelectedIndex = 3
                    Rig.Click(r.Main.TabControl1)
                    Rig.Click(r.Main.btnExportTimeGraph)
                    Rig.Click(r.Main.btnTimeReportPic)
                    Assert.Empty(r.Messages)
                    For Each name As String In {"2026-12-16 Bolt", "2026-12-16 Bolt with Time"}
                        Dim doc As String = File.ReadAllText(Rig.Data & "/" & Folder & "/" & name & ".doc")
                        For Each line As String In {"Name of Test Series: Bolt\par", "Date of Test Series: 2026-12-16\par", "Number of Tests: 2\par"}
                            Assert.Contains(line, doc)
                        Next
                        ' RawFormat shows the file is JPEG-encoded, not merely named .jpg.
                        Using picture As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Rig.Data & "/" & Folder & "/" & name & ".jpg")))
                            Assert.Equal(Imaging.ImageFormat.Jpeg, picture.RawFormat)
                        End Using
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub LoadCellSpecsShowTheSpecification()
        Rig.Run(Sub(r)
                    r.Start()
                    Dim spec As String = Nothing
                    r.OnDialog = Sub(f) spec = CType(f, Loadcells).RichTextBox1.Text
                    Rig.Click(r.Main.Button1)
                    Assert.Contains("0.5 to 4.5 V over 0 to 10,000 psi", spec)
                End Sub)
    End Sub

    <Fact>
    Public Sub AMissingTestIsSkippedWithAWarning()
        Rig.Run(Sub(r)
                    Rig.WriteTest(Folder, 1, "1,1.5,0.5,0.1", "2,3,1,0.2")
                    OpenReport(r, 4)
                    ' The row says 2 tests but only Test1.txt exists, so the report warns and goes
                    ' on with Test 1 alone; displacement max 3 is Test 1's second reading.
                    Assert.Contains("Warning: Test2.txt file was not found, this test series will be skipped", r.Messages)
                    Assert.Equal(3.0, r.Main.ChartR.Axis.Bottom.Maximum)
                    r.Main.TabControl1.SelectedIndex = 3
                    Rig.Click(r.Main.TabControl1)
                    ' Loading the time report repeats the warning, and its load max of 1 again
                    ' comes from Test 1 only.
                    Assert.Equal(2, r.Messages.Count)
                    Assert.Equal(1.0, r.Main.ChartRtime.Axis.Left.Maximum)
                End Sub)
    End Sub

    <Fact>
    Public Sub ASeriesWithNoTestsHasNothingToReport()
        Rig.Run(Sub(r)
                    OpenReport(r, 4, 0)
                    Assert.Equal({"There are no completed tests in this series"}, r.Messages)
                    Assert.False(r.Main.BtnViewData.Enabled)
                    Assert.Equal({"2026-12-16 Bolt - No data to report"}, r.Main.ChartR.Header.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub ALongerLaterTestAddsRowsOfItsOwn()
        Rig.Run(Sub(r)
                    Rig.WriteTest(Folder, 1, "1,1.5,0.5,0.1")
                    Rig.WriteTest(Folder, 2, "1,2,0.25,0.1", "2,5,4,0.2")
                    OpenReport(r, 4)
                    ' Rows follow reading numbers across tests. Test 2's second reading makes row
                    ' 1, where Test 1's columns stay DBNull and ReadNo holds the text "2".
                    Assert.Equal(2, Module1.dtt1.Rows.Count)
                    Assert.True(IsDBNull(Module1.dtt1.Rows(1)(1)))
                    Assert.Equal("2", Module1.dtt1.Rows(1)(0))
                    Assert.Equal(5.0, r.Main.ChartR.Axis.Bottom.Maximum)
                    Assert.Empty(r.Messages)
                End Sub)
    End Sub

    <Fact>
    Public Sub AShortLineEndsTheLoad()
        Rig.Run(Sub(r)
                    ' "2,3" lacks the load and time fields. Indexing them throws, which ends the
                    ' whole load, so Test 2 is never read.
                    Rig.WriteTest(Folder, 1, "1,1.5,0.5,0.1", "2,3")
                    Rig.WriteTest(Folder, 2, "1,2,0.25,0.1")
                    OpenReport(r, 4)
                    Assert.StartsWith("Error importing text files to database: System.IndexOutOfRangeException", r.Messages(0))
                    ' Only the row from Test 1's first line is kept, and the exception also goes
                    ' to logfile.txt.
                    Assert.Equal(1, Module1.dtt1.Rows.Count)
                    Assert.Contains("System.IndexOutOfRangeException", File.ReadAllText(Rig.Data & "/logfile.txt"))
                End Sub)
    End Sub

    <Fact>
    Public Sub OnlyTenTestsAreReported()
        Rig.Run(Sub(r)
                    ' Each test's single reading has displacement n, so the chart maximum shows
                    ' how many tests were read.
                    For n As Integer = 1 To 11
                        Rig.WriteTest(Folder, n, "1," & n & ",1,0.1")
                    Next
                    OpenReport(r, 4, 11)
                    Assert.Equal({"A maximum of 10 tests per series can be loaded for reporting"}, r.Messages)
                    ' 21 columns are ReadNo plus displacement and load for 10 tests. Test 11 is
                    ' dropped, so the displacement maximum is 10, not 11.
                    Assert.Equal(21, Module1.dtt1.Columns.Count)
                    Assert.Equal(10.0, r.Main.ChartR.Axis.Bottom.Maximum)
                End Sub)
    End Sub
End Class
