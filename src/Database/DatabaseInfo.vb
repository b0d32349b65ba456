Imports System.Runtime.Serialization

Namespace Database
    <DataContract>
    Public Class DatabaseInfo
        <DataMember> Public Property DocumentsEncrypted As Boolean
        <DataMember> Public Property Licence As Licence

        ''' <summary>
        ''' The rule behind every Is...able answer that changes the database: a valid licence, a
        ''' writeable database and a current user with at least that access level.
        ''' </summary>
        Public Shared Function IsDatabaseChangeable(Level As User.AccessLevelEnum) As Boolean
            Return Node.GetRootNode IsNot Nothing AndAlso Node.GetRootNode.DatabaseInfo.Licence IsNot Nothing AndAlso
                Node.GetRootNode.DatabaseInfo.Licence.IsValid(Form_Main.ThisApplicationName) AndAlso
                Not DatabaseSourceSync.ReadOnlyActive AndAlso User.HasCurrentUserPermissionToAccessLevel(Level)
        End Function

        ''' <summary>Keeps the licence file only when it is a valid licence of this program; says why not otherwise.</summary>
        Public Function LoadNewLicence(FilePath As String) As Boolean
            Dim NewLicence As Licence = Licence.FromFile(FilePath)
            Dim Reason As String = ""
            If NewLicence Is Nothing Then
                Reason = "Die Datei ist keine Lizenzdatei."
            ElseIf NewLicence.GetLicenceType = Licence.LicenceType.InvalidLicence Then
                Reason = "Die Lizenzdatei ist ungültig oder wurde verändert."
            ElseIf NewLicence.GetLicenceType = Licence.LicenceType.BlankLicence Then
                Reason = "Die Lizenzdatei ist ein Lizenzrohling und wurde noch nicht ausgestellt."
            ElseIf NewLicence.GetLicenceType = Licence.LicenceType.ExpiredLicence Then
                Reason = "Die Lizenz ist abgelaufen."
            ElseIf Not NewLicence.IsValid(Form_Main.ThisApplicationName) Then
                Reason = "Die Lizenz gilt nicht für " & Form_Main.ThisApplicationName & "."
            End If
            If Reason <> "" Then
                MessageBox.Show(Reason, "Lizenz nicht übernommen!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Licence = NewLicence
            Return True
        End Function
        Public Sub DeleteLicence()
            Licence = Nothing
        End Sub

        ''' <summary>Writes Count blank licences for the application into the folder.</summary>
        Public Shared Sub CreateNewBlankLicences(ApplicationName As String, FolderPath As String, Count As Integer)
            For Counter As Integer = 1 To Count
                Dim BlankLicence As New Licence With {.ApplicationName = ApplicationName, .DateOfCreation = Now}
                BlankLicence.Hash = BlankLicence.GetHash
                BlankLicence.ToFile(FolderPath & "Lizenzrohling " & ApplicationName & " " & Now.ToString("yyyy-MM-dd HH-mm-ss-fffffff") & " " & Counter & Licence.FileExtension)
            Next
        End Sub
        ''' <summary>Adds every licence file of the folder to the licences created on this computer.</summary>
        Public Shared Sub ImportLicenceFiles(FolderPath As String)
            Dim Licences As List(Of Licence) = Licence.GetAllCreatedLicences
            For Each FilePath In IO.Directory.GetFiles(FolderPath, "*" & Licence.FileExtension)
                Dim ImportedLicence As Licence = Licence.FromFile(FilePath)
                If ImportedLicence IsNot Nothing AndAlso ImportedLicence.GetLicenceType <> Licence.LicenceType.InvalidLicence AndAlso
                    Not Licences.Exists(Function(x) x.Hash = ImportedLicence.Hash) Then Licences.Add(ImportedLicence)
            Next
            Licence.SetAllCreatedLicences(Licences)
        End Sub
    End Class
End Namespace
