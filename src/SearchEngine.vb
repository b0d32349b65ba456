Public Module SearchEngine
    ''' <summary>
    ''' Similarity of two texts that tolerates typing errors: 1 for equal texts (case ignored),
    ''' falling with the number of letters to insert, delete or change, down to 0.
    ''' </summary>
    Public Function TextComparator(TextA As String, TextB As String) As Double
        Dim A As String = If(TextA, "").ToLower
        Dim B As String = If(TextB, "").ToLower
        If A = B Then Return 1
        Dim Distances(B.Length) As Integer
        For j As Integer = 0 To B.Length
            Distances(j) = j
        Next
        For i As Integer = 1 To A.Length
            Dim Diagonal As Integer = Distances(0)
            Distances(0) = i
            For j As Integer = 1 To B.Length
                Dim Above As Integer = Distances(j)
                Distances(j) = Math.Min(Math.Min(Distances(j) + 1, Distances(j - 1) + 1), Diagonal + If(A(i - 1) = B(j - 1), 0, 1))
                Diagonal = Above
            Next
        Next
        Return 1 - Distances(B.Length) / Math.Max(A.Length, B.Length)
    End Function
End Module
