' Stand-in for Spire.PdfViewer.Forms, written from this program's calls only (not the real product).
' No renderer: the control shows the text of the PDF's pages (read with PdfPig) in a read-only text box.

Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports SpireStandIn
Imports Pig = UglyToad.PdfPig

Namespace Spire.PdfViewer.Forms

    Public Enum ZoomMode
        FitWidth
    End Enum

    Public Class PdfDocumentViewer
        Inherits UserControl

        Private ReadOnly _text As New TextBox() With {
            .Multiline = True, .ReadOnly = True, .WordWrap = True, .ScrollBars = ScrollBars.Vertical,
            .Dock = DockStyle.Fill, .BackColor = Drawing.SystemColors.Window, .BorderStyle = BorderStyle.None}

        Public Sub New()
            Controls.Add(_text)
        End Sub

        ''' <summary>True once LoadFromFile has read the document (it loads synchronously).</summary>
        Public ReadOnly Property IsDocumentLoaded As Boolean

        ''' <summary>FitWidth wraps the text to the control's width.</summary>
        Public Property ZoomMode As ZoomMode = ZoomMode.FitWidth

        Public Sub LoadFromFile(fileName As String)
            _IsDocumentLoaded = False
            Dim sb As New StringBuilder()
            Using document = Pig.PdfDocument.Open(File.ReadAllBytes(fileName))
                For Each page In document.GetPages()
                    If document.NumberOfPages > 1 Then sb.AppendLine("--- Seite " & page.Number & " von " & document.NumberOfPages & " ---")
                    Dim text = PdfTextReader.PageText(page)
                    If text.Length = 0 AndAlso page.GetImages().Any() Then text = "[Bild]"
                    sb.AppendLine(text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
                    sb.AppendLine()
                Next
            End Using
            _text.WordWrap = (ZoomMode = ZoomMode.FitWidth)
            _text.Text = sb.ToString()
            _text.SelectionStart = 0
            _IsDocumentLoaded = True
        End Sub

    End Class

End Namespace
