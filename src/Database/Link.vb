Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>
    ''' Only TargetId is a DataMember, so a link stores just the id of its target and looks the
    ''' document up again on each call.
    ''' </summary>
    <DataContract>
    Public Class Link
        <DataMember> Public Property TargetId As String = ""

        Public Function GetTargetDocument() As Document
            ' An empty TargetId means no target has been chosen, so no lookup is made.
            If TargetId = "" Then Return Nothing
            Return Document.GetDocumentByDocumnetId(TargetId)
        End Function
        Public Function IsChangeable() As Boolean
            ' Uses the same Manager threshold as the node checks for adding, cutting and moving.
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
    End Class
End Namespace
