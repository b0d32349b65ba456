' Stand-in for Spire.XLS, written from this program's calls only (not the real product).
' Reading worksheets from and writing them into an .xlsx package with DocumentFormat.OpenXml.

Imports System.Globalization
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports Sml = DocumentFormat.OpenXml.Spreadsheet

Namespace Spire.Xls

    ' Number formats Excel knows without listing them in the file (the ones a reader meets most).
    Friend Module BuiltInFormats
        Friend Function Code(id As UInteger) As String
            Select Case id
                Case 1 : Return "0"
                Case 2 : Return "0.00"
                Case 3 : Return "#,##0"
                Case 4 : Return "#,##0.00"
                Case 9 : Return "0%"
                Case 10 : Return "0.00%"
                Case 14 To 17 : Return "dd.mm.yyyy"
                Case 18 To 21, 45 To 47 : Return "hh:mm:ss"
                Case 22 : Return "dd.mm.yyyy hh:mm"
                Case 49 : Return "@"
                ' Ids not listed here, such as 11 and 12, which the OpenXML standard also defines
                ' as built-in formats, come back as General in this stub, while the real library
                ' reports their defined codes.
                Case Else : Return "General"
            End Select
        End Function
    End Module

    Friend Class XlsxReader
        Private ReadOnly _strings As New List(Of String)
        Private ReadOnly _stylesheet As Sml.Stylesheet

        Friend Sub New(part As WorkbookPart)
            If part.SharedStringTablePart IsNot Nothing AndAlso part.SharedStringTablePart.SharedStringTable IsNot Nothing Then
                For Each item In part.SharedStringTablePart.SharedStringTable.Elements(Of Sml.SharedStringItem)()
                    _strings.Add(ItemText(item))
                Next
            End If
            If part.WorkbookStylesPart IsNot Nothing Then _stylesheet = part.WorkbookStylesPart.Stylesheet
        End Sub

        Friend Sub Read(source As Sml.Worksheet, target As Worksheet)
            Dim data = source.GetFirstChild(Of Sml.SheetData)()
            If data IsNot Nothing Then
                Dim rowIndex = 0
                For Each row In data.Elements(Of Sml.Row)()
                    rowIndex = If(row.RowIndex IsNot Nothing, CInt(row.RowIndex.Value), rowIndex + 1)
                    Dim columnIndex = 0
                    For Each cell In row.Elements(Of Sml.Cell)()
                        columnIndex = If(cell.CellReference IsNot Nothing, Worksheet.ParseCell(cell.CellReference.Value).Item2, columnIndex + 1)
                        ReadCell(cell, target.GetCell(rowIndex, columnIndex))
                    Next
                Next
            End If
            Dim headerFooter = source.GetFirstChild(Of Sml.HeaderFooter)()
            If headerFooter IsNot Nothing AndAlso headerFooter.OddFooter IsNot Nothing Then
                target.PageSetup.OddFooter = headerFooter.OddFooter.Text
            End If
        End Sub

        Private Sub ReadCell(source As Sml.Cell, target As XCell)
            Dim raw = If(source.CellValue IsNot Nothing, source.CellValue.Text, Nothing)
            Dim type = If(source.DataType IsNot Nothing, source.DataType.Value, Sml.CellValues.Number)
            If type = Sml.CellValues.InlineString Then
                target.Kind = CellKind.Text
                target.Text = If(source.InlineString IsNot Nothing, ItemText(source.InlineString), "")
            ElseIf raw Is Nothing Then
                target.Kind = CellKind.Empty
            ElseIf type = Sml.CellValues.SharedString Then
                Dim index As Integer
                target.Kind = CellKind.Text
                target.Text = If(Integer.TryParse(raw, index) AndAlso index >= 0 AndAlso index < _strings.Count, _strings(index), "")
            ElseIf type = Sml.CellValues.Number AndAlso Double.TryParse(raw, NumberStyles.Float, CultureInfo.InvariantCulture, target.Number) Then
                target.Kind = CellKind.Number
            ElseIf type = Sml.CellValues.Boolean Then
                target.Kind = CellKind.Text
                target.Text = If(raw = "1", "WAHR", "FALSCH")
            Else
                target.Kind = CellKind.Text
                target.Text = raw
            End If
            target.StyleIndex = If(source.StyleIndex IsNot Nothing, source.StyleIndex.Value, 0UI)
            ReadStyle(target)
        End Sub

        Private Sub ReadStyle(target As XCell)
            If _stylesheet Is Nothing OrElse _stylesheet.CellFormats Is Nothing Then Return
            Dim format = _stylesheet.CellFormats.Elements(Of Sml.CellFormat)().ElementAtOrDefault(CInt(target.StyleIndex))
            If format Is Nothing Then Return
            Dim numberFormatId = If(format.NumberFormatId IsNot Nothing, format.NumberFormatId.Value, 0UI)
            Dim custom = If(_stylesheet.NumberingFormats Is Nothing, Nothing,
                _stylesheet.NumberingFormats.Elements(Of Sml.NumberingFormat)().FirstOrDefault(
                    Function(n) n.NumberFormatId IsNot Nothing AndAlso n.NumberFormatId.Value = numberFormatId))
            target.LoadedFormat = If(custom IsNot Nothing AndAlso custom.FormatCode IsNot Nothing, custom.FormatCode.Value, BuiltInFormats.Code(numberFormatId))
            If _stylesheet.Fonts IsNot Nothing AndAlso format.FontId IsNot Nothing Then
                Dim font = _stylesheet.Fonts.Elements(Of Sml.Font)().ElementAtOrDefault(CInt(format.FontId.Value))
                Dim bold = If(font Is Nothing, Nothing, font.GetFirstChild(Of Sml.Bold)())
                target.LoadedBold = bold IsNot Nothing AndAlso (bold.Val Is Nothing OrElse bold.Val.Value)
            End If
        End Sub

        Private Shared Function ItemText(item As OpenXmlElement) As String
            ' Plain text and rich-text runs; phonetic hints (rPh) are left out.
            Return String.Concat(item.Descendants(Of Sml.Text)().Where(Function(t) Not TypeOf t.Parent Is Sml.PhoneticRun).Select(Function(t) t.Text))
        End Function
    End Class

    Friend Class XlsxWriter
        ' Order of a worksheet's child elements (CT_Worksheet).
        Private Shared ReadOnly SheetOrder As String() = {
            "sheetPr", "dimension", "sheetViews", "sheetFormatPr", "cols", "sheetData", "sheetCalcPr", "sheetProtection",
            "protectedRanges", "scenarios", "autoFilter", "sortState", "dataConsolidate", "customSheetViews", "mergeCells",
            "phoneticPr", "conditionalFormatting", "dataValidations", "hyperlinks", "printOptions", "pageMargins", "pageSetup",
            "headerFooter", "rowBreaks", "colBreaks", "customProperties", "cellWatches", "ignoredErrors", "smartTags", "drawing",
            "legacyDrawing", "legacyDrawingHF", "drawingHF", "picture", "oleObjects", "controls", "webPublishItems", "tableParts", "extLst"}

        Private ReadOnly _part As WorkbookPart
        Private ReadOnly _stylesheet As Sml.Stylesheet
        Private _strings As Sml.SharedStringTable
        Private ReadOnly _stringIndex As New Dictionary(Of String, Integer)
        Private ReadOnly _styleCache As New Dictionary(Of String, UInteger)

        Friend Sub New(part As WorkbookPart)
            _part = part
            If part.WorkbookStylesPart Is Nothing Then part.AddNewPart(Of WorkbookStylesPart)()
            If part.WorkbookStylesPart.Stylesheet Is Nothing Then part.WorkbookStylesPart.Stylesheet = NewStylesheet()
            _stylesheet = part.WorkbookStylesPart.Stylesheet
            If part.SharedStringTablePart IsNot Nothing AndAlso part.SharedStringTablePart.SharedStringTable IsNot Nothing Then
                _strings = part.SharedStringTablePart.SharedStringTable
                Dim index = 0
                For Each item In _strings.Elements(Of Sml.SharedStringItem)()
                    If item.Text IsNot Nothing AndAlso item.ChildElements.Count = 1 AndAlso Not _stringIndex.ContainsKey(item.Text.Text) Then
                        _stringIndex.Add(item.Text.Text, index)
                    End If
                    index += 1
                Next
            End If
        End Sub

        Friend Sub Write(sheet As Worksheet)
            Dim sheetPart As WorksheetPart
            If sheet.PartId IsNot Nothing Then
                sheetPart = DirectCast(_part.GetPartById(sheet.PartId), WorksheetPart)
            Else
                sheetPart = _part.AddNewPart(Of WorksheetPart)()
                sheetPart.Worksheet = New Sml.Worksheet(New Sml.SheetData())
                Dim sheets = _part.Workbook.Sheets
                Dim nextId = 1UI + sheets.Elements(Of Sml.Sheet)().Select(Function(s) s.SheetId.Value).DefaultIfEmpty(0UI).Max()
                sheet.PartId = _part.GetIdOfPart(sheetPart)
                sheets.AppendChild(New Sml.Sheet() With {.Name = sheet.Name, .SheetId = nextId, .Id = sheet.PartId})
            End If
            Dim target = sheetPart.Worksheet
            WriteCells(target, sheet)
            WriteColumns(target, sheet)
            If sheet.PageSetup.Changed Then WriteFooter(target, sheet.PageSetup.OddFooter)
            target.Save()
        End Sub

        Friend Sub Finish()
            _stylesheet.Save()
            If _strings IsNot Nothing Then
                _strings.Count = CUInt(_strings.ChildElements.Count)
                _strings.UniqueCount = CUInt(_strings.ChildElements.Count)
                _strings.Save()
            End If
            _part.Workbook.Save()
        End Sub

        ' ---- cells ----

        Private Sub WriteCells(target As Sml.Worksheet, sheet As Worksheet)
            Dim changed = sheet.Cells.Values.Where(Function(c) c.ValueChanged OrElse c.StyleChanged).
                OrderBy(Function(c) c.Row).ThenBy(Function(c) c.Column).ToList()
            If changed.Count = 0 Then Return
            Dim data = target.GetFirstChild(Of Sml.SheetData)()
            If data Is Nothing Then
                data = New Sml.SheetData()
                InsertInOrder(target, data)
            End If
            ' Rows by index; rows and cells that lack their reference get it, so that new ones can be placed.
            Dim rows As New SortedDictionary(Of Integer, Sml.Row)
            Dim rowIndex = 0
            For Each row In data.Elements(Of Sml.Row)()
                rowIndex = If(row.RowIndex IsNot Nothing, CInt(row.RowIndex.Value), rowIndex + 1)
                row.RowIndex = CUInt(rowIndex)
                Dim columnIndex = 0
                For Each cell In row.Elements(Of Sml.Cell)()
                    columnIndex = If(cell.CellReference IsNot Nothing, Worksheet.ParseCell(cell.CellReference.Value).Item2, columnIndex + 1)
                    cell.CellReference = Worksheet.ColumnName(columnIndex) & rowIndex.ToString(CultureInfo.InvariantCulture)
                Next
                rows(rowIndex) = row
            Next
            For Each source In changed
                Dim cell = FindOrAddCell(data, rows, source.Row, source.Column)
                If source.ValueChanged Then WriteValue(cell, source)
                If source.StyleChanged Then
                    Dim baseStyle = If(cell.StyleIndex IsNot Nothing, cell.StyleIndex.Value, 0UI)
                    cell.StyleIndex = StyleFor(baseStyle, source.NumberFormat, source.Bold)
                    source.StyleIndex = cell.StyleIndex.Value
                End If
            Next
        End Sub

        Private Shared Function FindOrAddCell(data As Sml.SheetData, rows As SortedDictionary(Of Integer, Sml.Row), rowIndex As Integer, columnIndex As Integer) As Sml.Cell
            Dim row As Sml.Row = Nothing
            If Not rows.TryGetValue(rowIndex, row) Then
                row = New Sml.Row() With {.RowIndex = CUInt(rowIndex)}
                Dim following = rows.Where(Function(r) r.Key > rowIndex).Select(Function(r) r.Value).FirstOrDefault()
                If following Is Nothing Then data.AppendChild(row) Else data.InsertBefore(row, following)
                rows(rowIndex) = row
                row.Spans = Nothing
            End If
            Dim reference = Worksheet.ColumnName(columnIndex) & rowIndex.ToString(CultureInfo.InvariantCulture)
            Dim nextCell As Sml.Cell = Nothing
            For Each existing In row.Elements(Of Sml.Cell)()
                Dim column = Worksheet.ParseCell(existing.CellReference.Value).Item2
                If column = columnIndex Then Return existing
                If column > columnIndex Then nextCell = existing : Exit For
            Next
            Dim cell As New Sml.Cell() With {.CellReference = reference}
            If nextCell Is Nothing Then row.AppendChild(cell) Else row.InsertBefore(cell, nextCell)
            ' Spans are only a hint for readers; drop them rather than keep a wrong one.
            row.Spans = Nothing
            Return cell
        End Function

        Private Sub WriteValue(cell As Sml.Cell, source As XCell)
            cell.CellFormula = Nothing
            cell.InlineString = Nothing
            cell.CellValue = Nothing
            cell.DataType = Nothing
            If source.Kind = CellKind.Number Then
                cell.CellValue = New Sml.CellValue(source.Number.ToString("R", CultureInfo.InvariantCulture))
            ElseIf source.Kind = CellKind.Text AndAlso source.Text.Length > 0 Then
                cell.CellValue = New Sml.CellValue(SharedString(source.Text).ToString(CultureInfo.InvariantCulture))
                cell.DataType = Sml.CellValues.SharedString
            End If
        End Sub

        Private Function SharedString(text As String) As Integer
            Dim index As Integer
            If _stringIndex.TryGetValue(text, index) Then Return index
            If _strings Is Nothing Then
                Dim part = If(_part.SharedStringTablePart, _part.AddNewPart(Of SharedStringTablePart)())
                If part.SharedStringTable Is Nothing Then part.SharedStringTable = New Sml.SharedStringTable()
                _strings = part.SharedStringTable
            End If
            index = _strings.ChildElements.Count
            _strings.AppendChild(New Sml.SharedStringItem(New Sml.Text(text) With {.Space = SpaceProcessingModeValues.Preserve}))
            _stringIndex(text) = index
            Return index
        End Function

        ' ---- styles ----

        Private Shared Function NewStylesheet() As Sml.Stylesheet
            Return New Sml.Stylesheet(
                New Sml.Fonts(New Sml.Font(New Sml.FontSize() With {.Val = 11}, New Sml.FontName() With {.Val = "Calibri"})) With {.Count = 1UI},
                New Sml.Fills(New Sml.Fill(New Sml.PatternFill() With {.PatternType = Sml.PatternValues.None}),
                              New Sml.Fill(New Sml.PatternFill() With {.PatternType = Sml.PatternValues.Gray125})) With {.Count = 2UI},
                New Sml.Borders(New Sml.Border(New Sml.LeftBorder(), New Sml.RightBorder(), New Sml.TopBorder(), New Sml.BottomBorder(), New Sml.DiagonalBorder())) With {.Count = 1UI},
                New Sml.CellStyleFormats(New Sml.CellFormat() With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI}) With {.Count = 1UI},
                New Sml.CellFormats(New Sml.CellFormat() With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI}) With {.Count = 1UI},
                New Sml.CellStyles(New Sml.CellStyle() With {.Name = "Normal", .FormatId = 0UI, .BuiltinId = 0UI}) With {.Count = 1UI})
        End Function

        ' A cell format like the base one, with the number format and/or boldness changed.
        Private Function StyleFor(baseIndex As UInteger, numberFormat As String, bold As Boolean?) As UInteger
            Dim key = baseIndex.ToString(CultureInfo.InvariantCulture) & "|" & If(numberFormat, "") & "|" & If(bold.HasValue, bold.Value.ToString(), "")
            Dim cached As UInteger
            If _styleCache.TryGetValue(key, cached) Then Return cached
            If _stylesheet.CellFormats Is Nothing Then
                _stylesheet.CellFormats = New Sml.CellFormats(New Sml.CellFormat() With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI})
            End If
            Dim formats = _stylesheet.CellFormats
            Dim baseFormat = formats.Elements(Of Sml.CellFormat)().ElementAtOrDefault(CInt(baseIndex))
            Dim format = If(baseFormat IsNot Nothing, DirectCast(baseFormat.CloneNode(True), Sml.CellFormat),
                            New Sml.CellFormat() With {.NumberFormatId = 0UI, .FontId = 0UI, .FillId = 0UI, .BorderId = 0UI, .FormatId = 0UI})
            If numberFormat IsNot Nothing Then
                format.NumberFormatId = NumberFormatId(numberFormat)
                format.ApplyNumberFormat = True
            End If
            If bold.HasValue Then
                format.FontId = FontWithBold(If(format.FontId IsNot Nothing, format.FontId.Value, 0UI), bold.Value)
                format.ApplyFont = True
            End If
            formats.AppendChild(format)
            formats.Count = CUInt(formats.ChildElements.Count)
            Dim index = CUInt(formats.ChildElements.Count - 1)
            _styleCache(key) = index
            Return index
        End Function

        Private Function NumberFormatId(code As String) As UInteger
            If code.Equals("General", StringComparison.OrdinalIgnoreCase) Then Return 0UI
            If _stylesheet.NumberingFormats Is Nothing Then _stylesheet.NumberingFormats = New Sml.NumberingFormats()
            Dim formats = _stylesheet.NumberingFormats
            Dim existing = formats.Elements(Of Sml.NumberingFormat)().FirstOrDefault(Function(n) n.FormatCode IsNot Nothing AndAlso n.FormatCode.Value = code)
            If existing IsNot Nothing Then Return existing.NumberFormatId.Value
            ' Custom formats are numbered from 164 on.
            Dim id = System.Math.Max(164UI, 1UI + formats.Elements(Of Sml.NumberingFormat)().Select(Function(n) n.NumberFormatId.Value).DefaultIfEmpty(0UI).Max())
            formats.AppendChild(New Sml.NumberingFormat() With {.NumberFormatId = id, .FormatCode = code})
            formats.Count = CUInt(formats.ChildElements.Count)
            Return id
        End Function

        Private Function FontWithBold(baseFontId As UInteger, bold As Boolean) As UInteger
            If _stylesheet.Fonts Is Nothing Then _stylesheet.Fonts = New Sml.Fonts(New Sml.Font())
            Dim fonts = _stylesheet.Fonts
            Dim baseFont = fonts.Elements(Of Sml.Font)().ElementAtOrDefault(CInt(baseFontId))
            Dim font = If(baseFont IsNot Nothing, DirectCast(baseFont.CloneNode(True), Sml.Font), New Sml.Font())
            font.RemoveAllChildren(Of Sml.Bold)()
            ' <b> is the first child of a font.
            If bold Then font.PrependChild(New Sml.Bold())
            fonts.AppendChild(font)
            fonts.Count = CUInt(fonts.ChildElements.Count)
            Return CUInt(fonts.ChildElements.Count - 1)
        End Function

        ' ---- columns and footer ----

        Private Shared Sub WriteColumns(target As Sml.Worksheet, sheet As Worksheet)
            If sheet.ChangedColumns.Count = 0 Then Return
            Dim columns = target.GetFirstChild(Of Sml.Columns)()
            If columns Is Nothing Then
                columns = New Sml.Columns()
                InsertInOrder(target, columns)
            End If
            For Each index In sheet.ChangedColumns.OrderBy(Function(c) c)
                Dim position = CUInt(index)
                ' An existing range that covers the column is split around it.
                For Each existing In columns.Elements(Of Sml.Column)().ToList()
                    If existing.Min.Value > position OrElse existing.Max.Value < position Then Continue For
                    If existing.Min.Value < position Then
                        Dim before = DirectCast(existing.CloneNode(True), Sml.Column)
                        before.Max = position - 1UI
                        columns.InsertBefore(before, existing)
                    End If
                    If existing.Max.Value > position Then
                        Dim after = DirectCast(existing.CloneNode(True), Sml.Column)
                        after.Min = position + 1UI
                        columns.InsertAfter(after, existing)
                    End If
                    existing.Remove()
                Next
                Dim column As New Sml.Column() With {.Min = position, .Max = position, .Width = sheet.ColumnWidths(index), .CustomWidth = True}
                Dim following = columns.Elements(Of Sml.Column)().FirstOrDefault(Function(c) c.Min.Value > position)
                If following Is Nothing Then columns.AppendChild(column) Else columns.InsertBefore(column, following)
            Next
        End Sub

        Private Shared Sub WriteFooter(target As Sml.Worksheet, oddFooter As String)
            Dim headerFooter = target.GetFirstChild(Of Sml.HeaderFooter)()
            If headerFooter Is Nothing Then
                headerFooter = New Sml.HeaderFooter()
                InsertInOrder(target, headerFooter)
            End If
            headerFooter.OddFooter = If(oddFooter.Length > 0, New Sml.OddFooter(oddFooter), Nothing)
        End Sub

        Private Shared Sub InsertInOrder(parent As OpenXmlElement, child As OpenXmlElement)
            Dim rank = Array.IndexOf(SheetOrder, child.LocalName)
            Dim following = parent.ChildElements.FirstOrDefault(
                Function(e)
                    Dim r = Array.IndexOf(SheetOrder, e.LocalName)
                    Return r < 0 OrElse r > rank
                End Function)
            If following Is Nothing Then parent.AppendChild(child) Else parent.InsertBefore(child, following)
        End Sub
    End Class

End Namespace
