' Stand-in for the Spire libraries, written from this program's calls only (not the real product).
' Shared helper (compiled into each stand-in assembly as Friend): reads a page's text with PdfPig,
' one output line per text line of the page, top to bottom.

Imports System.Text
Imports UglyToad.PdfPig.Content

Namespace SpireStandIn

    Friend Module PdfTextReader

        Friend Function PageText(page As Page) As String
            Dim words = page.GetWords().Where(Function(w) w.Letters.Count > 0).
                OrderByDescending(Function(w) w.Letters(0).StartBaseLine.Y).
                ThenBy(Function(w) w.BoundingBox.Left).ToList()
            Dim lines As New List(Of List(Of Word))
            Dim lineBaseLine As Double = Double.NaN
            For Each word In words
                Dim baseLine = word.Letters(0).StartBaseLine.Y
                Dim tolerance = Math.Max(1, word.BoundingBox.Height / 2)
                If lines.Count = 0 OrElse Math.Abs(baseLine - lineBaseLine) > tolerance Then
                    lines.Add(New List(Of Word))
                    lineBaseLine = baseLine
                End If
                lines(lines.Count - 1).Add(word)
            Next
            Dim sb As New StringBuilder()
            For Each line In lines
                sb.AppendLine(String.Join(" ", line.OrderBy(Function(w) w.BoundingBox.Left).Select(Function(w) w.Text)))
            Next
            Return sb.ToString().TrimEnd()
        End Function

    End Module

End Namespace
