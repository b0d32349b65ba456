Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>
    ''' FileExistCache is not a DataMember, so after loading, the first FileExist call asks the
    ''' sync.
    ''' </summary>
    <DataContract>
    Public Class FileVersion
        <DataMember> Public Property VersionNumber As Integer
        <DataMember> Public Property DateOfLastChange As Date = Now
        ''' <summary>
        ''' Empty when no user is signed in; Changed sets date and author again.
        ''' </summary>
        <DataMember> Public Property Author As String = If(User.GetCurrentUser Is Nothing, "", User.GetCurrentUser.Name)
        ''' <summary>
        ''' Stored lower case without the dot, e.g. "docx", as IsFooterAddable compares it.
        ''' </summary>
        <DataMember> Public Property FileExtension As String = ""
        <DataMember> Public Property Note As String = ""
        <DataMember> Public Property FooterEnabled As Boolean
        <DataMember> Public Property CurrentFooter As String = ""
        ''' <summary>
        ''' Nothing means the folder has not been asked yet.
        ''' </summary>
        Private FileExistCache As Boolean?

        Public Shared Function GetAllFileVersionItems() As List(Of FileVersion)
            Return Document.GetAllDocuments.SelectMany(Function(x) x.File.FileVersions).ToList
        End Function
        Public Function GetRelatedFile() As DocumentFile
            ' Found by list membership, so this works only while the version is in some document's
            ' FileVersions.
            Return Document.GetAllDocuments.Select(Function(x) x.File).FirstOrDefault(Function(x) x.FileVersions.Contains(Me))
        End Function
        Private Function GetRelatedDocument() As Document
            Return GetRelatedFile.GetRelatedDocument
        End Function
        Public Function GetDocumentId() As String
            Return GetRelatedDocument.Id
        End Function
        Public Function GetDocumentName() As String
            Return GetRelatedDocument.Name
        End Function
        Public Function GetDocumentVersion() As String
            Return CStr(VersionNumber)
        End Function
        Public Function GetDocumentIdDotVersion() As String
            ' Id "A12" with version 3 gives "A12.3".
            Return GetDocumentId() & "." & GetDocumentVersion()
        End Function
        Public Function GetDocumentVersionExtension() As String
            Return FileExtension
        End Function
        ''' <summary>The footer the sync thread writes into the file; empty while the footer is off.</summary>
        Public Function GetFooterString() As String
            ' Needs both the user's switch and a format the footer can be written into.
            If Not FooterEnabled OrElse Not IsFooterAddable() Then Return ""
            Dim Doc As Document = GetRelatedDocument()
            ' Name "Angebot", Id "A12", version 3 gives "Angebot (ID A12, Version 3)".
            Return Doc.Name & " (ID " & Doc.Id & ", Version " & GetDocumentVersion() & ")"
        End Function

        ''' <summary>Whether the version's file is in the database folder; Refresh looks again.</summary>
        Public Function FileExist(Refresh As Boolean) As Boolean
            ' The Is... checks pass False so they don't touch the folder each time; methods that
            ' change the file pass True.
            If Refresh OrElse FileExistCache Is Nothing Then FileExistCache = DatabaseSourceSync.DoesFileOfFileVersionExist(Me)
            Return FileExistCache.Value
        End Function
        Private Sub Changed()
            DateOfLastChange = Now
            Author = If(User.GetCurrentUser Is Nothing, "", User.GetCurrentUser.Name)
            FileExist(True)
        End Sub

        Public Function CloneFileVersion() As FileVersion
            Dim RelatedFile As DocumentFile = GetRelatedFile()
            ' The clone takes the extension and note but not the footer settings; its date and
            ' author are the current ones from the initializers.
            Dim NewFileVersion As New FileVersion With {.VersionNumber = RelatedFile.GetNextVersionNumber, .FileExtension = FileExtension, .Note = Note}
            ' Inserted before the sync copies the file and taken out again on failure, as in
            ' AddNewFileVersion.
            RelatedFile.FileVersions.Insert(0, NewFileVersion)
            If Not DatabaseSourceSync.CloneFileVersion(Me, NewFileVersion) Then
                RelatedFile.FileVersions.Remove(NewFileVersion)
                Return Nothing
            End If
            NewFileVersion.FileExist(True)
            Return NewFileVersion
        End Function
        Public Sub ReplaceFileVersion(SourcePath As String)
            ' An existing file is deleted first; if that fails, nothing changes. With no file the
            ' deletion is skipped.
            If FileExist(True) AndAlso Not DatabaseSourceSync.DeleteFileVersion(Me) Then Exit Sub
            ' The extension may change, e.g. from docx to pdf, which also ends footer support.
            FileExtension = IO.Path.GetExtension(SourcePath).TrimStart("."c).ToLower
            DatabaseSourceSync.AddFileVersion(Me, SourcePath)
            ' Changed refreshes the cache, so FileExist shows whether the new file arrived.
            Changed()
        End Sub
        Public Sub EditFileVersion()
            DatabaseSourceSync.OpenFileVersionDirectToEdit(Me)
            ' Editing may have created or removed the file, so existence is checked again.
            FileExist(True)
        End Sub
        Public Sub DeleteFileVersion()
            ' The entry leaves the list only when there is no file or its deletion succeeded.
            If FileExist(True) AndAlso Not DatabaseSourceSync.DeleteFileVersion(Me) Then Exit Sub
            GetRelatedFile.FileVersions.Remove(Me)
        End Sub
        Public Sub DeleteFileVersionOnlyFile()
            ' The version stays listed without a file; the refreshed cache turns the
            ' file-dependent checks False.
            DatabaseSourceSync.DeleteFileVersion(Me)
            FileExist(True)
        End Sub
        Public Sub EnableLinkable()
            DatabaseSourceSync.EnableLinkableFileVersion(Me)
        End Sub
        Public Sub DisableLinkable()
            DatabaseSourceSync.DisableLinkableFileVersion(Me)
        End Sub
        Public Sub Open()
            DatabaseSourceSync.OpenFileVersion(Me)
        End Sub
        Public Sub Print()
            DatabaseSourceSync.PrintFileVersion(Me)
        End Sub
        Public Sub Export()
            DatabaseSourceSync.CopyFileVersionToWorkingFolder(Me)
        End Sub

        Public Function IsOpenable() As Boolean
            ' Viewer access is enough to open, print or save.
            Return FileExist(False) AndAlso User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Viewer)
        End Function
        Public Function IsPrintable() As Boolean
            Return IsOpenable()
        End Function
        Public Function IsSaveable() As Boolean
            Return IsOpenable()
        End Function
        Public Function IsCloneable() As Boolean
            ' Cloning, editing and linking need an existing file plus Manager rights; replacing
            ' needs no file, since it supplies one.
            Return FileExist(False) AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsReplaceable() As Boolean
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsEditable() As Boolean
            Return FileExist(False) AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsLinkableChangeable() As Boolean
            Return FileExist(False) AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsDeleteable() As Boolean
            ' Deleting needs Administrator, above the Manager level of other changes.
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Administrator)
        End Function
        Public Function IsDeleteableFileOnly() As Boolean
            Return FileExist(False) AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Administrator)
        End Function
        ''' <summary>The formats whose footer the sync thread writes: Word and Excel.</summary>
        Public Function IsFooterAddable() As Boolean
            ' Exact match against the lower-case extension.
            Return {"doc", "docx", "xls", "xlsx"}.Contains(FileExtension)
        End Function
    End Class
End Namespace
