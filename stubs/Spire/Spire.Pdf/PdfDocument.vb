' Stand-in for Spire.Pdf, written from this program's calls only (not the real product).
' Reads PDFs (text of the pages) and builds new ones (pages with images) with PdfPig.

Imports System.Drawing
Imports System.IO
Imports Spire.Pdf.Graphics
Imports SpireStandIn
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Writer
Imports Pig = UglyToad.PdfPig

Namespace Spire.Pdf

    Public Class PdfDocument
        Implements IDisposable

        Private _source As Pig.PdfDocument

        Public ReadOnly Property Pages As New PdfPageCollection()

        Public Sub LoadFromFile(fileName As String)
            Close()
            _source = Pig.PdfDocument.Open(File.ReadAllBytes(fileName))
            For number = 1 To _source.NumberOfPages
                Pages.Items.Add(New PdfPageBase(_source, number))
            Next
        End Sub

        ''' <summary>Writes the pages (copies of loaded ones, new ones A4) with the images drawn on them.</summary>
        Public Sub SaveToFile(fileName As String)
            Using builder As New PdfDocumentBuilder()
                For Each page In Pages.Items
                    Dim target = If(page.SourceNumber > 0, builder.AddPage(_source, page.SourceNumber), builder.AddPage(page.Size.Width, page.Size.Height))
                    Dim height = target.PageSize.Height
                    For Each placed In page.Canvas.Drawings
                        ' Top-left origin with y downwards, as the callers measure, to PDF's bottom-left origin.
                        Dim r = placed.Item2
                        Dim area As New PdfRectangle(r.Left, height - r.Bottom, r.Right, height - r.Top)
                        If placed.Item1.IsJpeg Then target.AddJpeg(placed.Item1.Bytes, area) Else target.AddPng(placed.Item1.Bytes, area)
                    Next
                Next
                If Pages.Items.Count = 0 Then builder.AddPage(PdfPageBase.A4.Width, PdfPageBase.A4.Height)
                File.WriteAllBytes(fileName, builder.Build())
            End Using
        End Sub

        Public Sub Close()
            Pages.Items.Clear()
            If _source IsNot Nothing Then _source.Dispose()
            _source = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class PdfPageCollection
        Implements IEnumerable(Of PdfPageBase)

        Friend ReadOnly Items As New List(Of PdfPageBase)

        Friend Sub New()
        End Sub

        ''' <summary>Adds an empty A4 page.</summary>
        Public Function Add() As PdfPageBase
            Dim page As New PdfPageBase(Nothing, 0)
            Items.Add(page)
            Return page
        End Function

        Public Function GetEnumerator() As IEnumerator(Of PdfPageBase) Implements IEnumerable(Of PdfPageBase).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class PdfPageBase
        Friend Shared ReadOnly A4 As New SizeF(595, 842)

        Private ReadOnly _source As Pig.PdfDocument
        ' Page number in the loaded document; 0 for a new page.
        Friend ReadOnly SourceNumber As Integer

        Public ReadOnly Property Canvas As New PdfCanvas()
        ''' <summary>Page size in points.</summary>
        Public ReadOnly Property Size As SizeF

        Friend Sub New(source As Pig.PdfDocument, number As Integer)
            _source = source
            SourceNumber = number
            If source IsNot Nothing Then
                Dim page = source.GetPage(number)
                Size = New SizeF(CSng(page.Width), CSng(page.Height))
            Else
                Size = A4
            End If
        End Sub

        ''' <summary>The page's text, one line per text line; "" for a new page.</summary>
        Public Function ExtractText() As String
            If _source Is Nothing Then Return ""
            Return PdfTextReader.PageText(_source.GetPage(SourceNumber))
        End Function
    End Class

End Namespace
