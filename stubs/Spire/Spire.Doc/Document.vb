' Stand-in for Spire.Doc, written from this program's calls only (not the real product).
' Reads and writes .docx with DocumentFormat.OpenXml, reads plain .txt, and writes a text-only
' PDF with PdfPig. Other formats (.doc, .rtf, ...) throw NotSupportedException on LoadFromFile.

Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports SpireStandIn
Imports Wml = DocumentFormat.OpenXml.Wordprocessing

Namespace Spire.Doc

    Public Class Document
        Implements IDisposable

        ' The .docx as loaded; Nothing for a new document or one read from plain text.
        Private _package As Byte()

        Public ReadOnly Property Sections As New SectionCollection()

        Public Sub LoadFromFile(fileName As String)
            Sections.Items.Clear()
            _package = Nothing
            If Path.GetExtension(fileName).Equals(".txt", StringComparison.OrdinalIgnoreCase) Then
                Dim lines = ReadText(fileName).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                Sections.Items.Add(New Section(-1, lines.ToList(), Nothing))
            Else
                Dim bytes = OfficePackage.ReadPackage(fileName, ".docx")
                ReadSections(bytes)
                _package = bytes
            End If
        End Sub

        Public Function AddSection() As Section
            Dim section As New Section(-1, New List(Of String), Nothing)
            Sections.Items.Add(section)
            Return section
        End Function

        ''' <summary>Saves as .docx; changed footers become new footer parts referenced from their sections.</summary>
        Public Sub SaveToFile(fileName As String)
            Dim bytes As Byte()
            Using stream As New MemoryStream()
                If _package IsNot Nothing Then
                    stream.Write(_package, 0, _package.Length)
                    Using doc = WordprocessingDocument.Open(stream, True)
                        WriteSections(doc.MainDocumentPart)
                    End Using
                Else
                    Using doc = WordprocessingDocument.Create(stream, WordprocessingDocumentType.Document)
                        Dim main = doc.AddMainDocumentPart()
                        main.Document = New Wml.Document(New Wml.Body())
                        WriteSections(main)
                    End Using
                End If
                bytes = stream.ToArray()
            End Using
            File.WriteAllBytes(fileName, bytes)
        End Sub

        ''' <summary>Saves as PDF holding the text of the document: each section starts a page, its footer
        ''' text is at the bottom of its pages. Fonts are always the standard PDF font.</summary>
        Public Sub SaveToFile(fileName As String, parameters As ToPdfParameterList)
            Using writer As New TextPdfWriter()
                For Each section In Sections.Items
                    writer.AddBlock(section.BodyLines, String.Join(" ", section.HeadersFooters.Footer.Texts), 11, False, False)
                Next
                writer.Save(fileName)
            End Using
        End Sub

        Public Sub Close()
            Sections.Items.Clear()
            _package = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' ---- reading ----

        ' Text files: UTF-8 (or UTF-16 with its byte order mark), else Windows-1252 as Windows editors write it.
        Private Shared Function ReadText(fileName As String) As String
            Dim bytes = File.ReadAllBytes(fileName)
            If bytes.Length >= 2 AndAlso ((bytes(0) = &HFF AndAlso bytes(1) = &HFE) OrElse (bytes(0) = &HFE AndAlso bytes(1) = &HFF)) Then
                Using reader As New StreamReader(New MemoryStream(bytes), True)
                    Return reader.ReadToEnd()
                End Using
            End If
            Try
                Return New System.Text.UTF8Encoding(False, True).GetString(bytes).TrimStart(ChrW(&HFEFF))
            Catch ex As System.Text.DecoderFallbackException
                Return System.Text.Encoding.GetEncoding(1252).GetString(bytes)
            End Try
        End Function

        Private Sub ReadSections(bytes As Byte())
            Using stream As New MemoryStream(bytes, False), doc = WordprocessingDocument.Open(stream, False)
                Dim main = doc.MainDocumentPart
                Dim body = If(main Is Nothing OrElse main.Document Is Nothing, Nothing, main.Document.Body)
                If body Is Nothing Then Throw New InvalidDataException("Die Datei enthält kein Word-Dokument.")
                Dim lines As New List(Of String)
                Dim footer As List(Of String) = Nothing
                Dim index = 0
                For Each element In body.ChildElements
                    If TypeOf element Is Wml.SectionProperties Then Continue For
                    lines.AddRange(BlockLines(element))
                    Dim paragraph = TryCast(element, Wml.Paragraph)
                    Dim properties = If(paragraph Is Nothing OrElse paragraph.ParagraphProperties Is Nothing, Nothing, paragraph.ParagraphProperties.SectionProperties)
                    If properties IsNot Nothing Then
                        footer = If(FooterLines(main, properties), footer)
                        Sections.Items.Add(New Section(index, lines, footer))
                        index += 1
                        lines = New List(Of String)
                    End If
                Next
                ' The body's own sectPr is the last section (counted even when the file lacks it).
                Dim last = body.GetFirstChild(Of Wml.SectionProperties)()
                If last IsNot Nothing Then footer = If(FooterLines(main, last), footer)
                Sections.Items.Add(New Section(index, lines, footer))
            End Using
        End Sub

        ' Footer paragraphs of the section's default footer; Nothing when the section inherits it.
        Private Shared Function FooterLines(main As MainDocumentPart, properties As Wml.SectionProperties) As List(Of String)
            For Each reference In properties.Elements(Of Wml.FooterReference)()
                If reference.Type IsNot Nothing AndAlso reference.Type.Value <> Wml.HeaderFooterValues.Default Then Continue For
                Dim part = TryCast(main.GetPartById(reference.Id.Value), FooterPart)
                If part Is Nothing OrElse part.Footer Is Nothing Then Return New List(Of String)
                Return part.Footer.Descendants(Of Wml.Paragraph)().Select(Function(p) ParagraphText(p)).ToList()
            Next
            Return Nothing
        End Function

        Private Shared Function BlockLines(element As OpenXmlElement) As IEnumerable(Of String)
            If TypeOf element Is Wml.Paragraph Then Return ParagraphText(DirectCast(element, Wml.Paragraph)).Split(ChrW(10))
            If TypeOf element Is Wml.Table Then
                Return element.Elements(Of Wml.TableRow)().Select(
                    Function(row) String.Join("   ", row.Elements(Of Wml.TableCell)().Select(
                        Function(cell) String.Join(" ", cell.Descendants(Of Wml.Paragraph)().Select(Function(p) ParagraphText(p))))))
            End If
            Dim paragraphs = element.Descendants(Of Wml.Paragraph)().ToList()
            If paragraphs.Count > 0 Then Return paragraphs.Select(Function(p) ParagraphText(p))
            Return If(element.InnerText.Length > 0, {element.InnerText}, New String() {})
        End Function

        Private Shared Function ParagraphText(paragraph As Wml.Paragraph) As String
            Dim sb As New System.Text.StringBuilder()
            For Each node In paragraph.Descendants()
                If TypeOf node Is Wml.Text Then
                    sb.Append(DirectCast(node, Wml.Text).Text)
                ElseIf TypeOf node Is Wml.TabChar Then
                    sb.Append(vbTab)
                ElseIf TypeOf node Is Wml.Break OrElse TypeOf node Is Wml.CarriageReturn Then
                    sb.Append(ChrW(10))
                End If
            Next
            Return sb.ToString()
        End Function

        ' ---- writing ----

        Private Sub WriteSections(main As MainDocumentPart)
            Dim body = main.Document.Body
            ' Sections that exist only in memory: body text (from .txt or added) and a sectPr each.
            Dim sectionProperties = SectionPropertiesOf(body, _package IsNot Nothing)
            For Each section In Sections.Items
                If section.SourceIndex >= 0 AndAlso section.SourceIndex < sectionProperties.Count Then Continue For
                Dim final = body.Elements(Of Wml.SectionProperties)().LastOrDefault()
                If final IsNot Nothing Then
                    ' The former last section keeps its properties in its last paragraph.
                    Dim carrier As New Wml.Paragraph(New Wml.ParagraphProperties(final.CloneNode(True)))
                    body.InsertBefore(carrier, final)
                    final.Remove()
                End If
                For Each line In section.BodyLines
                    body.AppendChild(TextParagraph(line))
                Next
                Dim properties = If(final IsNot Nothing, DirectCast(final.CloneNode(True), Wml.SectionProperties), NewSectionProperties())
                properties.RemoveAllChildren(Of Wml.FooterReference)()
                properties.RemoveAllChildren(Of Wml.HeaderReference)()
                body.AppendChild(properties)
                sectionProperties = SectionPropertiesOf(body, True)
                section.SourceIndex = sectionProperties.Count - 1
            Next
            ' Changed footers: a new footer part, referenced as the default footer of the section.
            For Each section In Sections.Items
                Dim footer = section.HeadersFooters.Footer
                If Not footer.Changed Then Continue For
                Dim properties = sectionProperties(section.SourceIndex)
                Dim part = main.AddNewPart(Of FooterPart)()
                Dim content As New Wml.Footer()
                For Each footerLine In footer.Texts
                    content.AppendChild(TextParagraph(footerLine))
                Next
                If Not content.HasChildren Then content.AppendChild(New Wml.Paragraph())
                part.Footer = content
                For Each old In properties.Elements(Of Wml.FooterReference)().ToList()
                    If old.Type Is Nothing OrElse old.Type.Value = Wml.HeaderFooterValues.Default Then old.Remove()
                Next
                ' Header and footer references come first in a sectPr.
                properties.PrependChild(New Wml.FooterReference() With {.Type = Wml.HeaderFooterValues.Default, .Id = main.GetIdOfPart(part)})
            Next
            ' Drop footer parts that no section refers to any more.
            Dim used = body.Descendants(Of Wml.FooterReference)().Select(Function(r) r.Id.Value).ToList()
            For Each part In main.FooterParts.ToList()
                If Not used.Contains(main.GetIdOfPart(part)) Then main.DeletePart(part)
            Next
            main.Document.Save()
        End Sub

        ' The sectPr elements in document order; the body's own one is last (created when asked for).
        Private Shared Function SectionPropertiesOf(body As Wml.Body, createFinal As Boolean) As List(Of Wml.SectionProperties)
            Dim result = body.Elements(Of Wml.Paragraph)().
                Where(Function(p) p.ParagraphProperties IsNot Nothing AndAlso p.ParagraphProperties.SectionProperties IsNot Nothing).
                Select(Function(p) p.ParagraphProperties.SectionProperties).ToList()
            Dim final = body.Elements(Of Wml.SectionProperties)().LastOrDefault()
            If final Is Nothing AndAlso createFinal Then
                final = NewSectionProperties()
                body.AppendChild(final)
            End If
            If final IsNot Nothing Then result.Add(final)
            Return result
        End Function

        Private Shared Function NewSectionProperties() As Wml.SectionProperties
            ' A4 portrait with 2.5 cm margins (twentieths of a point).
            Return New Wml.SectionProperties(
                New Wml.PageSize() With {.Width = 11906UI, .Height = 16838UI},
                New Wml.PageMargin() With {.Top = 1417, .Bottom = 1134, .Left = 1417UI, .Right = 1417UI,
                                           .Header = 708UI, .Footer = 708UI, .Gutter = 0UI})
        End Function

        Private Shared Function TextParagraph(text As String) As Wml.Paragraph
            Dim run As New Wml.Run()
            Dim lines = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
            For i = 0 To lines.Length - 1
                If i > 0 Then run.AppendChild(New Wml.Break())
                run.AppendChild(New Wml.Text(lines(i)) With {.Space = SpaceProcessingModeValues.Preserve})
            Next
            Return New Wml.Paragraph(run)
        End Function

    End Class

    ''' <summary>Options of the PDF export; the stand-in always uses the standard PDF font.</summary>
    Public Class ToPdfParameterList
        Public Property IsEmbeddedAllFonts As Boolean
    End Class

End Namespace
