' Stand-in for Spire.XLS, written from this program's calls only (not the real product).
' Reads and writes .xlsx with DocumentFormat.OpenXml and writes a text-only PDF with PdfPig.
' Other formats (.xls, ...) throw NotSupportedException on LoadFromFile.

Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports SpireStandIn
Imports Sml = DocumentFormat.OpenXml.Spreadsheet

Namespace Spire.Xls

    Public Enum FileFormat
        PDF
    End Enum

    Public Class ConverterSetting
        ''' <summary>For the PDF export: shrink the font so that each sheet's rows fit the page width.</summary>
        Public Property SheetFitToPage As Boolean

        Friend Sub New()
        End Sub
    End Class

    Public Class Workbook
        Implements IDisposable

        ' The .xlsx as loaded or last saved; Nothing for a new workbook.
        Private _package As Byte()

        Public ReadOnly Property Worksheets As New WorksheetsCollection()
        Public ReadOnly Property ConverterSetting As New ConverterSetting()

        ''' <summary>A new workbook has one empty sheet.</summary>
        Public Sub New()
            Worksheets.Add("Tabelle1")
        End Sub

        Public Sub LoadFromFile(fileName As String)
            Dim bytes = OfficePackage.ReadPackage(fileName, ".xlsx")
            Dim sheets As New List(Of Worksheet)
            Using stream As New MemoryStream(bytes, False), doc = SpreadsheetDocument.Open(stream, False)
                Dim part = doc.WorkbookPart
                If part Is Nothing OrElse part.Workbook Is Nothing OrElse part.Workbook.Sheets Is Nothing Then
                    Throw New InvalidDataException("Die Datei enthält keine Excel-Arbeitsmappe.")
                End If
                Dim reader As New XlsxReader(part)
                For Each sheet In part.Workbook.Sheets.Elements(Of Sml.Sheet)()
                    ' Chart sheets and other non-grid sheets stay in the file untouched.
                    Dim sheetPart = TryCast(part.GetPartById(sheet.Id.Value), WorksheetPart)
                    If sheetPart Is Nothing Then Continue For
                    Dim worksheet As New Worksheet(sheet.Name.Value) With {.PartId = sheet.Id.Value}
                    reader.Read(sheetPart.Worksheet, worksheet)
                    sheets.Add(worksheet)
                Next
            End Using
            Worksheets.Items.Clear()
            Worksheets.Items.AddRange(sheets)
            _package = bytes
        End Sub

        ''' <summary>Saves as .xlsx: changed cells, column widths and footers are written into the package.</summary>
        Public Sub SaveToFile(fileName As String)
            Dim bytes As Byte()
            Using stream As New MemoryStream()
                Dim doc As SpreadsheetDocument
                If _package IsNot Nothing Then
                    stream.Write(_package, 0, _package.Length)
                    doc = SpreadsheetDocument.Open(stream, True)
                Else
                    doc = SpreadsheetDocument.Create(stream, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
                    doc.AddWorkbookPart().Workbook = New Sml.Workbook(New Sml.Sheets())
                End If
                Using doc
                    Dim writer As New XlsxWriter(doc.WorkbookPart)
                    For Each worksheet In Worksheets.Items
                        writer.Write(worksheet)
                    Next
                    writer.Finish()
                End Using
                bytes = stream.ToArray()
            End Using
            File.WriteAllBytes(fileName, bytes)
            _package = bytes
            For Each worksheet In Worksheets.Items
                worksheet.MarkSaved()
            Next
        End Sub

        ''' <summary>Saves as PDF holding the cells' text, one line a row, each sheet from a new page
        ''' with its left footer at the bottom.</summary>
        Public Sub SaveToFile(fileName As String, format As FileFormat)
            If format <> FileFormat.PDF Then Throw New NotSupportedException("Nur PDF wird unterstützt.")
            Using writer As New TextPdfWriter()
                For Each worksheet In Worksheets.Items
                    writer.AddBlock(worksheet.TextLines(), worksheet.PageSetup.LeftFooter, 10, False, ConverterSetting.SheetFitToPage)
                Next
                writer.Save(fileName)
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Worksheets.Items.Clear()
            _package = Nothing
        End Sub

    End Class

    Public Class WorksheetsCollection
        Implements IEnumerable(Of Worksheet)

        Friend ReadOnly Items As New List(Of Worksheet)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return Items(index)
            End Get
        End Property

        Public Function Add(sheetName As String) As Worksheet
            If Items.Any(Function(s) String.Equals(s.Name, sheetName, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Ein Arbeitsblatt mit dem Namen """ & sheetName & """ existiert bereits.")
            End If
            Dim sheet As New Worksheet(sheetName)
            Items.Add(sheet)
            Return sheet
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Worksheet) Implements IEnumerable(Of Worksheet).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
