Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>
    ''' The named fields of a document. A template is a name that forms share: its fields are the
    ''' ones marked BelongsToFormTemplate in the forms that carry that name.
    ''' </summary>
    <DataContract>
    Public Class Form
        <DataMember> Public Property FormItems As New List(Of FormItem)
        <DataMember> Public Property FormTemplateName As String = ""

        Private Shared Function GetAllForms() As List(Of Form)
            Return Document.GetAllDocuments.Select(Function(x) x.Forms).ToList
        End Function
        Public Shared Function GetAllFormTemplateNames() As List(Of String)
            Return GetAllForms.Select(Function(x) x.FormTemplateName).Where(Function(x) x <> "").Distinct.ToList
        End Function
        Public Function GetFormItemsBelongsToTemplate() As List(Of FormItem)
            Return FormItems.FindAll(Function(x) x.BelongsToFormTemplate)
        End Function
        Private Shared Function GetTemplateFormItemNames(TemplateName As String) As List(Of String)
            Return GetAllForms.FindAll(Function(x) x.FormTemplateName = TemplateName).SelectMany(Function(x) x.GetFormItemsBelongsToTemplate).Select(Function(x) x.Name).Distinct.ToList
        End Function

        ''' <summary>Adds a field after the one at Index, or at the end for -1.</summary>
        Public Sub AddNewFormItem(Index As Integer)
            Dim Name As String = Str.GetFreeName("Neues Feld", Function(Candidate) FormItems.Exists(Function(x) x.Name = Candidate))
            FormItems.Insert(If(Index < 0, FormItems.Count, Index + 1), New FormItem With {.Name = Name})
        End Sub
        ''' <summary>Gives this form the template: its fields are added and marked, the others unmarked.</summary>
        Public Sub ChangeFormTemplate(TemplateName As String)
            If TemplateName Is Nothing Then TemplateName = ""
            Dim Names As List(Of String) = GetTemplateFormItemNames(TemplateName)
            If TemplateName = "" Then Names.Clear()
            FormTemplateName = TemplateName
            For Each Item In FormItems
                Item.BelongsToFormTemplate = Names.Contains(Item.Name)
            Next
            For Each ItemName In Names.Where(Function(x) Not FormItems.Exists(Function(y) y.Name = x))
                FormItems.Add(New FormItem With {.Name = ItemName, .BelongsToFormTemplate = True})
            Next
        End Sub
        ''' <summary>Makes a new template of this form's fields; an empty name gets a free default one.</summary>
        Public Sub AddNewFormTemplate(TemplateName As String)
            If TemplateName = "" Then TemplateName = Str.GetFreeName("Neue Vorlage", Function(Candidate) GetAllFormTemplateNames.Contains(Candidate))
            FormTemplateName = TemplateName
            For Each Item In FormItems
                Item.BelongsToFormTemplate = True
            Next
        End Sub
        ''' <summary>Renames the template in every form; refused for a name that exists.</summary>
        Public Function RenameFormTemplate(NewName As String) As Boolean
            If FormTemplateName = "" OrElse NewName = "" OrElse GetAllFormTemplateNames.Exists(Function(x) x.ToLower = NewName.ToLower) Then Return False
            Dim OldName As String = FormTemplateName
            For Each ThisForm In GetAllForms.FindAll(Function(x) x.FormTemplateName = OldName)
                ThisForm.FormTemplateName = NewName
            Next
            FormTemplateName = NewName
            Return True
        End Function
        Public Sub DeleteFormTemplate()
            Dim OldName As String = FormTemplateName
            For Each ThisForm In GetAllForms.FindAll(Function(x) x.FormTemplateName = OldName).Union({Me})
                ThisForm.ChangeFormTemplate("")
            Next
        End Sub

        Private Function IsEditable() As Boolean
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsFormItemEditable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsFormTemplateChangeable() As Boolean
            Return IsEditable()
        End Function
        Public Function IsFormTemplateCreateable() As Boolean
            Return IsEditable() AndAlso FormTemplateName = ""
        End Function
        Public Function IsFormTemplateDeleteable() As Boolean
            Return IsEditable() AndAlso FormTemplateName <> ""
        End Function
        Public Function IsAddable() As Boolean
            Return IsEditable()
        End Function
    End Class
End Namespace
