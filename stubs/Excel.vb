' Stand-in for Microsoft Excel, which can't be had here. It keeps the cells the program fills, and
' SaveAs writes them as tab-separated rows to the named file, adding ".xls" as Excel adds its
' default extension. Only the members Pulltest calls.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public UserControl As Boolean
        Public ReadOnly Workbooks As New Workbooks

        Public WriteOnly Property Cells(ByVal Row As Integer, ByVal Column As Integer) As Object
            Set(ByVal value As Object)
                Workbooks.Active.ActiveSheet.Cells((Row, Column)) = value
            End Set
        End Property
    End Class

    Public Class Workbooks
        Friend Active As Workbook

        Public Function Add() As Workbook
            Active = New Workbook
            Return Active
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Cells As New Dictionary(Of (Integer, Integer), Object)
    End Class

    Public Class Workbook
        Public ReadOnly ActiveSheet As New Worksheet

        Public Sub SaveAs(ByVal Filename As String)
            Dim cells = ActiveSheet.Cells
            Dim rows = From r In Enumerable.Range(1, cells.Keys.Max(Function(k) k.Item1))
                       Select String.Join(vbTab, From c In Enumerable.Range(1, cells.Keys.Max(Function(k) k.Item2))
                                                 Select If(cells.ContainsKey((r, c)), cells((r, c)), ""))
            File.WriteAllLines(Filename & ".xls", rows)
        End Sub
    End Class

End Namespace
