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
    ''' <summary>Name itself, or else Name with the first number from 2 on, that IsTaken does not refuse.</summary>
    Public Function GetFreeName(Name As String, IsTaken As Func(Of String, Boolean)) As String
        Dim FreeName As String = Name
        Dim Counter As Integer = 1
        While IsTaken(FreeName)
            Counter += 1
            FreeName = Name & " " & Counter
        End While
        Return FreeName
    End Function
    ''' <summary>The number of a text that is a number with a unit ("12,5 kg" gives 12.5); NaN for any other text, a date too.</summary>
    Public Function GetValueWithoutUnit(Text As String) As Double
        Dim Number As Match = Regex.Match(If(Text, ""), "^\s*([-+]?\d+([.,]\d+)?)\s*[^\d]*$")
        If Not Number.Success Then Return Double.NaN
        Return Double.Parse(Number.Groups(1).Value.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
