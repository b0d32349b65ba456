Imports DocManager.Database

<Collection("Program")>
Public Class LicenceTests
    <Fact>
    Public Sub WithoutALicenceTheAdministratorSeesEveryEditingButtonDisabled()
        Program.NewDatabaseLoggedIn()
        Dim Doc As Node = Program.AddDocument("Plan")
        Program.Ui(Sub()
                       ' The view is refreshed after the form item is added, so the button states
                       ' reflect a document that has a field.
                       Doc.Document.Forms.AddNewFormItem(-1)
                       Program.MainForm.RefreshView(True)
                   End Sub)
        Dim Form As Form_Main = Program.MainForm
        Assert.Equal("<keine Lizenz>", Program.Ui(Function() Form.Button_DatabaseSourceLicenceText.Text))
        ' At least one of Open or CheckBox is expected to stay usable without a licence.
        Assert.True(Program.Ui(Function() Form.ToolStripButton_TreeViewDocumentsOpen.Enabled OrElse Form.ToolStripButton_TreeViewDocumentsCheckBox.Enabled))
        Dim Enabled As Boolean() = Program.Ui(Function() New Boolean() {
            Form.ToolStripButton_TreeViewDocumentsAddDocument.Enabled, Form.ToolStripButton_TreeViewDocumentsAddLink.Enabled,
            Form.ToolStripButton_TreeViewDocumentsDelete.Enabled, Form.ToolStripButton_TreeViewDocumentsMoveUp.Enabled,
            Form.ToolStripButton_TreeViewDocumentsCut.Enabled, Form.ToolStripButton_TreeViewDocumentsRename.Enabled,
            Form.ToolStripButton_TreeViewDocumentsImport.Enabled, Form.ToolStripButton_TreeViewUsersAddUser.Enabled,
            Form.ToolStripDropDownButton_DocumentColor.Enabled, Form.ToolStripDropDownButton_DocumentViewLevel.Enabled,
            Form.ToolStripButton_FormItemCreate.Enabled, Form.ToolStripButton_FileVersionAdd.Enabled,
            Not Form.ToolStripTextBox_DocumentName.ReadOnly, Form.Button_DatabaseSourceLicenceAdd.Enabled})
        ' Only the last entry, the licence add button, is expected enabled. The document name box
        ' counts as enabled only when it is not ReadOnly.
        Assert.Equal({False, False, False, False, False, False, False, False, False, False, False, False, False, True}, Enabled)
    End Sub

    <Fact>
    Public Sub NonLicenceBlankAndEditedLicenceFilesAreRefused()
        Program.NewDatabaseLoggedIn()
        Dim Folder As String = Program.NewFolder()
        IO.File.WriteAllText(Folder & "keine.spc", "Keine Lizenz")
        ' The blank licence is created, then copied with a company filled in, so that its stored
        ' hash no longer matches. Both Replace calls are used to cover an empty Company element
        ' written as a pair or as self-closing.
        DatabaseInfo.CreateNewBlankLicences("Doc-Manager", Folder, 1)
        Dim Blank As String = IO.Directory.GetFiles(Folder, "Lizenzrohling*").Single
        Dim Edited As String = Folder & "bearbeitet.spc"
        IO.File.WriteAllText(Edited, IO.File.ReadAllText(Blank).Replace("<Company></Company>", "<Company>Firma</Company>").Replace("<Company />", "<Company>Firma</Company>"))
        Dim Info As DatabaseInfo = Program.Ui(Function() Node.GetRootNode.DatabaseInfo)
        ' Each pair holds a file path and a phrase. Loading must return False, and the message
        ' must contain the phrase: one case is not a licence file, one is an unfilled blank, and
        ' one is changed.
        For Each Refused In {({Folder & "keine.spc", "keine Lizenzdatei"}), ({Blank, "Lizenzrohling"}), ({Edited, "ungültig oder wurde verändert"})}
            Assert.False(Program.Ui(Function() Info.LoadNewLicence(Refused(0))))
            Assert.Contains(Refused(1), Program.LastMessage)
        Next
        ' After all three refusals there is still no licence, and the database cannot be changed
        ' even at Viewer level.
        Assert.Null(Program.Ui(Function() Node.GetRootNode.DatabaseInfo.Licence))
        Assert.False(Program.Ui(Function() DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Viewer)))
    End Sub

    <Fact>
    Public Sub AWrongToolsPasswordKeepsTheLicenceToolsDisabled()
        Program.NewDatabase()
        ' A wrong tools password leaves both licence tool buttons disabled and sets the box's back
        ' colour.
        Program.Ui(Sub() Program.MainForm.TextBox_LicenceToolsPassword.Text = "falsch")
        Assert.False(Program.Ui(Function() Program.MainForm.Button_LicenceToolCreateBlankLicences.Enabled OrElse Program.MainForm.Button_LicenceToolUnlockLicenceWriter.Enabled))
        Assert.Equal(Color.FromArgb(255, 255, 224), Program.Ui(Function() Program.MainForm.TextBox_LicenceToolsPassword.BackColor))
    End Sub

    <Fact>
    Public Sub BlankLicencesAreWrittenWithTheirFieldsAndHash()
        Dim Folder As String = Program.NewFolder()
        DatabaseInfo.CreateNewBlankLicences("QM-Tool", Folder, 2)
        ' Every file in the folder is read as a licence, so exactly two must have been written.
        Dim Blanks As Licence() = IO.Directory.GetFiles(Folder).Select(Function(x) Licence.FromFile(x)).ToArray
        Assert.Equal(2, Blanks.Length)
        For Each Blank In Blanks
            Assert.Equal("QM-Tool", Blank.ApplicationName)
            ' The stored Hash must equal the hash computed again from the fields. A blank is typed
            ' as BlankLicence and is not valid even for its own application name.
            Assert.Equal(Blank.GetHash, Blank.Hash)
            Assert.Equal(Licence.LicenceType.BlankLicence, Blank.GetLicenceType)
            Assert.False(Blank.IsValid("QM-Tool"))
        Next
    End Sub

    <Fact>
    Public Sub CreatedLicenceListIsImportedExportedAndReset()
        Dim Folder As String = Program.NewFolder()
        DatabaseInfo.CreateNewBlankLicences("Doc-Manager", Folder, 2)
        IO.File.WriteAllText(Folder & "kaputt.spc", "kaputt")
        ' The created list starts empty. Importing the folder twice skips the broken "kaputt.spc"
        ' and adds no duplicates, leaving 2.
        Licence.SetAllCreatedLicences(New List(Of Licence))
        DatabaseInfo.ImportLicenceFiles(Folder)
        DatabaseInfo.ImportLicenceFiles(Folder)
        Assert.Equal(2, Licence.GetAllCreatedLicences.Count)
        Dim Export As String = Program.NewFolder()
        Licence.ExportCreatedLicences(Export)
        Assert.Equal(2, IO.Directory.GetFiles(Export, "*.spc").Length)
        ' Resetting asks first. After Yes the created licence list is empty.
        Program.Answer = DialogResult.Yes
        Program.Handler("Button_LicenceToolResetLicences_Click", Nothing)
        Assert.Empty(Licence.GetAllCreatedLicences)
    End Sub
End Class
