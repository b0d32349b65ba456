Imports DocManager.Database

''' <summary>
''' Being in the xUnit collection named Program keeps these tests from running in parallel with
''' other classes of that collection, since each test here resets the shared Program state through
''' NewDatabase or NewDatabaseLoggedIn.
''' </summary>
<Collection("Program")>
Public Class DatabaseSourceTests
    Private Shared Function AddVersion(Doc As Document, SourcePath As String) As FileVersion
        ' Runs AddNewFileVersion inside Program.Ui, like the other calls into the application in
        ' these tests, and hands back the version it returns.
        Return Program.Ui(Function() Doc.File.AddNewFileVersion(SourcePath))
    End Function

    <Fact>
    Public Sub FolderChoicesAreRefusedForTheSameFolderAForeignFolderAndAFolderWithoutWriteRights()
        Program.NewDatabase()
        Dim Offline As String = Program.NewFolder()
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(Offline))
        ' The offline path must have taken effect before the next step, because choosing that same
        ' folder as the database path must then be refused with a message asking for different
        ' folders.
        Program.WaitFor(Function() DatabaseSourceSync.GetCurrentOfflinePath = Offline)
        Program.Ui(Sub() DatabaseSourceSync.SetCloudPath(Offline))
        Assert.Contains("unterschiedliche Ordner", Program.LastMessage)

        Dim Foreign As String = Program.NewFolder()
        ' A file that is no database makes the folder a foreign one; answering No to the question
        ' that follows must leave that file in place and the stored database path unchanged.
        IO.File.WriteAllText(Foreign & "Brief.txt", "fremd")
        Program.Answer = DialogResult.No
        Program.Ui(Sub() DatabaseSourceSync.SetCloudPath(Foreign))
        ' Answer goes back to Yes right after the call, so later dialogs in this test are answered
        ' Yes again.
        Program.Answer = DialogResult.Yes
        Assert.Contains("keine Datenbank gefunden", Program.LastMessage)
        Assert.True(IO.File.Exists(Foreign & "Brief.txt"))
        Assert.NotEqual(Foreign, DocManager.My.MySettings.Default.DatabaseSourceCloudPath)

        ' /proc/ serves as a folder the process cannot write to, so the working-path change must
        ' end in a message about write rights.
        Program.Ui(Sub() DatabaseSourceSync.SetWorkingPath("/proc/"))
        Assert.Contains("Schreibrechte", Program.LastMessage)
        ' Clearing the offline path undoes the setting made at the start, so it does not carry
        ' over into other tests.
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(""))
    End Sub

    <Fact>
    Public Sub OfflineCopyIsKeptAndUsedReadOnlyWhenTheDatabaseFolderIsGone()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Program.AddDocument("Plan")
        Dim Offline As String = Program.NewFolder()
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(Offline))
        ' Waits until the offline copy of $database.xml exists and already names the document
        ' Plan, so the copy holds it before the database folder is moved.
        Program.WaitFor(Function() IO.File.Exists(Offline & "$database.xml") AndAlso IO.File.ReadAllText(Offline & "$database.xml").Contains("Plan"))
        ' Folder ends with a slash, which is trimmed so that -weg is appended to the folder name
        ' itself; the move takes the database folder away from its path.
        Dim Away As String = Folder.TrimEnd("/"c) & "-weg"
        IO.Directory.Move(Folder, Away)
        ' Read-only mode must follow from the missing database folder while the offline copy stays
        ' valid; the single document under the root must then still be Plan, taken from that copy.
        Program.WaitFor(Function() DatabaseSourceSync.ReadOnlyActive AndAlso Not DatabaseSourceSync.DatabaseInCloudPahtOk AndAlso DatabaseSourceSync.DatabaseInOfflineDirectoryPathOk)
        Assert.Equal("Plan", Program.Ui(Function() Node.GetDocumentsRootNode.Nodes.Single.ToString))
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(""))
        ' NewDatabase at the end gives the program a usable database again after its folder was
        ' moved away.
        Program.NewDatabase()
    End Sub

    <Fact>
    Public Sub CloudFolderGetsTheNewestVersionAndArchivesTheOldOne()
        Program.NewDatabaseLoggedIn()
        Dim Cloud As String = Program.NewFolder()
        Program.Ui(Sub() DatabaseSourceSync.SetCloudExportPath(Cloud))
        Dim Doc As Document = Program.AddDocument("Preisliste").Document
        Dim Source As String = Program.NewFolder()
        AddVersion(Doc, TestFiles.Png(Source & "a.png"))
        Program.Ui(Sub() Doc.SetExportCloud(True))
        ' The first version must be exported as Preisliste (1_1).png; after a second version,
        ' Preisliste (1_2).docx must appear while the png leaves the folder and shows up exactly
        ' once in the archive subfolder, with something before its name.
        Program.WaitFor(Function() IO.File.Exists(Cloud & "Preisliste (1_1).png"))
        AddVersion(Doc, TestFiles.Docx(Source & "b.docx", "neu"))
        Program.WaitFor(Function() IO.File.Exists(Cloud & "Preisliste (1_2).docx") AndAlso Not IO.File.Exists(Cloud & "Preisliste (1_1).png"))
        Assert.Single(IO.Directory.GetFiles(Cloud & "_Archiv (max 100 Dateien)", "* Preisliste (1_1).png"))
        Program.Ui(Sub() DatabaseSourceSync.SetCloudExportPath(""))
    End Sub

    <Fact>
    Public Sub EncryptionMarksEveryVersionFileAndIsTakenBackAgain()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(Program.NewFolder()))
        Dim Doc As Document = Program.AddDocument("Vertrag").Document
        AddVersion(Doc, TestFiles.Docx(Program.NewFolder() & "Vertrag.docx", "Vertraulich"))
        ' Reading the version file as text lets the test see either the encryption marker at its
        ' start or PK, the signature of an unencrypted zip-based docx.
        Dim VersionFile As String = Folder & "1.1.docx.dat"
        Const Marker As String = "$$DOC_MANAGER_ENCRYPTED_FILE$$"
        ' Yes answers any dialog the change of the encryption checkbox brings up.
        Program.Answer = DialogResult.Yes
        Program.Ui(Sub() Program.MainForm.CheckBox_DatabaseSourceEncryptDocuments.Checked = True)
        Program.WaitFor(Function() IO.File.ReadAllText(VersionFile).StartsWith(Marker), 120)
        Program.Ui(Sub() Program.MainForm.CheckBox_DatabaseSourceEncryptDocuments.Checked = False)
        Program.WaitFor(Function() IO.File.ReadAllText(VersionFile).StartsWith("PK"), 120)
        Program.Ui(Sub() DatabaseSourceSync.SetOfflineDirectoryPath(""))
        ' Without an offline folder as well, twice, so the second change shows that the sync goes on.
        Program.Ui(Sub() Program.MainForm.CheckBox_DatabaseSourceEncryptDocuments.Checked = True)
        Program.WaitFor(Function() IO.File.ReadAllText(VersionFile).StartsWith(Marker), 120)
        Program.Ui(Sub() Program.MainForm.CheckBox_DatabaseSourceEncryptDocuments.Checked = False)
        Program.WaitFor(Function() IO.File.ReadAllText(VersionFile).StartsWith("PK"), 120)
    End Sub

    <Fact>
    Public Sub BackupFolderHoldsEveryFileOfTheDatabase()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        AddVersion(Program.AddDocument("Plan").Document, TestFiles.Png(Program.NewFolder() & "Plan.png"))
        ' WaitSaved makes sure the database files are on disk before the backup copies the folder,
        ' so the file list compared below is complete.
        Program.WaitSaved(Folder)
        Dim Backup As String = Program.NewFolder()
        Program.Answer = DialogResult.Yes
        Program.Ui(Sub() DatabaseSourceSync.BackupDatabase(Backup))
        Assert.Contains("erfolgreich abgeschlossen", Program.LastMessage)
        ' The backup must create exactly one subfolder in the target; its file names, sorted, must
        ' equal those of the database folder.
        Dim Copied As String = IO.Directory.GetDirectories(Backup).Single
        Assert.Equal(IO.Directory.GetFiles(Folder).Select(Function(x) IO.Path.GetFileName(x)).OrderBy(Function(x) x),
                     IO.Directory.GetFiles(Copied).Select(Function(x) IO.Path.GetFileName(x)).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub BackupReminderIsShownAtLoginWhenDue()
        Program.NewDatabase()
        ' A last reminder ten days back makes the reminder due at login; No answers its question,
        ' and afterwards the stored reminder date must be today.
        DocManager.My.MySettings.Default.RemindToDoBackupLastBackupNotificationDate = Now.AddDays(-10)
        Program.Answer = DialogResult.No
        Program.Login(User.GetAdminDefaultUserName, User.GetAdminDefaultPassword)
        Program.Answer = DialogResult.Yes
        Assert.Contains(Program.MessageBoxTexts, Function(x) x.Contains("kein Backup mehr erstellt"))
        Assert.Equal(Today, DocManager.My.MySettings.Default.RemindToDoBackupLastBackupNotificationDate)
    End Sub

    <Fact>
    Public Sub ClearingTheDatabaseFolderClosesTheDatabase()
        Program.NewDatabaseLoggedIn()
        ' An empty database path must close the database: no root node, no current user, no sync
        ' still running, and the setting left empty.
        Program.Ui(Sub() DatabaseSourceSync.SetCloudPath(""))
        Program.WaitFor(Function() Node.GetRootNode Is Nothing AndAlso User.GetCurrentUser Is Nothing AndAlso Not DatabaseSourceSync.IsSyncing)
        Assert.Equal("", DocManager.My.MySettings.Default.DatabaseSourceCloudPath)
    End Sub
End Class
