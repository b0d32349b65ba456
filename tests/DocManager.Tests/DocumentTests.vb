Imports DocManager.Database

<Collection("Program")>
Public Class DocumentTests
    ''' <summary>
    ''' Root is read anew on every call. After a test creates a second database, it therefore
    ''' returns that database's documents root.
    ''' </summary>
    Private Shared Function Root() As Node
        Return Program.Ui(Function() Node.GetDocumentsRootNode)
    End Function

    <Fact>
    Public Sub AddedDocumentsGetFreeIdsAndAreSelected()
        Program.NewDatabaseLoggedIn()
        ' Ids are strings counted in creation order whatever the nesting. First gets "1", and
        ' Second gets "2" even though it sits under First. The newly added node is expected to
        ' become the selected tree node, whose Tag holds the Node.
        Dim First As Node = Program.AddDocument("Erstes")
        Dim Second As Node = Program.AddDocument("Zweites", First)
        Assert.Equal({"1", "2"}, {First.Document.Id, Second.Document.Id})
        Assert.Same(Second, Program.Ui(Function() Program.MainForm.TreeView_Documents.SelectedNode.Tag))
        Assert.Same(First, Program.Ui(Function() Second.GetParentNode(False, Nothing)))
    End Sub

    <Fact>
    Public Sub LinkFollowsItsTargetAndWithoutOneHasNone()
        Program.NewDatabaseLoggedIn()
        Dim Target As Node = Program.AddDocument("Ziel")
        ' A link node is added under the documents root. It is expected to be selected afterwards,
        ' which is how the next line gets hold of it.
        Program.Ui(Sub() Root.AddNewNode(Node.NodeTypeEnum.Link, Program.MainForm.TreeView_Documents, True))
        Dim LinkNode As Node = Program.Ui(Function() Program.MainForm.TreeView_Documents.SelectedNode.Tag)
        ' A new link has no target yet, so resolving it gives Nothing rather than a document.
        Assert.Null(Program.Ui(Function() LinkNode.GetDocumentOrLinkedDocument))
        ' The combo box text is set to "- " plus the target's ToStringWithId. That text change
        ' alone is expected to set the link's TargetId and make the link resolve to the target and
        ' show its name.
        Program.Ui(Sub() Program.MainForm.ToolStripComboBox_Link.Text = "- " & Target.Document.ToStringWithId)
        Assert.Equal(Target.Document.Id, LinkNode.Link.TargetId)
        Assert.Same(Target.Document, Program.Ui(Function() LinkNode.GetDocumentOrLinkedDocument))
        Assert.Equal("Ziel", Program.Ui(Function() LinkNode.ToString))
    End Sub

    <Fact>
    Public Sub DeletingANodeRemovesItsSubtreeAndTheFilesOfItsVersions()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Parent As Node = Program.AddDocument("Ordner")
        Dim Child As Node = Program.AddDocument("Kind", Parent)
        ' Child is the second document added, so its first version is stored as "2.1.png.dat":
        ' document Id "2", version number 1, the extension, then ".dat".
        Program.Ui(Sub() Child.Document.File.AddNewFileVersion(TestFiles.Png(Program.NewFolder() & "Bild.png")))
        Assert.True(IO.File.Exists(Folder & "2.1.png.dat"))
        ' Deleting the parent is expected to take the child with it and remove the child's version
        ' file from the database folder.
        Program.Ui(Sub() Parent.Delete(True))
        Assert.Empty(Program.Ui(Function() Root.Nodes))
        Assert.False(IO.File.Exists(Folder & "2.1.png.dat"))
    End Sub

    <Fact>
    Public Sub MovingStopsAtTheEnds()
        Program.NewDatabaseLoggedIn()
        Dim A As Node = Program.AddDocument("A"), B As Node = Program.AddDocument("B"), C As Node = Program.AddDocument("C")
        ' Positive counts move a node up. C starts at index 2 and asks for 10 steps, but it stops
        ' at index 0, giving C, A, B.
        Program.Ui(Sub() C.MoveUpDown(10, Program.MainForm.TreeView_Documents))
        Assert.Equal({C, A, B}, Program.Ui(Function() Root.Nodes.ToArray))
        ' C is already first, so one more step up leaves the order unchanged.
        Program.Ui(Sub() C.MoveUpDown(1, Program.MainForm.TreeView_Documents))
        Assert.Equal({C, A, B}, Program.Ui(Function() Root.Nodes.ToArray))
        ' A negative count moves down. A goes from index 1 to the last index 2 instead of past the
        ' end, and the moved node ends up selected.
        Program.Ui(Sub() A.MoveUpDown(-10, Program.MainForm.TreeView_Documents))
        Assert.Equal({C, B, A}, Program.Ui(Function() Root.Nodes.ToArray))
        Assert.Same(A, Program.Ui(Function() Program.MainForm.TreeView_Documents.SelectedNode.Tag))
    End Sub

    <Fact>
    Public Sub MoveButtonMovesByOneAndADoubleClickByTenWithoutTheSingleMove()
        Program.NewDatabaseLoggedIn()
        ' Twelve documents are created so that the last one, at index 11, can move a full ten
        ' steps and still stay in range.
        Dim Nodes As Node() = Enumerable.Range(1, 12).Select(Function(x) Program.AddDocument("D" & x)).ToArray
        Dim Form As Form_Main = Program.MainForm
        ' One click on the up button moves the last node by one step, from 11 to 10.
        Program.Handler("ToolStripButton_TreeView_Any_MoveUpDown_Click", Form.ToolStripButton_TreeViewDocumentsMoveUp)
        Assert.Equal(10, Program.Ui(Function() Root.Nodes.IndexOf(Nodes(11))))
        ' These two calls act as a double-click: the ten-step handler fires, then the ordinary
        ' click handler. The node is expected at index 0.
        Program.Handler("ToolStripButton_TreeView_Any_MoveUp10_Click", Form.ToolStripButton_TreeViewDocumentsMoveUp)
        Program.Handler("ToolStripButton_TreeView_Any_MoveUpDown_Click", Form.ToolStripButton_TreeViewDocumentsMoveUp)
        Assert.Equal(0, Program.Ui(Function() Root.Nodes.IndexOf(Nodes(11))))
        ' The down button uses the same handler and moves one step the other way, from 0 to 1.
        Program.Handler("ToolStripButton_TreeView_Any_MoveUpDown_Click", Form.ToolStripButton_TreeViewDocumentsMoveDown)
        Assert.Equal(1, Program.Ui(Function() Root.Nodes.IndexOf(Nodes(11))))
    End Sub

    <Fact>
    Public Sub CutNodeIsPastedUnderTheSelectedNodeButNeverIntoItsOwnSubtree()
        Program.NewDatabaseLoggedIn()
        Dim A As Node = Program.AddDocument("A"), B As Node = Program.AddDocument("B")
        Dim AChild As Node = Program.AddDocument("A1", A)
        ' Cutting marks A and also sets the flag that tells whether any node is cut.
        Program.Ui(Sub() A.CutNode(Program.MainForm.TreeView_Documents))
        Assert.True(Program.Ui(Function() A.IsCutted AndAlso Node.IsAnyNodeCutted))
        ' AChild lies inside A's own subtree, so pasting there is expected to be refused and leave
        ' A under the root.
        Program.Ui(Sub() AChild.PasteCuttedNode(Program.MainForm.TreeView_Documents))
        Assert.Same(Root, Program.Ui(Function() A.GetParentNode(False, Nothing)))
        ' Pasting onto B is allowed. It moves A with its child under B and clears the cut flag.
        Program.Ui(Sub() B.PasteCuttedNode(Program.MainForm.TreeView_Documents))
        Assert.Same(B, Program.Ui(Function() A.GetParentNode(False, Nothing)))
        Assert.False(Program.Ui(Function() Node.IsAnyNodeCutted))
    End Sub

    <Fact>
    Public Sub ChangingTheIdMovesTheVersionFilesAndATakenIdIsRefused()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim A As Node = Program.AddDocument("A"), B As Node = Program.AddDocument("B")
        Program.Ui(Sub() A.Document.File.AddNewFileVersion(TestFiles.Png(Program.NewFolder() & "Bild.png")))
        ' The test waits until the preview file exists, because a change of Id that finds no
        ' preview fails, as the case further down shows.
        Program.WaitFor(Function() IO.File.Exists(Folder & "1.1.png.preview.dat"))
        ' Every file of the version is renamed to the new Id: "1.1.png.dat" becomes
        ' "A-100.1.png.dat", and the old name disappears.
        Assert.True(Program.Ui(Function() A.Document.ChangeDocumentId("A-100")))
        Assert.True(IO.File.Exists(Folder & "A-100.1.png.dat"))
        Assert.False(IO.File.Exists(Folder & "1.1.png.dat"))
        ' A change that fails half-way, here for want of a preview, leaves the version file under the old Id.
        Program.WaitSaved(Folder)
        Assert.False(Program.Ui(Function()
                                    IO.File.Delete(Folder & "A-100.1.png.preview.dat")
                                    Return A.Document.ChangeDocumentId("A-200")
                                End Function))
        Assert.Equal("A-100", A.Document.Id)
        Assert.True(IO.File.Exists(Folder & "A-100.1.png.dat"))
        ' "A-100" already belongs to A, so B keeps "2". The message shown names the Id that is
        ' taken.
        Assert.False(Program.Ui(Function() B.Document.ChangeDocumentId("A-100")))
        Assert.Equal("2", B.Document.Id)
        Assert.Contains("A-100", Program.LastMessage)
        ' Surrounding spaces are trimmed from a new name, so "Pumpe  " is stored as "Pumpe".
        Program.Ui(Sub() A.Document.ChangeDocumentName("Pumpe  "))
        Assert.Equal("Pumpe", A.Document.Name)
    End Sub

    <Fact>
    Public Sub PropertiesChangeForAllCheckedDocumentsAfterTheQuestion()
        Program.NewDatabaseLoggedIn()
        Dim A As Node = Program.AddDocument("A"), B As Node = Program.AddDocument("B"), C As Node = Program.AddDocument("C")
        ' Checkbox mode is switched on and the view refreshed first, so that A and B have bound
        ' tree nodes that can be checked.
        Program.Ui(Sub()
                       Program.MainForm.ToolStripButton_TreeViewDocumentsCheckBox.Checked = True
                       Program.MainForm.RefreshView(True)
                       A.GetBindedTreeViewNode.Checked = True
                       B.GetBindedTreeViewNode.Checked = True
                   End Sub)
        ' Yes is the answer given to the question each handler asks before it changes all checked
        ' documents.
        Program.Answer = DialogResult.Yes
        ' Each handler reads the wanted value from the menu item it is fired with: red, hidden,
        ' cloud export on, and view level Internal.
        Program.Handler("ToolStripMenuItem_DocumentColorAny_Click", Program.MainForm.ToolStripMenuItem_DocumentColorRed)
        Program.Handler("ToolStripMenuItem_DocumentVisibleAny_Click", Program.MainForm.ToolStripMenuItem_DocumentHiddenTrue)
        Program.Handler("ToolStripMenuItem_DocumentExportCloudAny_Click", Program.MainForm.ToolStripDropDownButton_DocumentExportCloudEnable)
        Program.Handler("ToolStripMenuItem_DocumentViewLevelAny_Click", Program.MainForm.ToolStripMenuItem_DocumentViewLevelInternal)
        For Each Checked As Node In {A, B}
            Assert.Equal({"Red", "True", "True", "Internal"}, {Checked.Document.Coloring.ToString, Checked.Document.Hidden.ToString, Checked.Document.ExportCloud.ToString, Checked.Document.ViewLevel.ToString})
        Next
        ' C was not checked and keeps the values of a new document: Blue, not hidden, no cloud
        ' export, Official.
        Assert.Equal({"Blue", "False", "False", "Official"}, {C.Document.Coloring.ToString, C.Document.Hidden.ToString, C.Document.ExportCloud.ToString, C.Document.ViewLevel.ToString})
        Program.Ui(Sub()
                       Program.MainForm.ToolStripButton_TreeViewDocumentsCheckBox.Checked = False
                       Program.MainForm.RefreshView(True)
                   End Sub)
    End Sub

    <Fact>
    Public Sub DocumentsAboveTheUsersViewLevelAreNeitherShownNorSet()
        Program.NewDatabaseLoggedIn()
        Dim Secret As Node = Program.AddDocument("Geheim"), Open As Node = Program.AddDocument("Offen")
        ' The administrator raises Secret above the reader's view level before the reader logs in.
        Program.Ui(Sub() Secret.Document.SetViewLevel(User.ViewLevelEnum.Secret))
        Dim Reader As User = UserTests.AddUser("Leser", "lesen", User.ViewLevelEnum.Internal, User.AccessLevelEnum.Viewer)
        Program.Login("", "")
        Program.Login("Leser", "lesen")
        Program.Ui(Sub() Program.MainForm.RefreshView(True))
        ' After a refresh, a bound tree node with no TreeView is not in the tree. Secret is hidden
        ' from the reader, while Open is shown.
        Assert.Null(Program.Ui(Function() Secret.GetBindedTreeViewNode.TreeView))
        Assert.NotNull(Program.Ui(Function() Open.GetBindedTreeViewNode.TreeView))
        ' Confidential is above the reader's Internal level, so the change is ignored and the
        ' level stays Official. Internal is at the reader's own level and is accepted, even though
        ' the reader only has Viewer access.
        Program.Ui(Sub() Open.Document.SetViewLevel(User.ViewLevelEnum.Confidential))
        Assert.Equal(User.ViewLevelEnum.Official, Open.Document.ViewLevel)
        Program.Ui(Sub() Open.Document.SetViewLevel(User.ViewLevelEnum.Internal))
        Assert.Equal(User.ViewLevelEnum.Internal, Open.Document.ViewLevel)
    End Sub

    <Fact>
    Public Sub DroppedFilesBecomeOneDocumentEachWithTheFileAsFirstVersion()
        Program.NewDatabaseLoggedIn()
        Dim Source As String = Program.NewFolder()
        Dim Files As String() = {TestFiles.Png(Source & "Skizze.png"), TestFiles.Docx(Source & "Angebot.docx", "Angebot")}
        ' The selected node is the drop target, so selecting the root puts the new documents
        ' directly under it.
        Program.Ui(Sub() Program.MainForm.TreeView_Documents.SelectedNode = Root.GetBindedTreeViewNode)
        Program.Answer = DialogResult.Yes
        ' The drop carries the two file paths in the FileDrop format with the Copy effect. Yes
        ' answers the question asked before importing.
        Program.Handler("TreeView_Documents_DragDrop", Program.MainForm.TreeView_Documents, New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' Each file becomes one document named after the file without its extension, in the order
        ' dropped. The file becomes its first version, keeping its extension.
        Assert.Equal({"Skizze", "Angebot"}, Program.Ui(Function() Root.Nodes.Select(Function(x) x.Document.Name).ToArray))
        Assert.Equal({"png", "docx"}, Program.Ui(Function() Root.Nodes.Select(Function(x) x.Document.File.GetJungestFileVersion.FileExtension).ToArray))
    End Sub

    <Fact>
    Public Sub ExportedZipIsImportedIntoAnotherDatabaseAndTheSameIdIsAskedFor()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Parent As Node = Program.AddDocument("Anlage")
        Dim Child As Node = Program.AddDocument("Pumpe", Parent)
        Program.Ui(Sub() Child.Document.File.AddNewFileVersion(TestFiles.Png(Program.NewFolder() & "Pumpe.png")))
        Dim Zip As String = Program.NewFolder() & "Anlage.zip"
        ' The export covers Parent and its subtree, including the child's PNG version.
        Assert.True(Program.Ui(Function() DatabaseSourceSync.ExportNodeToZipFolder(Parent, Zip)))

        ' Second is the new database's folder, and from here on Root refers to this database.
        Dim Second As String = Program.NewDatabaseLoggedIn()
        Assert.True(Program.Ui(Function() DatabaseSourceSync.ImportNodeFromZipFolder(Root, Zip)))
        ' The imported documents keep the Ids they had in the first database. "Pumpe" is found as
        ' "2", and its file is stored as "2.1.png.dat".
        Assert.Equal("Pumpe", Program.Ui(Function() Document.GetDocumentByDocumnetId("2").Name))
        Assert.True(IO.File.Exists(Second & "2.1.png.dat"))
        ' Replacing asks first, and without a licence the existing document may not be deleted.
        Program.Answer = DialogResult.Yes
        ' Id "2" is already present, so the second import asks whether to replace it. Yes is
        ' answered, but deleting the existing document needs a licence, so the import returns
        ' False and only one document with Id "2" remains.
        Assert.False(Program.Ui(Function() DatabaseSourceSync.ImportNodeFromZipFolder(Root, Zip)))
        Assert.Contains("kann nicht gelöscht werden", Program.LastMessage)
        Assert.Equal(1, Program.Ui(Function() Document.GetAllDocuments.FindAll(Function(x) x.Id = "2").Count))
    End Sub

    <Fact>
    Public Sub DocumentMatrixHasARowForEachDocument()
        Program.NewDatabaseLoggedIn()
        Dim Pump As Node = Program.AddDocument("Pumpe")
        Program.AddDocument("Ventil", Pump)
        ' The version gives the matrix a file extension column value, "png".
        Program.Ui(Sub() Pump.Document.File.AddNewFileVersion(TestFiles.Png(Program.NewFolder() & "Pumpe.png")))
        Dim Matrix As String = Program.NewFolder() & "Matrix.xlsx"
        Assert.True(Program.Ui(Function() DatabaseSourceSync.ExportNodeToExcelFile(Matrix)))
        ' PartsText gathers the text of the workbook parts under "xl/". The cells must hold the
        ' header "Dokument-Name", the root "Dokumente", both documents, the extension and
        ' "Administrator".
        Dim Cells As String = TestFiles.PartsText(Matrix, "xl/")
        For Each Expected In {"Dokument-Name", "Dokumente", "Pumpe", "Ventil", "png", "Administrator"}
            Assert.Contains(Expected, Cells)
        Next
    End Sub

    <Fact>
    Public Sub SavedDocumentIsItsNewestVersionInTheExportFolder()
        Program.NewDatabaseLoggedIn()
        Dim Doc As Node = Program.AddDocument("Angebot")
        Dim Source As String = Program.NewFolder()
        Program.Ui(Sub()
                       ' Two versions are added, a DOCX and then a PNG. The export writes only the
                       ' newest one, named "name (Id_version).extension": Angebot with Id 1 and
                       ' version 2 gives "Angebot (1_2).png".
                       Doc.Document.File.AddNewFileVersion(TestFiles.Docx(Source & "a.docx", "alt"))
                       Doc.Document.File.AddNewFileVersion(TestFiles.Png(Source & "b.png"))
                       Doc.Export()
                   End Sub)
        Assert.True(IO.File.Exists(DatabaseSourceSync.GetCurrentExportPath & "Angebot (1_2).png"))
    End Sub

    <Fact>
    Public Sub AViewerLooksButChangesNothing()
        Program.NewDatabaseLoggedIn()
        Dim Doc As Node = Program.AddDocument("Plan")
        UserTests.AddUser("Gast", "gast1", User.ViewLevelEnum.Official, User.AccessLevelEnum.Viewer)
        Program.Login("", "")
        Program.Login("Gast", "gast1")
        ' A Viewer may still check and export a document, but every editing permission is expected
        ' to be False.
        Assert.True(Program.Ui(Function() Doc.IsCheckable AndAlso Doc.IsExportable))
        Assert.False(Program.Ui(Function() Doc.IsAddable OrElse Doc.IsDeleteable OrElse Doc.IsCutable OrElse Doc.IsRenameable OrElse Doc.Document.IsNameEddidable))
    End Sub
End Class
