Imports DocManager.Database

<Collection("Program")>
Public Class ShellTests
    <Fact>
    Public Sub InfoAndHelpWriteTheirPdfsIntoTheTemporaryFolder()
        ' Each handler writes its PDF resource into the temporary folder, whose path must end in a
        ' separator because it is joined straight to the file name.
        Program.Handler("ToolStripButton_ToolBarIconInfo_Click", Nothing)
        Program.Handler("ToolStripButton_Help_Click", Nothing)
        Assert.Equal(DocManager.My.Resources.Doc_Manager_Conditions, IO.File.ReadAllBytes(DatabaseSourceSync.TemporaryDirectory & "Doc-Manager Conditions.pdf"))
        Assert.Equal(DocManager.My.Resources.Doc_Manager_Funktionsumfang, IO.File.ReadAllBytes(DatabaseSourceSync.TemporaryDirectory & "Doc-Manager Funktionsumfang.pdf"))
    End Sub

    <Fact>
    Public Sub SavedFileIsShownThroughTheShell()
        ' The log file path comes from the environment, so the test passes only where that
        ' variable is set and the shell call is written to that file.
        Dim Log As String = Environment.GetEnvironmentVariable("DOC_MANAGER_SHELL_LOG")
        Program.NewDatabaseLoggedIn()
        Dim Doc As Document = Program.AddDocument("Angebot").Document
        Program.Ui(Sub()
                       Doc.File.AddNewFileVersion(TestFiles.Png(Program.NewFolder() & "Angebot.png"))
                       Doc.File.GetJungestFileVersion.Export()
                   End Sub)
        Program.Ui(Sub() DatabaseSourceSync.ShowLastSavedFileInExplorer())
        ' The newest version is expected in the export folder under the name shown, passed with
        ' Explorer's "/e,/select," arguments.
        Program.WaitFor(Function() IO.File.Exists(Log) AndAlso IO.File.ReadAllText(Log).Contains("/e,/select," & DatabaseSourceSync.GetCurrentExportPath & "Angebot (1_1).png"))
    End Sub

    <Fact>
    Public Sub UnreachableAnalyticsAndRemoteActionServersNeitherDelayNorChangeAnything()
        Program.NewDatabaseLoggedIn()
        ' A copy of the tree from before the calls is compared with the tree afterwards.
        Dim Before As Node = Program.Ui(Function() CopyObject(Node.GetRootNode))
        Dim Watch As Stopwatch = Stopwatch.StartNew
        Program.Ui(Sub()
                       Program.MainForm.HitAnalytics(False)
                       Program.MainForm.HitAnalytics(True)
                       Program.MainForm.RunRemoteActions()
                   End Sub)
        ' The calls must return within a second. The three-second wait then lets later work finish
        ' before the tree and open windows are checked.
        Assert.True(Watch.ElapsedMilliseconds < 1000)
        Threading.Thread.Sleep(3000)
        Assert.True(Program.Ui(Function() IsSerializedStringEqual(Before, Node.GetRootNode)))
        Assert.DoesNotContain(Program.Ui(Function() Application.OpenForms.Cast(Of Windows.Forms.Form)), Function(x) x.GetType.Name = "MessageBoxForm")
    End Sub
End Class
