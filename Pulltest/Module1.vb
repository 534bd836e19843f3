' Loads the comma-separated readings of up to ten tests in one series from text files into two
' module-level DataTables, and plots them on two charts of the Pulltest form. OpenTexts fills dtt1
' with displacement and load pairs, which DrawRGraph plots as load against displacement.
' OpenTexts2 fills dtt2 with displacement, load and read-time triples, which DrawRTGraph plots
' against time. Each loader has to run before its drawing routine, and DataFolder, TestName,
' AutoID and NumTests must already be set, because every routine reads them without checking. Rows
' are merged by line position, so line k of every test file lands in table row k. The loading and
' drawing routines catch their own errors, record them through WriteLog and show them in a message
' box.
Imports System.IO

Module Module1
    ''' <summary>
    ''' Root folder that holds one subfolder per test series; WriteLog also keeps logfile.txt here
    ''' and creates the folder if it is missing.
    ''' </summary>
    Public DataFolder As String
    ''' <summary>
    ''' Used in the series folder path and in both chart headers, so changing it changes both which
    ''' files load and how the graphs are titled.
    ''' </summary>
    Public TestName As String
    ''' <summary>
    ''' In the shown code this is only used in the chart headers and plays no part in locating the
    ''' files.
    ''' </summary>
    Public TestDate As String
    ''' <summary>
    ''' Count of completed tests in the series. It decides how many TestN.txt files are read, how
    ''' many column groups are added and how many chart series are filled. Zero disables the view
    ''' buttons, and only the first ten tests are handled.
    ''' </summary>
    Public NumTests As Integer
    ''' <summary>
    ''' Appended after " ID_" to form the series folder name, so it must match the folder on disk
    ''' exactly.
    ''' </summary>
    Public AutoID As String
    Dim filePath As String
    Dim fileStream As FileStream
    Dim streamWriter As StreamWriter

    ''' <summary>
    ''' Built from scratch by OpenTexts on every load: column 0 is ReadNo, then a Disp/Load pair for
    ''' each test. No data type is given, so every column holds the text exactly as read, and cells
    ''' a file never reached stay DBNull. DrawRGraph reads it.
    ''' </summary>
    Public dtt1 As New DataTable("testdata")
    ''' <summary>
    ''' Built from scratch by OpenTexts2: column 0 is ReadNo, then a Disp/Load/ReadTime triple for
    ''' each test. Cells not filled by any file stay DBNull. DrawRTGraph reads it.
    ''' </summary>
    Public dtt2 As New DataTable("testdata2")

    ''' <summary>
    ''' Reads Test1.txt to TestN.txt from the series folder into dtt1. Each line has the form
    ''' ReadNo,Disp,Load. Test 1 creates the rows, and each later test writes its pair into the row
    ''' at the same line position, adding rows when its file is longer. A missing file produces a
    ''' warning, leaves its columns empty and lets the load continue.
    ''' </summary>
    Public Sub OpenTexts()
        Dim PullDir As String
        Dim i As Integer
        ' Stays Nothing until the first reader is opened, so the catch block can tell whether
        ' there is a reader to close.
        Dim file As StreamReader = Nothing
        Dim j As Integer
        Dim stringArray() As String
        Dim Line As String
        Dim objNewRow As DataRow

        Try

            ' The folder name is TestName, a space, "ID_" and AutoID. For example, TestName "Bolt"
            ' and AutoID "7" give "<DataFolder>\Bolt ID_7".
            PullDir = DataFolder & "\" & TestName & " ID_" & AutoID

            ' Returns before the table is reset, so dtt1 keeps whatever the previous load left in
            ' it; DrawRGraph shows a "No data" header in this case instead of plotting.
            If NumTests = 0 Then
                MsgBox("There are no completed tests in this series")
                Pulltest.BtnViewData.Enabled = False
                Exit Sub
            Else
                ' The button is enabled before the folder is checked, so it stays enabled even
                ' when the directory turns out to be missing.
                Pulltest.BtnViewData.Enabled = True
            End If

            ' Removes rows and columns left from the previous load before new ones are read.
            dtt1.Reset()

            ' If the folder is missing, dtt1 has already been reset and stays with no columns and
            ' no rows, so DrawRGraph's row loop then adds nothing.
            If IO.Directory.Exists(DataFolder & "\" & TestName & " ID_" & AutoID) = True Then

                If NumTests > 0 Then
                    ' Reset removed the old columns and constraints, so the unique rule on ReadNo
                    ' is set again here. Without the reset, adding a column name that already
                    ' exists would throw.
                    dtt1.Columns.Add(New DataColumn("ReadNo"))
                    dtt1.Columns(0).Unique = True
                    dtt1.Columns.Add(New DataColumn("Disp1"))
                    dtt1.Columns.Add(New DataColumn("Load1"))

                    ' Only this first file creates rows outright; every later file merges into the
                    ' rows it finds.
                    If System.IO.File.Exists(PullDir & "\Test1.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test1.txt")

                        Line = file.ReadLine
                        Do While Line IsNot Nothing
                            ' The line must have at least three comma-separated fields, or the
                            ' index below throws and the catch block ends the load. An empty line
                            ' gives a single empty field and fails the same way. Any fields after
                            ' the third are ignored.
                            stringArray = Line.Split(",")

                            'Add the row to the datatable, 
                            objNewRow = dtt1.NewRow
                            ' Every Test1 line becomes a new row, so two lines with the same
                            ' ReadNo make Rows.Add throw a ConstraintException. The load then ends
                            ' in the catch block, keeping the rows read so far.
                            objNewRow(0) = stringArray(0)
                            objNewRow(1) = stringArray(1)
                            objNewRow(2) = stringArray(2)
                            dtt1.Rows.Add(objNewRow)

                            Line = file.ReadLine
                        Loop
                        file.Close()

                    Else
                        MsgBox("Warning: Test1.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' The Disp2/Load2 columns are added even when Test2.txt is missing, so test N
                ' always sits at columns 2N-1 and 2N, which is where the later tests and
                ' DrawRGraph expect it.
                If NumTests > 1 Then
                    dtt1.Columns.Add(New DataColumn("Disp2"))
                    dtt1.Columns.Add(New DataColumn("Load2"))


                    If System.IO.File.Exists(PullDir & "\Test2.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test2.txt")

                        Line = file.ReadLine
                        ' i starts at -1 and is incremented before use, so the first line maps to
                        ' row 0. j freezes the row count left by the earlier tests, so rows that
                        ' this file appends are never overwritten by later lines of the same file.
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                ' Field 0 of this line is not compared with the row's ReadNo; only
                                ' the line's position picks the row.
                                dtt1.Rows.Item(i).Item(3) = stringArray(1)
                                dtt1.Rows.Item(i).Item(4) = stringArray(2)

                            Else

                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                ' The new row takes this file's ReadNo. If that value already
                                ' exists in the table, the unique constraint makes Rows.Add throw
                                ' and the load stops in the catch block. Its columns for earlier
                                ' tests stay DBNull.
                                objNewRow(0) = stringArray(0)
                                objNewRow(3) = stringArray(1)
                                objNewRow(4) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If

                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test2.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test N uses columns 2N-1 and 2N; for test 3 that gives 5 and 6, which DrawRGraph
                ' reads into series 2.
                If NumTests > 2 Then

                    dtt1.Columns.Add(New DataColumn("Disp3"))
                    dtt1.Columns.Add(New DataColumn("Load3"))

                    If System.IO.File.Exists(PullDir & "\Test3.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test3.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(5) = stringArray(1)
                                dtt1.Rows.Item(i).Item(6) = stringArray(2)

                            Else

                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(5) = stringArray(1)
                                objNewRow(6) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If

                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test3.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 4 occupies columns 7 and 8 and feeds series 3 of the load-displacement
                ' chart.
                If NumTests > 3 Then
                    dtt1.Columns.Add(New DataColumn("Disp4"))
                    dtt1.Columns.Add(New DataColumn("Load4"))

                    If System.IO.File.Exists(PullDir & "\Test4.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test4.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(7) = stringArray(1)
                                dtt1.Rows.Item(i).Item(8) = stringArray(2)

                            Else

                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(7) = stringArray(1)
                                objNewRow(8) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If

                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test4.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 5 occupies columns 9 and 10 and feeds series 4.
                If NumTests > 4 Then
                    dtt1.Columns.Add(New DataColumn("Disp5"))
                    dtt1.Columns.Add(New DataColumn("Load5"))
                    If System.IO.File.Exists(PullDir & "\Test5.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test5.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")


                            If j > i Then
                                dtt1.Rows.Item(i).Item(9) = stringArray(1)
                                dtt1.Rows.Item(i).Item(10) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(9) = stringArray(1)
                                objNewRow(10) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If

                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test5.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 6 occupies columns 11 and 12 and feeds series 5.
                If NumTests > 5 Then
                    dtt1.Columns.Add(New DataColumn("Disp6"))
                    dtt1.Columns.Add(New DataColumn("Load6"))

                    If System.IO.File.Exists(PullDir & "\Test6.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test6.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")


                            If j > i Then
                                dtt1.Rows.Item(i).Item(11) = stringArray(1)
                                dtt1.Rows.Item(i).Item(12) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(11) = stringArray(1)
                                objNewRow(12) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test6.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 7 occupies columns 13 and 14 and feeds series 6.
                If NumTests > 6 Then
                    dtt1.Columns.Add(New DataColumn("Disp7"))
                    dtt1.Columns.Add(New DataColumn("Load7"))

                    If System.IO.File.Exists(PullDir & "\Test7.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test7.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(13) = stringArray(1)
                                dtt1.Rows.Item(i).Item(14) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(13) = stringArray(1)
                                objNewRow(14) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test7.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 8 occupies columns 15 and 16 and feeds series 7.
                If NumTests > 7 Then
                    dtt1.Columns.Add(New DataColumn("Disp8"))
                    dtt1.Columns.Add(New DataColumn("Load8"))

                    If System.IO.File.Exists(PullDir & "\Test8.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test8.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(15) = stringArray(1)
                                dtt1.Rows.Item(i).Item(16) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(15) = stringArray(1)
                                objNewRow(16) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test8.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 9 occupies columns 17 and 18 and feeds series 8.
                If NumTests > 8 Then
                    dtt1.Columns.Add(New DataColumn("Disp9"))
                    dtt1.Columns.Add(New DataColumn("Load9"))

                    If System.IO.File.Exists(PullDir & "\Test9.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test9.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(17) = stringArray(1)
                                dtt1.Rows.Item(i).Item(18) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(17) = stringArray(1)
                                objNewRow(18) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test9.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 10 occupies the last pair, columns 19 and 20, feeding series 9; no columns
                ' exist beyond these.
                If NumTests > 9 Then
                    dtt1.Columns.Add(New DataColumn("Disp10"))
                    dtt1.Columns.Add(New DataColumn("Load10"))

                    If System.IO.File.Exists(PullDir & "\Test10.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test10.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt1.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt1.Rows.Item(i).Item(19) = stringArray(1)
                                dtt1.Rows.Item(i).Item(20) = stringArray(2)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt1.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(19) = stringArray(1)
                                objNewRow(20) = stringArray(2)
                                dtt1.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test10.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' This check runs after test 10 has loaded, so a larger series still loads and
                ' plots its first ten tests, and this notice is the only sign that the rest were
                ' left out.
                If NumTests > 10 Then
                    MsgBox("A maximum of 10 tests per series can be loaded for reporting")
                End If
            Else
                ' Reached when NumTests is positive but the folder is absent; dtt1 has been reset,
                ' so nothing from an earlier load remains to be plotted.
                MsgBox("The directory " & DataFolder & "\" & TestName & " ID_" & AutoID & " does not exist" & vbCrLf & "Please ensure the Series Name and Test Date are correct")
            End If

        Catch ex As Exception
            ' A test file left open by the exception is closed first.
            If file IsNot Nothing Then file.Close()
            ' Rows and columns added before the failure stay in dtt1, so a following DrawRGraph
            ' plots the partial table. WriteLog has no handler of its own, so a failure to write
            ' the log escapes this catch block.
            WriteLog("Error importing text files to database: " + ex.ToString)
            MsgBox("Error importing text files to database: " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the load-displacement chart from dtt1 with one series per test. It must follow
    ''' OpenTexts for the same NumTests. Series k takes X (displacement) from column 2k+1 and Y
    ''' (load) from column 2k+2; for example, series 0 reads columns 1 and 2, and series 9 reads
    ''' columns 19 and 20.
    ''' </summary>
    Public Sub DrawRGraph()

        Dim i As Integer
        Dim j As Integer
        Try

            ' All ten series are cleared even when NumTests is smaller, so curves from a larger
            ' previous series don't linger. Only the first NumTests series appear in the legend.
            ' Series(0) to Series(9) are indexed here, so the chart needs at least ten series, or
            ' the catch block fires.
            For i = 0 To 9
                Pulltest.ChartR.Series(i).Clear()
                If NumTests > i Then
                    Pulltest.ChartR.Series(i).ShowInLegend = True
                Else
                    Pulltest.ChartR.Series(i).ShowInLegend = False
                End If
            Next

            ' Undoes any zoom left from viewing earlier data, so the view is not stuck on the old
            ' zoomed range.
            Pulltest.ChartR.Zoom.Undo()

            ' The series were already cleared above, so this early exit leaves an empty chart that
            ' carries only the "No data" header.
            If NumTests = 0 Then
                Pulltest.ChartR.Header.Text.Clear()
                Pulltest.ChartR.Header.Text.Add(TestDate & " " & TestName & " - No data to report")
                Exit Sub
            Else
                Pulltest.ChartR.Header.Text.Clear()
                Pulltest.ChartR.Header.Text.Add(TestDate & " " & TestName)
            End If

            Pulltest.ChartR.Axis.Left.Title.Caption = "Load (tonnes)"
            Pulltest.ChartR.Axis.Bottom.Title.Caption = "Displacement (mm)"

            ' Visits every row once, adding at most one point per test. Cells are DBNull where a
            ' test's file was missing or shorter than the table.
            For j = 0 To dtt1.Rows.Count - 1

                If NumTests > 0 Then

                    ' Or evaluates both checks, not OrElse. If either cell is DBNull, the jump
                    ' skips only this test's point for this row and goes on to the next test's
                    ' check, so other tests still plot.
                    If IsDBNull(dtt1.Rows(j)(1)) = True Or IsDBNull(dtt1.Rows(j)(2)) = True Then
                        GoTo 10
                    End If

                    ' Displacement goes on X and load on Y; the values passed are the untrimmed
                    ' text stored by OpenTexts.
                    Pulltest.ChartR.Series(0).AddXY(dtt1.Rows(j)(1), dtt1.Rows(j)(2), "", 0)
                End If
10:
                ' Test 2 reads columns 3 and 4 into series 1; rows appended by a longer Test1
                ' leave these DBNull, so they are skipped.
                If NumTests > 1 Then
                    If IsDBNull(dtt1.Rows(j)(3)) = True Or IsDBNull(dtt1.Rows(j)(4)) = True Then
                        GoTo 20
                    End If

                    Pulltest.ChartR.Series(1).AddXY(dtt1.Rows(j)(3), dtt1.Rows(j)(4), "", 0)
                End If
20:
                ' Test 3 reads columns 5 and 6 into series 2.
                If NumTests > 2 Then
                    If IsDBNull(dtt1.Rows(j)(5)) = True Or IsDBNull(dtt1.Rows(j)(6)) = True Then
                        GoTo 30
                    End If

                    Pulltest.ChartR.Series(2).AddXY(dtt1.Rows(j)(5), dtt1.Rows(j)(6), "", 0)

                End If
30:
                ' Test 4 reads columns 7 and 8 into series 3.
                If NumTests > 3 Then
                    If IsDBNull(dtt1.Rows(j)(7)) = True Or IsDBNull(dtt1.Rows(j)(8)) = True Then
                        GoTo 40
                    End If

                    Pulltest.ChartR.Series(3).AddXY(dtt1.Rows(j)(7), dtt1.Rows(j)(8), "", 0)

                End If
40:
                ' Test 5 reads columns 9 and 10 into series 4.
                If NumTests > 4 Then
                    If IsDBNull(dtt1.Rows(j)(9)) = True Or IsDBNull(dtt1.Rows(j)(10)) = True Then
                        GoTo 50
                    End If

                    Pulltest.ChartR.Series(4).AddXY(dtt1.Rows(j)(9), dtt1.Rows(j)(10), "", 0)

                End If
50:
                ' Test 6 reads columns 11 and 12 into series 5.
                If NumTests > 5 Then
                    If IsDBNull(dtt1.Rows(j)(11)) = True Or IsDBNull(dtt1.Rows(j)(12)) = True Then
                        GoTo 60
                    End If
                    Pulltest.ChartR.Series(5).AddXY(dtt1.Rows(j)(11), dtt1.Rows(j)(12), "", 0)

                End If
60:
                ' Test 7 reads columns 13 and 14 into series 6.
                If NumTests > 6 Then
                    If IsDBNull(dtt1.Rows(j)(13)) = True Or IsDBNull(dtt1.Rows(j)(14)) = True Then
                        GoTo 70
                    End If
                    Pulltest.ChartR.Series(6).AddXY(dtt1.Rows(j)(13), dtt1.Rows(j)(14), "", 0)

                End If
70:
                ' Test 8 reads columns 15 and 16 into series 7.
                If NumTests > 7 Then
                    If IsDBNull(dtt1.Rows(j)(15)) = True Or IsDBNull(dtt1.Rows(j)(16)) = True Then
                        GoTo 80
                    End If
                    Pulltest.ChartR.Series(7).AddXY(dtt1.Rows(j)(15), dtt1.Rows(j)(16), "", 0)

                End If
80:
                ' Test 9 reads columns 17 and 18 into series 8.
                If NumTests > 8 Then
                    If IsDBNull(dtt1.Rows(j)(17)) = True Or IsDBNull(dtt1.Rows(j)(18)) = True Then
                        GoTo 90
                    End If
                    Pulltest.ChartR.Series(8).AddXY(dtt1.Rows(j)(17), dtt1.Rows(j)(18), "", 0)

                End If
90:
                ' Test 10 reads columns 19 and 20 into series 9, the last series handled for any
                ' NumTests.
                If NumTests > 9 Then
                    If IsDBNull(dtt1.Rows(j)(19)) = True Or IsDBNull(dtt1.Rows(j)(20)) = True Then
                        GoTo 100
                    End If
                    Pulltest.ChartR.Series(9).AddXY(dtt1.Rows(j)(19), dtt1.Rows(j)(20), "", 0)

                End If
100:

            Next

        Catch ex As Exception
            ' Points added before the error stay on the chart, so the graph can be left partly
            ' drawn.
            WriteLog("Error in creating report graph: " + ex.ToString)
            MsgBox("Error in creating report graph: " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one timestamped line to logfile.txt inside DataFolder, creating the folder first if
    ''' it is missing. It has no exception handler, so a failure to create or write propagates to
    ''' the caller, including out of the catch blocks that call it.
    ''' </summary>
    Public Sub WriteLog(ByVal comment As String)

        Dim strLogPath As String
        Dim LogFile As StreamWriter

        ' The log lives beside the series folders rather than inside one, so errors from any
        ' series collect in one file.
        strLogPath = DataFolder
        If Directory.Exists(strLogPath) = True Then
        Else
            Directory.CreateDirectory(strLogPath)
        End If

        strLogPath = strLogPath & "\logfile.txt"
        ' True opens the file in append mode, creating it if absent, so earlier entries are kept.
        LogFile = New StreamWriter(strLogPath, True)
        ' Now is turned into text with the current culture's date and time format, so the
        ' timestamp layout follows the machine's regional settings.
        LogFile.WriteLine(Now & " - " & comment)
        ' Closing at once flushes the line and releases the file before the next call reopens it.
        LogFile.Close()

    End Sub

    ''' <summary>
    ''' Uses the same position-based merge as OpenTexts, but each line carries a fourth field, a
    ''' read time, and the results go to dtt2 for DrawRTGraph. Test N uses columns 3N-2, 3N-1 and 3N
    ''' for displacement, load and time; for example, test 2 uses columns 4, 5 and 6.
    ''' </summary>
    Public Sub OpenTexts2()
        Dim PullDir As String
        Dim i As Integer
        Dim file As StreamReader = Nothing
        Dim j As Integer
        Dim stringArray() As String
        Dim Line As String
        Dim objNewRow As DataRow

        Try

            ' Built the same way as in OpenTexts, so both loaders read the same folder for the
            ' same series.
            PullDir = DataFolder & "\" & TestName & " ID_" & AutoID

            ' As in OpenTexts, returning here skips the reset, so dtt2 keeps the previous load's
            ' data, and the second view button is disabled.
            If NumTests = 0 Then
                MsgBox("There are no completed tests in this series")
                Pulltest.btnViewData2.Enabled = False
                Exit Sub
            Else
                Pulltest.btnViewData2.Enabled = True
            End If

            ' Removes rows and columns left from the previous load before new ones are read.
            dtt2.Reset()

            ' A missing folder leaves dtt2 reset to no columns and no rows, so DrawRTGraph adds no
            ' points.
            If IO.Directory.Exists(DataFolder & "\" & TestName & " ID_" & AutoID) = True Then

                If NumTests > 0 Then
                    dtt2.Columns.Add(New DataColumn("ReadNo"))
                    ' The unique rule has to be set again after every reset; duplicate ReadNo
                    ' values among the rows added below make Rows.Add throw.
                    dtt2.Columns(0).Unique = True
                    dtt2.Columns.Add(New DataColumn("Disp1"))
                    dtt2.Columns.Add(New DataColumn("Load1"))
                    ' The fourth column per test holds the read time, which DrawRTGraph uses as
                    ' the X value for both of that test's series.
                    dtt2.Columns.Add(New DataColumn("ReadTime1"))

                    If System.IO.File.Exists(PullDir & "\Test1.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test1.txt")

                        Line = file.ReadLine
                        Do While Line IsNot Nothing
                            ' Each line needs at least four comma-separated fields here, one more
                            ' than OpenTexts needs. A three-field file that OpenTexts reads
                            ' without error throws at the fourth index and ends this load.
                            stringArray = Line.Split(",")

                            'Add the row to the datatable, 
                            objNewRow = dtt2.NewRow
                            objNewRow(0) = stringArray(0)
                            objNewRow(1) = stringArray(1)
                            objNewRow(2) = stringArray(2)
                            objNewRow(3) = stringArray(3)
                            dtt2.Rows.Add(objNewRow)

                            Line = file.ReadLine
                        Loop
                        file.Close()

                    Else
                        MsgBox("Warning: Test1.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' The three columns are added even when Test2.txt is missing, so test N always
                ' starts at column 3N-2 and the later fixed indices stay correct.
                If NumTests > 1 Then

                    dtt2.Columns.Add(New DataColumn("Disp2"))
                    dtt2.Columns.Add(New DataColumn("Load2"))
                    dtt2.Columns.Add(New DataColumn("ReadTime2"))

                    If System.IO.File.Exists(PullDir & "\Test2.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test2.txt")

                        Line = file.ReadLine
                        ' i starts at -1 so the first line maps to row 0, and j freezes the row
                        ' count before this file, exactly as in OpenTexts.
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            ' Matching is by line position only. Rows appended here keep DBNull in
                            ' test 1's three columns, and DrawRTGraph skips the point pair
                            ' wherever any of a test's three cells is DBNull.
                            If j > i Then
                                dtt2.Rows.Item(i).Item(4) = stringArray(1)
                                dtt2.Rows.Item(i).Item(5) = stringArray(2)
                                dtt2.Rows.Item(i).Item(6) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(4) = stringArray(1)
                                objNewRow(5) = stringArray(2)
                                objNewRow(6) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)

                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test2.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 3 fills columns 7, 8 and 9, which feed series 4 and 5 of the time chart.
                If NumTests > 2 Then
                    dtt2.Columns.Add(New DataColumn("Disp3"))
                    dtt2.Columns.Add(New DataColumn("Load3"))
                    dtt2.Columns.Add(New DataColumn("ReadTime3"))

                    If System.IO.File.Exists(PullDir & "\Test3.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test3.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(7) = stringArray(1)
                                dtt2.Rows.Item(i).Item(8) = stringArray(2)
                                dtt2.Rows.Item(i).Item(9) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(7) = stringArray(1)
                                objNewRow(8) = stringArray(2)
                                objNewRow(9) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test3.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 4 fills columns 10, 11 and 12, which feed series 6 and 7.
                If NumTests > 3 Then
                    dtt2.Columns.Add(New DataColumn("Disp4"))
                    dtt2.Columns.Add(New DataColumn("Load4"))
                    dtt2.Columns.Add(New DataColumn("ReadTime4"))

                    If System.IO.File.Exists(PullDir & "\Test4.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test4.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(10) = stringArray(1)
                                dtt2.Rows.Item(i).Item(11) = stringArray(2)
                                dtt2.Rows.Item(i).Item(12) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(10) = stringArray(1)
                                objNewRow(11) = stringArray(2)
                                objNewRow(12) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If

                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test4.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 5 fills columns 13, 14 and 15, which feed series 8 and 9.
                If NumTests > 4 Then
                    dtt2.Columns.Add(New DataColumn("Disp5"))
                    dtt2.Columns.Add(New DataColumn("Load5"))
                    dtt2.Columns.Add(New DataColumn("ReadTime5"))

                    If System.IO.File.Exists(PullDir & "\Test5.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test5.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(13) = stringArray(1)
                                dtt2.Rows.Item(i).Item(14) = stringArray(2)
                                dtt2.Rows.Item(i).Item(15) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(13) = stringArray(1)
                                objNewRow(14) = stringArray(2)
                                objNewRow(15) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test5.txt file was not found, this test series will be skipped")
                    End If
                End If


                ' Test 6 fills columns 16, 17 and 18, which feed series 10 and 11.
                If NumTests > 5 Then
                    dtt2.Columns.Add(New DataColumn("Disp6"))
                    dtt2.Columns.Add(New DataColumn("Load6"))
                    dtt2.Columns.Add(New DataColumn("ReadTime6"))

                    If System.IO.File.Exists(PullDir & "\Test6.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test6.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(16) = stringArray(1)
                                dtt2.Rows.Item(i).Item(17) = stringArray(2)
                                dtt2.Rows.Item(i).Item(18) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(16) = stringArray(1)
                                objNewRow(17) = stringArray(2)
                                objNewRow(18) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test6.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 7 fills columns 19, 20 and 21, which feed series 12 and 13.
                If NumTests > 6 Then
                    dtt2.Columns.Add(New DataColumn("Disp7"))
                    dtt2.Columns.Add(New DataColumn("Load7"))
                    dtt2.Columns.Add(New DataColumn("ReadTime7"))

                    If System.IO.File.Exists(PullDir & "\Test7.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test7.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(19) = stringArray(1)
                                dtt2.Rows.Item(i).Item(20) = stringArray(2)
                                dtt2.Rows.Item(i).Item(21) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(19) = stringArray(1)
                                objNewRow(20) = stringArray(2)
                                objNewRow(21) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test7.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 8 fills columns 22, 23 and 24, which feed series 14 and 15.
                If NumTests > 7 Then
                    dtt2.Columns.Add(New DataColumn("Disp8"))
                    dtt2.Columns.Add(New DataColumn("Load8"))
                    dtt2.Columns.Add(New DataColumn("ReadTime8"))

                    If System.IO.File.Exists(PullDir & "\Test8.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test8.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(22) = stringArray(1)
                                dtt2.Rows.Item(i).Item(23) = stringArray(2)
                                dtt2.Rows.Item(i).Item(24) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(22) = stringArray(1)
                                objNewRow(23) = stringArray(2)
                                objNewRow(24) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test8.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 9 fills columns 25, 26 and 27, which feed series 16 and 17.
                If NumTests > 8 Then
                    dtt2.Columns.Add(New DataColumn("Disp9"))
                    dtt2.Columns.Add(New DataColumn("Load9"))
                    dtt2.Columns.Add(New DataColumn("ReadTime9"))

                    If System.IO.File.Exists(PullDir & "\Test9.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test9.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(25) = stringArray(1)
                                dtt2.Rows.Item(i).Item(26) = stringArray(2)
                                dtt2.Rows.Item(i).Item(27) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(25) = stringArray(1)
                                objNewRow(26) = stringArray(2)
                                objNewRow(27) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test9.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' Test 10 fills columns 28, 29 and 30, the last triple, which feeds series 18 and
                ' 19.
                If NumTests > 9 Then
                    dtt2.Columns.Add(New DataColumn("Disp10"))
                    dtt2.Columns.Add(New DataColumn("Load10"))
                    dtt2.Columns.Add(New DataColumn("ReadTime10"))

                    If System.IO.File.Exists(PullDir & "\Test10.txt") = True Then

                        file = New System.IO.StreamReader(PullDir & "\Test10.txt")

                        Line = file.ReadLine
                        i = -1
                        j = dtt2.Rows.Count
                        Do While Line IsNot Nothing
                            i = i + 1
                            stringArray = Line.Split(",")

                            If j > i Then
                                dtt2.Rows.Item(i).Item(28) = stringArray(1)
                                dtt2.Rows.Item(i).Item(29) = stringArray(2)
                                dtt2.Rows.Item(i).Item(30) = stringArray(3)

                            Else
                                'Add the row to the datatable, 
                                objNewRow = dtt2.NewRow
                                objNewRow(0) = stringArray(0)
                                objNewRow(28) = stringArray(1)
                                objNewRow(29) = stringArray(2)
                                objNewRow(30) = stringArray(3)
                                dtt2.Rows.Add(objNewRow)
                            End If
                            Line = file.ReadLine
                        Loop
                        file.Close()
                    Else
                        MsgBox("Warning: Test10.txt file was not found, this test series will be skipped")
                    End If
                End If

                ' As in OpenTexts, tests beyond ten are neither read nor plotted; only this notice
                ' reports it.
                If NumTests > 10 Then
                    MsgBox("A maximum of 10 tests per series can be loaded for reporting")
                End If
            Else
                MsgBox("The directory " & DataFolder & "\" & TestName & " ID_" & AutoID & " does not exist" & vbCrLf & "Please ensure the Series Name and Test Date are correct")
            End If

        Catch ex As Exception
            ' Partial rows stay in dtt2, so a following DrawRTGraph plots whatever was read before
            ' the failure.
            If file IsNot Nothing Then file.Close()
            WriteLog("Error importing text files to database for time report: " & ex.ToString)
            MsgBox("Error importing text files to database for time report: " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the time chart from dtt2 with two series per test, both taking read time as X:
    ''' series 2k plots load and series 2k+1 plots displacement. For example, test 3 (k=2) puts
    ''' column 9 against column 8 in series 4 and column 9 against column 7 in series 5. It must
    ''' follow OpenTexts2 for the same NumTests.
    ''' </summary>
    Public Sub DrawRTGraph()

        Dim i As Integer
        Dim j As Integer
        Try

            ' i runs 0, 2, ..., 18 and handles series i and i+1 as one test's pair. NumTests*2 > i
            ' shows the pair in the legend; with NumTests 3, pairs at i=0, 2 and 4 show, because 6
            ' > 4, but i=6 does not. Indices up to 19 are used, so the chart needs at least twenty
            ' series.
            For i = 0 To 19 Step 2
                Pulltest.ChartRtime.Series(i).Clear()
                Pulltest.ChartRtime.Series(i + 1).Clear()
                If NumTests * 2 > i Then
                    Pulltest.ChartRtime.Series(i).ShowInLegend = True
                    Pulltest.ChartRtime.Series(i + 1).ShowInLegend = True
                Else
                    Pulltest.ChartRtime.Series(i).ShowInLegend = False
                    Pulltest.ChartRtime.Series(i + 1).ShowInLegend = False
                End If
            Next

            ' Clears any zoom kept from earlier data before the new points are added.
            Pulltest.ChartRtime.Zoom.Undo()

            ' The series are already cleared, so returning here leaves only the "No data" header
            ' on the chart.
            If NumTests = 0 Then
                Pulltest.ChartRtime.Header.Text.Clear()
                Pulltest.ChartRtime.Header.Text.Add(TestDate & " " & TestName & " - No data to report")
                Exit Sub
            Else
                Pulltest.ChartRtime.Header.Text.Clear()
                Pulltest.ChartRtime.Header.Text.Add(TestDate & " " & TestName)
            End If

            ' Load is titled on the left axis and displacement on the right, because both kinds of
            ' series share the time axis.
            Pulltest.ChartRtime.Axis.Left.Title.Caption = "Load (tonnes)"
            Pulltest.ChartRtime.Axis.Right.Title.Caption = "Displacement (mm)"
            Pulltest.ChartRtime.Axis.Right.Increment = 1

            ' Visits every row of dtt2, adding up to two points per test for that row.
            For j = 0 To dtt2.Rows.Count - 1

                If NumTests > 0 Then

                    ' All three cells are required, because both series of the pair use the time
                    ' cell as X. A null in any one skips both points for this test in this row and
                    ' moves on to the next test.
                    If IsDBNull(dtt2.Rows(j)(1)) = True Or IsDBNull(dtt2.Rows(j)(2)) = True Or IsDBNull(dtt2.Rows(j)(3)) = True Then
                        GoTo 10
                    End If
                    'do load - time
                    Pulltest.ChartRtime.Series(0).AddXY(dtt2.Rows(j)(3), dtt2.Rows(j)(2), "", 0)
                    'do disp - time
                    Pulltest.ChartRtime.Series(1).AddXY(dtt2.Rows(j)(3), dtt2.Rows(j)(1), "", 0)
                End If
10:
                ' Test 2: columns 4, 5 and 6 feed series 2 and 3.
                If NumTests > 1 Then
                    If IsDBNull(dtt2.Rows(j)(4)) = True Or IsDBNull(dtt2.Rows(j)(5)) = True Or IsDBNull(dtt2.Rows(j)(6)) = True Then
                        GoTo 20
                    End If
                    ' Time in column 6 is X; load in column 5 is Y.
                    Pulltest.ChartRtime.Series(2).AddXY(dtt2.Rows(j)(6), dtt2.Rows(j)(5), "", 0)

                    ' Same time X, with displacement from column 4 as Y.
                    Pulltest.ChartRtime.Series(3).AddXY(dtt2.Rows(j)(6), dtt2.Rows(j)(4), "", 0)
                End If
20:
                ' Test 3: time column 9, load column 8, displacement column 7.
                If NumTests > 2 Then
                    If IsDBNull(dtt2.Rows(j)(7)) = True Or IsDBNull(dtt2.Rows(j)(8)) = True Or IsDBNull(dtt2.Rows(j)(9)) = True Then
                        GoTo 30
                    End If
                    Pulltest.ChartRtime.Series(4).AddXY(dtt2.Rows(j)(9), dtt2.Rows(j)(8), "", 0)

                    Pulltest.ChartRtime.Series(5).AddXY(dtt2.Rows(j)(9), dtt2.Rows(j)(7), "", 0)
                End If
30:
                ' Test 4: time column 12, load column 11, displacement column 10, into series 6
                ' and 7.
                If NumTests > 3 Then
                    If IsDBNull(dtt2.Rows(j)(10)) = True Or IsDBNull(dtt2.Rows(j)(11)) = True Or IsDBNull(dtt2.Rows(j)(12)) = True Then
                        GoTo 40
                    End If
                    Pulltest.ChartRtime.Series(6).AddXY(dtt2.Rows(j)(12), dtt2.Rows(j)(11), "", 0)

                    Pulltest.ChartRtime.Series(7).AddXY(dtt2.Rows(j)(12), dtt2.Rows(j)(10), "", 0)

                End If
40:
                ' Test 5: time column 15, load column 14, displacement column 13, into series 8
                ' and 9.
                If NumTests > 4 Then
                    If IsDBNull(dtt2.Rows(j)(13)) = True Or IsDBNull(dtt2.Rows(j)(14)) = True Or IsDBNull(dtt2.Rows(j)(15)) = True Then
                        GoTo 50
                    End If
                    Pulltest.ChartRtime.Series(8).AddXY(dtt2.Rows(j)(15), dtt2.Rows(j)(14), "", 0)

                    Pulltest.ChartRtime.Series(9).AddXY(dtt2.Rows(j)(15), dtt2.Rows(j)(13), "", 0)

                End If
50:
                ' Test 6: time column 18, load column 17, displacement column 16, into series 10
                ' and 11.
                If NumTests > 5 Then
                    If IsDBNull(dtt2.Rows(j)(16)) = True Or IsDBNull(dtt2.Rows(j)(17)) = True Or IsDBNull(dtt2.Rows(j)(18)) = True Then
                        GoTo 60
                    End If
                    Pulltest.ChartRtime.Series(10).AddXY(dtt2.Rows(j)(18), dtt2.Rows(j)(17), "", 0)

                    Pulltest.ChartRtime.Series(11).AddXY(dtt2.Rows(j)(18), dtt2.Rows(j)(16), "", 0)

                End If
60:
                ' Test 7: time column 21, load column 20, displacement column 19, into series 12
                ' and 13.
                If NumTests > 6 Then
                    If IsDBNull(dtt2.Rows(j)(19)) = True Or IsDBNull(dtt2.Rows(j)(20)) = True Or IsDBNull(dtt2.Rows(j)(21)) = True Then
                        GoTo 70
                    End If
                    Pulltest.ChartRtime.Series(12).AddXY(dtt2.Rows(j)(21), dtt2.Rows(j)(20), "", 0)

                    Pulltest.ChartRtime.Series(13).AddXY(dtt2.Rows(j)(21), dtt2.Rows(j)(19), "", 0)

                End If
70:
                ' Test 8: time column 24, load column 23, displacement column 22, into series 14
                ' and 15.
                If NumTests > 7 Then
                    If IsDBNull(dtt2.Rows(j)(22)) = True Or IsDBNull(dtt2.Rows(j)(23)) = True Or IsDBNull(dtt2.Rows(j)(24)) = True Then
                        GoTo 80
                    End If
                    Pulltest.ChartRtime.Series(14).AddXY(dtt2.Rows(j)(24), dtt2.Rows(j)(23), "", 0)

                    Pulltest.ChartRtime.Series(15).AddXY(dtt2.Rows(j)(24), dtt2.Rows(j)(22), "", 0)

                End If
80:
                ' Test 9: time column 27, load column 26, displacement column 25, into series 16
                ' and 17.
                If NumTests > 8 Then
                    If IsDBNull(dtt2.Rows(j)(25)) = True Or IsDBNull(dtt2.Rows(j)(26)) = True Or IsDBNull(dtt2.Rows(j)(27)) = True Then
                        GoTo 90
                    End If
                    Pulltest.ChartRtime.Series(16).AddXY(dtt2.Rows(j)(27), dtt2.Rows(j)(26), "", 0)

                    Pulltest.ChartRtime.Series(17).AddXY(dtt2.Rows(j)(27), dtt2.Rows(j)(25), "", 0)

                End If
90:
                ' Test 10: time column 30, load column 29, displacement column 28, into series 18
                ' and 19, the last pair.
                If NumTests > 9 Then
                    If IsDBNull(dtt2.Rows(j)(28)) = True Or IsDBNull(dtt2.Rows(j)(29)) = True Or IsDBNull(dtt2.Rows(j)(30)) = True Then
                        GoTo 100
                    End If
                    Pulltest.ChartRtime.Series(18).AddXY(dtt2.Rows(j)(30), dtt2.Rows(j)(29), "", 0)

                    Pulltest.ChartRtime.Series(19).AddXY(dtt2.Rows(j)(30), dtt2.Rows(j)(28), "", 0)

                End If
100:


            Next

        Catch ex As Exception
            ' The message text matches the one in DrawRGraph, so the log alone does not show which
            ' chart failed; points added before the error stay on the chart.
            WriteLog("Error in creating report graph: " + ex.ToString)
            MsgBox("Error in creating report graph: " + ex.ToString)
        End Try

    End Sub

End Module
