Imports DocManager.Database

''' <summary>
''' Runs in the "Program" collection, like the other tests that drive the shared window.
''' </summary>
<Collection("Program")>
Public Class UserTests
    ''' <summary>Adds a user below the users root as the add button does, with name, password and levels.</summary>
    Public Shared Function AddUser(Name As String, Password As String, ViewLevel As User.ViewLevelEnum, AccessLevel As User.AccessLevelEnum) As User
        ' The new user is taken as the last node under the users root. The results of renaming and
        ' setting the password are not checked here.
        Return Program.Ui(Function()
                              Node.GetUsersRootNode.AddNewNode(Node.NodeTypeEnum.User, Program.MainForm.TreeView_Users, True)
                              Dim NewUser As User = Node.GetUsersRootNode.Nodes.Last.User
                              NewUser.RenameUser(Name)
                              NewUser.ChangePassword(Password)
                              NewUser.SetViewLevel(ViewLevel)
                              NewUser.SetAccessLevel(AccessLevel)
                              Return NewUser
                          End Function)
    End Function
    ''' <summary>
    ''' Returns Nothing when nobody is logged in, which the tests check with Assert.Null.
    ''' </summary>
    Private Shared Function CurrentUserName() As String
        Return Program.Ui(Function() If(User.GetCurrentUser Is Nothing, Nothing, User.GetCurrentUser.Name))
    End Function

    <Fact>
    Public Sub RightPasswordLogsInWrongOneColoursTheFieldAndAnotherNameLogsOut()
        Program.NewDatabase()
        ' Login only fills the two boxes, and the window logs in from their text. A wrong password
        ' leaves nobody logged in and colours the field light red (255, 224, 224).
        Program.Login(User.GetAdminDefaultUserName, "falsch")
        Assert.Null(CurrentUserName)
        Assert.Equal(Color.FromArgb(255, 224, 224), Program.Ui(Function() Program.MainForm.TextBox_LoginUserPassword.BackColor))
        Program.Login(User.GetAdminDefaultUserName, User.GetAdminDefaultPassword)
        Assert.Equal(User.GetAdminDefaultUserName, CurrentUserName)
        ' After login the users root is shown in bold. Typing another name then logs out.
        Assert.True(Program.Ui(Function() Node.GetUsersRootNode.GetBindedTreeViewNode.NodeFont.Bold))
        Program.Ui(Sub() Program.MainForm.ComboBox_LoginUserName.Text = "Jemand")
        Assert.Null(CurrentUserName)
    End Sub

    <Fact>
    Public Sub TickedAutoLoginLogsInAgain()
        Program.NewDatabaseLoggedIn()
        Program.Ui(Sub() Program.MainForm.CheckBox_LoginAutoLogin.Checked = True)
        ' The stored auto-login password is not the plain default password.
        Assert.NotEqual(User.GetAdminDefaultPassword, DocManager.My.MySettings.Default.AutoLoginPassword)
        ' As on the next start: nobody logged in, the boxes empty.
        Program.Ui(Sub()
                       User.SetCurrentUser(Nothing)
                       Program.MainForm.TextBox_LoginUserPassword.Text = ""
                   End Sub)
        Assert.Null(CurrentUserName)
        ' LoadAutoLogin logs in again from the settings alone, and unticking the box turns the
        ' AutoLogin setting off.
        Program.Ui(Sub() Program.MainForm.LoadAutoLogin())
        Assert.Equal(User.GetAdminDefaultUserName, CurrentUserName)
        Program.Ui(Sub() Program.MainForm.CheckBox_LoginAutoLogin.Checked = False)
        Assert.False(DocManager.My.MySettings.Default.AutoLogin)
    End Sub

    <Fact>
    Public Sub UsersAreAddedRenamedMovedAndDeleted()
        Program.NewDatabaseLoggedIn()
        Dim Anna As User = AddUser("Anna", "anna1", User.ViewLevelEnum.Internal, User.AccessLevelEnum.Viewer)
        Dim Bert As User = AddUser("Bert", "bert1", User.ViewLevelEnum.Internal, User.AccessLevelEnum.Viewer)
        ' "anna" differs from Anna only in case, so it is refused and the name stays as it was;
        ' "Berta" is accepted.
        Assert.False(Program.Ui(Function() Bert.RenameUser("anna")))
        Assert.Equal("Bert", Bert.Name)
        Assert.True(Program.Ui(Function() Bert.RenameUser("Berta")))
        Dim BertNode As Node = Program.Ui(Function() Node.GetUsersRootNode.Nodes.Last)
        ' MoveUpDown with 1 brings Berta from last place to before Anna, as the assertion shows.
        Program.Ui(Sub() BertNode.MoveUpDown(1, Program.MainForm.TreeView_Users))
        Assert.Equal({"Berta", "Anna"}, Program.Ui(Function() Node.GetUsersRootNode.Nodes.Select(Function(x) x.User.Name).ToArray))
        Program.Ui(Sub() BertNode.Delete(True))
        ' GetAllUsers lists the administrator, who is not among the users root's nodes. After the
        ' deletion only the administrator and Anna remain.
        Assert.Equal({User.GetAdminDefaultUserName, "Anna"}, Program.Ui(Function() User.GetAllUsers.Select(Function(x) x.Name).ToArray))
    End Sub

    <Fact>
    Public Sub LevelsAreSetWithinTheCurrentUsersOwnAndNeverForTheFirstAdministrator()
        Program.NewDatabaseLoggedIn()
        Dim Admin As User = Program.Ui(Function() User.GetCurrentUser)
        ' The first administrator's view level stays Secret when it is lowered to Official.
        Program.Ui(Sub() Admin.SetViewLevel(User.ViewLevelEnum.Official))
        Assert.Equal(User.ViewLevelEnum.Secret, Admin.ViewLevel)
        AddUser("Chef", "chef1", User.ViewLevelEnum.Internal, User.AccessLevelEnum.Manager)
        Dim Other As User = AddUser("Mitarbeiter", "mit1", User.ViewLevelEnum.Official, User.AccessLevelEnum.Viewer)
        ' Logging in with empty boxes logs the administrator out before Chef logs in.
        Program.Login("", "")
        Program.Login("Chef", "chef1")
        Program.Ui(Sub()
                       ' Chef, at Internal and Manager, cannot raise Other above those levels, so
                       ' both stay as they were; levels within Chef's own are taken.
                       Other.SetViewLevel(User.ViewLevelEnum.Secret)
                       Other.SetAccessLevel(User.AccessLevelEnum.Administrator)
                   End Sub)
        ' The values are compared as integers because the array mixes both enum types.
        Assert.Equal({User.ViewLevelEnum.Official, User.AccessLevelEnum.Viewer}, {CInt(Other.ViewLevel), CInt(Other.AccessLevel)})
        Program.Ui(Sub()
                       Other.SetViewLevel(User.ViewLevelEnum.Internal)
                       Other.SetAccessLevel(User.AccessLevelEnum.Manager)
                   End Sub)
        Assert.Equal({User.ViewLevelEnum.Internal, User.AccessLevelEnum.Manager}, {CInt(Other.ViewLevel), CInt(Other.AccessLevel)})
        ' Chef may view External but not Confidential, and act as Viewer but not as Administrator.
        Assert.True(Program.Ui(Function() User.HasCurrentUserPermissionToViewLevel(User.ViewLevelEnum.External) AndAlso Not User.HasCurrentUserPermissionToViewLevel(User.ViewLevelEnum.Confidential)))
        Assert.True(Program.Ui(Function() User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Viewer) AndAlso Not User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Administrator)))
    End Sub

    <Fact>
    Public Sub PasswordNeedsFourCharactersAndTheNewOneLogsIn()
        Program.NewDatabaseLoggedIn()
        Dim Admin As User = Program.Ui(Function() User.GetCurrentUser)
        ' Three characters are refused and four are accepted, after which the default password no
        ' longer counts as set.
        Assert.False(Program.Ui(Function() Admin.ChangePassword("abc")))
        Assert.True(Program.Ui(Function() Admin.ChangePassword("abcd")))
        Assert.False(Program.Ui(Function() User.IsDefaultAdminPasswordSet))
        ' Logging out and in again with the new password shows that it is in force.
        Program.Login("", "")
        Program.Login(User.GetAdminDefaultUserName, "abcd")
        Assert.Equal(User.GetAdminDefaultUserName, CurrentUserName)
    End Sub
End Class
