Imports System.Runtime.Serialization

Namespace Database
    <DataContract>
    Public Class FormItem
        ''' <summary>
        ''' RenameFormItem keeps names unique within one form; template membership across forms is
        ''' matched by name.
        ''' </summary>
        <DataMember> Public Property Name As String = ""
        <DataMember> Public Property Value As String = ""
        <DataMember> Public Property BelongsToFormTemplate As Boolean

        Public Shared Function GetAllFormItemNames() As List(Of String)
            Return Document.GetAllDocuments.SelectMany(Function(x) x.Forms.FormItems).Select(Function(x) x.Name).Distinct.ToList
        End Function
        Private Function GetForm() As Form
            ' The form is found by membership, so it is the one whose list holds this instance.
            Return Document.GetAllDocuments.Select(Function(x) x.Forms).FirstOrDefault(Function(x) x.FormItems.Contains(Me))
        End Function
        Public Function GetIndex() As Integer
            Return GetForm.FormItems.IndexOf(Me)
        End Function

        ''' <summary>Refused for a name another field of the same form has.</summary>
        Public Function RenameFormItem(NewName As String) As Boolean
            ' Keeping its own name passes, since the item itself is skipped; the comparison is
            ' exact.
            If NewName = "" OrElse GetForm.FormItems.Exists(Function(x) x IsNot Me AndAlso x.Name = NewName) Then Return False
            Name = NewName
            Return True
        End Function
        Public Sub DeleteFormItem()
            GetForm.FormItems.Remove(Me)
        End Sub
        Public Sub DeleteFormItemFromAllForms()
            Dim ItemName As String = Name
            For Each Doc In Document.GetAllDocuments
                ' Removes by name from every document's form, including this one, whether or not
                ' the field belongs to a template.
                Doc.Forms.FormItems.RemoveAll(Function(x) x.Name = ItemName)
            Next
        End Sub
        ''' <summary>Moves the field one place up (True) or down, stopping at the ends.</summary>
        Public Sub MoveUpDown(Up As Boolean)
            Dim Items As List(Of FormItem) = GetForm.FormItems
            ' The target index is computed before removal and clamped to 0 and Count-1, which is
            ' the last index after reinserting. In [A,B,C], B moved down gets index 2: removal
            ' gives [A,C] and insertion gives [A,C,B]. Moving the first item up reinserts it at 0
            ' unchanged.
            Dim NewIndex As Integer = Math.Max(0, Math.Min(Items.Count - 1, Items.IndexOf(Me) + If(Up, -1, 1)))
            Items.Remove(Me)
            Items.Insert(NewIndex, Me)
        End Sub
        Public Sub AddFormItemToTemplate()
            ' Marks only this form's field; other forms of the template receive the name when
            ' Form.ChangeFormTemplate gathers marked names from all its forms.
            BelongsToFormTemplate = True
        End Sub

        Private Function IsEditable() As Boolean
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsDeleteable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsMoveUpable() As Boolean
            Return IsEditable() AndAlso GetIndex() > 0
        End Function
        Public Function IsMoveDownable() As Boolean
            Return IsEditable() AndAlso GetIndex() < GetForm.FormItems.Count - 1
        End Function
        Public Function IsFormItemAddableToTemplatePossible() As Boolean
            ' Only offered when the form has a template and the field is not yet part of it.
            Return IsEditable() AndAlso Not BelongsToFormTemplate AndAlso GetForm.FormTemplateName <> ""
        End Function
    End Class
End Namespace
