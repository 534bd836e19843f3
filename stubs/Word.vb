' Stand-in for Microsoft Word, which can't be had here. Its document keeps the text typed and the
' pictures pasted into it, and SaveAs writes them as RTF to the named file, adding ".doc" as Word
' adds its default extension. Only the members Pulltest calls.
Imports System.IO
Imports System.Text

Namespace Word

    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ActiveDocument As Document
        Public ReadOnly Documents As New Documents(Me)
        Public ReadOnly Selection As New Selection(Me)
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add() As Document
            app.ActiveDocument = New Document(app.Selection.Font)
            Return app.ActiveDocument
        End Function
    End Class

    Public Class Font
        Public Name As String = "Times New Roman"
        Public Size As Single = 12
    End Class

    Public Class Document
        Private ReadOnly font As Font
        Friend ReadOnly Body As New StringBuilder

        Friend Sub New(ByVal font As Font)
            Me.font = font
        End Sub

        Public Sub SaveAs(ByVal FileName As String)
            File.WriteAllText(FileName & ".doc", "{\rtf1\ansi{\fonttbl{\f0 " & font.Name & ";}}" & Body.ToString() & "}")
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly app As Application
        Public ReadOnly Font As New Font

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Sub TypeText(ByVal Text As String)
            Text = Text.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbCrLf, "\par ")
            app.ActiveDocument.Body.Append("{\f0\fs" & CInt(Font.Size * 2) & " " & Text & "}")
        End Sub

        Public Sub TypeParagraph()
            app.ActiveDocument.Body.Append("\par ")
        End Sub

        ''' <summary>
        ''' Pastes the picture on the clipboard, kept as PNG in the RTF. Mono's X11 clipboard doesn't hand
        ''' pictures back, so under Mono there is none to paste.
        ''' </summary>
        Public Sub Paste()
            Dim picture As Image = Clipboard.GetImage()
            If picture Is Nothing Then Return
            Dim png As New MemoryStream
            picture.Save(png, Imaging.ImageFormat.Png)
            app.ActiveDocument.Body.Append("{\pict\pngblip\picw" & picture.Width & "\pich" & picture.Height & " " & BitConverter.ToString(png.ToArray()).Replace("-", "") & "}")
        End Sub
    End Class

End Namespace
