' Form_Main's handlers for the document and user trees, their toolbars and the stored program
' settings. Most handlers act on the currently selected or checked tree node through the
' Database.Node methods and then call RefreshView so the form shows the new state. The settings
' controls write straight to My.Settings and save at once, and three of them skip their first
' change event while their Tag is still empty. ZIP export builds a temporary root from the checked
' nodes, and the search and filter controls feed RefreshViewDelayedForSearch.
Imports System.IO
Imports System.Security.Cryptography
Imports DocManager.Database.DatabaseSourceSync
Imports DocManager.Database.Node
Imports DocManager.Str

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets only the listed My.Settings values after a Yes confirmation. The database, and the
    ''' licence manager if it is active, are not touched. The settings are saved first and the
    ''' program then exits.
    ''' </summary>
    Private Sub Button_DatabaseSourceResetSettings_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceResetSettings.Click
        If MessageBox.Show("Wirklich alle Programmeinstellungen zurücksetzen?" & vbCrLf &
                            If(My.Settings.LicenceManagerActivated,
                                "Die Datenbank und der Lizenz-Manager bleiben dabei unverändert.",
                                "Die Datenbank bleibt dabei unverändert."),
                            "Einstellungen zurücksetzen?",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Exit Sub
        My.Settings.ApplicationFirstStart = True
        My.Settings.AutoLogin = False
        My.Settings.AutoLoginPassword = ""
        My.Settings.AutoLoginUserName = ""
        My.Settings.DatabaseSourceCloudPath = ""
        My.Settings.DatabaseSourceOfflineDirectoryPath = ""
        My.Settings.DatabaseSourceExportDirectoryPath = ""
        My.Settings.RemindToDoBackup = True
        My.Settings.RemindToDoBackupIntervall = 7
        My.Settings.AutoShowTreeDeepth = 1
        My.Settings.RemindToDoBackupLastBackupNotificationDate = Nothing
        My.Settings.WindowState = 0
        My.Settings.Save()
        MessageBox.Show("Das Programm wird nun beendet.",
                        "Doc-Manager wird beendet",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The early exit stops a repeated event with the unchanged stored value from saving again and
    ''' from resetting the reminder date.
    ''' </summary>
    Private Sub CheckBox_DatabaseSourceBackupRemindEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_DatabaseSourceBackupRemindEnabled.CheckedChanged
        If My.Settings.RemindToDoBackup = CheckBox_DatabaseSourceBackupRemindEnabled.Checked Then Exit Sub
        My.Settings.RemindToDoBackup = CheckBox_DatabaseSourceBackupRemindEnabled.Checked
        ' Datum auf heute setzen, um grundsätzliche Datumsunterschide nach Einstellungsänderung zu vermeiden
        My.Settings.RemindToDoBackupLastBackupNotificationDate = Date.Parse(Now.ToString("dd.MM.yyyy"))
        My.Settings.Save()
        ' Nötig, um Darstellung der von Aktivierung abhängigen Elemente sofort zu aktualisieren
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' While Tag is still empty, the first ValueChanged only sets the "OnLoadSkip" marker and is
    ''' not saved, so filling the control does not overwrite the setting. Every later change is
    ''' compared with the stored interval and saved.
    ''' </summary>
    Private Sub NumericUpDown_DatabaseSourceBackupRemindDays_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_DatabaseSourceBackupRemindDays.ValueChanged
        If Not NumericUpDown_DatabaseSourceBackupRemindDays.Tag = "" Then
            If My.Settings.RemindToDoBackupIntervall = NumericUpDown_DatabaseSourceBackupRemindDays.Value Then Exit Sub
            My.Settings.RemindToDoBackupIntervall = NumericUpDown_DatabaseSourceBackupRemindDays.Value
            ' Datum auf heute setzen, um grundsätzliche Datumsunterschide nach Einstellungsänderung zu vermeiden
            My.Settings.RemindToDoBackupLastBackupNotificationDate = Date.Parse(Now.ToString("dd.MM.yyyy"))
            My.Settings.Save()
        Else
            NumericUpDown_DatabaseSourceBackupRemindDays.Tag = "OnLoadSkip"
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Tag pattern as the backup interval: the first change only marks the control,
    ''' and later differing values are saved.
    ''' </summary>
    Private Sub NumericUpDown_DatabaseSourceAutoShowTreeDeepth_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_DatabaseSourceAutoShowTreeDeepth.ValueChanged
        If Not NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Tag = "" Then
            If My.Settings.AutoShowTreeDeepth = NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Value Then Exit Sub
            My.Settings.AutoShowTreeDeepth = NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Value
            My.Settings.Save()
        Else
            NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Tag = "OnLoadSkip"
        End If
    End Sub

    ''' <summary>
    ''' The selected index is stored directly as the WindowState setting. The first event only sets
    ''' the Tag marker.
    ''' </summary>
    Private Sub ComboBox_DatabaseSourceWindowsState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DatabaseSourceWindowsState.SelectedIndexChanged
        If Not ComboBox_DatabaseSourceWindowsState.Tag = "" Then
            If My.Settings.WindowState = ComboBox_DatabaseSourceWindowsState.SelectedIndex Then Exit Sub
            My.Settings.WindowState = ComboBox_DatabaseSourceWindowsState.SelectedIndex
            My.Settings.Save()
        Else
            ComboBox_DatabaseSourceWindowsState.Tag = "OnLoadSkip"
        End If
    End Sub

    ''' <summary>
    ''' The document is opened only when the double click falls between 20 pixels left of the node
    ''' bounds and the bounds' right edge. For example, with Bounds.X 40 and width 60, clicks at x
    ''' 20 to 100 open it. If e.Node is Nothing the position check is skipped.
    ''' </summary>
    Private Sub TreeView_Documents_DoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_Documents.NodeMouseDoubleClick
        If Not IsNothing(e.Node) AndAlso
            (e.X < (e.Node.Bounds.X - 20) Or
            e.X > (e.Node.Bounds.X + e.Node.Bounds.Width) = True) Then Exit Sub ' nur öffnen, wenn man auf den Text klickt
        ' Bei Doppelklick auf Item das zugehörige Dokument öffnen
        Dim Node As Database.Node = TreeView_Documents.SelectedNode.Tag()
        If IsNothing(Node) Then Exit Sub
        ' Nodes without an own or linked document are ignored, so Open is only called on an
        ' existing document.
        If Node.GetDocumentOrLinkedDocument Is Nothing Then Exit Sub
        Node.GetDocumentOrLinkedDocument().Open()
    End Sub

    Private Sub TreeView_Documents_AfterSelect(sender As Object, e As EventArgs) Handles TreeView_Documents.AfterSelect
        RefreshView(False)
    End Sub

    Private Sub TreeView_Users_AfterSelect(sender As Object, e As EventArgs) Handles TreeView_Users.AfterSelect
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' The button toggles its own Checked state. This state decides in the open, print and save
    ''' handler whether checked nodes or only the selected node are used.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocumentsCheckBox_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsCheckBox.Click
        sender.Checked = Not sender.Checked
        RefreshView(True)
    End Sub

    ''' <summary>
    ''' Setting Checked on the child nodes raises AfterCheck again for each child. The static flag
    ''' makes those nested calls return at once, so the recursion and the refresh run only once per
    ''' user click.
    ''' </summary>
    Private Sub TreeView_Documents_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Documents.AfterCheck
        Static WasDoubleCalled As Boolean = False
        If WasDoubleCalled Then Exit Sub
        WasDoubleCalled = True

        ' Alle Childs auf den Status stellen wie der Root
        CheackNodeAndAllChilds(e.Node, e.Node.Checked)
        WasDoubleCalled = False ' Wieder freigeben
        RefreshView(False)
    End Sub
    ''' <summary>
    ''' Depth-first: each node gets the root's state and is expanded, so every node that changed
    ''' state is visible.
    ''' </summary>
    Private Sub CheackNodeAndAllChilds(ParentTreeNode As TreeNode, State As Boolean)
        ParentTreeNode.Checked = State
        ParentTreeNode.Expand()
        For Each Child As TreeNode In ParentTreeNode.Nodes
            CheackNodeAndAllChilds(Child, State)
        Next
    End Sub

    ''' <summary>
    ''' Goes through every root of the document tree and keeps the checked tree nodes returned by
    ''' GetAllTreeNodes. Tree nodes whose Tag is Nothing are skipped, so only Database.Node objects
    ''' are returned.
    ''' </summary>
    Private Function GetAllCheckedNodes() As List(Of Database.Node)
        Dim CheckedNodes As List(Of Database.Node) = New List(Of Database.Node)
        For Each Root As TreeNode In TreeView_Documents.Nodes
            For Each Item As TreeNode In GetAllTreeNodes(Root, Nothing).FindAll(Function(x) x.Checked)
                Dim Node As Database.Node = Item.Tag
                If IsNothing(Node) Then Continue For
                CheckedNodes.Add(Node)
            Next
        Next
        Return CheckedNodes
    End Function
    Private Sub ToolStripButton_TreeView_ViewPrintSave_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsOpen.Click, ToolStripButton_TreeViewDocumentsPrint.Click, ToolStripButton_TreeViewDocumentsSave.Click
        ' Öffnen, Drucken oder Speichern mit allen Dokumenten die angehakt sind oder dem ausgewählten Dokument
        Dim TargetNodes As New List(Of Database.Node)
        ' Checked nodes are used only while the checkbox mode is on. If none are checked, the
        ' selected document node is used instead.
        If ToolStripButton_TreeViewDocumentsCheckBox.Checked Then TargetNodes.AddRange(GetAllCheckedNodes())
        If TargetNodes.Count = 0 Then TargetNodes.Add(GetSelectedDocumentNode())
        If TargetNodes.Count = 0 Then Exit Sub
        If sender Is ToolStripButton_TreeViewDocumentsOpen Then ' Alle Dokumente aus Liste öffnen
            If TargetNodes.Count > 1 Then
                ' Counts the targets with an openable own or linked document. The "X von" part
                ' appears only when some cannot be opened, e.g. 3 openable of 5 gives "Es können 3
                ' von 5 ...".
                Dim TargetNodesOpenableCount As Integer = TargetNodes.Where(Function(x) x.GetDocumentOrLinkedDocument IsNot Nothing AndAlso x.GetDocumentOrLinkedDocument.IsOpenable()).Count
                If Not (MessageBox.Show("Es können " & If(TargetNodesOpenableCount <> TargetNodes.Count, TargetNodesOpenableCount & " von ", "") & TargetNodes.Count & " ausgewählte Dokumente geöffnet werden.",
                            "Dokumente öffnen",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK) Then Exit Sub
            End If
            ' Open is called on every target, including those counted as not openable.
            For Each Node In TargetNodes
                Node.Open()
            Next
        ElseIf sender Is ToolStripButton_TreeViewDocumentsPrint Then ' Alle Dokumente aus Liste drucken
            ' Printing asks for confirmation even for a single document and names the default
            ' printer in quotes. For several documents it also shows how many are printable, in
            ' the same "X von Y" form as opening.
            If TargetNodes.Count > 1 Then
                Dim TargetNodesPrintableCount As Integer = TargetNodes.Where(Function(x) x.GetDocumentOrLinkedDocument IsNot Nothing AndAlso x.GetDocumentOrLinkedDocument.IsPrintable()).Count
                If Not (MessageBox.Show("Es können " & If(TargetNodesPrintableCount <> TargetNodes.Count, TargetNodesPrintableCount & " von ", "") & TargetNodes.Count & " ausgewählte Dokumente mit dem Standarddrucker " & Quotes(GetDefaultPrinterName()) & " gedruckt werden.",
                            "Dokumente drucken",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK) Then Exit Sub
            Else
                If Not (MessageBox.Show("Dokument wird mit dem Standarddrucker " & Quotes(GetDefaultPrinterName()) & " gedruckt.",
                            "Dokument drucken",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK) Then Exit Sub
            End If
            For Each Node In TargetNodes
                Node.Print()
            Next
        ElseIf sender Is ToolStripButton_TreeViewDocumentsSave Then ' Alle Dokumente aus Liste speichern (Export)
            If TargetNodes.Count > 1 Then
                ' Counts the targets whose own or linked document is saveable, for the "X von Y"
                ' text of the export confirmation.
                Dim TargetNodesSaveableCount As Integer = TargetNodes.Where(Function(x) x.GetDocumentOrLinkedDocument IsNot Nothing AndAlso x.GetDocumentOrLinkedDocument.IsSaveable()).Count
                If TargetNodes.Count > 1 And
                        Not (MessageBox.Show("Es können " & If(TargetNodesSaveableCount <> TargetNodes.Count, TargetNodesSaveableCount & " von ", "") & TargetNodes.Count & " ausgewählte Dokumente in das Exportverzeichnis kopiert werden.",
                            "Dokumente kopieren",
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK) Then Exit Sub
            End If
            ' Export is called for every target. Afterwards the last saved file is shown in
            ' Explorer.
            For Each Node In TargetNodes
                Node.Export()
            Next
            If TargetNodes.Count > 0 Then
                ShowLastSavedFileInExplorer()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles three buttons. The new node is added below the selected document node, or for users
    ''' below the users root. The False argument is passed in all three cases.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocuments_AddAny_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsAddDocument.Click, ToolStripButton_TreeViewDocumentsAddLink.Click, ToolStripButton_TreeViewUsersAddUser.Click
        NoFocus.Focus()
        Select Case True
            Case sender Is ToolStripButton_TreeViewDocumentsAddLink
                ' Neuen verlinktes Dokument anlegen
                GetSelectedDocumentNode().AddNewNode(Database.Node.NodeTypeEnum.Link, TreeView_Documents, False)
            Case sender Is ToolStripButton_TreeViewDocumentsAddDocument
                ' Neuen Knoten als Unterelement des gewählten Elementes erstellen
                GetSelectedDocumentNode().AddNewNode(Database.Node.NodeTypeEnum.Document, TreeView_Documents, False)
            Case sender Is ToolStripButton_TreeViewUsersAddUser
                ' Neuen Benutzerknoten als Unterelement des Benutzerwurzelelementes erstellen (Benutzer haben kein baumartiges Wurzel-Blatt-Prinzip)
                GetUsersRootNode().AddNewNode(Database.Node.NodeTypeEnum.User, TreeView_Users, False)
        End Select
        ' The view is refreshed before the link combobox is dropped down, so the dropdown is
        ' opened on the refreshed form.
        RefreshView(False)

        If sender Is ToolStripButton_TreeViewDocumentsAddLink Then
            ToolStripComboBox_Link.ComboBox.DroppedDown = True ' Combobox erst danach aktivieren
        End If
    End Sub

    ''' <summary>
    ''' Only entries that exist as files are added, so dropped directories are skipped, although the
    ''' confirmation counts them. All new nodes go below the node that was selected before the loop.
    ''' </summary>
    Private Sub TreeView_Documents_DragDrop(sender As Object, e As DragEventArgs) Handles TreeView_Documents.DragDrop
        ' Neue Dateien und Verzeichnisse aufnehmen
        Dim NewPaths As String() = e.Data.GetData(DataFormats.FileDrop)
        If Not (MessageBox.Show("Soll(en) " & NewPaths.Count & " Dokument(e) unter dem aktuell ausgewählten Dokumentenknoten angelegt werden?",
                    "Dokumente anlegen?",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then Exit Sub
        Dim SelectedNode As Database.Node = GetSelectedDocumentNode()
        NoFocus.Focus()
        For Each FilePath As String In NewPaths
            If File.Exists(FilePath) = False Then Continue For
            Dim FileName As String = Path.GetFileNameWithoutExtension(FilePath)
            ' AddNewNode is called with True here, and the next two lines set the name and add the
            ' file through the current selection. They rely on the new node now being selected.
            SelectedNode.AddNewNode(NodeTypeEnum.Document, TreeView_Documents, True)
            ' The document name is the file name without extension, and the dropped file becomes
            ' its first file version.
            GetSelectedDocumentNode.Document.Name = FileName
            GetSelectedDocumentFile.AddNewFileVersion(FilePath)
        Next
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' Only file-drop data gets the Copy effect. Other data keeps the default effect, so DragDrop
    ''' is not raised for it.
    ''' </summary>
    Private Sub TreeView_Documents_DragEnter(sender As Object, e As DragEventArgs) Handles TreeView_Documents.DragEnter
        ' Neue Dateien und Verzeichnisse aufnehmen
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' When the label edit of a user name ends, focus moves to the new-password box.
    ''' </summary>
    Private Sub TreeView_Users_AfterLabelEdit(sender As Object, e As EventArgs) Handles TreeView_Users.AfterLabelEdit
        TextBox_UserNewPassword.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the selected node of the tree whose button was clicked and passes False to Delete.
    ''' </summary>
    Private Sub ToolStripButton_TreeView_Any_Delete_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsDelete.Click, ToolStripButton_TreeViewUsersDelete.Click
        ' Knoten-Element löschen
        If sender Is ToolStripButton_TreeViewDocumentsDelete Then
            GetSelectedDocumentNode.Delete(False)
        End If
        If sender Is ToolStripButton_TreeViewUsersDelete Then
            GetSelectedUserNode.Delete(False)
        End If
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' Bound to DoubleClick. The form-level flag is set before the move, and the selected node
    ''' moves by 10 positions; the positive value is used for up.
    ''' </summary>
    Private Sub ToolStripButton_TreeView_Any_MoveUp10_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsMoveUp.DoubleClick, ToolStripButton_TreeViewUsersMoveUp.DoubleClick
        ' Knoten-Element nach oben verschieben
        ToolStripButton_UpDown_WasDoubleClicked = True
        If sender Is ToolStripButton_TreeViewDocumentsMoveUp Then
            GetSelectedDocumentNode.MoveUpDown(10, TreeView_Documents)
        End If
        If sender Is ToolStripButton_TreeViewUsersMoveUp Then
            GetSelectedUserNode.MoveUpDown(10, TreeView_Users)
        End If
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' Bound to DoubleClick as well. The flag is set the same way, and -10 is used for moving down
    ''' by 10.
    ''' </summary>
    Private Sub ToolStripButton_TreeView_Any_MoveDown10_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsMoveDown.DoubleClick, ToolStripButton_TreeViewUsersMoveDown.DoubleClick
        ' Knoten-Element nach unten verschieben
        ToolStripButton_UpDown_WasDoubleClicked = True
        If sender Is ToolStripButton_TreeViewDocumentsMoveDown Then
            GetSelectedDocumentNode.MoveUpDown(-10, TreeView_Documents)
        End If
        If sender Is ToolStripButton_TreeViewUsersMoveDown Then
            GetSelectedUserNode.MoveUpDown(-10, TreeView_Users)
        End If
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' Cuts the selected document node and then refreshes the view.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocumentsCut_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsCut.Click
        GetSelectedDocumentNode.CutNode(TreeView_Documents)
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' The cut node is pasted relative to the node selected now. The Tag is cast directly to
    ''' Database.Node.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocumentsPaste_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsPaste.Click
        CType(TreeView_Documents.SelectedNode.Tag, Database.Node).PasteCuttedNode(TreeView_Documents)
        RefreshView(False)
    End Sub

    ''' <summary>
    ''' BeginEdit starts in-place label editing. For the user tree, ending the edit moves focus to
    ''' the password box.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewAnyRename_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsRename.Click, ToolStripButton_TreeViewUsersRename.Click
        ' Umbennnen (zugehörige Dokumente werden automatisch mit umbenannt)
        If sender Is ToolStripButton_TreeViewDocumentsRename Then
            TreeView_Documents.SelectedNode.BeginEdit()
        End If
        If sender Is ToolStripButton_TreeViewUsersRename Then
            TreeView_Users.SelectedNode.BeginEdit()
        End If
    End Sub

    Private Sub ToolStripButton_TreeViewDocumentsExport_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsExport.Click
        ' Ausgewählte Dokumente (ganzer Baum) als einzelne zuammengefasste ZIP-Datei exportieren
        Dim RootNode As Database.Node = GetSelectedDocumentNode()
        Dim CheckedNodes As List(Of Database.Node) = GetAllCheckedNodes()
        If CheckedNodes.Count > 0 Then
            ' With checked nodes, a new red document node named with today's date becomes the
            ' temporary root. Each checked document node is cloned without its children and
            ' attached to the clone of its parent, found by document Id. If the parent was not
            ' cloned earlier in the loop, the clone is attached to the temporary root. Example:
            ' with A and its child B checked and A handled first, A goes under the root and B
            ' under A's clone; with only B checked, B goes under the root.
            RootNode = New Database.Node(NodeTypeEnum.Document)
            RootNode.Document.Name = "ZIP-Dokumente (" & Now.ToString("yyyy-MM-dd") & ")"
            RootNode.Document.Coloring = Database.Document.ColoringEnum.Red
            For Each Node In CheckedNodes
                ' Link and user nodes are not included in the ZIP.
                If Not Node.GetNodeType() = NodeTypeEnum.Document Then Continue For
                Dim ParentDocumentId = Node.GetParentNode(False, Nothing).Document.Id
                Dim ClonedNode As Database.Node = CopyObject(Node)
                ClonedNode.Nodes.Clear()
                ' The clone gets the original's File reference back, so the file content is not
                ' copied.
                ClonedNode.Document.File = Node.Document.File 'DeepCopy stürzt bei Riesendateien ab (Aber eh nutzlos)
                Dim ParentInTempRoot As Database.Node = RootNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing).Find(Function(x) x.Document.Id = ParentDocumentId)
                If IsNothing(ParentInTempRoot) Then ParentInTempRoot = RootNode
                ParentInTempRoot.Nodes.Add(ClonedNode)
            Next
        End If
        SaveFileDialog_ExportDocumentNode.InitialDirectory = GetCurrentExportPath()
        ' The suggested file name is the root node's text with illegal file-name characters
        ' removed and then reduced to letters, digits and spaces.
        SaveFileDialog_ExportDocumentNode.FileName = GetOnlyLettersAndNumbersAndSpaceOfString(Str.GetFileNameWithoutIllegalChars(RootNode.ToString()))
        If SaveFileDialog_ExportDocumentNode.ShowDialog() = DialogResult.OK Then
            MessageBox.Show("Der Vorgang kann einige Sekunden in Anspruch nehmen, das Programm wird in dieser Zeit nicht reagieren!" & vbCrLf &
                        "Sie werden benachrichtigt, sobald der Export abgeschlossen ist.",
                        "Export starten",
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On success, Explorer opens with the exported file selected. The refresh that follows
            ' runs even if the export failed.
            If ExportNodeToZipFolder(RootNode, SaveFileDialog_ExportDocumentNode.FileName) Then
                MessageBox.Show("Das Dokument und alle untergeordneten Dokumente wurden erfolgreich exportiert!",
                        "Export erfolgreich",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                Process.Start("explorer.exe", "/e,/select,""" & SaveFileDialog_ExportDocumentNode.FileName & """")
            End If
            RefreshView(True) ' Fortschrittsbalken zurücksetzen
        End If
    End Sub

    Private Sub ToolStripButton_TreeViewDocumentMatrixExport_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TreeViewDocumentMatrixExport.Click
        ' Ausgewählte Dokumente (ganzer Baum) als Dokumentenmatrix exportieren
        Dim RootNode As Database.Node = GetSelectedDocumentNode()
        SaveFileDialog_ExportExcelMatrix.InitialDirectory = GetCurrentExportPath()
        SaveFileDialog_ExportExcelMatrix.FileName = GetOnlyLettersAndNumbersAndSpaceOfString(Str.GetFileNameWithoutIllegalChars("Dokumentenmatrix " & RootNode.ToString()))
        If SaveFileDialog_ExportExcelMatrix.ShowDialog() = DialogResult.OK Then
            If ExportNodeToExcelFile(SaveFileDialog_ExportExcelMatrix.FileName) Then
                MessageBox.Show("Das Dokument und alle untergeordneten Dokumente wurden erfolgreich exportiert!",
                        "Export erfolgreich",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The Explorer call uses the /e,/select switch with the path in quotes, so paths
                ' with spaces select the right file.
                Process.Start("explorer.exe", "/e,/select,""" & SaveFileDialog_ExportExcelMatrix.FileName & """")
            End If
            RefreshView(True) ' Fortschrittsbalken zurücksetzen
        End If
    End Sub

    ''' <summary>
    ''' The optional backup calls the backup button's handler directly with Nothing for both
    ''' arguments. The import runs even if no backup was made.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocumentsImport_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsImport.Click
        ' Zuvor exportierte Dokumente (ganzer Baum) als einzelne zuammengefasste ZIP-Datei importieren
        If MessageBox.Show("Soll vor dem Importieren ein Backup der Datenbank erstellt werden?" & vbCrLf &
                "Dies wird dringend empfohlen!",
                "Backup erstellen?",
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' Dies ist eine Vorsichtsmaßnahme, da es durch ungewünschte Importe zu sehr unübersichtlichen Datenbeständen kommen kann.
            Button_DatabaseSourceSelectBackupPath_Click(Nothing, Nothing)
        End If
        If OpenFileDialog_ImportDocumentNode.ShowDialog() = DialogResult.OK Then
            MessageBox.Show("Der Vorgang kann einige Sekunden in Anspruch nehmen, das Programm wird in dieser Zeit nicht reagieren!",
                            "Import starten",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The imported nodes are always attached below the documents root, whatever node is
            ' selected.
            If ImportNodeFromZipFolder(GetDocumentsRootNode(), OpenFileDialog_ImportDocumentNode.FileName) Then
                MessageBox.Show("Das Dokument und alle untergeordneten Dokumente wurden erfolgreich importiert!",
                        "Import erfolgreich",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            RefreshView(True) ' Fortschrittsbalken zurücksetzen
        End If
    End Sub

    Private Sub ToolStripButton_TreeViewDocumentsFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsFilter.Click
        ' Setting the Text raises TextChanged on the combobox, so its handler sets up the search
        ' fields for this filter.
        ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Änderung"
    End Sub

    ''' <summary>
    ''' Handles all four comparison menu items. The item's parent dropdown and the item's Tag are
    ''' passed on, and then the delayed refresh is requested.
    ''' </summary>
    Private Sub ToolStripMenuItem_Search_Any_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SearchAbout.Click, ToolStripMenuItem_SearchEqual.Click, ToolStripMenuItem_SearchLessThan.Click, ToolStripMenuItem_SearchGreaterThan.Click
        ToolStripDropDownButtonLoadValue(sender.OwnerItem, sender.Tag)
        RefreshViewDelayedForSearch()
    End Sub

    Private Sub ToolStripComboBox_TreeViewDocumentsFilter_TextChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox_TreeViewDocumentsFilter.TextChanged
        ' Both sort-only modes disable the search text and the comparison dropdown. "Letzte
        ' Änderung" keeps them enabled but prefilled.
        ToolStripTextBox_TreeViewDocumentsSearch.Enabled = Not (ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Versionsänderung" Or
                                                                ToolStripComboBox_TreeViewDocumentsFilter.Text = "Name alphabetisch")
        ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Enabled = Not (ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Versionsänderung" Or
                                                                ToolStripComboBox_TreeViewDocumentsFilter.Text = "Name alphabetisch")

        If ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Versionsänderung" Or
           ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Änderung" Then
            ' Date filters select the "less than" comparison. The text is the 1st of January of
            ' next year at 00:00, with a leading space; in year N it gives " 01.01.(N+1) 00:00".
            ' Setting the text also raises the search box's TextChanged.
            ToolStripMenuItem_Search_Any_Click(ToolStripMenuItem_SearchLessThan, Nothing)
            ToolStripTextBox_TreeViewDocumentsSearch.Text = Now.AddYears(1).ToString(" 01.01.yyyy 00:00")
        End If
        If ToolStripComboBox_TreeViewDocumentsFilter.Text = "Name alphabetisch" Then
            ' Alphabetical mode uses the "about" comparison with an empty search text.
            ToolStripMenuItem_Search_Any_Click(ToolStripMenuItem_SearchAbout, Nothing)
            ToolStripTextBox_TreeViewDocumentsSearch.Text = ""
        End If
        RefreshViewDelayedForSearch()
    End Sub

    ''' <summary>
    ''' Every keystroke requests the delayed refresh rather than refreshing directly.
    ''' </summary>
    Private Sub ToolStripTextBox_TreeViewDocumentsSearch_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBox_TreeViewDocumentsSearch.TextChanged
        RefreshViewDelayedForSearch()
    End Sub

    Private Sub ToolStripTextBox_TreeViewDocumentsSearch_Enter(sender As Object, e As EventArgs) Handles ToolStripTextBox_TreeViewDocumentsSearch.Enter
        ' The placeholder text "Suche ..." is removed when the box gets focus. Other text is kept.
        If sender.Text = "Suche ..." Then sender.Text = ""
    End Sub

End Class
