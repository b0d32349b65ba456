Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>
    ''' A licence file: its fields and a hash over them and the licence tools' password, so that
    ''' only the licence tools issue a valid one and an edited file is refused.
    ''' </summary>
    <DataContract>
    Public Class Licence

        ''' <summary>
        ''' ToString indexes an array of labels by this value, so the members and those labels must
        ''' stay in the same order.
        ''' </summary>
        Public Enum LicenceType
            InvalidLicence
            BlankLicence
            ExpiredLicence
            TimeLimitedLicence
            FullVersionLicence
        End Enum

        ''' <summary>
        ''' Also used as the search pattern "*" plus this extension when importing.
        ''' </summary>
        Public Const FileExtension As String = ".spc"
        ''' <summary>The vendor's secret of the licence tools.</summary>
        Public Const LicenceGeneratorToolsPassword As String = "h7#Qv2!pLx9$Rw4zT8&nK3^dB6*sY1@m"

        <DataMember> Public Property DateOfCreation As Date
        <DataMember> Public Property DateOfIssue As Date
        <DataMember> Public Property Company As String = ""
        <DataMember> Public Property Street As String = ""
        <DataMember> Public Property City As String = ""
        <DataMember> Public Property Email As String = ""
        <DataMember> Public Property ApplicationName As String = ""
        <DataMember> Public Property DateOfTermination As Date
        <DataMember> Public Property Hash As String = ""

        Public Function GetHash() As String
            ' Dates use the round-trip "o" format so the text doesn't depend on culture. Every
            ' field except Hash goes in, so editing any of them makes the stored Hash differ.
            Return Crypt.Get16DigitHashOfString(String.Join("|", {DateOfCreation.ToString("o"), DateOfIssue.ToString("o"), Company, Street, City, Email,
                                                                  ApplicationName, DateOfTermination.ToString("o"), LicenceGeneratorToolsPassword}))
        End Function
        Public Function GetLicenceType() As LicenceType
            ' The hash is checked first, so an edited file is invalid even if it has also expired.
            If Hash <> GetHash() Then Return LicenceType.InvalidLicence
            ' Nothing as a Date is MinValue; blanks from CreateNewBlankLicences carry only
            ' DateOfCreation and ApplicationName.
            If DateOfIssue = Nothing OrElse Company = "" Then Return LicenceType.BlankLicence
            ' No termination date means an unlimited licence.
            If DateOfTermination = Nothing Then Return LicenceType.FullVersionLicence
            ' Strictly after, so the licence still counts at the exact termination instant.
            If Now > DateOfTermination Then Return LicenceType.ExpiredLicence
            Return LicenceType.TimeLimitedLicence
        End Function
        ''' <summary>An issued, unexpired licence that names the application.</summary>
        Public Function IsValid(Application As String) As Boolean
            Dim Type As LicenceType = GetLicenceType()
            ' ApplicationName may list several comma-separated names, each trimmed and compared
            ' exactly: "DocManager, Viewer" is valid for "Viewer".
            Return (Type = LicenceType.FullVersionLicence OrElse Type = LicenceType.TimeLimitedLicence) AndAlso
                ApplicationName.Split(","c).Select(Function(x) x.Trim).Contains(Application)
        End Function
        Public Function IsLicenceRemoveable() As Boolean
            Return True
        End Function
        Public Overrides Function ToString() As String
            ' Picks the label by the LicenceType value, e.g. ExpiredLicence gives the third one.
            Return If(Company = "", "Lizenzrohling", Company & ", " & City) & vbNewLine &
                {"Ungültige Lizenz", "Lizenzrohling", "Abgelaufene Lizenz", "Zeitlich begrenzte Lizenz bis " & DateOfTermination.ToString("dd.MM.yyyy"), "Vollversion"}(GetLicenceType()) &
                " (" & ApplicationName & ")"
        End Function

        Public Shared Function FromFile(FilePath As String) As Licence
            Try
                ' Any read or parse failure gives Nothing, which LoadNewLicence reports as not a
                ' licence file.
                Return FileToObject(FilePath, GetType(Licence))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        Public Sub ToFile(FilePath As String)
            ObjectToFile(FilePath, Me)
        End Sub

#Region "Licences created on this computer"
        Private Shared Function GetCreatedLicencesFilePath() As String
            ' Kept per user in the local application data folder.
            Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\DocManager\CreatedLicences.xml"
        End Function
        Public Shared Function GetAllCreatedLicences() As List(Of Licence)
            Try
                ' A missing or unreadable list gives an empty one, so the first import starts from
                ' none.
                Return FileToObject(GetCreatedLicencesFilePath, GetType(List(Of Licence)))
            Catch ex As Exception
                Return New List(Of Licence)
            End Try
        End Function
        Public Shared Sub SetAllCreatedLicences(Licences As List(Of Licence))
            ' The folder is created first, as it may not exist before the first save.
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(GetCreatedLicencesFilePath))
            ObjectToFile(GetCreatedLicencesFilePath, Licences)
        End Sub
        ''' <summary>Writes each created licence as a licence file into the folder.</summary>
        Public Shared Sub ExportCreatedLicences(FolderPath As String)
            Dim Counter As Integer = 0
            For Each CreatedLicence In GetAllCreatedLicences()
                Counter += 1
                ' The counter keeps file names apart when company and application repeat;
                ' FolderPath is joined directly, so it must end with a separator.
                CreatedLicence.ToFile(FolderPath & Str.GetFileNameWithoutIllegalChars(Counter & " " & CreatedLicence.Company & " " & CreatedLicence.ApplicationName) & FileExtension)
            Next
        End Sub
#End Region

    End Class
End Namespace
