Imports System.Drawing
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing
Imports S = DocumentFormat.OpenXml.Spreadsheet
Imports P = DocumentFormat.OpenXml.Presentation
Imports A = DocumentFormat.OpenXml.Drawing

''' <summary>Small files of each kind the program previews, made for the tests.</summary>
Public Module TestFiles
    ''' <summary>
    ''' Disposing the document at End Using writes the package to the file, so the returned path can
    ''' be read at once; its one paragraph holds Text.
    ''' </summary>
    Public Function Docx(FilePath As String, Text As String) As String
        Using Document = WordprocessingDocument.Create(FilePath, WordprocessingDocumentType.Document)
            Document.AddMainDocumentPart().Document = New W.Document(New W.Body(New W.Paragraph(New W.Run(New W.Text(Text)))))
        End Using
        Return FilePath
    End Function
    Public Function Xlsx(FilePath As String, Text As String) As String
        ' The single cell A1 holds Text as an inline string, so no shared-string part is needed,
        ' and its row index 1 matches that reference. The sheet "Tabelle1" is tied to its part by
        ' the relationship id.
        Using Document = SpreadsheetDocument.Create(FilePath, SpreadsheetDocumentType.Workbook)
            Dim WorkbookPart = Document.AddWorkbookPart()
            WorkbookPart.Workbook = New S.Workbook()
            Dim SheetPart = WorkbookPart.AddNewPart(Of WorksheetPart)()
            SheetPart.Worksheet = New S.Worksheet(New S.SheetData(New S.Row(New S.Cell With {.CellReference = "A1", .DataType = S.CellValues.InlineString, .InlineString = New S.InlineString(New S.Text(Text))}) With {.RowIndex = 1UI}))
            WorkbookPart.Workbook.AppendChild(New S.Sheets(New S.Sheet With {.Id = WorkbookPart.GetIdOfPart(SheetPart), .SheetId = 1UI, .Name = "Tabelle1"}))
        End Using
        Return FilePath
    End Function
    Public Function Pptx(FilePath As String, Text As String) As String
        ' One slide with one shape holds Text. Its id 256 is the lowest slide id the format
        ' allows, and the relationship id links it to the slide part.
        Using Document = PresentationDocument.Create(FilePath, PresentationDocumentType.Presentation)
            Dim PresentationPart = Document.AddPresentationPart()
            Dim SlidePart = PresentationPart.AddNewPart(Of SlidePart)()
            SlidePart.Slide = New P.Slide(New P.CommonSlideData(New P.ShapeTree(New P.Shape(New P.TextBody(New A.BodyProperties, New A.Paragraph(New A.Run(New A.Text(Text))))))))
            PresentationPart.Presentation = New P.Presentation(New P.SlideIdList(New P.SlideId With {.Id = 256UI, .RelationshipId = PresentationPart.GetIdOfPart(SlidePart)}))
        End Using
        Return FilePath
    End Function
    Public Function Png(FilePath As String) As String
        ' A 40 by 20 pixel bitmap is filled red and saved as PNG.
        Using Image As New Bitmap(40, 20)
            Graphics.FromImage(Image).Clear(Color.Red)
            Image.Save(FilePath, Imaging.ImageFormat.Png)
        End Using
        Return FilePath
    End Function
    ''' <summary>The text of every XML part of an Office file whose name starts with PartName.</summary>
    Public Function PartsText(FilePath As String, PartName As String) As String
        ' Every archive entry whose full name starts with PartName, such as "word/document" for
        ' "word/document.xml", is read and joined in archive order; with no match the result is
        ' empty.
        Using Archive = IO.Compression.ZipFile.OpenRead(FilePath)
            Return String.Concat(Archive.Entries.Where(Function(x) x.FullName.StartsWith(PartName)).Select(Function(x) New StreamReader(x.Open).ReadToEnd))
        End Using
    End Function
End Module
