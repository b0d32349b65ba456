' Stand-in for Spire.XLS, written from this program's calls only (not the real product).
' A worksheet held in memory: the cells read from the file plus the ones the program set.

Imports System.Globalization
Imports System.Text

Namespace Spire.Xls

    Public Class Worksheet
        Friend ReadOnly Name As String
        ' Relationship id of the sheet's part in the .xlsx; Nothing until the sheet is saved.
        Friend PartId As String
        Friend ReadOnly Cells As New Dictionary(Of Long, XCell)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Friend ReadOnly ChangedColumns As New HashSet(Of Integer)

        Public ReadOnly Property PageSetup As New PageSetup()

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>A cell or block of cells by address, e.g. "A1" or "A1:E1".</summary>
        Public ReadOnly Property Range(address As String) As CellRange
            Get
                Dim parts = address.Replace("$", "").Split(":"c)
                If parts.Length > 2 Then Throw New ArgumentException("Ungültiger Zellbereich: " & address)
                Dim first = ParseCell(parts(0))
                Dim last = If(parts.Length = 2, ParseCell(parts(1)), first)
                Return New CellRange(Me, Math.Min(first.Item1, last.Item1), Math.Min(first.Item2, last.Item2),
                                     Math.Max(first.Item1, last.Item1), Math.Max(first.Item2, last.Item2))
            End Get
        End Property

        ''' <summary>The whole column with the zero-based index (0 is column A).</summary>
        Public ReadOnly Property Columns(index As Integer) As CellRange
            Get
                If index < 0 OrElse index >= MaxColumn Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return New CellRange(Me, 1, index + 1, MaxRow, index + 1)
            End Get
        End Property

        Friend Const MaxRow As Integer = 1048576
        Friend Const MaxColumn As Integer = 16384

        Friend Shared Function Key(row As Integer, column As Integer) As Long
            Return CLng(row) * (MaxColumn + 1) + column
        End Function

        Friend Function FindCell(row As Integer, column As Integer) As XCell
            Dim cell As XCell = Nothing
            Cells.TryGetValue(Key(row, column), cell)
            Return cell
        End Function

        Friend Function GetCell(row As Integer, column As Integer) As XCell
            Dim cell = FindCell(row, column)
            If cell Is Nothing Then
                cell = New XCell With {.Row = row, .Column = column}
                Cells(Key(row, column)) = cell
            End If
            Return cell
        End Function

        ''' <summary>"B12" -> (12, 2).</summary>
        Friend Shared Function ParseCell(reference As String) As Tuple(Of Integer, Integer)
            Dim column = 0, row = 0, i = 0
            Dim text = reference.Trim().ToUpperInvariant()
            While i < text.Length AndAlso text(i) >= "A"c AndAlso text(i) <= "Z"c
                column = column * 26 + (AscW(text(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If i = 0 OrElse i = text.Length OrElse Not Integer.TryParse(text.Substring(i), NumberStyles.None, CultureInfo.InvariantCulture, row) OrElse
               row < 1 OrElse row > MaxRow OrElse column > MaxColumn Then
                Throw New ArgumentException("Ungültige Zelladresse: " & reference)
            End If
            Return Tuple.Create(row, column)
        End Function

        Friend Shared Function ColumnName(column As Integer) As String
            Dim name = ""
            While column > 0
                Dim remainder = (column - 1) Mod 26
                name = ChrW(AscW("A"c) + remainder) & name
                column = (column - 1) \ 26
            End While
            Return name
        End Function

        ' The rows' text for the PDF export, cells separated by three spaces.
        Friend Function TextLines() As List(Of String)
            Dim lines As New List(Of String)
            For Each row In Cells.Values.Where(Function(c) c.DisplayText().Length > 0).GroupBy(Function(c) c.Row).OrderBy(Function(g) g.Key)
                lines.Add(String.Join("   ", row.OrderBy(Function(c) c.Column).Select(Function(c) c.DisplayText())))
            Next
            Return lines
        End Function

        Friend Sub MarkSaved()
            For Each cell In Cells.Values
                cell.MarkSaved()
            Next
            ChangedColumns.Clear()
            PageSetup.Changed = False
        End Sub
    End Class

    Public Class PageSetup
        ' The odd-page footer with Excel's codes (&L, &C, &R sections, && for "&").
        Friend OddFooter As String = ""
        Friend Changed As Boolean

        Friend Sub New()
        End Sub

        Public Property LeftFooter As String
            Get
                Return SplitSections(OddFooter)(0).Replace("&&", "&")
            End Get
            Set(value As String)
                Dim sections = SplitSections(OddFooter)
                sections(0) = If(value, "").Replace("&", "&&")
                Dim sb As New StringBuilder()
                If sections(0).Length > 0 Then sb.Append("&L").Append(sections(0))
                If sections(1).Length > 0 Then sb.Append("&C").Append(sections(1))
                If sections(2).Length > 0 Then sb.Append("&R").Append(sections(2))
                OddFooter = sb.ToString()
                Changed = True
            End Set
        End Property

        ' Left, centre and right section of a header or footer; text before any section code is centred.
        Private Shared Function SplitSections(codes As String) As String()
            Dim sections = {New StringBuilder(), New StringBuilder(), New StringBuilder()}
            Dim current = 1
            Dim i = 0
            While i < codes.Length
                If codes(i) = "&"c AndAlso i + 1 < codes.Length Then
                    Dim code = codes(i + 1)
                    Dim index = "LCR".IndexOf(code)
                    If index >= 0 Then
                        current = index
                    Else
                        sections(current).Append(codes(i)).Append(code)
                    End If
                    i += 2
                Else
                    sections(current).Append(codes(i))
                    i += 1
                End If
            End While
            Return sections.Select(Function(s) s.ToString()).ToArray()
        End Function
    End Class

    Public Class CellRange
        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly FirstRow, FirstColumn, LastRow, LastColumn As Integer

        Friend Sub New(sheet As Worksheet, firstRow As Integer, firstColumn As Integer, lastRow As Integer, lastColumn As Integer)
            _sheet = sheet
            Me.FirstRow = firstRow
            Me.FirstColumn = firstColumn
            Me.LastRow = lastRow
            Me.LastColumn = lastColumn
        End Sub

        ''' <summary>Text of the first cell (numbers as displayed); setting writes a text into every cell.</summary>
        Public Property Text As String
            Get
                Dim cell = _sheet.FindCell(FirstRow, FirstColumn)
                Return If(cell Is Nothing, "", cell.DisplayText())
            End Get
            Set(value As String)
                For Each cell In CellsOfRange()
                    cell.Kind = CellKind.Text
                    cell.Text = If(value, "")
                    cell.ValueChanged = True
                Next
            End Set
        End Property

        ''' <summary>Number of the first cell (NaN when it holds none); setting writes it into every cell.</summary>
        Public Property NumberValue As Double
            Get
                Dim cell = _sheet.FindCell(FirstRow, FirstColumn)
                Return If(cell IsNot Nothing AndAlso cell.Kind = CellKind.Number, cell.Number, Double.NaN)
            End Get
            Set(value As Double)
                For Each cell In CellsOfRange()
                    cell.Kind = CellKind.Number
                    cell.Number = value
                    cell.ValueChanged = True
                Next
            End Set
        End Property

        Public ReadOnly Property Style As CellStyle
            Get
                Return New CellStyle(Me)
            End Get
        End Property

        ''' <summary>Width of the range's columns in characters.</summary>
        Public Property ColumnWidth As Double
            Get
                Dim width As Double
                Return If(_sheet.ColumnWidths.TryGetValue(FirstColumn, width), width, 8.43)
            End Get
            Set(value As Double)
                For column = FirstColumn To LastColumn
                    _sheet.ColumnWidths(column) = value
                    _sheet.ChangedColumns.Add(column)
                Next
            End Set
        End Property

        Friend Function FirstCell() As XCell
            Return _sheet.FindCell(FirstRow, FirstColumn)
        End Function

        Friend Iterator Function CellsOfRange() As IEnumerable(Of XCell)
            For row = FirstRow To LastRow
                For column = FirstColumn To LastColumn
                    Yield _sheet.GetCell(row, column)
                Next
            Next
        End Function
    End Class

    Public Class CellStyle
        Private ReadOnly _range As CellRange

        Friend Sub New(range As CellRange)
            _range = range
        End Sub

        ''' <summary>Excel number format code, e.g. "dd.MM.yyyy HH:mm:ss".</summary>
        Public Property NumberFormat As String
            Get
                Dim cell = _range.FirstCell()
                Return If(cell Is Nothing, "General", cell.FormatCode())
            End Get
            Set(value As String)
                For Each cell In _range.CellsOfRange()
                    cell.NumberFormat = If(String.IsNullOrEmpty(value), "General", value)
                Next
            End Set
        End Property

        Public ReadOnly Property Font As ExcelFont
            Get
                Return New ExcelFont(_range)
            End Get
        End Property
    End Class

    Public Class ExcelFont
        Private ReadOnly _range As CellRange

        Friend Sub New(range As CellRange)
            _range = range
        End Sub

        Public Property IsBold As Boolean
            Get
                Dim cell = _range.FirstCell()
                Return cell IsNot Nothing AndAlso If(cell.Bold, cell.LoadedBold)
            End Get
            Set(value As Boolean)
                For Each cell In _range.CellsOfRange()
                    cell.Bold = value
                Next
            End Set
        End Property
    End Class

    Friend Enum CellKind
        Empty
        Text
        Number
    End Enum

    Friend Class XCell
        Friend Row, Column As Integer
        Friend Kind As CellKind
        Friend Text As String = ""
        Friend Number As Double
        ' As read from the file (or last saved).
        Friend StyleIndex As UInteger
        Friend LoadedFormat As String = "General"
        Friend LoadedBold As Boolean
        ' Changes the program made; written on save.
        Friend ValueChanged As Boolean
        Friend NumberFormat As String
        Friend Bold As Boolean?

        Friend ReadOnly Property StyleChanged As Boolean
            Get
                Return NumberFormat IsNot Nothing OrElse Bold.HasValue
            End Get
        End Property

        Friend Function FormatCode() As String
            Return If(NumberFormat, LoadedFormat)
        End Function

        Friend Function DisplayText() As String
            Select Case Kind
                Case CellKind.Text : Return Text
                Case CellKind.Number : Return NumberDisplay.Format(Number, FormatCode())
                Case Else : Return ""
            End Select
        End Function

        Friend Sub MarkSaved()
            LoadedFormat = FormatCode()
            LoadedBold = If(Bold, LoadedBold)
            NumberFormat = Nothing
            Bold = Nothing
            ValueChanged = False
        End Sub
    End Class

    ' How a number looks in the PDF export: dates and times for date formats, simple numeric formats
    ' through .NET, everything else in the general form.
    Friend Module NumberDisplay
        Friend Function Format(value As Double, code As String) As String
            Dim plain = StripLiterals(If(code, ""))
            If plain.Equals("General", StringComparison.OrdinalIgnoreCase) OrElse plain.Length = 0 OrElse plain = "@" Then
                Return value.ToString("G15", CultureInfo.CurrentCulture)
            End If
            Dim lower = plain.ToLowerInvariant()
            If lower.IndexOfAny("ydhs".ToCharArray()) >= 0 OrElse lower.Contains("m") AndAlso Not lower.Contains("0") Then
                If value < -657434 OrElse value > 2958465 Then Return value.ToString("G15", CultureInfo.CurrentCulture)
                Dim hasDate = lower.IndexOfAny("yd".ToCharArray()) >= 0 OrElse (lower.Contains("m") AndAlso Not lower.Contains("h"))
                Dim hasTime = lower.IndexOfAny("hs".ToCharArray()) >= 0
                ' Every date code gives this fixed pattern. For example, "yyyy-mm-dd" on 45000
                ' gives "15.03.2023", and "h:mm" also shows seconds. Spire.XLS lays the value out
                ' as the code says.
                Dim pattern = If(hasDate, "dd.MM.yyyy", "") & If(hasDate AndAlso hasTime, " ", "") & If(hasTime, "HH:mm:ss", "")
                Return DateTime.FromOADate(value).ToString(pattern, CultureInfo.InvariantCulture)
            End If
            Dim section = plain.Split(";"c)(0)
            If section.All(Function(c) "0#.,%".IndexOf(c) >= 0) Then Return value.ToString(section, CultureInfo.CurrentCulture)
            ' Codes with other characters come out in the general form here, such as scientific
            ' "0.00E+00", fractions like "# ?/?" or a currency symbol. Spire.XLS applies such
            ' codes.
            Return value.ToString("G15", CultureInfo.CurrentCulture)
        End Function

        ' Removes quoted text, escaped characters and [..] parts (colours, locales).
        Private Function StripLiterals(code As String) As String
            Dim sb As New StringBuilder()
            Dim i = 0
            While i < code.Length
                Dim c = code(i)
                If c = """"c Then
                    Dim close = code.IndexOf(""""c, i + 1)
                    i = If(close < 0, code.Length, close + 1)
                ElseIf c = "["c Then
                    Dim close = code.IndexOf("]"c, i + 1)
                    i = If(close < 0, code.Length, close + 1)
                ElseIf c = "\"c OrElse c = "_"c OrElse c = "*"c Then
                    i += 2
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function
    End Module

End Namespace
