Imports System.Data
Imports System.Data.OleDb
Imports AxTeeChart
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Public Class Pulltest
    Inherits System.Windows.Forms.Form

    Private Const PrefsKey As String = "Software\Velvovo\Pulltest"

    Private ReadOnly Property CommonDocs() As String
        Get
            'Function to find out where common documents is located in this computer
            Dim regkey As RegistryKey, value As Object
            ' The result is cached in mCommonDocs. A failure caches "" so the lookup is not
            ' retried, but a missing value leaves Nothing and the lookup runs again on the next
            ' call.
            If mCommonDocs Is Nothing Then
                'Test for existence of data on all users, and provide default path if empty.
                Try
                    regkey = Registry.LocalMachine.OpenSubKey(mRegShellPath, False)
                    value = regkey.GetValue("Common Documents")
                    regkey.Close()
                    mCommonDocs = value
                Catch ex As Exception
                    ' A missing key makes regkey Nothing, and the GetValue call then throws; both
                    ' cases end here.
                    mCommonDocs = ""
                End Try
            End If

            Return CType(mCommonDocs, String)
        End Get
    End Property

    Private Sub Pulltest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'update registry with id and tests numbers etc
        If TabControl1.SelectedIndex = 5 Then
            WriteUserSettings()
        End If
    End Sub

    Private Sub Pulltest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cdocs As String, dtc() As DataColumn
        Dim j As Integer
        ' Lets handlers raised off the UI thread write to controls without raising the
        ' cross-thread exception.
        Control.CheckForIllegalCrossThreadCalls = False
        ListCOMs()
        'Get the "data" folder for all files irrespective of current user or os version
        cdocs = CommonDocs
        ' VB's = treats Nothing as equal to "", so a missing registry value also falls back to My
        ' Documents.
        If cdocs = "" Then
            DataFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\Pulltest\datafiles"
            dbpath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\Pulltest\pulltest.mdb" 'DB name
        Else
            DataFolder = CommonDocs & "\Velvovo\Pulltest\datafiles"
            dbpath = CommonDocs & "\Velvovo\Pulltest\pulltest.mdb"
        End If
        'Create data and user files folder
        If System.IO.Directory.Exists(DataFolder) Then

        Else
            ' This also creates the Pulltest folder that holds the .mdb. The database file itself
            ' must already exist for con.Open.
            System.IO.Directory.CreateDirectory(DataFolder)
        End If
        progdate = True
        TestRunning = False
        btnStopTest.Enabled = False
        GetUserSettings()
        'connect to the db
        dbProvider = "Version=3;" 'to the SQLite database
        dbSource = "Data Source=" & dbpath & ";" 'database name
        con.ConnectionString = dbProvider & dbSource
        con.Open()
        sql = "SELECT * FROM tests ORDER BY IDnumber"
        da = New SqliteDataAdapter(sql, con)
        da.Fill(ds, "tests")
        con.Close()
        MaxRows = ds.Tables("tests").Rows.Count
        ReDim dtc(0)
        ' Setting the key throws if two rows share a SeriesName, so series names must stay unique.
        dtc(0) = ds.Tables("tests").Columns("SeriesName") 'make seriesname the primary key
        ds.Tables("tests").PrimaryKey = dtc
        ' inc is the zero-based current row. It stays -1 when the table is empty, and the label
        ' shows inc + 1.
        inc = -1
        For j = 0 To MaxRows - 1
            ' Item(0) is the first column, added in IDnumber order.
            cboExistingSeries.Items.Add(ds.Tables("tests").Rows(j).Item(0))
        Next
        If MaxRows = 0 Then
            MsgBox("Please type in the name of a test and add record to begin using Pulltest")
            lblNav.Text = "0 of 0"
        Else
            inc = 0 'start counter to next row
            NavigateRecords()
            lblNav.Text = inc + 1 & " of " & MaxRows
        End If
        ConfigureCharts()
        ' These series indexes rely on the layout built by ConfigureCharts.
        Chart1.Series(1).ShowInLegend = False 'Turn off legend for echo series
        Chart2.Series(2).ShowInLegend = False ' ditto
        ToolTip1.SetToolTip(btnAddnew, "Add a new test series")
        ToolTip1.SetToolTip(btnPrev, "Navigate to the previous series")
        ToolTip1.SetToolTip(btnNext, "Navigate to the next series")
        ToolTip1.SetToolTip(btnDelete, "Delete the current series")
        ToolTip1.SetToolTip(btnRefresh, "Click to rescan and refresh the list of COM ports")
    End Sub

    ''' <summary>
    ''' Fills the "Select COM" list from the ports the control finds.
    ''' </summary>
    Private Sub ListCOMs()
        Dim CommPorts As String, arr() As String, i As Integer, item As String
        cboCOMs.Items.Clear()
        CommPorts = AxStrokeReader1.PortsAvailable
        If CommPorts = "" Then
            DisplayLine("No COM ports found")
        Else
            ' PortsAvailable is a comma-separated list, and i counts its entries, e.g. "COM1,COM3"
            ' gives 2.
            arr = Split(CommPorts, ",")
            i = 0
            For Each item In arr
                i += 1
                cboCOMs.Items.Add(item)
            Next item
            DisplayLine(Str(i) & " COM port(s) found")
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ListCOMs()
    End Sub

    ''' <summary>
    ''' The Configuration tab's settings, each saved under its control's name.
    ''' </summary>
    Private Function PrefControls() As Control()
        Return New Control() {cboUnits, cboDisp, cboLoad, cboSaveInt, chkCustom, txtMaxDisp, txtMaxLoad, txtSecsMax, _
            cboLoadCell, txtL1calcoeff, txtL1span, txtL2calcoeff, txtL2span, txtArea, selPot, selMag, txtD1sen, txtD2sen, cboRange}
    End Function

    Private Sub WriteUserSettings()
        Dim regkey As RegistryKey = Registry.CurrentUser.CreateSubKey(PrefsKey)
        For Each c As Object In PrefControls()
            If TypeOf c Is ButtonBase Then regkey.SetValue(c.Name, c.Checked) Else regkey.SetValue(c.Name, c.Text)
        Next
        regkey.Close()
    End Sub

    ''' <summary>
    ''' A control keeps its designer value where nothing is saved.
    ''' </summary>
    Private Sub GetUserSettings()
        Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey(PrefsKey)
        If regkey Is Nothing Then Exit Sub
        For Each c As Object In PrefControls()
            If TypeOf c Is ButtonBase Then c.Checked = regkey.GetValue(c.Name, c.Checked) Else c.Text = regkey.GetValue(c.Name, c.Text)
        Next
        regkey.Close()
    End Sub

    Private Sub btnSavePrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePrefs.Click
        WriteUserSettings()
    End Sub

    ''' <summary>
    ''' Makes the series the code indexes: Chart1 load v disp and its echo series 1; Chart2 load and
    ''' disp v time and its echo series 2; ChartR one series a test; ChartRtime a load and a disp
    ''' series a test. The custom maxima apply when ticked.
    ''' </summary>
    Private Sub ConfigureCharts()
        Dim i As Integer
        Chart1.Series(Chart1.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Load v Disp"
        Chart1.Series(Chart1.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Echo"
        Chart1.Axis.Left.Title.Caption = "Load"
        Chart1.Axis.Bottom.Title.Caption = "Displacement"
        Chart2.Series(Chart2.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Load"
        Chart2.Series(Chart2.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Disp"
        Chart2.Series(1).VerticalAxis = TeeChart.EVerticalAxis.aRightAxis
        Chart2.Series(Chart2.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Echo"
        Chart2.Axis.Left.Title.Caption = "Load"
        Chart2.Axis.Right.Title.Caption = "Displacement"
        Chart2.Axis.Bottom.Title.Caption = "Time (secs)"
        Chart2.Axis.Bottom.SetMinMax(0, 180)
        Chart2.Axis.Bottom.Increment = 15
        For i = 1 To 10
            ChartR.Series(ChartR.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Test " & i
            ChartRtime.Series(ChartRtime.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Load Test " & i
            ChartRtime.Series(ChartRtime.AddSeries(TeeChart.ESeriesClass.scLine)).Title = "Disp Test " & i
            ChartRtime.Series(2 * i - 1).VerticalAxis = TeeChart.EVerticalAxis.aRightAxis
        Next
        ChartRtime.Axis.Bottom.Title.Caption = "Time (secs)"
        If chkCustom.Checked Then
            Chart1.Axis.Bottom.SetMinMax(0, Val(txtMaxDisp.Text))
            Chart1.Axis.Left.SetMinMax(0, Val(txtMaxLoad.Text))
            Chart2.Axis.Left.SetMinMax(0, Val(txtMaxLoad.Text))
            Chart2.Axis.Right.SetMinMax(0, Val(txtMaxDisp.Text))
            Chart2.Axis.Bottom.SetMinMax(0, Val(txtSecsMax.Text))
        End If
    End Sub

    Private Sub DisplayLine(ByVal X As String)
        txtData.Text = txtData.Text & X & vbCrLf
        ' Moving the caret to the end before scrolling keeps the newest line in view.
        txtData.Select(txtData.Text.Length, 0)
        txtData.ScrollToCaret()
    End Sub
    Private Sub DisplayString(ByVal X As String)
        txtData.SelectionStart = Len(txtData.Text)
        ' Replacing an empty selection at the end appends X with no line break.
        txtData.SelectedText = X
    End Sub
    Private Sub ParseString(ByVal strRec As String)
        If Not strRec = "" Then
            strIncoming = strIncoming & strRec
            ' Waits until a line break follows the last colon, so a reading that arrives in two
            ' chunks is cut out whole.
            If CBool(InStr(strIncoming, ":")) AndAlso CBool(InStr(InStrRev(strIncoming, ":"), strIncoming, vbCrLf)) Then
                ' Keeps text from two characters after the last colon, e.g. "L: 12.5" & vbCrLf
                ' becomes "12.5" & vbCrLf.
                strIncoming = Mid(strIncoming, InStrRev(strIncoming, ":") + 2)
                If CBool(InStr(strIncoming, vbCrLf)) Then
                    ' Cuts at the vbCrLf position, so the CR is kept and the LF dropped: "12.5" &
                    ' vbCr.
                    strIncoming = Mid(strIncoming, 1, InStr(strIncoming, vbCrLf))
                    Datastream(strIncoming)
                End If
            End If
        End If
    End Sub

End Class
