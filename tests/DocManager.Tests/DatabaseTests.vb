Imports DocManager.Database

<Collection("Program")>
Public Class DatabaseTests
    <Fact>
    Public Sub NewDatabaseIsSavedLoadedAndTheDefaultAdministratorLogsIn()
        Dim Folder As String = Program.NewDatabase()
        ' The tip text is checked only once it is non-empty. It is then expected to contain the
        ' default administrator password as wrapped by Quotes.
        Program.WaitFor(Function() Program.MainForm.TextBox_LoginUserAdminDefaultPasswortTip.Text <> "")
        Assert.Contains(Quotes(User.GetAdminDefaultPassword), Program.Ui(Function() Program.MainForm.TextBox_LoginUserAdminDefaultPasswortTip.Text))

        Program.Login(User.GetAdminDefaultUserName, User.GetAdminDefaultPassword)
        Assert.Equal(User.GetAdminDefaultUserName, Program.Ui(Function() User.GetCurrentUser.Name))
        Assert.True(Program.Ui(Function() User.GetCurrentUser.IsUserRootNode))

        ' The saved $database.xml is read back and must serialize the same as the live root node.
        ' Its first child's document is the documents root named "Dokumente".
        Dim Saved As Node = FileToObject(Folder & "$database.xml", GetType(Node))
        Assert.True(Program.Ui(Function() IsSerializedStringEqual(Saved, Node.GetRootNode)))
        Assert.Equal("Dokumente", Saved.Nodes(0).Document.Name)
    End Sub
End Class
