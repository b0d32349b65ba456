' Stand-in for the Spire libraries, written from this program's calls only (not the real product).
' Shared helper (compiled into each stand-in assembly as Friend): writes plain text pages to a PDF
' with PdfPig's document builder and the standard Helvetica font.
' PdfPig 0.1.16 declares that font with StandardEncoding, which has no umlauts; so each text is
' written as Windows-1252 bytes and the font is declared with WinAnsiEncoding (its PDF name)
' instead, which covers German text, typographic quotes, dashes and the euro sign.

Imports System.IO
Imports System.Text
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Fonts.Standard14Fonts
Imports UglyToad.PdfPig.Graphics.Operations.TextShowing
Imports UglyToad.PdfPig.Writer

Namespace SpireStandIn

    Friend NotInheritable Class TextPdfWriter
        Implements IDisposable

        Private Const Margin As Double = 50
        Private Const FooterSize As Double = 8

        Private Shared ReadOnly WinAnsi As Encoding = Encoding.GetEncoding(1252)
        ' Characters that Windows-1252 holds.
        Private Shared ReadOnly Writable As New HashSet(Of Char)(
            WinAnsi.GetString(Enumerable.Range(&H20, &HE0).Select(Function(b) CByte(b)).ToArray()).Where(Function(c) Not Char.IsControl(c)))
        Private Shared ReadOnly DeclaredEncoding As Byte() = Encoding.ASCII.GetBytes("/BaseFont /Helvetica /Encoding /StandardEncoding")
        Private Shared ReadOnly WantedEncoding As Byte() = Encoding.ASCII.GetBytes("/BaseFont /Helvetica /Encoding /WinAnsiEncoding ")

        Private ReadOnly _builder As New PdfDocumentBuilder()
        Private ReadOnly _font As PdfDocumentBuilder.AddedFont
        ' Width of a character at font size 1.
        Private ReadOnly _widths As New Dictionary(Of Char, Double)
        Private _page As PdfPageBuilder
        Private _pageWidth, _pageHeight, _y, _size As Double
        Private _footer As String

        ' Measuring needs a page; a throwaway builder keeps the output clean.
        Private _measureBuilder As PdfDocumentBuilder
        Private _measurePage As PdfPageBuilder
        Private _measureFont As PdfDocumentBuilder.AddedFont

        Public Sub New()
            _font = _builder.AddStandard14Font(Standard14Font.Helvetica)
        End Sub

        ''' <summary>Starts a new page and writes the lines, wrapping them and adding pages as needed.
        ''' The footer is written at the bottom of each of these pages. With fitWidth the font is made
        ''' smaller (down to 4 pt) so that the longest line fits the page width.</summary>
        Public Sub AddBlock(lines As IEnumerable(Of String), footer As String, fontSize As Double,
                            landscape As Boolean, fitWidth As Boolean)
            _pageWidth = If(landscape, 842, 595)
            _pageHeight = If(landscape, 595, 842)
            _footer = Clean(If(footer, "").Replace(vbCr, " ").Replace(vbLf, " "))
            Dim cleaned = lines.Select(Function(l) Clean(If(l, ""))).ToList()
            Dim available = _pageWidth - 2 * Margin
            _size = fontSize
            If fitWidth AndAlso cleaned.Count > 0 Then
                Dim widest = cleaned.Max(Function(l) TextWidth(l))
                If widest * _size > available Then _size = Math.Max(4, available / widest)
            End If
            NewPage()
            For Each line In cleaned
                For Each part In Wrap(line, available / _size)
                    If _y < Margin + FooterSize * 2 Then NewPage()
                    WriteText(part, _size, Margin, _y)
                    _y -= _size * 1.3
                Next
            Next
        End Sub

        Public Sub Save(fileName As String)
            If _page Is Nothing Then AddBlock(New String() {}, "", 11, False, False)
            Dim bytes = _builder.Build()
            ' Same length, so the cross-reference offsets stay right.
            For i = 0 To bytes.Length - DeclaredEncoding.Length
                Dim found = True
                For j = 0 To DeclaredEncoding.Length - 1
                    If bytes(i + j) <> DeclaredEncoding(j) Then
                        found = False
                        Exit For
                    End If
                Next
                If found Then Array.Copy(WantedEncoding, 0, bytes, i, WantedEncoding.Length)
            Next
            File.WriteAllBytes(fileName, bytes)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _builder.Dispose()
            If _measureBuilder IsNot Nothing Then _measureBuilder.Dispose()
        End Sub

        Private Sub NewPage()
            _page = _builder.AddPage(_pageWidth, _pageHeight)
            _y = _pageHeight - Margin - _size
            If _footer.Length > 0 Then
                WriteText(Wrap(_footer, (_pageWidth - 2 * Margin) / FooterSize)(0), FooterSize, Margin, Margin / 2)
            End If
        End Sub

        ' PdfPig places the text and registers the font; its text bytes are then replaced by Windows-1252 ones.
        Private Sub WriteText(text As String, size As Double, x As Double, y As Double)
            If text.Length = 0 Then Return
            _page.AddText("x", size, New PdfPoint(x, y), _font)
            Dim operations = _page.CurrentStream.Operations
            Dim index = operations.FindLastIndex(Function(o) TypeOf o Is ShowText)
            operations(index) = New ShowText(New ReadOnlyMemory(Of Byte)(WinAnsi.GetBytes(text)))
        End Sub

        ' Splits a line into pieces no wider than maxWidth (measured at font size 1).
        Private Function Wrap(line As String, maxWidth As Double) As List(Of String)
            Dim result As New List(Of String)
            Dim current As New StringBuilder()
            Dim currentWidth As Double = 0
            For Each word In line.Split(" "c)
                Dim wordWidth = TextWidth(word)
                Dim spaceWidth = If(current.Length > 0, CharWidth(" "c), 0)
                If current.Length > 0 AndAlso currentWidth + spaceWidth + wordWidth > maxWidth Then
                    result.Add(current.ToString())
                    current.Clear()
                    currentWidth = 0
                    spaceWidth = 0
                End If
                If current.Length > 0 Then
                    current.Append(" "c)
                    currentWidth += spaceWidth
                End If
                For Each ch In word
                    Dim w = CharWidth(ch)
                    If current.Length > 0 AndAlso currentWidth + w > maxWidth Then
                        result.Add(current.ToString())
                        current.Clear()
                        currentWidth = 0
                    End If
                    current.Append(ch)
                    currentWidth += w
                Next
            Next
            result.Add(current.ToString())
            Return result
        End Function

        Private Function TextWidth(text As String) As Double
            Dim sum As Double = 0
            For Each ch In text
                sum += CharWidth(ch)
            Next
            Return sum
        End Function

        Private Function CharWidth(ch As Char) As Double
            Dim w As Double
            If _widths.TryGetValue(ch, w) Then Return w
            ' Accented letters are as wide as their base letter; PdfPig measures ASCII right,
            ' the few other signs count as an average letter.
            Dim measured = ch.ToString().Normalize(NormalizationForm.FormD)(0)
            w = 0.556
            If AscW(measured) >= &H20 AndAlso AscW(measured) < &H7F Then
                If _measurePage Is Nothing Then
                    _measureBuilder = New PdfDocumentBuilder()
                    _measureFont = _measureBuilder.AddStandard14Font(Standard14Font.Helvetica)
                    _measurePage = _measureBuilder.AddPage(100, 100)
                End If
                Dim letters = _measurePage.MeasureText(measured.ToString(), 1, New PdfPoint(0, 0), _measureFont)
                If letters.Count > 0 Then w = letters(letters.Count - 1).EndBaseLine.X - letters(0).StartBaseLine.X
            End If
            _widths(ch) = w
            Return w
        End Function

        ' Drops control characters and replaces those outside Windows-1252 with near equivalents or "?".
        Private Shared Function Clean(text As String) As String
            Dim sb As New StringBuilder(text.Length)
            For Each ch In text
                If ch = vbTab Then
                    sb.Append("    ")
                ElseIf Char.IsControl(ch) OrElse Char.IsLowSurrogate(ch) Then
                    Continue For
                ElseIf Char.IsHighSurrogate(ch) Then
                    sb.Append("?"c)
                ElseIf Writable.Contains(ch) Then
                    sb.Append(ch)
                Else
                    sb.Append(Substitute(ch))
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Substitute(ch As Char) As String
            Select Case AscW(ch)
                Case &H2032 : Return "'"
                Case &H2033 : Return """"
                Case &H2010 To &H2012, &H2212 : Return "-"
                Case &H2000 To &H200B, &H202F : Return " "
                Case &H25CF, &H25AA : Return ChrW(&H2022)
            End Select
            ' Letters with accents Windows-1252 lacks: keep the base letter.
            Dim decomposed = ch.ToString().Normalize(NormalizationForm.FormD)
            If decomposed.Length > 0 AndAlso Writable.Contains(decomposed(0)) Then Return decomposed(0).ToString()
            Return "?"
        End Function

    End Class

End Namespace
