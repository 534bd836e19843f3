Imports System.Data
Imports System.Data.OleDb
Imports AxTeeChart
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Public Class Pulltest
    Inherits System.Windows.Forms.Form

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
        If TabControl1.SelectedIndex = 4 Then
            WriteUserSettings()
        End If
    End Sub

    Private Sub Pulltest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CommPorts, cdocs As String, dtc() As DataColumn, arr() As String, i As Integer, item As String
        Dim j As Integer
        ' Lets handlers raised off the UI thread write to controls without raising the
        ' cross-thread exception.
        Control.CheckForIllegalCrossThreadCalls = False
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
        'Get the "data" folder for all files irrespective of current user or os version
        cdocs = CommonDocs
        ' VB's = treats Nothing as equal to "", so a missing registry value also falls back to My
        ' Documents.
        If cdocs = "" Then
            ypdocs = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\Pulltest\datafiles"
            dbpath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Velvovo\Pulltest\pulltest.mdb" 'DB name
        Else
            ypdocs = CommonDocs & "\Velvovo\Pulltest\datafiles"
            dbpath = CommonDocs & "\Velvovo\Pulltest\pulltest.mdb"
        End If
        'Create data and user files folder
        If System.IO.Directory.Exists(ypdocs) Then

        Else
            ' This also creates the Pulltest folder that holds the .mdb. The database file itself
            ' must already exist for con.Open.
            System.IO.Directory.CreateDirectory(ypdocs)
        End If
        progdate = True
        TestRunning = False
        btnStopTest.Enabled = False
        GetUserSettings()
        'connect to the db
        dbProvider = "PROVIDER=Microsoft.Jet.OLEDB.4.0;" 'to MS ACCESS database
        dbSource = "Data Source=" & dbpath & ";User Id=admin;Password=;" 'database name
        con.ConnectionString = dbProvider & dbSource
        con.Open()
        sql = "SELECT * FROM tests ORDER BY IDnumber"
        da = New OleDbDataAdapter(sql, con)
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
            If CBool(InStr(strIncoming, ":")) Then
                ' Keeps text from two characters after the first colon, e.g. "L: 12.5" & vbCrLf
                ' becomes "12.5" & vbCrLf.
                strIncoming = Mid(strIncoming, InStr(strIncoming, ":") + 2)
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
