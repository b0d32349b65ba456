Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>The file of a document: its versions, the newest first.</summary>
    <DataContract>
    Public Class DocumentFile
        ''' <summary>
        ''' Index 0 is the newest; AddNewFileVersion and CloneFileVersion insert at the front.
        ''' </summary>
        <DataMember> Public Property FileVersions As New List(Of FileVersion)

        Public Function GetJungestFileVersion() As FileVersion
            Return FileVersions.FirstOrDefault
        End Function
        Public Function GetRelatedDocument() As Document
            Return Document.GetAllDocuments.Find(Function(x) x.File Is Me)
        End Function
        Public Function GetNextVersionNumber() As Integer
            ' One above the highest number, not the count: versions 1, 2 and 5 give 6, and an
            ' empty list gives 1, so numbers are never reused below the top.
            Return If(FileVersions.Count = 0, 0, FileVersions.Max(Function(x) x.VersionNumber)) + 1
        End Function

        ''' <summary>Copies the file into the database folder as the next version.</summary>
        Public Function AddNewFileVersion(SourcePath As String) As FileVersion
            Dim NewFileVersion As New FileVersion With {
                .VersionNumber = GetNextVersionNumber(),
                .FileExtension = IO.Path.GetExtension(SourcePath).TrimStart("."c).ToLower}
            ' Inserted before the sync copies the file and removed again if that fails, so on
            ' failure the list is as before and the caller gets Nothing.
            FileVersions.Insert(0, NewFileVersion)
            If Not DatabaseSourceSync.AddFileVersion(NewFileVersion, SourcePath) Then
                FileVersions.Remove(NewFileVersion)
                Return Nothing
            End If
            ' Refreshes the existence cache now that the file was copied, so the Is... checks see
            ' it.
            NewFileVersion.FileExist(True)
            Return NewFileVersion
        End Function

        ''' <summary>The search text of the newest version, empty while none is made.</summary>
        Public Function GetSearchContent() As String
            If GetJungestFileVersion() Is Nothing Then Return ""
            Try
                ' The sync copies the version's search file to a temporary path; any failure there
                ' or in reading gives an empty text.
                Return IO.File.ReadAllText(DatabaseSourceSync.CopyFileVersionSearchFileToTempPathAndReturnPath(GetJungestFileVersion))
            Catch ex As Exception
                Return ""
            End Try
        End Function
        Public Function GetLatestFileVersionChange() As Date
            ' Nothing as a Date is Date.MinValue.
            If GetJungestFileVersion() Is Nothing Then Return Nothing
            Return GetJungestFileVersion.DateOfLastChange
        End Function

        Public Function IsOpenable() As Boolean
            Return GetJungestFileVersion() IsNot Nothing AndAlso GetJungestFileVersion.IsOpenable
        End Function
        Public Function IsAddable() As Boolean
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsFileVersionEditable() As Boolean
            Return DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
    End Class
End Namespace
