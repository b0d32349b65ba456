Imports DocManager.Database

<Collection("Program")>
Public Class UndoTests
    ''' <summary>
    ''' Names are read from the saved file, not from the tree in memory, taking the children of the
    ''' saved root's first node, where the documents lie.
    ''' </summary>
    Private Shared Function SavedNames(Folder As String) As String()
        Dim Saved As Node = FileToObject(Folder & "$database.xml", GetType(Node))
        Return Saved.Nodes(0).Nodes.Select(Function(x) x.Document.Name).ToArray
    End Function

    <Fact>
    Public Sub RenameAndAddAreUndoneInTurnAndThenNothingChanges()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Program.AddDocument("Plan")
        ' Switching to another new database and back loads Plan from the saved file. The reopened
        ' database needs a fresh login.
        Program.WaitSaved(Folder)
        Program.NewDatabase()
        Program.OpenDatabase(Folder)
        Program.Login(User.GetAdminDefaultUserName, User.GetAdminDefaultPassword)
        Dim Plan As Node = Program.Ui(Function() Node.GetDocumentsRootNode.Nodes.Single)
        Program.Ui(Sub()
                       Plan.Document.Name = "Plan neu"
                       ' The change date is taken at once, as AddDocument does.
                       Plan.Document.GetLastChangeDate()
                   End Sub)
        Program.WaitSaved(Folder)
        Program.AddDocument("Skizze")
        Program.WaitSaved(Folder)
        Assert.Equal({"Plan neu", "Skizze"}, SavedNames(Folder))

        ' The first undo removes the latest change, the added Skizze, from the saved file. Ctrl+Z
        ' sent through the key handler then takes back the rename.
        Program.Handler("PictureBox_UndoRestore_Click", Nothing)
        Program.WaitFor(Function() SavedNames(Folder).SequenceEqual({"Plan neu"}) AndAlso Not DatabaseSourceSync.IsSyncing)
        Program.Handler("Form_Main_KeyDown", Program.MainForm, New KeyEventArgs(Keys.Control Or Keys.Z))
        Program.WaitFor(Function() SavedNames(Folder).SequenceEqual({"Plan"}) AndAlso Not DatabaseSourceSync.IsSyncing)
        ' The data in memory and the tree view must both agree with the file.
        Program.WaitSaved(Folder)
        Assert.Equal({"Plan"}, Program.Ui(Function() Node.GetDocumentsRootNode.Nodes.Select(Function(x) x.ToString).ToArray))
        Assert.Equal({"Plan"}, Program.Ui(Function() Program.MainForm.TreeView_Documents.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(x) x.Text).ToArray))

        ' Nothing is left to undo, so there is no condition to wait for. After two seconds the
        ' file must still hold only Plan.
        Program.Handler("PictureBox_UndoRestore_Click", Nothing)
        Threading.Thread.Sleep(2000)
        Program.WaitSaved(Folder)
        Assert.Equal({"Plan"}, SavedNames(Folder))
    End Sub

    <Fact>
    Public Sub UndoWithoutAnyPointChangesNothing()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Program.AddDocument("Plan")
        Program.WaitSaved(Folder)
        ' With the undo history emptied, the file text must stay unchanged to the character.
        Program.Ui(Sub() DatabaseUndo.ClearUndo())
        Dim Before As String = IO.File.ReadAllText(Folder & "$database.xml")
        Program.Handler("PictureBox_UndoRestore_Click", Nothing)
        Threading.Thread.Sleep(2000)
        Program.WaitSaved(Folder)
        Assert.Equal(Before, IO.File.ReadAllText(Folder & "$database.xml"))
    End Sub
End Class
