' Stand-in for Spire.Doc, written from this program's calls only (not the real product).
' Sections of a document and their footer.

Imports Spire.Doc.Documents

Namespace Spire.Doc

    Public Class SectionCollection
        Implements IEnumerable(Of Section)

        Friend ReadOnly Items As New List(Of Section)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Section) Implements IEnumerable(Of Section).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Section
        ' Position of the section's w:sectPr in the .docx; -1 while it exists only in memory.
        Friend SourceIndex As Integer
        Friend ReadOnly BodyLines As List(Of String)

        Public ReadOnly Property HeadersFooters As HeadersFooters

        Friend Sub New(sourceIndex As Integer, bodyLines As List(Of String), footerLines As IEnumerable(Of String))
            Me.SourceIndex = sourceIndex
            Me.BodyLines = bodyLines
            HeadersFooters = New HeadersFooters(footerLines)
        End Sub
    End Class

    ''' <summary>
    ''' Only Footer exists here, and it is filled from plain text lines. Spire.Doc's HeadersFooters
    ''' also gives Header and the first-page, odd and even headers and footers.
    ''' </summary>
    Public Class HeadersFooters
        Public ReadOnly Property Footer As HeaderFooter

        Friend Sub New(footerLines As IEnumerable(Of String))
            Footer = New HeaderFooter(footerLines)
        End Sub
    End Class

    Public Class HeaderFooter
        ' True once the content was changed; only then the footer is written on save.
        Friend Changed As Boolean

        Public ReadOnly Property ChildObjects As DocumentObjectCollection

        Friend Sub New(lines As IEnumerable(Of String))
            ChildObjects = New DocumentObjectCollection(Me)
            If lines IsNot Nothing Then
                For Each line In lines
                    Dim paragraph As New Paragraph(Me)
                    paragraph.Text.Append(line)
                    ChildObjects.Items.Add(paragraph)
                Next
            End If
        End Sub

        Public Function AddParagraph() As Paragraph
            Dim paragraph As New Paragraph(Me)
            ChildObjects.Items.Add(paragraph)
            Changed = True
            Return paragraph
        End Function

        Friend ReadOnly Property Texts As List(Of String)
            Get
                Return ChildObjects.Items.Select(Function(p) p.Text.ToString()).ToList()
            End Get
        End Property
    End Class

    Public Class DocumentObjectCollection
        Private ReadOnly _owner As HeaderFooter
        Friend ReadOnly Items As New List(Of Paragraph)

        Friend Sub New(owner As HeaderFooter)
            _owner = owner
        End Sub

        Public Sub Clear()
            Items.Clear()
            _owner.Changed = True
        End Sub
    End Class

End Namespace
