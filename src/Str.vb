Imports System.Text.RegularExpressions

''' <summary>Text helpers of the program.</summary>
Public Module Str
    Public Function Quotes(Text As String) As String
        Return """" & Text & """"
    End Function
    Public Function CutFollowingSpace(Text As String) As String
        If Text Is Nothing Then Return ""
        Return Text.TrimEnd(" "c)
    End Function
    Public Function GetFileNameWithoutIllegalChars(FileName As String) As String
        Return String.Concat(FileName.Where(Function(x) Not "\/:*?""<>|".Contains(x) AndAlso Not IO.Path.GetInvalidFileNameChars.Contains(x)))
    End Function
    Public Function GetOnlyLettersAndNumbersAndSpaceOfString(Text As String) As String
        Return String.Concat(Text.Where(Function(x) Char.IsLetterOrDigit(x) OrElse x = " "c))
    End Function
    ''' <summary>The first number in the text, its unit left out ("12,5 kg" gives 12.5); NaN when there is none.</summary>
    Public Function GetValueWithoutUnit(Text As String) As Double
        Dim Number As Match = Regex.Match(If(Text, ""), "[-+]?\d+([.,]\d+)?")
        If Not Number.Success Then Return Double.NaN
        Return Double.Parse(Number.Value.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
