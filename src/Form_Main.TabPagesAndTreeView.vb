' Sets which controls of the main window are enabled, visible, read-only or checked, which tab
' pages each tab control holds, and how the document and user tree views are built from the
' database node hierarchy. RefreshControlsEnableAndVisible derives control states from the current
' user's access level and from what is selected in the trees and grids. RefreshTabPage then reads
' the enabled state of the toolbar icons to fall back to the login view, and fills the left and
' right tab controls for CurrentView, which SetTabPageView sets. LoadRootNodeIntoTreeView rebuilds
' a tree from a database root node. It saves expanded, checked and selected nodes as path strings
' from GetHashOfNode, recreates the TreeNode hierarchy bound to the database nodes, and reapplies
' that state while dropping nodes the current user may not view. RefreshTreeViewNodes walks the
' existing tree nodes without rebuilding them.
Imports DocManager.Classes
Imports Spire.Doc
Imports System.IO
Imports System.IO.Compression
Imports Spire.Doc.Documents
Imports Spire.Doc.Fields
Imports DocManager.Utilities
Imports System.Security.Cryptography
Imports Spire.Pdf
Imports Spire.Pdf.Graphics
Imports System.ComponentModel
Imports DocManager.Database

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Button and MenuButton Setup for Active or Enable"

    ''' <summary>
    ''' Recomputes the state of the toolbar, tree, document, form, file, preview and user controls
    ''' from scratch on each call, so it can run after any selection, login or data change. Each
    ''' selection getter is read once into a local at the top, and most rules below are "object
    ''' exists AndAlso object allows it", so a missing selection disables the control or makes it
    ''' read-only.
    ''' </summary>
    Public Sub RefreshControlsEnableAndVisible()

        Dim User As Database.User = Database.User.GetCurrentUser()
        Dim DocumentNodeInTreeView As Database.Node = GetSelectedDocumentNode()
        Dim UserNodeInTreeView As Database.Node = GetSelectedUserNode()
        Dim Link As Database.Link = GetSelectedLink()
        Dim Document As Database.Document = GetSelectedDocument()
        Dim DocumentForm As Database.Form = GetSelectedDocumentForm()
        Dim DocumentFormItem As Database.FormItem = GetSelectedDocumentFormItem()
        Dim DocumentFile As Database.DocumentFile = GetSelectedDocumentFile()
        Dim DocumentFileVersion As Database.FileVersion = GetSelectedDocumentFileVersion()
        Dim SelectedUser As Database.User = GetSelectedUser()

        ' Each flag needs a logged-in user and also a positive permission check for that level;
        ' with no user all three are False, which disables the Documents and Users toolbar icons.
        Dim UserIsViewer As Boolean = (User IsNot Nothing AndAlso Database.User.HasCurrentUserPermissionToAccessLevel(Database.User.AccessLevelEnum.Viewer))
        Dim UserIsManager As Boolean = (User IsNot Nothing AndAlso Database.User.HasCurrentUserPermissionToAccessLevel(Database.User.AccessLevelEnum.Manager))
        Dim UserIsAdministrator As Boolean = (User IsNot Nothing AndAlso Database.User.HasCurrentUserPermissionToAccessLevel(Database.User.AccessLevelEnum.Administrator))

        ' menu icon bar
        ToolStripButton_ToolBarIconLogin.Enabled = True
        ToolStripButton_ToolBarIconDatabaseSource.Enabled = True
        ToolStripButton_ToolBarIconDocuments.Enabled = UserIsViewer
        ToolStripButton_ToolBarIconUsers.Enabled = UserIsViewer
        ToolStripButton_ToolBarIconInfo.Enabled = True
        ' Each tip box is shown only while it holds text, so clearing a tip's text is enough to
        ' hide it.
        TextBox_LoginUserLoginTip.Visible = (TextBox_LoginUserLoginTip.Text <> "")
        TextBox_LoginUserAdminDefaultPasswortTip.Visible = (TextBox_LoginUserAdminDefaultPasswortTip.Text <> "")

        ' TabPage_DatabaseSource
        Dim NoUserOrUserIsAdministrator As Boolean = (User Is Nothing OrElse User.AccessLevel = Database.User.AccessLevelEnum.Administrator)
        ' Uses exact equality on AccessLevel instead of the permission check that
        ' UserIsAdministrator uses.
        Dim UserIsAdministratorStrikt As Boolean = (User IsNot Nothing AndAlso User.AccessLevel = Database.User.AccessLevelEnum.Administrator)
        Button_DatabaseSourceSelectCloudPath.Enabled = NoUserOrUserIsAdministrator
        ' The clear buttons for the cloud, offline and export paths need a stored path. An empty
        ' string from the getter means there is nothing to clear.
        Button_DatabaseSourceClearCloudPath.Enabled = NoUserOrUserIsAdministrator AndAlso Database.DatabaseSourceSync.GetCurrentCloudPath() <> ""
        CheckBox_DatabaseSourceEncryptDocuments.Enabled = UserIsAdministratorStrikt AndAlso DatabaseSourceSync.DatabaseInCloudPahtOk
        Button_DatabaseSourceSelectOfflineDirectoryPath.Enabled = True
        Button_DatabaseSourceClearOfflineDirectoryPath.Enabled = Database.DatabaseSourceSync.GetCurrentOfflinePath() <> ""
        Button_DatabaseSourceSelectExportDirectoryPath.Enabled = True
        Button_DatabaseSourceClearExportDirectoryPath.Enabled = Database.DatabaseSourceSync.GetCurrentExportPath() <> ""
        Button_DatabaseSourceClearExportCloudDirectoryPath.Enabled = Database.DatabaseSourceSync.GetCurrentExportPath() <> ""
        ' Adding a licence needs a loaded database root node and at least viewer rights, on top of
        ' the no-user-or-administrator rule. With no user UserIsViewer is False, so this stays
        ' disabled before login.
        Button_DatabaseSourceLicenceAdd.Enabled = NoUserOrUserIsAdministrator AndAlso (GetCurrentDatabaseRootNode() IsNot Nothing AndAlso UserIsViewer)
        ' Clearing needs a current licence that reports itself removable and administrator rights.
        ' GetCurrentLicence is called twice, once for the null check and once for the removable
        ' check.
        Button_DatabaseSourceLicenceClear.Enabled = NoUserOrUserIsAdministrator AndAlso (GetCurrentLicence() IsNot Nothing AndAlso UserIsAdministrator = True AndAlso GetCurrentLicence().IsLicenceRemoveable)
        Button_DatabaseSourceSelectBackupPath.Enabled = UserIsAdministrator And DatabaseSourceSync.DatabaseInCloudPahtOk
        CheckBox_DatabaseSourceBackupRemindEnabled.Enabled = UserIsAdministrator
        ' The reminder-days field follows the reminder checkbox, so it only updates when this
        ' method runs again after the checkbox changes.
        NumericUpDown_DatabaseSourceBackupRemindDays.Enabled = UserIsAdministrator And CheckBox_DatabaseSourceBackupRemindEnabled.Checked
        NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Enabled = (UserIsViewer)
        ComboBox_DatabaseSourceWindowsState.Enabled = (UserIsViewer)
        Button_DatabaseSourceResetSettings.Enabled = True

        ' treeview------------------------------------------------------------------------------------------------
        Dim AnyNodeChecked As Boolean = ToolStripButton_TreeViewDocumentsCheckBox.Checked AndAlso GetAllCheckedNodes.Count > 0
        ToolStripButton_TreeViewDocumentsCheckBox.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsCheckable()) AndAlso (UserIsViewer)
        ' Example: with checkbox mode on and two nodes checked, Open is enabled even when no
        ' openable document is selected.
        ToolStripButton_TreeViewDocumentsOpen.Enabled = AnyNodeChecked OrElse (GetSelectedDocument() IsNot Nothing AndAlso GetSelectedDocument().IsOpenable)
        ToolStripButton_TreeViewDocumentsPrint.Enabled = AnyNodeChecked OrElse (GetSelectedDocument() IsNot Nothing AndAlso GetSelectedDocument().IsPrintable)
        ToolStripButton_TreeViewDocumentsSave.Enabled = AnyNodeChecked OrElse (GetSelectedDocument() IsNot Nothing AndAlso GetSelectedDocument().IsSaveable)
        ' Structural edits on the document tree (add, delete, move, paste, rename, export, import)
        ' are blocked while a search or filter is active. Cut is the exception, as the next checks
        ' show. The user tree has no such condition.
        ToolStripButton_TreeViewDocumentsAddDocument.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsAddable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsAddLink.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsAddable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsDelete.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsDeleteable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsMoveUp.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsMoveUpable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsMoveDown.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsMoveDownable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsCut.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsCutable())
        ToolStripButton_TreeViewDocumentsPaste.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsPasteable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsRename.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsRenameable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsExport.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsExportable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentMatrixExport.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsExportable() AndAlso (Not IsSearchingProcessIsActive()))
        ToolStripButton_TreeViewDocumentsImport.Enabled = (DocumentNodeInTreeView IsNot Nothing AndAlso DocumentNodeInTreeView.IsImportable() AndAlso (Not IsSearchingProcessIsActive()))
        ' The clear-search button is the reverse of the structural edits: it is enabled only while
        ' a search is active.
        ToolStripButton_TreeViewDocumentsSearchAndFilterClear.Enabled = (IsSearchingProcessIsActive())
        ToolStripButton_TreeViewUsersAddUser.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsAddable())
        ToolStripButton_TreeViewUsersDelete.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsDeleteable())
        ToolStripButton_TreeViewUsersMoveUp.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsMoveUpable())
        ToolStripButton_TreeViewUsersMoveDown.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsMoveDownable())
        ToolStripButton_TreeViewUsersMoveUp10.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsMoveUpable10())
        ToolStripButton_TreeViewUsersMoveDown10.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsMoveDownable10())
        ToolStripButton_TreeViewUsersRename.Enabled = (UserNodeInTreeView IsNot Nothing AndAlso UserNodeInTreeView.IsRenameable())

        ' document link -----------------------------------------------------------------------------------------
        ToolStripButton_Link.Enabled = (Link IsNot Nothing AndAlso Link.IsChangeable)
        ToolStripComboBox_Link.Enabled = (Link IsNot Nothing AndAlso Link.IsChangeable)

        ' document----------------------------------------------------------------------------------------------
        ToolStripTextBox_DocumentId.ReadOnly = (Document Is Nothing OrElse Document.IsIdEddidable = False)
        ToolStripTextBox_DocumentName.ReadOnly = (Document Is Nothing OrElse Document.IsNameEddidable = False)
        ToolStripDropDownButton_DocumentViewLevel.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeable)
        ToolStripDropDownButton_DocumentColor.Enabled = (Document IsNot Nothing AndAlso Document.IsColoringEddidable)
        ToolStripDropDownButton_DocumentHidden.Enabled = (Document IsNot Nothing AndAlso Document.IsVisibleEddidable)
        ToolStripDropDownButton_DocumentExportCloud.Enabled = (Document IsNot Nothing AndAlso Document.IsExportCloudEddidable)
        ' Each view-level menu entry asks the document separately, so single levels can be blocked
        ' while the drop-down itself stays enabled.
        ToolStripMenuItem_DocumentViewLevelSecret.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Secret))
        ToolStripMenuItem_DocumentViewLevelConfidential.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Confidential))
        ToolStripMenuItem_DocumentViewLevelInternal.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Internal))
        ToolStripMenuItem_DocumentViewLevelExternal.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.External))
        ToolStripMenuItem_DocumentViewLevelOfficial.Enabled = (Document IsNot Nothing AndAlso Document.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Official))

        ' document form
        Column_FormItemName.ReadOnly = (DocumentForm Is Nothing OrElse DocumentForm.IsFormItemEditable() = False)
        Column_FormItemValue.ReadOnly = (DocumentForm Is Nothing OrElse DocumentForm.IsFormItemEditable() = False)
        ToolStripComboBox_FormTemplate.Enabled = (DocumentForm IsNot Nothing AndAlso DocumentForm.IsFormTemplateChangeable())
        ToolStripButton_FormTemplateCreate.Enabled = (DocumentForm IsNot Nothing AndAlso DocumentForm.IsFormTemplateCreateable())
        ToolStripButton_FormTemplateDelete.Enabled = (DocumentForm IsNot Nothing AndAlso DocumentForm.IsFormTemplateDeleteable)
        ' Adding an item to a template depends on the selected form item, not on the form.
        ToolStripButton_FormTemplateAddFormItem.Enabled = (DocumentFormItem IsNot Nothing AndAlso DocumentFormItem.IsFormItemAddableToTemplatePossible())
        ToolStripButton_FormItemCreate.Enabled = DocumentForm IsNot Nothing AndAlso DocumentForm.IsAddable
        ToolStripButton_FormItemDelete.Enabled = DocumentFormItem IsNot Nothing AndAlso DocumentFormItem.IsDeleteable
        ToolStripButton_FormItemDeleteFromAllForms.Enabled = DocumentFormItem IsNot Nothing AndAlso DocumentFormItem.IsDeleteable
        ToolStripButton_FormItemUp.Enabled = DocumentFormItem IsNot Nothing AndAlso DocumentFormItem.IsMoveUpable
        ToolStripButton_FormItemDown.Enabled = DocumentFormItem IsNot Nothing AndAlso DocumentFormItem.IsMoveDownable

        ' document file / file version
        Column_FileNote.ReadOnly = (DocumentFile Is Nothing OrElse DocumentFile.IsFileVersionEditable() = False)
        Column_FileFooter.ReadOnly = (DocumentFile Is Nothing OrElse DocumentFile.IsFileVersionEditable() = False)
        ToolStripButton_FileVersionOpen.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsOpenable)
        ToolStripButton_FileVersionPrint.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsPrintable)
        ToolStripButton_FileVersionSave.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsSaveable)
        ToolStripButton_FileVersionAdd.Enabled = (DocumentFile IsNot Nothing AndAlso DocumentFile.IsAddable)
        ToolStripButton_FileVersionDelete.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsDeleteable)
        ToolStripButton_FileVersionClone.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsCloneable)
        ToolStripButton_FileVersionReplace.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsReplaceable)
        ToolStripButton_FileVersionEdit.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsEditable)
        ToolStripButton_FileVersionDeleteOnlyFile.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsDeleteableFileOnly)
        ToolStripButton_FileVersionLinkableEnable.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsLinkableChangeable)
        ToolStripButton_FileVersionLinkableDisable.Enabled = (DocumentFileVersion IsNot Nothing AndAlso DocumentFileVersion.IsLinkableChangeable)
        ' The whole file-version grid needs manager rights, independent of the per-version button
        ' checks above.
        DataGridView_FileVersion.Enabled = UserIsManager

        ' preview buttons
        ToolStripButton_PreviewOpen.Enabled = (GetSelectedDocumentFileVersionForPreview() IsNot Nothing AndAlso GetSelectedDocumentFileVersionForPreview().IsOpenable)
        ToolStripButton_PreviewPrint.Enabled = (GetSelectedDocumentFileVersionForPreview() IsNot Nothing AndAlso GetSelectedDocumentFileVersionForPreview().IsPrintable)
        ToolStripButton_PreviewSave.Enabled = (GetSelectedDocumentFileVersionForPreview() IsNot Nothing AndAlso GetSelectedDocumentFileVersionForPreview().IsSaveable)
        ToolStripButton_PreviewRefresh.Enabled = (GetSelectedDocumentFileVersionForPreview() IsNot Nothing AndAlso GetSelectedDocumentFileVersionForPreview().IsOpenable)

        ' user
        ToolStripTextBox_UserName.ReadOnly = (SelectedUser Is Nothing OrElse SelectedUser.IsUserNameChangeable = False)
        ToolStripDropDownButton_UserViewLevel.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeable)
        ToolStripMenuItem_UserViewLevelSecret.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Secret))
        ToolStripMenuItem_UserViewLevelConfidential.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Confidential))
        ToolStripMenuItem_UserViewLevelInternal.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Internal))
        ToolStripMenuItem_UserViewLevelExternal.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.External))
        ToolStripMenuItem_UserViewLevelOfficial.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsViewLevelChangeableTo(Database.User.ViewLevelEnum.Official))
        ' Access-level entries are checked one by one, like the view levels, so single levels can
        ' be refused.
        ToolStripDropDownButton_UserAccessLevel.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsAccessLevelChangeable)
        ToolStripMenuItem_UserAccessLevelAdministrator.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsAccessLevelChangeableTo(Database.User.AccessLevelEnum.Administrator))
        ToolStripMenuItem_UserAccessLevelManager.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsAccessLevelChangeableTo(Database.User.AccessLevelEnum.Manager))
        ToolStripMenuItem_UserAccessLevelViewer.Enabled = (SelectedUser IsNot Nothing AndAlso SelectedUser.IsAccessLevelChangeableTo(Database.User.AccessLevelEnum.Viewer))

        ' disable ContentPages of documents in Hidden Mode
        TabPage_ContentDocumentForm.Enabled = (Document Is Nothing OrElse Document.Hidden = False)
        TabPage_ContentDocumentFile.Enabled = (Document Is Nothing OrElse Document.Hidden = False)
        TabPage_ContentDocumentPreview.Enabled = (Document Is Nothing OrElse Document.Hidden = False)

    End Sub

    ''' <summary>
    ''' Only stores the view. Tabs and toolbar check marks change when RefreshTabPage next runs.
    ''' </summary>
    Public Sub SetTabPageView(ByVal View As ViewEnum)
        CurrentView = View
    End Sub

    ''' <summary>
    ''' Applies CurrentView to the toolbar check marks and to the tab controls. The fallback below
    ''' reads the Enabled flags that RefreshControlsEnableAndVisible sets, so that method has to run
    ''' first for the fallback to match the current rights.
    ''' </summary>
    Private Sub RefreshTabPage()

        ' close all not allowed tabs 
        Select Case CurrentView

            Case ViewEnum.Login
                If ToolStripButton_ToolBarIconLogin.Enabled = False Then
                    SetTabPageView(ViewEnum.Login)
                End If

            Case ViewEnum.DatabaseSource
                If ToolStripButton_ToolBarIconDatabaseSource.Enabled = False Then
                    SetTabPageView(ViewEnum.Login)
                End If

            Case ViewEnum.Documents
                If ToolStripButton_ToolBarIconDocuments.Enabled = False Then
                    SetTabPageView(ViewEnum.Login)
                End If

            Case ViewEnum.Users
                If ToolStripButton_ToolBarIconUsers.Enabled = False Then
                    SetTabPageView(ViewEnum.Login)
                End If

            Case ViewEnum.Information
                If ToolStripButton_ToolBarIconInfo.Enabled = False Then
                    SetTabPageView(ViewEnum.Login)
                End If


            Case ViewEnum.Licencegenerator

        End Select

        ' set tab IsChecked
        ToolStripButton_ToolBarIconLogin.Checked = (CurrentView = ViewEnum.Login)
        ToolStripButton_ToolBarIconDatabaseSource.Checked = (CurrentView = ViewEnum.DatabaseSource)
        ToolStripButton_ToolBarIconDocuments.Checked = (CurrentView = ViewEnum.Documents)
        ToolStripButton_ToolBarIconUsers.Checked = (CurrentView = ViewEnum.Users)
        ToolStripButton_ToolBarIconInfo.Checked = (CurrentView = ViewEnum.Information)

        ' which TabPages are visible on which combability
        Dim ShowAnyTabPageContent As Boolean = False
        Select Case CurrentView

            Case ViewEnum.Login
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_Login})

            Case ViewEnum.DatabaseSource
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_DatabaseSource})

            Case ViewEnum.Documents
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_TreeViewDocuments})
                ' content tabs
                If GetSelectedLink() IsNot Nothing Then
                    SetTabPageToTabControl(TabControl_RightForContent, {TabPage_ContentLink, TabPage_ContentDocumentPreview})
                End If
                If GetSelectedLink() IsNot Nothing AndAlso GetSelectedLink().GetTargetDocument() IsNot Nothing Then
                    SetTabPageToTabControl(TabControl_LinkTargetContent, {TabPage_ContentDocument})
                Else
                    SetTabPageToTabControl(TabControl_LinkTargetContent, {TabPage_ContentLinkNoTarget})
                    ' If neither a link nor a document is selected, the right tab control keeps
                    ' whatever pages it held before.
                    If GetSelectedDocument() IsNot Nothing AndAlso GetSelectedLink() Is Nothing Then
                        SetTabPageToTabControl(TabControl_RightForContent, {TabPage_ContentDocument, TabPage_ContentDocumentPreview})
                    End If
                End If

                ShowAnyTabPageContent = True

            Case ViewEnum.Users
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_TreeViewUsers})
                ' content tabs
                SetTabPageToTabControl(TabControl_RightForContent, {TabPage_ContentUser})
                ShowAnyTabPageContent = True

            Case ViewEnum.Information
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_ContentInfo})

            Case ViewEnum.Licencegenerator
                ' treeview tabs
                SetTabPageToTabControl(TabControl_LeftForTreeView, {TabPage_LicenceManager})

        End Select

        ' show content
        SplitContainer_TreeviewAndContent.Panel1Collapsed = False
        ' The tree side always stays visible. Only the content side is collapsed when the view has
        ' no content pages.
        SplitContainer_TreeviewAndContent.Panel2Collapsed = Not ShowAnyTabPageContent

    End Sub

    ''' <summary>
    ''' Replaces the pages of TabControl with TabPages, in the given order, but only when the set
    ''' actually differs. Unneeded Clear/AddRange cycles would reset the selection and the layout.
    ''' Example: control holds {A, B}, request {A, B} means no change. Request {A} makes the counts
    ''' differ, so the pages are rebuilt.
    ''' </summary>
    Private Sub SetTabPageToTabControl(ByVal TabControl As TabControl, ByVal TabPages As TabPage())
        Dim AddRemoveAllPagesNeeded As Boolean = False

        ' check necessity of add or remove page action
        For Each TabPage As TabPage In TabPages
            If Not TabControl.TabPages.Contains(TabPage) Then
                AddRemoveAllPagesNeeded = True
            End If
        Next
        ' The count test catches extra pages that the Contains loop cannot see. Example: holding
        ' {A, B, C} while {A, B} is requested.
        If Not TabControl.TabPages.Count = TabPages.Count Then
            AddRemoveAllPagesNeeded = True
        End If

        ' change if needed
        If AddRemoveAllPagesNeeded Then
            ' The selected page is saved before clearing so it can be selected again if it is
            ' still among the new pages. Otherwise the control picks its default.
            Dim PreviouslySelectedTab As TabPage = TabControl.SelectedTab
            ' Mono's TabControl fails when the pages are cleared while one of its controls has the focus.
            If TabControl.ContainsFocus Then NoFocus.Focus()
            TabControl.TabPages.Clear()
            TabControl.TabPages.AddRange(TabPages)
            If TabControl.TabPages.Contains(PreviouslySelectedTab) Then
                TabControl.SelectedTab = PreviouslySelectedTab
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds both trees completely from the database root nodes. LoadRootNodeIntoTreeView keeps
    ''' expansion, checks and selection across the rebuild.
    ''' </summary>
    Public Sub RefreshTreeViewNodeStructure()
        ' load users and documents to treeview
        LoadRootNodeIntoTreeView(TreeView_Documents, Database.Node.GetDocumentsRootNode())
        LoadRootNodeIntoTreeView(TreeView_Users, Database.Node.GetUsersRootNode())
    End Sub

    ''' <summary>
    ''' TreeNode objects are replaced on each rebuild, so the state is saved as path strings from
    ''' GetHashOfNode and matched again on the new nodes. A Nothing NodeToShow empties the tree and
    ''' clears the selection.
    ''' </summary>
    Private Sub LoadRootNodeIntoTreeView(ByVal TreeView As TreeView, ByVal NodeToShow As Database.Node)

        ' deactivate redraw
        TreeView.BeginUpdate()

        ' store expanded nodes --------------------------------
        Dim ExpandedNodes As New List(Of String)
        Dim CheckedNodes As New List(Of String)
        ' The state is read from the old tree before it is cleared. A node is expanded or checked
        ' again later only if its path string comes back unchanged.
        For Each RootNode As TreeNode In TreeView.Nodes
            For Each TreeNode As TreeNode In GetAllTreeNodes(RootNode)
                If TreeNode.IsExpanded Then
                    ExpandedNodes.Add(GetHashOfNode(TreeNode.Tag))
                End If
                If TreeNode.Checked Then
                    CheckedNodes.Add(GetHashOfNode(TreeNode.Tag))
                End If
            Next
        Next

        ' activate checkboxes
        If TreeView Is TreeView_Documents Then
            ' Checkbox mode is applied before the nodes are rebuilt, so restored Checked values
            ' land on a tree that shows checkboxes.
            TreeView.CheckBoxes = ToolStripButton_TreeViewDocumentsCheckBox.Checked
        End If

        ' store selected nodes --------------------------------
        Dim SelectedNodeHash As String = ""
        If TreeView.SelectedNode IsNot Nothing Then
            SelectedNodeHash = GetHashOfNode(TreeView.SelectedNode.Tag)
        End If

        ' clear treeview and select new status of treenode --------------------------------
        If NodeToShow IsNot Nothing Then
            Dim LoadedRootTreeNode As TreeNode = CreateTreeViewNodesFromNodesAndBind(NodeToShow)
            TreeView.Nodes.Clear()
            TreeView.Nodes.Add(LoadedRootTreeNode)
            LoadedRootTreeNode.Expand()
            TreeView.SelectedNode = LoadedRootTreeNode
        Else
            TreeView.Nodes.Clear()
            TreeView.SelectedNode = Nothing
        End If

        ' select root node, if no node was selected --------------------------------
        If SelectedNodeHash = "" AndAlso TreeView.Nodes.Count > 0 AndAlso TreeView.Nodes(0).Tag IsNot Nothing Then
            SelectedNodeHash = GetHashOfNode(TreeView.Nodes(0).Tag)
        End If

        ' restore status of treenodes --------------------------------
        For Each RootNode As TreeNode In TreeView.Nodes
            ' GetAllTreeNodes returns a list made before the loop starts, so removing tree nodes
            ' during the loop does not disturb it. Children of a removed node are still visited,
            ' but they are no longer in the tree.
            For Each TreeNodeToWorkWith As TreeNode In GetAllTreeNodes(RootNode)
                Dim NodeHash As String = GetHashOfNode(TreeNodeToWorkWith.Tag)
                ' remove nodes without rights
                Dim Node As Database.Node = TreeNodeToWorkWith.Tag
                ' A node the current user may not view is removed together with its subtree. The
                ' top node has no parent and always stays, even without rights.
                If Node Is Nothing OrElse Not User.HasCurrentUserPermissionToViewLevel(Node.GetViewLevel) Then
                    If TreeNodeToWorkWith.Parent IsNot Nothing Then
                        TreeNodeToWorkWith.Parent.Nodes.Remove(TreeNodeToWorkWith)
                    End If
                End If
                ' expand treenode
                If ExpandedNodes.Contains(NodeHash) Then
                    TreeNodeToWorkWith.Expand()
                End If
                ' check treenode
                If CheckedNodes.Contains(NodeHash) Then
                    TreeNodeToWorkWith.Checked = True
                End If
                ' select node
                If NodeHash = SelectedNodeHash Then
                    TreeView.SelectedNode = TreeNodeToWorkWith
                End If
            Next
        Next

        ' reactivate redraw
        TreeView.EndUpdate()
        ' After redraw is enabled again, the selected node is scrolled into view if it is off
        ' screen.
        If TreeView.SelectedNode IsNot Nothing AndAlso TreeView.SelectedNode.IsVisible = False Then
            TreeView.SelectedNode.EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' Recursively builds a TreeNode mirror of RecursiveNode and binds it both ways: the database
    ''' node stores its tree node, and the tree node's Tag holds the database node, which the hash
    ''' and rights checks read later. The top call creates a fresh node. Each child TreeNode is
    ''' attached to its parent before its own subtree is built. Child order follows
    ''' RecursiveNode.Nodes.
    ''' </summary>
    Private Function CreateTreeViewNodesFromNodesAndBind(ByVal RecursiveNode As Database.Node, ByVal Optional RecursiveTreeViewNode As TreeNode = Nothing) As TreeNode
        ' create sub nodes
        If RecursiveTreeViewNode Is Nothing Then
            RecursiveTreeViewNode = New TreeNode
        End If
        RecursiveNode.SetBindedTreeViewNode(RecursiveTreeViewNode)
        RecursiveTreeViewNode.Tag = RecursiveNode
        For Each SubNode As Database.Node In RecursiveNode.Nodes
            Dim NewSubTreeViewNode As New TreeNode()
            RecursiveTreeViewNode.Nodes.Add(NewSubTreeViewNode)
            CreateTreeViewNodesFromNodesAndBind(SubNode, NewSubTreeViewNode)
        Next
        Return RecursiveTreeViewNode
    End Function

    ''' <summary>
    ''' Collects the subtree in depth-first pre-order into one shared list passed down the
    ''' recursion. Example: root R with children A (child A1) and B gives [R, A, A1, B]. A Nothing
    ''' root gives an empty list.
    ''' </summary>
    Private Function GetAllTreeNodes(ByVal RootTreeNode As TreeNode, ByVal Optional RecursiveAllTreeNodes As List(Of TreeNode) = Nothing) As List(Of TreeNode)
        If RecursiveAllTreeNodes Is Nothing Then
            RecursiveAllTreeNodes = New List(Of TreeNode)
        End If
        ' check
        If RootTreeNode Is Nothing Then
            Return RecursiveAllTreeNodes
        End If
        ' add root node
        RecursiveAllTreeNodes.Add(RootTreeNode)
        ' add all other nodes
        For Each SubNode As TreeNode In RootTreeNode.Nodes
            GetAllTreeNodes(SubNode, RecursiveAllTreeNodes)
        Next
        Return RecursiveAllTreeNodes
    End Function

    ''' <summary>
    ''' Builds a path string from the top node down, so equal positions in the old and new tree give
    ''' equal strings. A node without a parent contributes an empty string. Document nodes use only
    ''' their document Id. File nodes with a document use Id plus their index under the parent.
    ''' Other nodes use only their index.
    ''' </summary>
    Private Function GetHashOfNode(ByVal Node As Database.Node) As String
        Dim ParentNode As Database.Node = Node.GetParentNode(False, Nothing)
        If ParentNode Is Nothing Then
            Return ""
        Else
            Dim Hash As String
            If Node.GetNodeType = Database.Node.NodeTypeEnum.Document Then

                ' Example: a document with Id 7 directly under the top node gives "" & "7\" =
                ' "7\".
                Hash = Node.GetDocumentOrLinkedDocument().Id & "\"

            ElseIf Node.GetNodeType() = Database.Node.NodeTypeEnum.File AndAlso Node.GetDocumentOrLinkedDocument() IsNot Nothing Then

                ' Example: the third child (index 2) under that document, being a file whose
                ' document has Id 7, gives "7\" & "7(2)\" = "7\7(2)\". The index tells apart
                ' several files under the same document.
                Hash = Node.GetDocumentOrLinkedDocument().Id & "(" & ParentNode.Nodes.IndexOf(Node) & ")" & "\"

            Else

                ' Index-only parts change when siblings are added, removed or reordered, so saved
                ' state can move to a different node or be lost after such changes.
                Hash = "(" & ParentNode.Nodes.IndexOf(Node) & ")" & "\"

            End If


            Return GetHashOfNode(ParentNode) & Hash

        End If
    End Function

    ''' <summary>
    ''' Updates every existing tree node of both trees in place through RefreshTreeViewNode, without
    ''' rebuilding the structure. Use it when node data changed but the hierarchy did not.
    ''' </summary>
    Private Sub RefreshTreeViewNodes()
        For Each TreeView As TreeView In {TreeView_Documents, TreeView_Users}
            ' deactivate redraw
            TreeView.BeginUpdate()
            ' refresh
            For Each RootNode As TreeNode In TreeView.Nodes
                For Each TreeNodeToWorkWith As TreeNode In GetAllTreeNodes(RootNode)
                    RefreshTreeViewNode(TreeNodeToWorkWith)
                Next
            Next
            ' reactivate redraw
            TreeView.EndUpdate()
        Next

        ' refresh marking, that any node is cutted
        ToolStripButton_TreeViewDocumentsCut.Checked = Database.Node.IsAnyNodeCutted()

    End Sub

#End Region

End Class
