''' <summary>
''' Shows the table dtt1 in a grid and offers two exports: one copies every cell to the clipboard,
''' the other builds an Excel workbook through late-bound COM, cell by cell, and saves it in the
''' test's data folder. The grid is bound only when the form is shown. When an Excel export
''' completes, its COM objects are handed to releaseobject, and any failure during the export is
''' logged through WriteLog.
''' </summary>
Public Class ReportGrid

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            imgAni.Visible = True
            lblInfo.Text = "*PLEASE WAIT...Exporting to Excel can take several minutes. Excel will load when complete."
            Dim xlsApp As Object
            Dim xlsWrk As Object
            Dim xlsShe As Object
            Dim col As Integer
            Dim row As Integer

            'Create an Instance of Excel, workbook and sheet
            xlsApp = CreateObject("Excel.Application")
            xlsWrk = xlsApp.Workbooks.Add
            xlsShe = xlsWrk.ActiveSheet

            With dtt1

                col = 0
                row = 0

                ' Excel cells are 1-based, so the titles fill row 1 from column 1 and the data
                ' rows begin at row 2.
                For Each column As DataColumn In .Columns 'column titles
                    col = col + 1
                    xlsApp.Cells(1, col) = column.ColumnName
                Next

                For Each columnrow As DataRow In .Rows 'data into cells
                    row = row + 1
                    col = 0
                    For Each column As DataColumn In .Columns
                        col = col + 1
                        xlsApp.Cells(row + 1, col) = columnrow(column.ColumnName)
                    Next
                    ' Yielding to the message loop after each row lets the wait animation and
                    ' label keep updating during a long export.
                    Application.DoEvents()
                Next

            End With

            imgAni.Visible = False
            lblInfo.Text = "Export to Excel operation complete"

            xlsApp.Visible = True
            xlsApp.UserControl = True

            ' The workbook is named from TestDate and TestName inside the folder
            ' DataFolder\TestName ID_AutoID, and a failing SaveAs drops to the Catch below with
            ' Excel already visible to the user.
            xlsWrk.SaveAs(DataFolder & "\" & TestName & " ID_" & AutoID & "\" & TestDate & " " & TestName)

            lblInfo.Text = "Export to Excel operation complete" & vbCrLf & "File saved in " & DataFolder & "\" & TestName & " ID_" & AutoID

            'the following releases the com objects and clears them from memory
            releaseobject(xlsApp)
            releaseobject(xlsWrk)
            releaseobject(xlsShe)
        Catch ex As Exception
            imgAni.Visible = False
            lblInfo.Text = "Error exporting to Excel" & vbCrLf & "Try leaving the MS Excel application open or ensure there is not already a file with the same name"
            WriteLog("Export to Excel error: " & ex.ToString)
        End Try
    End Sub

    Public Sub releaseobject(ByVal obj As Object)
        Try
            ' ReleaseComObject drops the runtime wrapper's hold on the Excel object, while setting
            ' obj to Nothing clears only this ByVal parameter and not the caller's variable.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        End Try
    End Sub

    Private Sub ReportGrid_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            lblInfo.Text = ""
            imgAni.Visible = False
            ' Binding happens on Shown, so dtt1 must be filled before the form is displayed.
            DataGridView1.DataSource = dtt1
        Catch ex As Exception
            WriteLog("Error in loading gridview: " & ex.ToString)
            MsgBox("Error in loading gridview: " & ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Selecting every cell first makes GetClipboardContent cover the whole grid rather than
        ' only the user's current selection.
        DataGridView1.SelectAll()

        ' An empty grid has no cells to copy, and its Nothing content is not put on the clipboard.
        Dim content As DataObject = DataGridView1.GetClipboardContent
        If content Is Nothing Then Exit Sub
        Clipboard.SetDataObject(content)
        MsgBox("Data has been copied to the clipboard" & vbCrLf & "This data can now be pasted into most documents such as Notepad, Word, etc.")
    End Sub

End Class
