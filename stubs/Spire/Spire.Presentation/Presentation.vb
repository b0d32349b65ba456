' Stand-in for Spire.Presentation, written from this program's calls only (not the real product).
' Reads the slides' text of a .pptx with DocumentFormat.OpenXml and writes it to a PDF with PdfPig,
' one landscape page a slide. Other formats (.ppt, ...) throw NotSupportedException on LoadFromFile.

Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports SpireStandIn
Imports Dml = DocumentFormat.OpenXml.Drawing
Imports Pml = DocumentFormat.OpenXml.Presentation

Namespace Spire.Presentation

    ''' <summary>
    ''' Only PDF is defined here. Spire.Presentation's FileFormat also lists the PowerPoint formats,
    ''' so this stub cannot save back to a presentation file.
    ''' </summary>
    Public Enum FileFormat
        PDF
    End Enum

    Public Class Presentation
        Implements IDisposable

        ' Text lines of each slide, in the presentation's order.
        Private ReadOnly _slides As New List(Of List(Of String))

        Public Sub LoadFromFile(fileName As String)
            Dim bytes = OfficePackage.ReadPackage(fileName, ".pptx")
            Dim slides As New List(Of List(Of String))
            Using stream As New MemoryStream(bytes, False), doc = PresentationDocument.Open(stream, False)
                Dim part = doc.PresentationPart
                If part Is Nothing OrElse part.Presentation Is Nothing Then Throw New InvalidDataException("Die Datei enthält keine Präsentation.")
                If part.Presentation.SlideIdList IsNot Nothing Then
                    For Each slideId In part.Presentation.SlideIdList.Elements(Of Pml.SlideId)()
                        Dim slidePart = TryCast(part.GetPartById(slideId.RelationshipId.Value), SlidePart)
                        If slidePart Is Nothing OrElse slidePart.Slide Is Nothing Then Continue For
                        slides.Add(slidePart.Slide.Descendants(Of Dml.Paragraph)().
                            Select(Function(p) ParagraphText(p)).Where(Function(t) t.Trim().Length > 0).ToList())
                    Next
                End If
            End Using
            _slides.Clear()
            _slides.AddRange(slides)
        End Sub

        ''' <summary>
        ''' Pictures, shapes and slide layout are not drawn; only the collected text lines reach the
        ''' PDF. Spire.Presentation renders each slide as it looks.
        ''' </summary>
        Public Sub SaveToFile(fileName As String, format As FileFormat)
            If format <> FileFormat.PDF Then Throw New NotSupportedException("Nur PDF wird unterstützt.")
            Using writer As New TextPdfWriter()
                For Each slide In _slides
                    writer.AddBlock(slide, "", 14, True, False)
                Next
                writer.Save(fileName)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _slides.Clear()
        End Sub

        Private Shared Function ParagraphText(paragraph As Dml.Paragraph) As String
            Dim sb As New System.Text.StringBuilder()
            For Each node In paragraph.ChildElements
                If TypeOf node Is Dml.Run OrElse TypeOf node Is Dml.Field Then
                    sb.Append(node.InnerText)
                ElseIf TypeOf node Is Dml.Break Then
                    sb.Append(" ")
                End If
            Next
            Return sb.ToString()
        End Function

    End Class

End Namespace
