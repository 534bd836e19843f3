''' <summary>
''' A form that shows the table dtt2 in a grid and lets the user export it to a new Excel workbook
''' or copy it to the clipboard. When the form is shown, the grid is bound to dtt2, so the grid and
''' the export read the same table. The export drives Excel through late-bound COM, writes one
''' header row and then one row per data row, saves the workbook and releases the COM references
''' with releaseobject. Errors are written to the log with WriteLog rather than passed on.
''' </summary>
Public Class ReportGrid2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            imgAni.Visible = True
            Me.lblInfo.Text = "*PLEASE WAIT...Exporting to Excel can take several minutes. Excel will load when complete."
            Dim oExcel As Object
            Dim oBook As Object
            Dim oSheet As Object

            'Start a new workbook in Excel.

            oExcel = CreateObject("Excel.Application")
            oBook = oExcel.Workbooks.Add

            'Add data to cells of the first worksheet in the new workbook.

            oSheet = oBook.ActiveSheet
            ' Excel cells are 1-based and row 1 holds the column names, so DataRow n goes to sheet
            ' row n+1; for example, the first DataRow lands in row 2.
            Dim colCount As Integer = 0
            Dim rowCount As Integer = 0
            For Each col As DataColumn In dtt2.Columns
                colCount += 1
                oExcel.Cells(1, colCount) = col.ColumnName
            Next
            For Each row As DataRow In dtt2.Rows
                rowCount += 1
                ' The column counter restarts for each row so that each row begins at column 1.
                colCount = 0
                For Each col As DataColumn In dtt2.Columns
                    colCount += 1
                    oExcel.Cells(rowCount + 1, colCount) = row(col.ColumnName)
                Next
                ' Pumping messages here lets the label and animation repaint during the slow
                ' cell-by-cell loop.
                System.Windows.Forms.Application.DoEvents()
            Next

            imgAni.Visible = False
            Me.lblInfo.Text = "Export to Excel operation complete"

            ' Make sure Excel is visible and give the user control
            ' of Microsoft Excel's lifetime.
            oExcel.Visible = True
            ' Handing Excel's lifetime to the user keeps it open after the references below are
            ' released.
            oExcel.UserControl = True

            ' Make sure you release object references.
            oBook.SaveAs(DataFolder & "\" & TestName & " ID_" & AutoID & "\" & TestDate & " " & TestName & " with Time")
            Me.lblInfo.Text = "Export to Excel operation complete" & vbCr & vbLf & "File saved in " & DataFolder & "\" & TestName & " ID_" & AutoID
            releaseobject(oExcel)
            releaseobject(oBook)
            releaseobject(oSheet)

        Catch ex As Exception
            imgAni.Visible = False
            Me.lblInfo.Text = "Error exporting to Excel" & vbCr & vbLf & "Try leaving the MS Excel application open or ensure there is not already a file with the same name"
            WriteLog("Export to Excel error: " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Releases a COM reference and ignores any error, so cleanup never stops the export.
    ''' </summary>
    Public Sub releaseobject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        End Try
    End Sub
    Private Sub ReportGrid2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Me.lblInfo.Text = ""
            imgAni.Visible = False
            Me.DataGridView1.DataSource = dtt2
        Catch ex As Exception
            WriteLog("Error in loading gridview: " & ex.ToString)
            MsgBox("Error in loading gridview: " & ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' GetClipboardContent copies only the selected cells, so every cell is selected first.
        Me.DataGridView1.SelectAll()
        ' An empty grid has no cells to copy, and its Nothing content is not put on the clipboard.
        Dim content As DataObject = Me.DataGridView1.GetClipboardContent()
        If content Is Nothing Then Exit Sub
        Clipboard.SetDataObject(content)
        MsgBox("Data has been copied to the clipboard" & vbCr & vbLf & "This data can now be pasted into most documents such as Notepad, Word, etc.")
    End Sub

    Private Sub ReportGrid2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
