' Stand-in for Spire.Doc, written from this program's calls only (not the real product).
' A paragraph of a footer.

Namespace Spire.Doc.Documents

    Public Class Paragraph
        Private ReadOnly _owner As HeaderFooter
        Friend ReadOnly Text As New System.Text.StringBuilder()

        Friend Sub New(owner As HeaderFooter)
            _owner = owner
        End Sub

        Public Sub AppendText(text As String)
            Me.Text.Append(text)
            _owner.Changed = True
        End Sub
    End Class

End Namespace
