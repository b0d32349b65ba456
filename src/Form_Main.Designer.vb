Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten0")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten1")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten2")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten3")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten4")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten5")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten6")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten7")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten8")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten9")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten10")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten11")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten12")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten13")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten14")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten15")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten0")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten1")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten2")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten3")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten4")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten5")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten6")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten7")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten8")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten9")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten10")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten11")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten12")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten13")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten14")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten15")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten0", New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22, TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28, TreeNode29, TreeNode30, TreeNode31, TreeNode32})
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten3")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten1", New System.Windows.Forms.TreeNode() {TreeNode34})
        Me.ImageList_TreeViewDocuments = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip_Main = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar_DatabaseSourceProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_DatabaseSourceState = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip_ToolBar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_ToolBarIconLogin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_ToolBarA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_ToolBarIconDatabaseSource = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_ToolBarB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_ToolBarIconDocuments = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_ToolBarIconUsers = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_ToolBarC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_ToolBarIconInfo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Help = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_ToolBarD = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripContainer_ToolBar = New System.Windows.Forms.ToolStripContainer()
        Me.SplitContainer_TreeviewAndContent = New System.Windows.Forms.SplitContainer()
        Me.TabControl_LeftForTreeView = New System.Windows.Forms.TabControl()
        Me.TabPage_Login = New System.Windows.Forms.TabPage()
        Me.Panel_LoginScroll = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_Login = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_LoginUserAdminDefaultPasswortTip = New System.Windows.Forms.TextBox()
        Me.TextBox_LoginInfo = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel_LoginFormCenter = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_Login = New System.Windows.Forms.GroupBox()
        Me.CheckBox_LoginAutoLogin = New System.Windows.Forms.CheckBox()
        Me.Label_LoginUserName = New System.Windows.Forms.Label()
        Me.TextBox_LoginUserPassword = New System.Windows.Forms.TextBox()
        Me.ComboBox_LoginUserName = New System.Windows.Forms.ComboBox()
        Me.Label_LoginUserPassword = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_LoginLogoCenter = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_LoginLogo = New System.Windows.Forms.PictureBox()
        Me.TextBox_LoginHeader = New System.Windows.Forms.TextBox()
        Me.TextBox_LoginUserLoginTip = New System.Windows.Forms.TextBox()
        Me.TabPage_DatabaseSource = New System.Windows.Forms.TabPage()
        Me.Panel_DatabaseSourceSettingsScroll = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_DatabaseSourceSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_DatabaseSourceExportCloudDirectory = New System.Windows.Forms.GroupBox()
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath = New System.Windows.Forms.Button()
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo = New System.Windows.Forms.TextBox()
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath = New System.Windows.Forms.Button()
        Me.PictureBox_DatabaseSourceExportCloudDirectory = New System.Windows.Forms.PictureBox()
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath = New System.Windows.Forms.TextBox()
        Me.GroupBox_DatabaseSourceCloud = New System.Windows.Forms.GroupBox()
        Me.CheckBox_DatabaseSourceEncryptDocuments = New System.Windows.Forms.CheckBox()
        Me.TextBox_DatabaseSourceCloudInfo = New System.Windows.Forms.TextBox()
        Me.Button_DatabaseSourceClearCloudPath = New System.Windows.Forms.Button()
        Me.Button_DatabaseSourceSelectCloudPath = New System.Windows.Forms.Button()
        Me.TextBox_DatabaseSourceCloudPath = New System.Windows.Forms.TextBox()
        Me.PictureBox_DatabaseSourceDatabase = New System.Windows.Forms.PictureBox()
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth = New System.Windows.Forms.GroupBox()
        Me.ComboBox_DatabaseSourceWindowsState = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth = New System.Windows.Forms.TextBox()
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth = New System.Windows.Forms.PictureBox()
        Me.GroupBox_DatabaseSourceResetSettings = New System.Windows.Forms.GroupBox()
        Me.Button_DatabaseSourceResetSettings = New System.Windows.Forms.Button()
        Me.TextBox_DatabaseSourceResetSettingsInfo = New System.Windows.Forms.TextBox()
        Me.PictureBox_DatabaseSourceResetSettings = New System.Windows.Forms.PictureBox()
        Me.GroupBox_DatabaseSourceLicence = New System.Windows.Forms.GroupBox()
        Me.TextBox_DatabaseSourceLicenceInfo = New System.Windows.Forms.TextBox()
        Me.Button_DatabaseSourceLicenceClear = New System.Windows.Forms.Button()
        Me.Button_DatabaseSourceLicenceAdd = New System.Windows.Forms.Button()
        Me.PictureBox_DatabaseSourceLicence = New System.Windows.Forms.PictureBox()
        Me.Button_DatabaseSourceLicenceText = New System.Windows.Forms.TextBox()
        Me.GroupBox_DatabaseSourceBackup = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_DatabaseSourceBackupRemindDays = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_DatabaseSourceBackupRemindEnabled = New System.Windows.Forms.CheckBox()
        Me.TextBox_DatabaseSourceBackupInfo = New System.Windows.Forms.TextBox()
        Me.TextBox_DatabaseSourceBackupRemindBackground = New System.Windows.Forms.TextBox()
        Me.Button_DatabaseSourceSelectBackupPath = New System.Windows.Forms.Button()
        Me.PictureBox_DatabaseSourceBackup = New System.Windows.Forms.PictureBox()
        Me.GroupBox_DatabaseSourceExportDirectory = New System.Windows.Forms.GroupBox()
        Me.Button_DatabaseSourceClearExportDirectoryPath = New System.Windows.Forms.Button()
        Me.TextBox_DatabaseSourceExportDirectoryInfo = New System.Windows.Forms.TextBox()
        Me.Button_DatabaseSourceSelectExportDirectoryPath = New System.Windows.Forms.Button()
        Me.PictureBox_DatabaseSourceExportDirectory = New System.Windows.Forms.PictureBox()
        Me.TextBox_DatabaseSourceExportDirectoryPath = New System.Windows.Forms.TextBox()
        Me.GroupBox_DatabaseSourceOfflineDirectory = New System.Windows.Forms.GroupBox()
        Me.Button_DatabaseSourceClearOfflineDirectoryPath = New System.Windows.Forms.Button()
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath = New System.Windows.Forms.Button()
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo = New System.Windows.Forms.TextBox()
        Me.PictureBox_DatabaseSourceOfflineDirectory = New System.Windows.Forms.PictureBox()
        Me.TextBox_DatabaseSourceOfflineDirectoryPath = New System.Windows.Forms.TextBox()
        Me.TabPage_TreeViewDocuments = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_TreeViewDocuments = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip_TreeViewDocumentsBottom = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_TreeViewDocumentsFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox_TreeViewDocumentsFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_SearchAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SearchEqual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SearchLessThan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SearchGreaterThan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox_TreeViewDocumentsSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FilterAndSearch1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FilterAndSearchInfo = New System.Windows.Forms.ToolStripButton()
        Me.TreeView_Documents = New System.Windows.Forms.TreeView()
        Me.ToolStrip_TreeViewDocumentsTop = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_TreeViewDocumentsCheckBox = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsAddDocument = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsAddLink = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsD = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsCut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsE = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsRename = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsF = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentsExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewDocumentsImport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewDocumentsG = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewDocumentMatrixExport = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_TreeViewUsers = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_TreeViewUsers = New System.Windows.Forms.ToolStripContainer()
        Me.TreeView_Users = New System.Windows.Forms.TreeView()
        Me.ImageList_TreeViewUsers = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip_TreeViewUsers = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator_TreeViewUsersA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewUsersAddUser = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewUsersDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewUsersB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewUsersMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewUsersMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewUsersMoveUp10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_TreeViewUsersMoveDown10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_TreeViewUsersC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_TreeViewUsersRename = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_ContentLink = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_ContentLink = New System.Windows.Forms.ToolStripContainer()
        Me.TabControl_LinkTargetContent = New System.Windows.Forms.TabControl()
        Me.TabPage_ContentLinkNoTarget = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_LinkNoTargetCenter = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_LinkNoTarget = New System.Windows.Forms.PictureBox()
        Me.ToolStrip_ContentLink = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator_LinkA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Link = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_LinkB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox_Link = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator_LinkC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox_LinkHelp = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_ContentDocument = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_ContentDocument = New System.Windows.Forms.ToolStripContainer()
        Me.SplitContainer_DocumentFormAndFiles = New System.Windows.Forms.SplitContainer()
        Me.TabControl_DocumentForm = New System.Windows.Forms.TabControl()
        Me.TabPage_ContentDocumentForm = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_ContentDocumentForm = New System.Windows.Forms.ToolStripContainer()
        Me.DataGridView_Form = New System.Windows.Forms.DataGridView()
        Me.Column_FormItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FormItemValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip_ContentForm = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator_FormA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FormTemplateCreate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FormTemplateDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox_FormTemplate = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton_FormTemplateAddFormItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FormB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FormItemCreate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FormItemDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FormItemDeleteFromAllForms = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FormItemUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FormItemDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FormC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FormHelp = New System.Windows.Forms.ToolStripButton()
        Me.TabControl_DocumentFile = New System.Windows.Forms.TabControl()
        Me.TabPage_ContentDocumentFile = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_ContentDocumentFile = New System.Windows.Forms.ToolStripContainer()
        Me.DataGridView_FileVersion = New System.Windows.Forms.DataGridView()
        Me.Column_FileVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FileDateCreated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FileAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FileExtension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FileNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_FileFooter = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip_ContentFile = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_FileVersionOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FileA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FileVersionAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionClone = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FileB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FileVersionDeleteOnlyFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionReplace = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FileC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FileVersionLinkableEnable = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_FileVersionLinkableDisable = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_FileD = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_FileVersionHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_ContentDocument = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTextBox_DocumentId = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator_DocumentA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox_DocumentName = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator_DocumentB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_DocumentViewLevel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_DocumentViewLevelSecret = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentViewLevelConfidential = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentViewLevelInternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentViewLevelExternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentViewLevelOfficial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_DocumentColor = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_DocumentColorRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentColorYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentColorGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentColorCyan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentColorBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentColorMagenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_DocumentHidden = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_DocumentHiddenFalse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DocumentHiddenTrue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_DocumentExportCloud = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripDropDownButton_DocumentExportCloudEnable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_DocumentExportCloudDisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage_ContentUser = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_ContentUser = New System.Windows.Forms.ToolStripContainer()
        Me.GroupBox_UserNotes = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_UsersHelp = New System.Windows.Forms.RichTextBox()
        Me.GroupBox_UserInfo = New System.Windows.Forms.GroupBox()
        Me.TextBox_UserInfo = New System.Windows.Forms.TextBox()
        Me.GroupBox_UserPasswordChange = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel_UserChangePassword = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_UserPasswordChangeConfirm = New System.Windows.Forms.Button()
        Me.Label_UserOldPassword = New System.Windows.Forms.Label()
        Me.TextBox_UserOldPassword = New System.Windows.Forms.TextBox()
        Me.Label_UserNewPassword = New System.Windows.Forms.Label()
        Me.TextBox_UserNewPassword = New System.Windows.Forms.TextBox()
        Me.Label_UserNewPasswordRepeat = New System.Windows.Forms.Label()
        Me.TextBox_UserNewPasswordRepeat = New System.Windows.Forms.TextBox()
        Me.ToolStrip_ContentUser = New System.Windows.Forms.ToolStrip()
        Me.ToolStripTextBox_UserName = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator_UserAccesslevelA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton_UserViewLevel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_UserViewLevelSecret = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserViewLevelConfidential = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserViewLevelInternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserViewLevelExternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserViewLevelOfficial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton_UserAccessLevel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem_UserAccessLevelAdministrator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserAccessLevelManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UserAccessLevelViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator_UserAccesslevelB = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage_ContentDocumentPreview = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer_Preview = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip_ContentPreview = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator_PreviewA = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_PreviewOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_PreviewPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_PreviewSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_PreviewB = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox_PreviewDocumentId = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator_PreviewC = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox_PreviewDocumentName = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator_PreviewD = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_PreviewRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TabPage_ContentInfo = New System.Windows.Forms.TabPage()
        Me.SplitContainer_Info = New System.Windows.Forms.SplitContainer()
        Me.Panel_InfoWebBrowserPanel = New System.Windows.Forms.Panel()
        Me.WebBrowser_Info = New System.Windows.Forms.WebBrowser()
        Me.RichTextBox_InfoConditions = New System.Windows.Forms.RichTextBox()
        Me.TabPage_LicenceManager = New System.Windows.Forms.TabPage()
        Me.Panel_LicenceManagerScroll = New System.Windows.Forms.Panel()
        Me.GroupBox_LicenceManagerLicenceWriterQm = New System.Windows.Forms.GroupBox()
        Me.Button_LicenceTestQmLicence = New System.Windows.Forms.Button()
        Me.TextBox_LicenceWriterQmInfo = New System.Windows.Forms.TextBox()
        Me.Button_LicenceWriterAddQmSubmit = New System.Windows.Forms.Button()
        Me.PictureBox_LicenceManagerLicenceWriterQm = New System.Windows.Forms.PictureBox()
        Me.GroupBox_LicenceManagerLicences = New System.Windows.Forms.GroupBox()
        Me.TextBox_LicenceLicencesInfo = New System.Windows.Forms.TextBox()
        Me.DataGridView_Licences = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn_LicenceCreationDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceStreet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceCity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_EMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceApplicationName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn_LicenceHash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox_LicenceManagerLicences = New System.Windows.Forms.PictureBox()
        Me.GroupBox_LicenceManagerLicenceWriter = New System.Windows.Forms.GroupBox()
        Me.TextBox_LicenceWriterInfo = New System.Windows.Forms.TextBox()
        Me.TextBox_LicenceWriterEmail = New System.Windows.Forms.TextBox()
        Me.Button_LicenceWriterSubmit = New System.Windows.Forms.Button()
        Me.TextBox_LicenceWriterCity = New System.Windows.Forms.TextBox()
        Me.TextBox_LicenceWriterStreet = New System.Windows.Forms.TextBox()
        Me.TextBox_LicenceWriterCompany = New System.Windows.Forms.TextBox()
        Me.Label_LicenceWriterLicenceEmail = New System.Windows.Forms.Label()
        Me.Label_LicenceWriterLicenceCity = New System.Windows.Forms.Label()
        Me.Label_LicenceWriterLicenceStreet = New System.Windows.Forms.Label()
        Me.Label_LicenceWriterLicenceCompany = New System.Windows.Forms.Label()
        Me.PictureBox_LicenceManagerLicenceWriter = New System.Windows.Forms.PictureBox()
        Me.GroupBox_LicenceManagerLicenceTools = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_LicenceToolCreateBlankQmLicences = New System.Windows.Forms.NumericUpDown()
        Me.Button_LicenceToolCreateBlankQmLicences = New System.Windows.Forms.Button()
        Me.Button_LicenceToolResetLicences = New System.Windows.Forms.Button()
        Me.NumericUpDown_LicenceToolCreateBlankLicences = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_LicenceToolsInfo = New System.Windows.Forms.TextBox()
        Me.PictureBox_LicenceManagerLicenceTools = New System.Windows.Forms.PictureBox()
        Me.Button_LicenceToolImportLicences = New System.Windows.Forms.Button()
        Me.TextBox_LicenceToolsPassword = New System.Windows.Forms.TextBox()
        Me.Button_LicenceToolExportLicences = New System.Windows.Forms.Button()
        Me.Button_LicenceToolUnlockLicenceWriter = New System.Windows.Forms.Button()
        Me.Button_LicenceToolCreateBlankLicences = New System.Windows.Forms.Button()
        Me.TabControl_RightForContent = New System.Windows.Forms.TabControl()
        Me.TabPage_ContentDummy = New System.Windows.Forms.TabPage()
        Me.FolderBrowserDialog_SelectDirectory = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog_AddLicence = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip_Notes = New System.Windows.Forms.ToolTip(Me.components)
        Me.NoFocus = New System.Windows.Forms.Button()
        Me.PictureBox_UndoRestore = New System.Windows.Forms.PictureBox()
        Me.PictureBox_LicenceManagerButtonShow = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog_AddFileVersion = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList_LoginUserToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog_ImportDocumentNode = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_ExportDocumentNode = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog_ImportDatabaseMatrix = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_ExportExcelMatrix = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStripSeparator_PreviewE = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel_SpireHint = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip_Main.SuspendLayout()
        Me.ToolStrip_ToolBar.SuspendLayout()
        Me.ToolStripContainer_ToolBar.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ToolBar.LeftToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ToolBar.SuspendLayout()
        CType(Me.SplitContainer_TreeviewAndContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_TreeviewAndContent.Panel1.SuspendLayout()
        Me.SplitContainer_TreeviewAndContent.Panel2.SuspendLayout()
        Me.SplitContainer_TreeviewAndContent.SuspendLayout()
        Me.TabControl_LeftForTreeView.SuspendLayout()
        Me.TabPage_Login.SuspendLayout()
        Me.Panel_LoginScroll.SuspendLayout()
        Me.TableLayoutPanel_Login.SuspendLayout()
        Me.TableLayoutPanel_LoginFormCenter.SuspendLayout()
        Me.GroupBox_Login.SuspendLayout()
        Me.TableLayoutPanel_LoginLogoCenter.SuspendLayout()
        CType(Me.PictureBox_LoginLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_DatabaseSource.SuspendLayout()
        Me.Panel_DatabaseSourceSettingsScroll.SuspendLayout()
        Me.TableLayoutPanel_DatabaseSourceSettings.SuspendLayout()
        Me.GroupBox_DatabaseSourceExportCloudDirectory.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceExportCloudDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceCloud.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.SuspendLayout()
        CType(Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_DatabaseSourceAutoShowTreeDeepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceResetSettings.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceResetSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceLicence.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceLicence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceBackup.SuspendLayout()
        CType(Me.NumericUpDown_DatabaseSourceBackupRemindDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_DatabaseSourceBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceExportDirectory.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceExportDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DatabaseSourceOfflineDirectory.SuspendLayout()
        CType(Me.PictureBox_DatabaseSourceOfflineDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_TreeViewDocuments.SuspendLayout()
        Me.ToolStripContainer_TreeViewDocuments.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_TreeViewDocuments.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_TreeViewDocuments.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_TreeViewDocuments.SuspendLayout()
        Me.ToolStrip_TreeViewDocumentsBottom.SuspendLayout()
        Me.ToolStrip_TreeViewDocumentsTop.SuspendLayout()
        Me.TabPage_TreeViewUsers.SuspendLayout()
        Me.ToolStripContainer_TreeViewUsers.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_TreeViewUsers.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_TreeViewUsers.SuspendLayout()
        Me.ToolStrip_TreeViewUsers.SuspendLayout()
        Me.TabPage_ContentLink.SuspendLayout()
        Me.ToolStripContainer_ContentLink.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ContentLink.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ContentLink.SuspendLayout()
        Me.TabControl_LinkTargetContent.SuspendLayout()
        Me.TabPage_ContentLinkNoTarget.SuspendLayout()
        Me.TableLayoutPanel_LinkNoTargetCenter.SuspendLayout()
        CType(Me.PictureBox_LinkNoTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_ContentLink.SuspendLayout()
        Me.TabPage_ContentDocument.SuspendLayout()
        Me.ToolStripContainer_ContentDocument.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocument.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocument.SuspendLayout()
        CType(Me.SplitContainer_DocumentFormAndFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_DocumentFormAndFiles.Panel1.SuspendLayout()
        Me.SplitContainer_DocumentFormAndFiles.Panel2.SuspendLayout()
        Me.SplitContainer_DocumentFormAndFiles.SuspendLayout()
        Me.TabControl_DocumentForm.SuspendLayout()
        Me.TabPage_ContentDocumentForm.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentForm.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentForm.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentForm.SuspendLayout()
        CType(Me.DataGridView_Form, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_ContentForm.SuspendLayout()
        Me.TabControl_DocumentFile.SuspendLayout()
        Me.TabPage_ContentDocumentFile.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentFile.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentFile.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ContentDocumentFile.SuspendLayout()
        CType(Me.DataGridView_FileVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_ContentFile.SuspendLayout()
        Me.ToolStrip_ContentDocument.SuspendLayout()
        Me.TabPage_ContentUser.SuspendLayout()
        Me.ToolStripContainer_ContentUser.ContentPanel.SuspendLayout()
        Me.ToolStripContainer_ContentUser.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_ContentUser.SuspendLayout()
        Me.GroupBox_UserNotes.SuspendLayout()
        Me.GroupBox_UserInfo.SuspendLayout()
        Me.GroupBox_UserPasswordChange.SuspendLayout()
        Me.TableLayoutPanel_UserChangePassword.SuspendLayout()
        Me.ToolStrip_ContentUser.SuspendLayout()
        Me.TabPage_ContentDocumentPreview.SuspendLayout()
        Me.ToolStripContainer_Preview.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer_Preview.SuspendLayout()
        Me.ToolStrip_ContentPreview.SuspendLayout()
        Me.TabPage_ContentInfo.SuspendLayout()
        CType(Me.SplitContainer_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Info.Panel1.SuspendLayout()
        Me.SplitContainer_Info.Panel2.SuspendLayout()
        Me.SplitContainer_Info.SuspendLayout()
        Me.Panel_InfoWebBrowserPanel.SuspendLayout()
        Me.TabPage_LicenceManager.SuspendLayout()
        Me.Panel_LicenceManagerScroll.SuspendLayout()
        Me.GroupBox_LicenceManagerLicenceWriterQm.SuspendLayout()
        CType(Me.PictureBox_LicenceManagerLicenceWriterQm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_LicenceManagerLicences.SuspendLayout()
        CType(Me.DataGridView_Licences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_LicenceManagerLicences, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_LicenceManagerLicenceWriter.SuspendLayout()
        CType(Me.PictureBox_LicenceManagerLicenceWriter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_LicenceManagerLicenceTools.SuspendLayout()
        CType(Me.NumericUpDown_LicenceToolCreateBlankQmLicences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_LicenceToolCreateBlankLicences, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_LicenceManagerLicenceTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_RightForContent.SuspendLayout()
        CType(Me.PictureBox_UndoRestore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_LicenceManagerButtonShow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList_TreeViewDocuments
        '
        Me.ImageList_TreeViewDocuments.ImageStream = CType(resources.GetObject("ImageList_TreeViewDocuments.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_TreeViewDocuments.Tag = ""
        Me.ImageList_TreeViewDocuments.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(0, "DocumentTreeViewItemBlue.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(1, "DocumentTreeViewItemCyan.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(2, "DocumentTreeViewItemGray.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(3, "DocumentTreeViewItemGreen.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(4, "DocumentTreeViewItemMagenta.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(5, "DocumentTreeViewItemRed.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(6, "DocumentTreeViewItemYellow.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(7, "LinkTreeViewItemBlue.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(8, "LinkTreeViewItemCyan.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(9, "LinkTreeViewItemGray.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(10, "LinkTreeViewItemGreen.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(11, "LinkTreeViewItemMagenta.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(12, "LinkTreeViewItemRed.png")
        Me.ImageList_TreeViewDocuments.Images.SetKeyName(13, "LinkTreeViewItemYellow.png")
        '
        'StatusStrip_Main
        '
        Me.StatusStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar_DatabaseSourceProgress, Me.ToolStripStatusLabel_DatabaseSourceState})
        Me.StatusStrip_Main.Location = New System.Drawing.Point(0, 737)
        Me.StatusStrip_Main.Name = "StatusStrip_Main"
        Me.StatusStrip_Main.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip_Main.Size = New System.Drawing.Size(1084, 24)
        Me.StatusStrip_Main.TabIndex = 28
        '
        'ToolStripProgressBar_DatabaseSourceProgress
        '
        Me.ToolStripProgressBar_DatabaseSourceProgress.Maximum = 1000
        Me.ToolStripProgressBar_DatabaseSourceProgress.Name = "ToolStripProgressBar_DatabaseSourceProgress"
        Me.ToolStripProgressBar_DatabaseSourceProgress.Size = New System.Drawing.Size(114, 18)
        Me.ToolStripProgressBar_DatabaseSourceProgress.Step = 1000
        Me.ToolStripProgressBar_DatabaseSourceProgress.ToolTipText = "Status der Datenbank-Synchronisation"
        Me.ToolStripProgressBar_DatabaseSourceProgress.Value = 500
        '
        'ToolStripStatusLabel_DatabaseSourceState
        '
        Me.ToolStripStatusLabel_DatabaseSourceState.Name = "ToolStripStatusLabel_DatabaseSourceState"
        Me.ToolStripStatusLabel_DatabaseSourceState.Size = New System.Drawing.Size(66, 19)
        Me.ToolStripStatusLabel_DatabaseSourceState.Text = "Statusleiste"
        Me.ToolStripStatusLabel_DatabaseSourceState.ToolTipText = "Status der Datenbank-Synchronisation"
        '
        'ToolStrip_ToolBar
        '
        Me.ToolStrip_ToolBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ToolStrip_ToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ToolBar.ImageScalingSize = New System.Drawing.Size(56, 56)
        Me.ToolStrip_ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_ToolBarIconLogin, Me.ToolStripSeparator_ToolBarA, Me.ToolStripButton_ToolBarIconDatabaseSource, Me.ToolStripSeparator_ToolBarB, Me.ToolStripButton_ToolBarIconDocuments, Me.ToolStripButton_ToolBarIconUsers, Me.ToolStripSeparator_ToolBarC, Me.ToolStripButton_ToolBarIconInfo, Me.ToolStripButton_Help, Me.ToolStripSeparator_ToolBarD})
        Me.ToolStrip_ToolBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip_ToolBar.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip_ToolBar.Name = "ToolStrip_ToolBar"
        Me.ToolStrip_ToolBar.Size = New System.Drawing.Size(61, 404)
        Me.ToolStrip_ToolBar.TabIndex = 5
        Me.ToolStrip_ToolBar.Text = "ToolStrip2"
        '
        'ToolStripButton_ToolBarIconLogin
        '
        Me.ToolStripButton_ToolBarIconLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ToolBarIconLogin.Image = My.Resources.Resources.ApplicationHome
        Me.ToolStripButton_ToolBarIconLogin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ToolBarIconLogin.Name = "ToolStripButton_ToolBarIconLogin"
        Me.ToolStripButton_ToolBarIconLogin.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_ToolBarIconLogin.Tag = ""
        Me.ToolStripButton_ToolBarIconLogin.ToolTipText = "Login"
        '
        'ToolStripSeparator_ToolBarA
        '
        Me.ToolStripSeparator_ToolBarA.Name = "ToolStripSeparator_ToolBarA"
        Me.ToolStripSeparator_ToolBarA.Size = New System.Drawing.Size(59, 6)
        '
        'ToolStripButton_ToolBarIconDatabaseSource
        '
        Me.ToolStripButton_ToolBarIconDatabaseSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ToolBarIconDatabaseSource.Image = My.Resources.Resources.ApplicationDatabaseSourceDatabaseTrue
        Me.ToolStripButton_ToolBarIconDatabaseSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ToolBarIconDatabaseSource.Name = "ToolStripButton_ToolBarIconDatabaseSource"
        Me.ToolStripButton_ToolBarIconDatabaseSource.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_ToolBarIconDatabaseSource.Tag = ""
        Me.ToolStripButton_ToolBarIconDatabaseSource.ToolTipText = "Datenbank-Einstellungen"
        '
        'ToolStripSeparator_ToolBarB
        '
        Me.ToolStripSeparator_ToolBarB.Name = "ToolStripSeparator_ToolBarB"
        Me.ToolStripSeparator_ToolBarB.Size = New System.Drawing.Size(59, 6)
        '
        'ToolStripButton_ToolBarIconDocuments
        '
        Me.ToolStripButton_ToolBarIconDocuments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ToolBarIconDocuments.Image = My.Resources.Resources.ApplicationDocuments
        Me.ToolStripButton_ToolBarIconDocuments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ToolBarIconDocuments.Name = "ToolStripButton_ToolBarIconDocuments"
        Me.ToolStripButton_ToolBarIconDocuments.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_ToolBarIconDocuments.Tag = ""
        Me.ToolStripButton_ToolBarIconDocuments.ToolTipText = "Dokumente"
        '
        'ToolStripButton_ToolBarIconUsers
        '
        Me.ToolStripButton_ToolBarIconUsers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ToolBarIconUsers.Image = My.Resources.Resources.ApplicationUsers
        Me.ToolStripButton_ToolBarIconUsers.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ToolBarIconUsers.Name = "ToolStripButton_ToolBarIconUsers"
        Me.ToolStripButton_ToolBarIconUsers.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_ToolBarIconUsers.Tag = ""
        Me.ToolStripButton_ToolBarIconUsers.ToolTipText = "Benutzer"
        '
        'ToolStripSeparator_ToolBarC
        '
        Me.ToolStripSeparator_ToolBarC.Name = "ToolStripSeparator_ToolBarC"
        Me.ToolStripSeparator_ToolBarC.Size = New System.Drawing.Size(59, 6)
        '
        'ToolStripButton_ToolBarIconInfo
        '
        Me.ToolStripButton_ToolBarIconInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ToolBarIconInfo.Image = My.Resources.Resources.ApplicationInfo
        Me.ToolStripButton_ToolBarIconInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_ToolBarIconInfo.Name = "ToolStripButton_ToolBarIconInfo"
        Me.ToolStripButton_ToolBarIconInfo.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_ToolBarIconInfo.Tag = ""
        Me.ToolStripButton_ToolBarIconInfo.ToolTipText = "Info"
        '
        'ToolStripButton_Help
        '
        Me.ToolStripButton_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Help.Image = My.Resources.Resources.ApplicationHelpSign
        Me.ToolStripButton_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Help.Name = "ToolStripButton_Help"
        Me.ToolStripButton_Help.Size = New System.Drawing.Size(59, 60)
        Me.ToolStripButton_Help.Tag = ""
        Me.ToolStripButton_Help.ToolTipText = "Hilfe"
        '
        'ToolStripSeparator_ToolBarD
        '
        Me.ToolStripSeparator_ToolBarD.Name = "ToolStripSeparator_ToolBarD"
        Me.ToolStripSeparator_ToolBarD.Size = New System.Drawing.Size(59, 6)
        '
        'ToolStripContainer_ToolBar
        '
        '
        'ToolStripContainer_ToolBar.ContentPanel
        '
        Me.ToolStripContainer_ToolBar.ContentPanel.Controls.Add(Me.SplitContainer_TreeviewAndContent)
        Me.ToolStripContainer_ToolBar.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ToolBar.ContentPanel.Size = New System.Drawing.Size(1023, 712)
        Me.ToolStripContainer_ToolBar.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'ToolStripContainer_ToolBar.LeftToolStripPanel
        '
        Me.ToolStripContainer_ToolBar.LeftToolStripPanel.Controls.Add(Me.ToolStrip_ToolBar)
        Me.ToolStripContainer_ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer_ToolBar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ToolBar.Name = "ToolStripContainer_ToolBar"
        Me.ToolStripContainer_ToolBar.Size = New System.Drawing.Size(1084, 737)
        Me.ToolStripContainer_ToolBar.TabIndex = 6
        Me.ToolStripContainer_ToolBar.Text = "ToolStripContainer2"
        '
        'SplitContainer_TreeviewAndContent
        '
        Me.SplitContainer_TreeviewAndContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_TreeviewAndContent.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_TreeviewAndContent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SplitContainer_TreeviewAndContent.Name = "SplitContainer_TreeviewAndContent"
        '
        'SplitContainer_TreeviewAndContent.Panel1
        '
        Me.SplitContainer_TreeviewAndContent.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer_TreeviewAndContent.Panel1.Controls.Add(Me.TabControl_LeftForTreeView)
        '
        'SplitContainer_TreeviewAndContent.Panel2
        '
        Me.SplitContainer_TreeviewAndContent.Panel2.Controls.Add(Me.TabControl_RightForContent)
        Me.SplitContainer_TreeviewAndContent.Size = New System.Drawing.Size(1023, 712)
        Me.SplitContainer_TreeviewAndContent.SplitterDistance = 858
        Me.SplitContainer_TreeviewAndContent.SplitterWidth = 2
        Me.SplitContainer_TreeviewAndContent.TabIndex = 36
        '
        'TabControl_LeftForTreeView
        '
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_Login)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_DatabaseSource)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_TreeViewDocuments)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_TreeViewUsers)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_ContentLink)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_ContentDocument)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_ContentUser)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_ContentDocumentPreview)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_ContentInfo)
        Me.TabControl_LeftForTreeView.Controls.Add(Me.TabPage_LicenceManager)
        Me.TabControl_LeftForTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_LeftForTreeView.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_LeftForTreeView.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_LeftForTreeView.Multiline = True
        Me.TabControl_LeftForTreeView.Name = "TabControl_LeftForTreeView"
        Me.TabControl_LeftForTreeView.SelectedIndex = 0
        Me.TabControl_LeftForTreeView.Size = New System.Drawing.Size(858, 712)
        Me.TabControl_LeftForTreeView.TabIndex = 29
        '
        'TabPage_Login
        '
        Me.TabPage_Login.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_Login.Controls.Add(Me.Panel_LoginScroll)
        Me.TabPage_Login.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Login.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_Login.Name = "TabPage_Login"
        Me.TabPage_Login.Size = New System.Drawing.Size(850, 684)
        Me.TabPage_Login.TabIndex = 3
        Me.TabPage_Login.Tag = ""
        Me.TabPage_Login.Text = "Login"
        '
        'Panel_LoginScroll
        '
        Me.Panel_LoginScroll.AutoScroll = True
        Me.Panel_LoginScroll.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_LoginScroll.Controls.Add(Me.TableLayoutPanel_Login)
        Me.Panel_LoginScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_LoginScroll.Location = New System.Drawing.Point(0, 0)
        Me.Panel_LoginScroll.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_LoginScroll.Name = "Panel_LoginScroll"
        Me.Panel_LoginScroll.Size = New System.Drawing.Size(850, 684)
        Me.Panel_LoginScroll.TabIndex = 10
        Me.Panel_LoginScroll.Tag = ""
        '
        'TableLayoutPanel_Login
        '
        Me.TableLayoutPanel_Login.AutoSize = True
        Me.TableLayoutPanel_Login.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_Login.ColumnCount = 1
        Me.TableLayoutPanel_Login.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Login.Controls.Add(Me.TextBox_LoginUserAdminDefaultPasswortTip, 0, 5)
        Me.TableLayoutPanel_Login.Controls.Add(Me.TextBox_LoginInfo, 0, 6)
        Me.TableLayoutPanel_Login.Controls.Add(Me.TableLayoutPanel_LoginFormCenter, 0, 3)
        Me.TableLayoutPanel_Login.Controls.Add(Me.TableLayoutPanel_LoginLogoCenter, 0, 2)
        Me.TableLayoutPanel_Login.Controls.Add(Me.TextBox_LoginHeader, 0, 1)
        Me.TableLayoutPanel_Login.Controls.Add(Me.TextBox_LoginUserLoginTip, 0, 4)
        Me.TableLayoutPanel_Login.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Login.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Login.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel_Login.Name = "TableLayoutPanel_Login"
        Me.TableLayoutPanel_Login.RowCount = 8
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Login.Size = New System.Drawing.Size(850, 684)
        Me.TableLayoutPanel_Login.TabIndex = 9
        '
        'TextBox_LoginUserAdminDefaultPasswortTip
        '
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LoginUserAdminDefaultPasswortTip.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LoginUserAdminDefaultPasswortTip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_LoginUserAdminDefaultPasswortTip.ForeColor = System.Drawing.Color.Red
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Location = New System.Drawing.Point(2, 426)
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Multiline = True
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Name = "TextBox_LoginUserAdminDefaultPasswortTip"
        Me.TextBox_LoginUserAdminDefaultPasswortTip.ReadOnly = True
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Size = New System.Drawing.Size(846, 36)
        Me.TextBox_LoginUserAdminDefaultPasswortTip.TabIndex = 11
        Me.TextBox_LoginUserAdminDefaultPasswortTip.TabStop = False
        Me.TextBox_LoginUserAdminDefaultPasswortTip.Text = "Hinweis Admin"
        Me.TextBox_LoginUserAdminDefaultPasswortTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_LoginInfo
        '
        Me.TextBox_LoginInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LoginInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LoginInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LoginInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_LoginInfo.ForeColor = System.Drawing.Color.Gray
        Me.TextBox_LoginInfo.Location = New System.Drawing.Point(3, 495)
        Me.TextBox_LoginInfo.Margin = New System.Windows.Forms.Padding(3, 30, 3, 3)
        Me.TextBox_LoginInfo.Multiline = True
        Me.TextBox_LoginInfo.Name = "TextBox_LoginInfo"
        Me.TextBox_LoginInfo.ReadOnly = True
        Me.TextBox_LoginInfo.Size = New System.Drawing.Size(844, 180)
        Me.TextBox_LoginInfo.TabIndex = 10
        Me.TextBox_LoginInfo.TabStop = False
        Me.TextBox_LoginInfo.Text = "Copyright" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Version" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lizenz"
        Me.TextBox_LoginInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel_LoginFormCenter
        '
        Me.TableLayoutPanel_LoginFormCenter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_LoginFormCenter.AutoSize = True
        Me.TableLayoutPanel_LoginFormCenter.ColumnCount = 3
        Me.TableLayoutPanel_LoginFormCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LoginFormCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_LoginFormCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LoginFormCenter.Controls.Add(Me.GroupBox_Login, 1, 0)
        Me.TableLayoutPanel_LoginFormCenter.Location = New System.Drawing.Point(2, 215)
        Me.TableLayoutPanel_LoginFormCenter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel_LoginFormCenter.Name = "TableLayoutPanel_LoginFormCenter"
        Me.TableLayoutPanel_LoginFormCenter.RowCount = 1
        Me.TableLayoutPanel_LoginFormCenter.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_LoginFormCenter.Size = New System.Drawing.Size(846, 163)
        Me.TableLayoutPanel_LoginFormCenter.TabIndex = 9
        '
        'GroupBox_Login
        '
        Me.GroupBox_Login.Controls.Add(Me.CheckBox_LoginAutoLogin)
        Me.GroupBox_Login.Controls.Add(Me.Label_LoginUserName)
        Me.GroupBox_Login.Controls.Add(Me.TextBox_LoginUserPassword)
        Me.GroupBox_Login.Controls.Add(Me.ComboBox_LoginUserName)
        Me.GroupBox_Login.Controls.Add(Me.Label_LoginUserPassword)
        Me.GroupBox_Login.Location = New System.Drawing.Point(343, 3)
        Me.GroupBox_Login.Margin = New System.Windows.Forms.Padding(2, 3, 2, 28)
        Me.GroupBox_Login.Name = "GroupBox_Login"
        Me.GroupBox_Login.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_Login.Size = New System.Drawing.Size(160, 132)
        Me.GroupBox_Login.TabIndex = 4
        Me.GroupBox_Login.TabStop = False
        Me.GroupBox_Login.Text = "Login"
        '
        'CheckBox_LoginAutoLogin
        '
        Me.CheckBox_LoginAutoLogin.AutoSize = True
        Me.CheckBox_LoginAutoLogin.Location = New System.Drawing.Point(9, 107)
        Me.CheckBox_LoginAutoLogin.Name = "CheckBox_LoginAutoLogin"
        Me.CheckBox_LoginAutoLogin.Size = New System.Drawing.Size(136, 19)
        Me.CheckBox_LoginAutoLogin.TabIndex = 3
        Me.CheckBox_LoginAutoLogin.Text = "Passwort speichern"
        Me.ToolTip_Notes.SetToolTip(Me.CheckBox_LoginAutoLogin, "Wenn ""Passwort speichern"" aktiv ist, wird der Benutzer " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "beim nächsten Programmstart automatisch e" &
        "ingeloggt.")
        Me.CheckBox_LoginAutoLogin.UseVisualStyleBackColor = True
        '
        'Label_LoginUserName
        '
        Me.Label_LoginUserName.AutoSize = True
        Me.Label_LoginUserName.Location = New System.Drawing.Point(6, 17)
        Me.Label_LoginUserName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_LoginUserName.Name = "Label_LoginUserName"
        Me.Label_LoginUserName.Size = New System.Drawing.Size(55, 15)
        Me.Label_LoginUserName.TabIndex = 2
        Me.Label_LoginUserName.Text = "Benutzer"
        '
        'TextBox_LoginUserPassword
        '
        Me.TextBox_LoginUserPassword.Location = New System.Drawing.Point(9, 80)
        Me.TextBox_LoginUserPassword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_LoginUserPassword.Name = "TextBox_LoginUserPassword"
        Me.TextBox_LoginUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_LoginUserPassword.Size = New System.Drawing.Size(144, 21)
        Me.TextBox_LoginUserPassword.TabIndex = 2
        Me.TextBox_LoginUserPassword.UseSystemPasswordChar = True
        '
        'ComboBox_LoginUserName
        '
        Me.ComboBox_LoginUserName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_LoginUserName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_LoginUserName.FormattingEnabled = True
        Me.ComboBox_LoginUserName.Location = New System.Drawing.Point(9, 36)
        Me.ComboBox_LoginUserName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ComboBox_LoginUserName.Name = "ComboBox_LoginUserName"
        Me.ComboBox_LoginUserName.Size = New System.Drawing.Size(144, 23)
        Me.ComboBox_LoginUserName.TabIndex = 1
        '
        'Label_LoginUserPassword
        '
        Me.Label_LoginUserPassword.AutoSize = True
        Me.Label_LoginUserPassword.Location = New System.Drawing.Point(6, 61)
        Me.Label_LoginUserPassword.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_LoginUserPassword.Name = "Label_LoginUserPassword"
        Me.Label_LoginUserPassword.Size = New System.Drawing.Size(59, 15)
        Me.Label_LoginUserPassword.TabIndex = 2
        Me.Label_LoginUserPassword.Text = "Passwort"
        '
        'TableLayoutPanel_LoginLogoCenter
        '
        Me.TableLayoutPanel_LoginLogoCenter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_LoginLogoCenter.AutoSize = True
        Me.TableLayoutPanel_LoginLogoCenter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_LoginLogoCenter.ColumnCount = 3
        Me.TableLayoutPanel_LoginLogoCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LoginLogoCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_LoginLogoCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel_LoginLogoCenter.Controls.Add(Me.PictureBox_LoginLogo, 1, 0)
        Me.TableLayoutPanel_LoginLogoCenter.Location = New System.Drawing.Point(2, 106)
        Me.TableLayoutPanel_LoginLogoCenter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel_LoginLogoCenter.Name = "TableLayoutPanel_LoginLogoCenter"
        Me.TableLayoutPanel_LoginLogoCenter.RowCount = 1
        Me.TableLayoutPanel_LoginLogoCenter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_LoginLogoCenter.Size = New System.Drawing.Size(846, 103)
        Me.TableLayoutPanel_LoginLogoCenter.TabIndex = 0
        '
        'PictureBox_LoginLogo
        '
        Me.PictureBox_LoginLogo.Image = My.Resources.Resources.ApplicationDocuments
        Me.PictureBox_LoginLogo.Location = New System.Drawing.Point(390, 3)
        Me.PictureBox_LoginLogo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 36)
        Me.PictureBox_LoginLogo.Name = "PictureBox_LoginLogo"
        Me.PictureBox_LoginLogo.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_LoginLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_LoginLogo.TabIndex = 5
        Me.PictureBox_LoginLogo.TabStop = False
        '
        'TextBox_LoginHeader
        '
        Me.TextBox_LoginHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LoginHeader.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LoginHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LoginHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_LoginHeader.Location = New System.Drawing.Point(2, 36)
        Me.TextBox_LoginHeader.Margin = New System.Windows.Forms.Padding(2, 36, 2, 36)
        Me.TextBox_LoginHeader.Multiline = True
        Me.TextBox_LoginHeader.Name = "TextBox_LoginHeader"
        Me.TextBox_LoginHeader.ReadOnly = True
        Me.TextBox_LoginHeader.Size = New System.Drawing.Size(846, 31)
        Me.TextBox_LoginHeader.TabIndex = 0
        Me.TextBox_LoginHeader.TabStop = False
        Me.TextBox_LoginHeader.Text = "Dokumentenverwaltung"
        Me.TextBox_LoginHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_LoginUserLoginTip
        '
        Me.TextBox_LoginUserLoginTip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LoginUserLoginTip.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LoginUserLoginTip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LoginUserLoginTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_LoginUserLoginTip.ForeColor = System.Drawing.Color.Green
        Me.TextBox_LoginUserLoginTip.Location = New System.Drawing.Point(2, 384)
        Me.TextBox_LoginUserLoginTip.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_LoginUserLoginTip.Multiline = True
        Me.TextBox_LoginUserLoginTip.Name = "TextBox_LoginUserLoginTip"
        Me.TextBox_LoginUserLoginTip.ReadOnly = True
        Me.TextBox_LoginUserLoginTip.Size = New System.Drawing.Size(846, 36)
        Me.TextBox_LoginUserLoginTip.TabIndex = 8
        Me.TextBox_LoginUserLoginTip.TabStop = False
        Me.TextBox_LoginUserLoginTip.Text = "Hinweis Login"
        Me.TextBox_LoginUserLoginTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage_DatabaseSource
        '
        Me.TabPage_DatabaseSource.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage_DatabaseSource.Controls.Add(Me.Panel_DatabaseSourceSettingsScroll)
        Me.TabPage_DatabaseSource.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_DatabaseSource.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_DatabaseSource.Name = "TabPage_DatabaseSource"
        Me.TabPage_DatabaseSource.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_DatabaseSource.TabIndex = 5
        Me.TabPage_DatabaseSource.Tag = ""
        Me.TabPage_DatabaseSource.Text = "Datenbankquelle"
        '
        'Panel_DatabaseSourceSettingsScroll
        '
        Me.Panel_DatabaseSourceSettingsScroll.AutoScroll = True
        Me.Panel_DatabaseSourceSettingsScroll.BackColor = System.Drawing.Color.Transparent
        Me.Panel_DatabaseSourceSettingsScroll.Controls.Add(Me.TableLayoutPanel_DatabaseSourceSettings)
        Me.Panel_DatabaseSourceSettingsScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_DatabaseSourceSettingsScroll.Location = New System.Drawing.Point(0, 0)
        Me.Panel_DatabaseSourceSettingsScroll.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_DatabaseSourceSettingsScroll.Name = "Panel_DatabaseSourceSettingsScroll"
        Me.Panel_DatabaseSourceSettingsScroll.Size = New System.Drawing.Size(850, 686)
        Me.Panel_DatabaseSourceSettingsScroll.TabIndex = 7
        Me.Panel_DatabaseSourceSettingsScroll.Tag = ""
        '
        'TableLayoutPanel_DatabaseSourceSettings
        '
        Me.TableLayoutPanel_DatabaseSourceSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_DatabaseSourceSettings.ColumnCount = 2
        Me.TableLayoutPanel_DatabaseSourceSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceExportCloudDirectory, 0, 3)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceCloud, 0, 0)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceAutoShowTreeDeepth, 1, 2)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceResetSettings, 1, 3)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceLicence, 1, 0)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceBackup, 1, 1)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceExportDirectory, 0, 2)
        Me.TableLayoutPanel_DatabaseSourceSettings.Controls.Add(Me.GroupBox_DatabaseSourceOfflineDirectory, 0, 1)
        Me.TableLayoutPanel_DatabaseSourceSettings.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel_DatabaseSourceSettings.Name = "TableLayoutPanel_DatabaseSourceSettings"
        Me.TableLayoutPanel_DatabaseSourceSettings.RowCount = 4
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_DatabaseSourceSettings.Size = New System.Drawing.Size(844, 534)
        Me.TableLayoutPanel_DatabaseSourceSettings.TabIndex = 10
        '
        'GroupBox_DatabaseSourceExportCloudDirectory
        '
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Controls.Add(Me.Button_DatabaseSourceClearExportCloudDirectoryPath)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Controls.Add(Me.TextBox_DatabaseSourceExportCloudDirectoryInfo)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Controls.Add(Me.Button_DatabaseSourceSelectExportCloudDirectoryPath)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Controls.Add(Me.PictureBox_DatabaseSourceExportCloudDirectory)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Controls.Add(Me.TextBox_DatabaseSourceExportCloudDirectoryPath)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Location = New System.Drawing.Point(2, 402)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Name = "GroupBox_DatabaseSourceExportCloudDirectory"
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Size = New System.Drawing.Size(410, 129)
        Me.GroupBox_DatabaseSourceExportCloudDirectory.TabIndex = 9
        Me.GroupBox_DatabaseSourceExportCloudDirectory.TabStop = False
        Me.GroupBox_DatabaseSourceExportCloudDirectory.Text = "Cloudverzeichnis"
        '
        'Button_DatabaseSourceClearExportCloudDirectoryPath
        '
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Image = My.Resources.Resources.DatabaseSourceFoderDelete
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Location = New System.Drawing.Point(381, 20)
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Name = "Button_DatabaseSourceClearExportCloudDirectoryPath"
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.TabIndex = 3
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceClearExportCloudDirectoryPath, "Exportverzeichnis deaktivieren")
        Me.Button_DatabaseSourceClearExportCloudDirectoryPath.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceExportCloudDirectoryInfo
        '
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Enabled = False
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Location = New System.Drawing.Point(76, 48)
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Multiline = True
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Name = "TextBox_DatabaseSourceExportCloudDirectoryInfo"
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Size = New System.Drawing.Size(331, 77)
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.TabStop = False
        Me.TextBox_DatabaseSourceExportCloudDirectoryInfo.Text = resources.GetString("TextBox_DatabaseSourceExportCloudDirectoryInfo.Text")
        '
        'Button_DatabaseSourceSelectExportCloudDirectoryPath
        '
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Image = CType(resources.GetObject("Button_DatabaseSourceSelectExportCloudDirectoryPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Location = New System.Drawing.Point(353, 20)
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Name = "Button_DatabaseSourceSelectExportCloudDirectoryPath"
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.TabIndex = 2
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceSelectExportCloudDirectoryPath, "Exportverzeichnis auswählen")
        Me.Button_DatabaseSourceSelectExportCloudDirectoryPath.UseVisualStyleBackColor = True
        '
        'PictureBox_DatabaseSourceExportCloudDirectory
        '
        Me.PictureBox_DatabaseSourceExportCloudDirectory.Image = My.Resources.Resources.ApplicationCloudDirectoryTrue
        Me.PictureBox_DatabaseSourceExportCloudDirectory.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceExportCloudDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceExportCloudDirectory.Name = "PictureBox_DatabaseSourceExportCloudDirectory"
        Me.PictureBox_DatabaseSourceExportCloudDirectory.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceExportCloudDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceExportCloudDirectory.TabIndex = 0
        Me.PictureBox_DatabaseSourceExportCloudDirectory.TabStop = False
        '
        'TextBox_DatabaseSourceExportCloudDirectoryPath
        '
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Location = New System.Drawing.Point(76, 21)
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Name = "TextBox_DatabaseSourceExportCloudDirectoryPath"
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.ReadOnly = True
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.Size = New System.Drawing.Size(273, 21)
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.TabIndex = 1
        Me.TextBox_DatabaseSourceExportCloudDirectoryPath.TabStop = False
        '
        'GroupBox_DatabaseSourceCloud
        '
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.CheckBox_DatabaseSourceEncryptDocuments)
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.TextBox_DatabaseSourceCloudInfo)
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.Button_DatabaseSourceClearCloudPath)
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.Button_DatabaseSourceSelectCloudPath)
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.TextBox_DatabaseSourceCloudPath)
        Me.GroupBox_DatabaseSourceCloud.Controls.Add(Me.PictureBox_DatabaseSourceDatabase)
        Me.GroupBox_DatabaseSourceCloud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceCloud.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox_DatabaseSourceCloud.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceCloud.Name = "GroupBox_DatabaseSourceCloud"
        Me.GroupBox_DatabaseSourceCloud.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceCloud.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceCloud.TabIndex = 1
        Me.GroupBox_DatabaseSourceCloud.TabStop = False
        Me.GroupBox_DatabaseSourceCloud.Text = "Datenbankverzeichnis"
        '
        'CheckBox_DatabaseSourceEncryptDocuments
        '
        Me.CheckBox_DatabaseSourceEncryptDocuments.AutoSize = True
        Me.CheckBox_DatabaseSourceEncryptDocuments.Location = New System.Drawing.Point(76, 103)
        Me.CheckBox_DatabaseSourceEncryptDocuments.Name = "CheckBox_DatabaseSourceEncryptDocuments"
        Me.CheckBox_DatabaseSourceEncryptDocuments.Size = New System.Drawing.Size(170, 19)
        Me.CheckBox_DatabaseSourceEncryptDocuments.TabIndex = 4
        Me.CheckBox_DatabaseSourceEncryptDocuments.Text = "Dokumente verschlüsseln"
        Me.CheckBox_DatabaseSourceEncryptDocuments.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceCloudInfo
        '
        Me.TextBox_DatabaseSourceCloudInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceCloudInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceCloudInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceCloudInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceCloudInfo.Enabled = False
        Me.TextBox_DatabaseSourceCloudInfo.Location = New System.Drawing.Point(76, 47)
        Me.TextBox_DatabaseSourceCloudInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceCloudInfo.Multiline = True
        Me.TextBox_DatabaseSourceCloudInfo.Name = "TextBox_DatabaseSourceCloudInfo"
        Me.TextBox_DatabaseSourceCloudInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceCloudInfo.Size = New System.Drawing.Size(331, 75)
        Me.TextBox_DatabaseSourceCloudInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceCloudInfo.TabStop = False
        Me.TextBox_DatabaseSourceCloudInfo.Text = "Verzeichnis, in dem die Datenbank abgelegt wird (Dokumente und Benutzer). In der R" &
    "egel ist dies ein Ordner eines Netzwerklaufwerks." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "z. B.: ""\\Server\Transferl" &
    "aufwerk\Doc-Manager-Cloud\"""
        '
        'Button_DatabaseSourceClearCloudPath
        '
        Me.Button_DatabaseSourceClearCloudPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceClearCloudPath.Image = CType(resources.GetObject("Button_DatabaseSourceClearCloudPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceClearCloudPath.Location = New System.Drawing.Point(381, 20)
        Me.Button_DatabaseSourceClearCloudPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceClearCloudPath.Name = "Button_DatabaseSourceClearCloudPath"
        Me.Button_DatabaseSourceClearCloudPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceClearCloudPath.TabIndex = 3
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceClearCloudPath, "Datenbankverzeichnis deaktivieren")
        Me.Button_DatabaseSourceClearCloudPath.UseVisualStyleBackColor = True
        '
        'Button_DatabaseSourceSelectCloudPath
        '
        Me.Button_DatabaseSourceSelectCloudPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceSelectCloudPath.Image = CType(resources.GetObject("Button_DatabaseSourceSelectCloudPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceSelectCloudPath.Location = New System.Drawing.Point(353, 20)
        Me.Button_DatabaseSourceSelectCloudPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceSelectCloudPath.Name = "Button_DatabaseSourceSelectCloudPath"
        Me.Button_DatabaseSourceSelectCloudPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceSelectCloudPath.TabIndex = 2
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceSelectCloudPath, "Datenbankverzeichnis auswählen")
        Me.Button_DatabaseSourceSelectCloudPath.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceCloudPath
        '
        Me.TextBox_DatabaseSourceCloudPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceCloudPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_DatabaseSourceCloudPath.Location = New System.Drawing.Point(76, 21)
        Me.TextBox_DatabaseSourceCloudPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceCloudPath.Name = "TextBox_DatabaseSourceCloudPath"
        Me.TextBox_DatabaseSourceCloudPath.ReadOnly = True
        Me.TextBox_DatabaseSourceCloudPath.Size = New System.Drawing.Size(273, 21)
        Me.TextBox_DatabaseSourceCloudPath.TabIndex = 0
        Me.TextBox_DatabaseSourceCloudPath.TabStop = False
        '
        'PictureBox_DatabaseSourceDatabase
        '
        Me.PictureBox_DatabaseSourceDatabase.Image = My.Resources.Resources.ApplicationDatabaseSourceDatabaseTrue
        Me.PictureBox_DatabaseSourceDatabase.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceDatabase.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceDatabase.Name = "PictureBox_DatabaseSourceDatabase"
        Me.PictureBox_DatabaseSourceDatabase.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceDatabase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceDatabase.TabIndex = 0
        Me.PictureBox_DatabaseSourceDatabase.TabStop = False
        '
        'GroupBox_DatabaseSourceAutoShowTreeDeepth
        '
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Controls.Add(Me.ComboBox_DatabaseSourceWindowsState)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Controls.Add(Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Controls.Add(Me.TextBox_DatabaseSourceAutoShowTreeDeepth)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Controls.Add(Me.PictureBox_DatabaseSourceAutoShowTreeDeepth)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Location = New System.Drawing.Point(424, 269)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Name = "GroupBox_DatabaseSourceAutoShowTreeDeepth"
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.TabIndex = 7
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.TabStop = False
        Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.Text = "Programmstart"
        '
        'ComboBox_DatabaseSourceWindowsState
        '
        Me.ComboBox_DatabaseSourceWindowsState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_DatabaseSourceWindowsState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_DatabaseSourceWindowsState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_DatabaseSourceWindowsState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DatabaseSourceWindowsState.FormattingEnabled = True
        Me.ComboBox_DatabaseSourceWindowsState.Items.AddRange(New Object() {"Doc-Manager normal öffnen", "Doc-Manager minimiert öffnen", "Doc-Manager maximiert öffnen"})
        Me.ComboBox_DatabaseSourceWindowsState.Location = New System.Drawing.Point(76, 91)
        Me.ComboBox_DatabaseSourceWindowsState.Name = "ComboBox_DatabaseSourceWindowsState"
        Me.ComboBox_DatabaseSourceWindowsState.Size = New System.Drawing.Size(200, 23)
        Me.ComboBox_DatabaseSourceWindowsState.TabIndex = 7
        Me.ToolTip_Notes.SetToolTip(Me.ComboBox_DatabaseSourceWindowsState, "Fensterstatus bei Programmstart")
        '
        'NumericUpDown_DatabaseSourceAutoShowTreeDeepth
        '
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Location = New System.Drawing.Point(76, 22)
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Name = "NumericUpDown_DatabaseSourceAutoShowTreeDeepth"
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.TabIndex = 6
        Me.ToolTip_Notes.SetToolTip(Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth, "Baumstruktur-Tiefe")
        Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox_DatabaseSourceAutoShowTreeDeepth
        '
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Enabled = False
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Location = New System.Drawing.Point(76, 48)
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Multiline = True
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Name = "TextBox_DatabaseSourceAutoShowTreeDeepth"
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.ReadOnly = True
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Size = New System.Drawing.Size(331, 37)
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.TabIndex = 0
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.TabStop = False
        Me.TextBox_DatabaseSourceAutoShowTreeDeepth.Text = "Anzahl der Baumstruktur-Ebenen, die bei Programmstart automatisch aufgeklappt wer" &
    "den."
        '
        'PictureBox_DatabaseSourceAutoShowTreeDeepth
        '
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.Image = My.Resources.Resources.ApplicationTree
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.Name = "PictureBox_DatabaseSourceAutoShowTreeDeepth"
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.TabIndex = 2
        Me.PictureBox_DatabaseSourceAutoShowTreeDeepth.TabStop = False
        '
        'GroupBox_DatabaseSourceResetSettings
        '
        Me.GroupBox_DatabaseSourceResetSettings.Controls.Add(Me.Button_DatabaseSourceResetSettings)
        Me.GroupBox_DatabaseSourceResetSettings.Controls.Add(Me.TextBox_DatabaseSourceResetSettingsInfo)
        Me.GroupBox_DatabaseSourceResetSettings.Controls.Add(Me.PictureBox_DatabaseSourceResetSettings)
        Me.GroupBox_DatabaseSourceResetSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceResetSettings.Location = New System.Drawing.Point(424, 402)
        Me.GroupBox_DatabaseSourceResetSettings.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceResetSettings.Name = "GroupBox_DatabaseSourceResetSettings"
        Me.GroupBox_DatabaseSourceResetSettings.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceResetSettings.Size = New System.Drawing.Size(410, 129)
        Me.GroupBox_DatabaseSourceResetSettings.TabIndex = 8
        Me.GroupBox_DatabaseSourceResetSettings.TabStop = False
        Me.GroupBox_DatabaseSourceResetSettings.Text = "Alle Programmeinstellungen zurücksetzen"
        '
        'Button_DatabaseSourceResetSettings
        '
        Me.Button_DatabaseSourceResetSettings.Image = My.Resources.Resources.DatabaseSourceSettingsReset
        Me.Button_DatabaseSourceResetSettings.Location = New System.Drawing.Point(76, 20)
        Me.Button_DatabaseSourceResetSettings.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceResetSettings.Name = "Button_DatabaseSourceResetSettings"
        Me.Button_DatabaseSourceResetSettings.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceResetSettings.TabIndex = 1
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceResetSettings, "Programmeinstellungen zurücksetzen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - betrifft keine Datenbankinhal" &
        "te")
        Me.Button_DatabaseSourceResetSettings.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceResetSettingsInfo
        '
        Me.TextBox_DatabaseSourceResetSettingsInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceResetSettingsInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceResetSettingsInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceResetSettingsInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceResetSettingsInfo.Enabled = False
        Me.TextBox_DatabaseSourceResetSettingsInfo.Location = New System.Drawing.Point(76, 48)
        Me.TextBox_DatabaseSourceResetSettingsInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceResetSettingsInfo.Multiline = True
        Me.TextBox_DatabaseSourceResetSettingsInfo.Name = "TextBox_DatabaseSourceResetSettingsInfo"
        Me.TextBox_DatabaseSourceResetSettingsInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceResetSettingsInfo.Size = New System.Drawing.Size(331, 77)
        Me.TextBox_DatabaseSourceResetSettingsInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceResetSettingsInfo.TabStop = False
        Me.TextBox_DatabaseSourceResetSettingsInfo.Text = "Zurücksetzen aller Einstellungen (Verzeichnispfade, Backup-Intervall, automatisch" &
    "er Login) und Beenden des Programms. Datenbankinhalte werden dabei nicht verände" &
    "rt."
        '
        'PictureBox_DatabaseSourceResetSettings
        '
        Me.PictureBox_DatabaseSourceResetSettings.Image = My.Resources.Resources.ApplicationResetSettings
        Me.PictureBox_DatabaseSourceResetSettings.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceResetSettings.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceResetSettings.Name = "PictureBox_DatabaseSourceResetSettings"
        Me.PictureBox_DatabaseSourceResetSettings.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceResetSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceResetSettings.TabIndex = 2
        Me.PictureBox_DatabaseSourceResetSettings.TabStop = False
        '
        'GroupBox_DatabaseSourceLicence
        '
        Me.GroupBox_DatabaseSourceLicence.Controls.Add(Me.TextBox_DatabaseSourceLicenceInfo)
        Me.GroupBox_DatabaseSourceLicence.Controls.Add(Me.Button_DatabaseSourceLicenceClear)
        Me.GroupBox_DatabaseSourceLicence.Controls.Add(Me.Button_DatabaseSourceLicenceAdd)
        Me.GroupBox_DatabaseSourceLicence.Controls.Add(Me.PictureBox_DatabaseSourceLicence)
        Me.GroupBox_DatabaseSourceLicence.Controls.Add(Me.Button_DatabaseSourceLicenceText)
        Me.GroupBox_DatabaseSourceLicence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceLicence.Location = New System.Drawing.Point(424, 3)
        Me.GroupBox_DatabaseSourceLicence.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceLicence.Name = "GroupBox_DatabaseSourceLicence"
        Me.GroupBox_DatabaseSourceLicence.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceLicence.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceLicence.TabIndex = 4
        Me.GroupBox_DatabaseSourceLicence.TabStop = False
        Me.GroupBox_DatabaseSourceLicence.Text = "Lizenz"
        '
        'TextBox_DatabaseSourceLicenceInfo
        '
        Me.TextBox_DatabaseSourceLicenceInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceLicenceInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceLicenceInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceLicenceInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceLicenceInfo.Enabled = False
        Me.TextBox_DatabaseSourceLicenceInfo.Location = New System.Drawing.Point(74, 48)
        Me.TextBox_DatabaseSourceLicenceInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceLicenceInfo.Multiline = True
        Me.TextBox_DatabaseSourceLicenceInfo.Name = "TextBox_DatabaseSourceLicenceInfo"
        Me.TextBox_DatabaseSourceLicenceInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceLicenceInfo.Size = New System.Drawing.Size(330, 73)
        Me.TextBox_DatabaseSourceLicenceInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceLicenceInfo.TabStop = False
        Me.TextBox_DatabaseSourceLicenceInfo.Text = "Die Lizenzdatei wird beim Auswählen automatisch in die Datenbank integriert. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hierzu si" &
    "nd Administrator-Rechte erforderlich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ohne gültige Lizenz kann die Datenbank nicht bearbeitet wer" &
    "den."
        '
        'Button_DatabaseSourceLicenceClear
        '
        Me.Button_DatabaseSourceLicenceClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceLicenceClear.Image = My.Resources.Resources.DatabaseSourceCertificateDelete
        Me.Button_DatabaseSourceLicenceClear.Location = New System.Drawing.Point(380, 20)
        Me.Button_DatabaseSourceLicenceClear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceLicenceClear.Name = "Button_DatabaseSourceLicenceClear"
        Me.Button_DatabaseSourceLicenceClear.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceLicenceClear.TabIndex = 3
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceLicenceClear, "Datenbank-Lizenz löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich")
        Me.Button_DatabaseSourceLicenceClear.UseVisualStyleBackColor = True
        '
        'Button_DatabaseSourceLicenceAdd
        '
        Me.Button_DatabaseSourceLicenceAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceLicenceAdd.Image = My.Resources.Resources.DatabaseSourceCertificateAdd
        Me.Button_DatabaseSourceLicenceAdd.Location = New System.Drawing.Point(352, 20)
        Me.Button_DatabaseSourceLicenceAdd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceLicenceAdd.Name = "Button_DatabaseSourceLicenceAdd"
        Me.Button_DatabaseSourceLicenceAdd.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceLicenceAdd.TabIndex = 2
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceLicenceAdd, "Datenbank Lizenzieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich")
        Me.Button_DatabaseSourceLicenceAdd.UseVisualStyleBackColor = True
        '
        'PictureBox_DatabaseSourceLicence
        '
        Me.PictureBox_DatabaseSourceLicence.Image = My.Resources.Resources.ApplicationCertificateOk
        Me.PictureBox_DatabaseSourceLicence.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceLicence.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceLicence.Name = "PictureBox_DatabaseSourceLicence"
        Me.PictureBox_DatabaseSourceLicence.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceLicence.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceLicence.TabIndex = 2
        Me.PictureBox_DatabaseSourceLicence.TabStop = False
        '
        'Button_DatabaseSourceLicenceText
        '
        Me.Button_DatabaseSourceLicenceText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceLicenceText.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_DatabaseSourceLicenceText.Location = New System.Drawing.Point(76, 21)
        Me.Button_DatabaseSourceLicenceText.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceLicenceText.Name = "Button_DatabaseSourceLicenceText"
        Me.Button_DatabaseSourceLicenceText.ReadOnly = True
        Me.Button_DatabaseSourceLicenceText.Size = New System.Drawing.Size(272, 21)
        Me.Button_DatabaseSourceLicenceText.TabIndex = 1
        Me.Button_DatabaseSourceLicenceText.TabStop = False
        '
        'GroupBox_DatabaseSourceBackup
        '
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.NumericUpDown_DatabaseSourceBackupRemindDays)
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.CheckBox_DatabaseSourceBackupRemindEnabled)
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.TextBox_DatabaseSourceBackupInfo)
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.TextBox_DatabaseSourceBackupRemindBackground)
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.Button_DatabaseSourceSelectBackupPath)
        Me.GroupBox_DatabaseSourceBackup.Controls.Add(Me.PictureBox_DatabaseSourceBackup)
        Me.GroupBox_DatabaseSourceBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceBackup.Location = New System.Drawing.Point(424, 136)
        Me.GroupBox_DatabaseSourceBackup.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceBackup.Name = "GroupBox_DatabaseSourceBackup"
        Me.GroupBox_DatabaseSourceBackup.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceBackup.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceBackup.TabIndex = 5
        Me.GroupBox_DatabaseSourceBackup.TabStop = False
        Me.GroupBox_DatabaseSourceBackup.Text = "Datenbank-Backup"
        '
        'NumericUpDown_DatabaseSourceBackupRemindDays
        '
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.BackColor = System.Drawing.SystemColors.Control
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Location = New System.Drawing.Point(154, 25)
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Name = "NumericUpDown_DatabaseSourceBackupRemindDays"
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Size = New System.Drawing.Size(34, 17)
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.TabIndex = 5
        Me.ToolTip_Notes.SetToolTip(Me.NumericUpDown_DatabaseSourceBackupRemindDays, "An Datenbank-Backup erinnern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administrator-Rechte erforderlich")
        Me.NumericUpDown_DatabaseSourceBackupRemindDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox_DatabaseSourceBackupRemindEnabled
        '
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.AutoSize = True
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.Location = New System.Drawing.Point(110, 24)
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.Name = "CheckBox_DatabaseSourceBackupRemindEnabled"
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.Size = New System.Drawing.Size(225, 19)
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.TabIndex = 4
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.Text = "Alle              Tage an Backup erinnern"
        Me.ToolTip_Notes.SetToolTip(Me.CheckBox_DatabaseSourceBackupRemindEnabled, "An Datenbank-Backup erinnern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administrator-Rechte erforderlich")
        Me.CheckBox_DatabaseSourceBackupRemindEnabled.UseVisualStyleBackColor = False
        '
        'TextBox_DatabaseSourceBackupInfo
        '
        Me.TextBox_DatabaseSourceBackupInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceBackupInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceBackupInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceBackupInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceBackupInfo.Enabled = False
        Me.TextBox_DatabaseSourceBackupInfo.Location = New System.Drawing.Point(76, 47)
        Me.TextBox_DatabaseSourceBackupInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceBackupInfo.Multiline = True
        Me.TextBox_DatabaseSourceBackupInfo.Name = "TextBox_DatabaseSourceBackupInfo"
        Me.TextBox_DatabaseSourceBackupInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceBackupInfo.Size = New System.Drawing.Size(331, 75)
        Me.TextBox_DatabaseSourceBackupInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceBackupInfo.TabStop = False
        Me.TextBox_DatabaseSourceBackupInfo.Text = "Erstellen einer Sicherungskopie der Datenbank in ein auswählbares Zielverzeichnis" &
    ". " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hierzu sind Administrator-Rechte erforderlich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Backups soll" &
    "ten in regelmäßigen Abständen erstellt werden!"
        '
        'TextBox_DatabaseSourceBackupRemindBackground
        '
        Me.TextBox_DatabaseSourceBackupRemindBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_DatabaseSourceBackupRemindBackground.Location = New System.Drawing.Point(104, 22)
        Me.TextBox_DatabaseSourceBackupRemindBackground.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceBackupRemindBackground.Multiline = True
        Me.TextBox_DatabaseSourceBackupRemindBackground.Name = "TextBox_DatabaseSourceBackupRemindBackground"
        Me.TextBox_DatabaseSourceBackupRemindBackground.ReadOnly = True
        Me.TextBox_DatabaseSourceBackupRemindBackground.Size = New System.Drawing.Size(232, 22)
        Me.TextBox_DatabaseSourceBackupRemindBackground.TabIndex = 1
        Me.TextBox_DatabaseSourceBackupRemindBackground.TabStop = False
        '
        'Button_DatabaseSourceSelectBackupPath
        '
        Me.Button_DatabaseSourceSelectBackupPath.Image = My.Resources.Resources.DatabaseSourceCloudSave
        Me.Button_DatabaseSourceSelectBackupPath.Location = New System.Drawing.Point(76, 21)
        Me.Button_DatabaseSourceSelectBackupPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceSelectBackupPath.Name = "Button_DatabaseSourceSelectBackupPath"
        Me.Button_DatabaseSourceSelectBackupPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceSelectBackupPath.TabIndex = 1
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceSelectBackupPath, "Datenbank-Backup erstellen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich")
        Me.Button_DatabaseSourceSelectBackupPath.UseVisualStyleBackColor = True
        '
        'PictureBox_DatabaseSourceBackup
        '
        Me.PictureBox_DatabaseSourceBackup.Image = My.Resources.Resources.ApplicationBackup
        Me.PictureBox_DatabaseSourceBackup.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceBackup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceBackup.Name = "PictureBox_DatabaseSourceBackup"
        Me.PictureBox_DatabaseSourceBackup.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceBackup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceBackup.TabIndex = 2
        Me.PictureBox_DatabaseSourceBackup.TabStop = False
        '
        'GroupBox_DatabaseSourceExportDirectory
        '
        Me.GroupBox_DatabaseSourceExportDirectory.Controls.Add(Me.Button_DatabaseSourceClearExportDirectoryPath)
        Me.GroupBox_DatabaseSourceExportDirectory.Controls.Add(Me.TextBox_DatabaseSourceExportDirectoryInfo)
        Me.GroupBox_DatabaseSourceExportDirectory.Controls.Add(Me.Button_DatabaseSourceSelectExportDirectoryPath)
        Me.GroupBox_DatabaseSourceExportDirectory.Controls.Add(Me.PictureBox_DatabaseSourceExportDirectory)
        Me.GroupBox_DatabaseSourceExportDirectory.Controls.Add(Me.TextBox_DatabaseSourceExportDirectoryPath)
        Me.GroupBox_DatabaseSourceExportDirectory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceExportDirectory.Location = New System.Drawing.Point(2, 269)
        Me.GroupBox_DatabaseSourceExportDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceExportDirectory.Name = "GroupBox_DatabaseSourceExportDirectory"
        Me.GroupBox_DatabaseSourceExportDirectory.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceExportDirectory.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceExportDirectory.TabIndex = 3
        Me.GroupBox_DatabaseSourceExportDirectory.TabStop = False
        Me.GroupBox_DatabaseSourceExportDirectory.Text = "Exportverzeichnis"
        '
        'Button_DatabaseSourceClearExportDirectoryPath
        '
        Me.Button_DatabaseSourceClearExportDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceClearExportDirectoryPath.Image = My.Resources.Resources.DatabaseSourceFoderDelete
        Me.Button_DatabaseSourceClearExportDirectoryPath.Location = New System.Drawing.Point(381, 20)
        Me.Button_DatabaseSourceClearExportDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceClearExportDirectoryPath.Name = "Button_DatabaseSourceClearExportDirectoryPath"
        Me.Button_DatabaseSourceClearExportDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceClearExportDirectoryPath.TabIndex = 3
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceClearExportDirectoryPath, "Exportverzeichnis deaktivieren")
        Me.Button_DatabaseSourceClearExportDirectoryPath.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceExportDirectoryInfo
        '
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceExportDirectoryInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceExportDirectoryInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Enabled = False
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Location = New System.Drawing.Point(76, 48)
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Multiline = True
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Name = "TextBox_DatabaseSourceExportDirectoryInfo"
        Me.TextBox_DatabaseSourceExportDirectoryInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Size = New System.Drawing.Size(331, 75)
        Me.TextBox_DatabaseSourceExportDirectoryInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceExportDirectoryInfo.TabStop = False
        Me.TextBox_DatabaseSourceExportDirectoryInfo.Text = "Verzeichnis, in dem Dokumente zur weiteren Verarbeitung ausgegeben werden. In der " &
    "Regel ist dies ein Ordner, der auf dem Desktop liegt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "z. B.: ""C:\Users\UserName\Desk" &
    "top\Doc-Manager-Export\"""
        '
        'Button_DatabaseSourceSelectExportDirectoryPath
        '
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Image = CType(resources.GetObject("Button_DatabaseSourceSelectExportDirectoryPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Location = New System.Drawing.Point(353, 20)
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Name = "Button_DatabaseSourceSelectExportDirectoryPath"
        Me.Button_DatabaseSourceSelectExportDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceSelectExportDirectoryPath.TabIndex = 2
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceSelectExportDirectoryPath, "Exportverzeichnis auswählen")
        Me.Button_DatabaseSourceSelectExportDirectoryPath.UseVisualStyleBackColor = True
        '
        'PictureBox_DatabaseSourceExportDirectory
        '
        Me.PictureBox_DatabaseSourceExportDirectory.Image = My.Resources.Resources.ApplicationExportDirectoryTrue
        Me.PictureBox_DatabaseSourceExportDirectory.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceExportDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceExportDirectory.Name = "PictureBox_DatabaseSourceExportDirectory"
        Me.PictureBox_DatabaseSourceExportDirectory.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceExportDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceExportDirectory.TabIndex = 0
        Me.PictureBox_DatabaseSourceExportDirectory.TabStop = False
        '
        'TextBox_DatabaseSourceExportDirectoryPath
        '
        Me.TextBox_DatabaseSourceExportDirectoryPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceExportDirectoryPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_DatabaseSourceExportDirectoryPath.Location = New System.Drawing.Point(76, 21)
        Me.TextBox_DatabaseSourceExportDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceExportDirectoryPath.Name = "TextBox_DatabaseSourceExportDirectoryPath"
        Me.TextBox_DatabaseSourceExportDirectoryPath.ReadOnly = True
        Me.TextBox_DatabaseSourceExportDirectoryPath.Size = New System.Drawing.Size(273, 21)
        Me.TextBox_DatabaseSourceExportDirectoryPath.TabIndex = 1
        Me.TextBox_DatabaseSourceExportDirectoryPath.TabStop = False
        '
        'GroupBox_DatabaseSourceOfflineDirectory
        '
        Me.GroupBox_DatabaseSourceOfflineDirectory.Controls.Add(Me.Button_DatabaseSourceClearOfflineDirectoryPath)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Controls.Add(Me.Button_DatabaseSourceSelectOfflineDirectoryPath)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Controls.Add(Me.TextBox_DatabaseSourceOfflineDirectoryInfo)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Controls.Add(Me.PictureBox_DatabaseSourceOfflineDirectory)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Controls.Add(Me.TextBox_DatabaseSourceOfflineDirectoryPath)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_DatabaseSourceOfflineDirectory.Location = New System.Drawing.Point(2, 136)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 10, 3)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Name = "GroupBox_DatabaseSourceOfflineDirectory"
        Me.GroupBox_DatabaseSourceOfflineDirectory.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_DatabaseSourceOfflineDirectory.Size = New System.Drawing.Size(410, 127)
        Me.GroupBox_DatabaseSourceOfflineDirectory.TabIndex = 2
        Me.GroupBox_DatabaseSourceOfflineDirectory.TabStop = False
        Me.GroupBox_DatabaseSourceOfflineDirectory.Text = "Offlineverzeichnis"
        '
        'Button_DatabaseSourceClearOfflineDirectoryPath
        '
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Image = CType(resources.GetObject("Button_DatabaseSourceClearOfflineDirectoryPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Location = New System.Drawing.Point(381, 20)
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Name = "Button_DatabaseSourceClearOfflineDirectoryPath"
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.TabIndex = 3
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceClearOfflineDirectoryPath, "Offlineverzeichnis deaktiveren")
        Me.Button_DatabaseSourceClearOfflineDirectoryPath.UseVisualStyleBackColor = True
        '
        'Button_DatabaseSourceSelectOfflineDirectoryPath
        '
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Image = CType(resources.GetObject("Button_DatabaseSourceSelectOfflineDirectoryPath.Image"), System.Drawing.Image)
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Location = New System.Drawing.Point(353, 20)
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Name = "Button_DatabaseSourceSelectOfflineDirectoryPath"
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.Size = New System.Drawing.Size(24, 24)
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.TabIndex = 2
        Me.ToolTip_Notes.SetToolTip(Me.Button_DatabaseSourceSelectOfflineDirectoryPath, "Offlineverzeichnis auswählen")
        Me.Button_DatabaseSourceSelectOfflineDirectoryPath.UseVisualStyleBackColor = True
        '
        'TextBox_DatabaseSourceOfflineDirectoryInfo
        '
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Enabled = False
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Location = New System.Drawing.Point(76, 47)
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Multiline = True
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Name = "TextBox_DatabaseSourceOfflineDirectoryInfo"
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.ReadOnly = True
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Size = New System.Drawing.Size(331, 75)
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.TabIndex = 0
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.TabStop = False
        Me.TextBox_DatabaseSourceOfflineDirectoryInfo.Text = resources.GetString("TextBox_DatabaseSourceOfflineDirectoryInfo.Text")
        '
        'PictureBox_DatabaseSourceOfflineDirectory
        '
        Me.PictureBox_DatabaseSourceOfflineDirectory.Image = My.Resources.Resources.ApplicationDatabaseSourceOfflineDirectoryTrue
        Me.PictureBox_DatabaseSourceOfflineDirectory.Location = New System.Drawing.Point(6, 21)
        Me.PictureBox_DatabaseSourceOfflineDirectory.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_DatabaseSourceOfflineDirectory.Name = "PictureBox_DatabaseSourceOfflineDirectory"
        Me.PictureBox_DatabaseSourceOfflineDirectory.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_DatabaseSourceOfflineDirectory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_DatabaseSourceOfflineDirectory.TabIndex = 1
        Me.PictureBox_DatabaseSourceOfflineDirectory.TabStop = False
        '
        'TextBox_DatabaseSourceOfflineDirectoryPath
        '
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Location = New System.Drawing.Point(76, 21)
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Name = "TextBox_DatabaseSourceOfflineDirectoryPath"
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.ReadOnly = True
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.Size = New System.Drawing.Size(273, 21)
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.TabIndex = 1
        Me.TextBox_DatabaseSourceOfflineDirectoryPath.TabStop = False
        '
        'TabPage_TreeViewDocuments
        '
        Me.TabPage_TreeViewDocuments.Controls.Add(Me.ToolStripContainer_TreeViewDocuments)
        Me.TabPage_TreeViewDocuments.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_TreeViewDocuments.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_TreeViewDocuments.Name = "TabPage_TreeViewDocuments"
        Me.TabPage_TreeViewDocuments.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_TreeViewDocuments.TabIndex = 0
        Me.TabPage_TreeViewDocuments.Tag = ""
        Me.TabPage_TreeViewDocuments.Text = "Dokumente"
        Me.TabPage_TreeViewDocuments.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_TreeViewDocuments
        '
        '
        'ToolStripContainer_TreeViewDocuments.BottomToolStripPanel
        '
        Me.ToolStripContainer_TreeViewDocuments.BottomToolStripPanel.Controls.Add(Me.ToolStrip_TreeViewDocumentsBottom)
        '
        'ToolStripContainer_TreeViewDocuments.ContentPanel
        '
        Me.ToolStripContainer_TreeViewDocuments.ContentPanel.Controls.Add(Me.TreeView_Documents)
        Me.ToolStripContainer_TreeViewDocuments.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_TreeViewDocuments.ContentPanel.Size = New System.Drawing.Size(850, 636)
        Me.ToolStripContainer_TreeViewDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_TreeViewDocuments.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer_TreeViewDocuments.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_TreeViewDocuments.Name = "ToolStripContainer_TreeViewDocuments"
        Me.ToolStripContainer_TreeViewDocuments.Size = New System.Drawing.Size(850, 686)
        Me.ToolStripContainer_TreeViewDocuments.TabIndex = 18
        Me.ToolStripContainer_TreeViewDocuments.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_TreeViewDocuments.TopToolStripPanel
        '
        Me.ToolStripContainer_TreeViewDocuments.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer_TreeViewDocuments.TopToolStripPanel.Controls.Add(Me.ToolStrip_TreeViewDocumentsTop)
        '
        'ToolStrip_TreeViewDocumentsBottom
        '
        Me.ToolStrip_TreeViewDocumentsBottom.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_TreeViewDocumentsBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_TreeViewDocumentsBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_TreeViewDocumentsFilter, Me.ToolStripComboBox_TreeViewDocumentsFilter, Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter, Me.ToolStripTextBox_TreeViewDocumentsSearch, Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear, Me.ToolStripSeparator_FilterAndSearch1, Me.ToolStripButton_FilterAndSearchInfo})
        Me.ToolStrip_TreeViewDocumentsBottom.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_TreeViewDocumentsBottom.Name = "ToolStrip_TreeViewDocumentsBottom"
        Me.ToolStrip_TreeViewDocumentsBottom.Size = New System.Drawing.Size(850, 25)
        Me.ToolStrip_TreeViewDocumentsBottom.Stretch = True
        Me.ToolStrip_TreeViewDocumentsBottom.TabIndex = 7
        Me.ToolStrip_TreeViewDocumentsBottom.Text = "Werkzeugleiste"
        '
        'ToolStripButton_TreeViewDocumentsFilter
        '
        Me.ToolStripButton_TreeViewDocumentsFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsFilter.Image = My.Resources.Resources.DocumentTreeViewFilter
        Me.ToolStripButton_TreeViewDocumentsFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsFilter.Name = "ToolStripButton_TreeViewDocumentsFilter"
        Me.ToolStripButton_TreeViewDocumentsFilter.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsFilter.ToolTipText = "Filter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - zuletzt geänderte Dokumente anzeigen - hier klick" &
    "en" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - für weitere Informationen auf (?) klicken"
        '
        'ToolStripComboBox_TreeViewDocumentsFilter
        '
        Me.ToolStripComboBox_TreeViewDocumentsFilter.Name = "ToolStripComboBox_TreeViewDocumentsFilter"
        Me.ToolStripComboBox_TreeViewDocumentsFilter.Size = New System.Drawing.Size(120, 25)
        Me.ToolStripComboBox_TreeViewDocumentsFilter.Text = "Filter ..."
        Me.ToolStripComboBox_TreeViewDocumentsFilter.ToolTipText = "Filter (für weitere Informationen auf (?) klicken)"
        '
        'ToolStripDropDownButton_TreeViewDocumentsSearchFilter
        '
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_SearchAbout, Me.ToolStripMenuItem_SearchEqual, Me.ToolStripMenuItem_SearchLessThan, Me.ToolStripMenuItem_SearchGreaterThan})
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Image = My.Resources.Resources.SearchAbout
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Name = "ToolStripDropDownButton_TreeViewDocumentsSearchFilter"
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Tag = "About"
        Me.ToolStripDropDownButton_TreeViewDocumentsSearchFilter.ToolTipText = "Vergleichsoperator (für weitere Informationen auf (?) klicken)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripMenuItem_SearchAbout
        '
        Me.ToolStripMenuItem_SearchAbout.Image = My.Resources.Resources.SearchAbout
        Me.ToolStripMenuItem_SearchAbout.Name = "ToolStripMenuItem_SearchAbout"
        Me.ToolStripMenuItem_SearchAbout.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem_SearchAbout.Tag = "About"
        Me.ToolStripMenuItem_SearchAbout.Text = "ungefähr"
        Me.ToolStripMenuItem_SearchAbout.ToolTipText = "Operator ""ungefähr""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wortlaut ist änlich wie ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wert ist ungefähr ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Datu" &
    "m liegt ungefähr bei ..."
        '
        'ToolStripMenuItem_SearchEqual
        '
        Me.ToolStripMenuItem_SearchEqual.Image = My.Resources.Resources.SearchContains
        Me.ToolStripMenuItem_SearchEqual.Name = "ToolStripMenuItem_SearchEqual"
        Me.ToolStripMenuItem_SearchEqual.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem_SearchEqual.Tag = "Equal"
        Me.ToolStripMenuItem_SearchEqual.Text = "gleich"
        Me.ToolStripMenuItem_SearchEqual.ToolTipText = "Operator ""gleich""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wortlaut beinhaltet ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wert ist gleic" &
    "h ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Datum ist gleich ..."
        '
        'ToolStripMenuItem_SearchLessThan
        '
        Me.ToolStripMenuItem_SearchLessThan.Image = My.Resources.Resources.SearchLessThen
        Me.ToolStripMenuItem_SearchLessThan.Name = "ToolStripMenuItem_SearchLessThan"
        Me.ToolStripMenuItem_SearchLessThan.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem_SearchLessThan.Tag = "LessThan"
        Me.ToolStripMenuItem_SearchLessThan.Text = "kleiner"
        Me.ToolStripMenuItem_SearchLessThan.ToolTipText = "Operator ""kleiner""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wort liegt alphabetisch vor ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wert ist kleiner als ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " -" &
    " Datum ist kleiner als ..."
        '
        'ToolStripMenuItem_SearchGreaterThan
        '
        Me.ToolStripMenuItem_SearchGreaterThan.Image = My.Resources.Resources.SearchGreaterThen
        Me.ToolStripMenuItem_SearchGreaterThan.Name = "ToolStripMenuItem_SearchGreaterThan"
        Me.ToolStripMenuItem_SearchGreaterThan.Size = New System.Drawing.Size(122, 22)
        Me.ToolStripMenuItem_SearchGreaterThan.Tag = "GreaterThan"
        Me.ToolStripMenuItem_SearchGreaterThan.Text = "größer"
        Me.ToolStripMenuItem_SearchGreaterThan.ToolTipText = "Operator ""größer""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wort liegt alphabetisch nach ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wert ist grö" &
    "ßer als ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Datum ist größer als ..."
        '
        'ToolStripTextBox_TreeViewDocumentsSearch
        '
        Me.ToolStripTextBox_TreeViewDocumentsSearch.Name = "ToolStripTextBox_TreeViewDocumentsSearch"
        Me.ToolStripTextBox_TreeViewDocumentsSearch.Size = New System.Drawing.Size(120, 25)
        Me.ToolStripTextBox_TreeViewDocumentsSearch.Text = "Suche ..."
        Me.ToolStripTextBox_TreeViewDocumentsSearch.ToolTipText = "Suche (für weitere Informationen auf (?) klicken)"
        '
        'ToolStripButton_TreeViewDocumentsSearchAndFilterClear
        '
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.Image = My.Resources.Resources.SearchClear
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.Name = "ToolStripButton_TreeViewDocumentsSearchAndFilterClear"
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.ToolTipText = "Suche abbrechen (für weitere Informationen auf (?) klicken)"
        '
        'ToolStripSeparator_FilterAndSearch1
        '
        Me.ToolStripSeparator_FilterAndSearch1.Name = "ToolStripSeparator_FilterAndSearch1"
        Me.ToolStripSeparator_FilterAndSearch1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FilterAndSearchInfo
        '
        Me.ToolStripButton_FilterAndSearchInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FilterAndSearchInfo.Image = My.Resources.Resources.DocumentTreeFilterAndSearchHelp
        Me.ToolStripButton_FilterAndSearchInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FilterAndSearchInfo.Name = "ToolStripButton_FilterAndSearchInfo"
        Me.ToolStripButton_FilterAndSearchInfo.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FilterAndSearchInfo.ToolTipText = "weitere Informationen"
        '
        'TreeView_Documents
        '
        Me.TreeView_Documents.AllowDrop = True
        Me.TreeView_Documents.BackColor = System.Drawing.SystemColors.Window
        Me.TreeView_Documents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Documents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Documents.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Documents.FullRowSelect = True
        Me.TreeView_Documents.HideSelection = False
        Me.TreeView_Documents.HotTracking = True
        Me.TreeView_Documents.ImageKey = "20130329_131003000_iOS.jpg"
        Me.TreeView_Documents.ImageList = Me.ImageList_TreeViewDocuments
        Me.TreeView_Documents.ItemHeight = 20
        Me.TreeView_Documents.LabelEdit = True
        Me.TreeView_Documents.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Documents.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TreeView_Documents.Name = "TreeView_Documents"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = "Knoten0"
        TreeNode1.Text = "Knoten0"
        TreeNode2.ImageIndex = 1
        TreeNode2.Name = "Knoten1"
        TreeNode2.Text = "Knoten1"
        TreeNode3.ImageIndex = 2
        TreeNode3.Name = "Knoten2"
        TreeNode3.Text = "Knoten2"
        TreeNode4.ImageIndex = 3
        TreeNode4.Name = "Knoten3"
        TreeNode4.Text = "Knoten3"
        TreeNode5.ImageIndex = 4
        TreeNode5.Name = "Knoten4"
        TreeNode5.Text = "Knoten4"
        TreeNode6.ImageIndex = 5
        TreeNode6.Name = "Knoten5"
        TreeNode6.Text = "Knoten5"
        TreeNode7.ImageIndex = 6
        TreeNode7.Name = "Knoten6"
        TreeNode7.Text = "Knoten6"
        TreeNode8.ImageIndex = 7
        TreeNode8.Name = "Knoten7"
        TreeNode8.Text = "Knoten7"
        TreeNode9.ImageIndex = 8
        TreeNode9.Name = "Knoten8"
        TreeNode9.Text = "Knoten8"
        TreeNode10.ImageIndex = 9
        TreeNode10.Name = "Knoten9"
        TreeNode10.Text = "Knoten9"
        TreeNode11.ImageIndex = 10
        TreeNode11.Name = "Knoten10"
        TreeNode11.Text = "Knoten10"
        TreeNode12.ImageIndex = 11
        TreeNode12.Name = "Knoten11"
        TreeNode12.Text = "Knoten11"
        TreeNode13.ImageIndex = 12
        TreeNode13.Name = "Knoten12"
        TreeNode13.Text = "Knoten12"
        TreeNode14.ImageIndex = 13
        TreeNode14.Name = "Knoten13"
        TreeNode14.Text = "Knoten13"
        TreeNode15.ImageIndex = 14
        TreeNode15.Name = "Knoten14"
        TreeNode15.Text = "Knoten14"
        TreeNode16.ImageIndex = 15
        TreeNode16.Name = "Knoten15"
        TreeNode16.Text = "Knoten15"
        Me.TreeView_Documents.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Me.TreeView_Documents.SelectedImageIndex = 0
        Me.TreeView_Documents.ShowNodeToolTips = True
        Me.TreeView_Documents.Size = New System.Drawing.Size(850, 636)
        Me.TreeView_Documents.TabIndex = 1
        '
        'ToolStrip_TreeViewDocumentsTop
        '
        Me.ToolStrip_TreeViewDocumentsTop.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_TreeViewDocumentsTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_TreeViewDocumentsTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_TreeViewDocumentsCheckBox, Me.ToolStripSeparator_TreeViewDocumentsA, Me.ToolStripButton_TreeViewDocumentsOpen, Me.ToolStripButton_TreeViewDocumentsPrint, Me.ToolStripButton_TreeViewDocumentsSave, Me.ToolStripSeparator_TreeViewDocumentsB, Me.ToolStripButton_TreeViewDocumentsAddDocument, Me.ToolStripButton_TreeViewDocumentsAddLink, Me.ToolStripButton_TreeViewDocumentsDelete, Me.ToolStripSeparator_TreeViewDocumentsC, Me.ToolStripButton_TreeViewDocumentsMoveUp, Me.ToolStripButton_TreeViewDocumentsMoveDown, Me.ToolStripSeparator_TreeViewDocumentsD, Me.ToolStripButton_TreeViewDocumentsCut, Me.ToolStripButton_TreeViewDocumentsPaste, Me.ToolStripSeparator_TreeViewDocumentsE, Me.ToolStripButton_TreeViewDocumentsRename, Me.ToolStripSeparator_TreeViewDocumentsF, Me.ToolStripButton_TreeViewDocumentsExport, Me.ToolStripButton_TreeViewDocumentsImport, Me.ToolStripSeparator_TreeViewDocumentsG, Me.ToolStripButton_TreeViewDocumentMatrixExport})
        Me.ToolStrip_TreeViewDocumentsTop.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_TreeViewDocumentsTop.Name = "ToolStrip_TreeViewDocumentsTop"
        Me.ToolStrip_TreeViewDocumentsTop.Size = New System.Drawing.Size(850, 25)
        Me.ToolStrip_TreeViewDocumentsTop.Stretch = True
        Me.ToolStrip_TreeViewDocumentsTop.TabIndex = 6
        Me.ToolStrip_TreeViewDocumentsTop.Text = "Werkzeugleiste"
        '
        'ToolStripButton_TreeViewDocumentsCheckBox
        '
        Me.ToolStripButton_TreeViewDocumentsCheckBox.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsCheckBox.Image = My.Resources.Resources.DocumentTreeViewCheckBox
        Me.ToolStripButton_TreeViewDocumentsCheckBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsCheckBox.Name = "ToolStripButton_TreeViewDocumentsCheckBox"
        Me.ToolStripButton_TreeViewDocumentsCheckBox.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsCheckBox.ToolTipText = "Mehrere Elemente markieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - zum Öffnen, Drucken und in das Export" &
    "verzeichnis Kopieren"
        '
        'ToolStripSeparator_TreeViewDocumentsA
        '
        Me.ToolStripSeparator_TreeViewDocumentsA.Name = "ToolStripSeparator_TreeViewDocumentsA"
        Me.ToolStripSeparator_TreeViewDocumentsA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsOpen
        '
        Me.ToolStripButton_TreeViewDocumentsOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsOpen.Image = My.Resources.Resources.DocumentTreeViewOpen
        Me.ToolStripButton_TreeViewDocumentsOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsOpen.Name = "ToolStripButton_TreeViewDocumentsOpen"
        Me.ToolStripButton_TreeViewDocumentsOpen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsOpen.ToolTipText = "Dokument(e) öffnen"
        '
        'ToolStripButton_TreeViewDocumentsPrint
        '
        Me.ToolStripButton_TreeViewDocumentsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsPrint.Image = My.Resources.Resources.DocumentTreeViewPrint
        Me.ToolStripButton_TreeViewDocumentsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsPrint.Name = "ToolStripButton_TreeViewDocumentsPrint"
        Me.ToolStripButton_TreeViewDocumentsPrint.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsPrint.ToolTipText = "Dokument(e) drucken" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - neueste Dateiversion wird gedruckt"
        '
        'ToolStripButton_TreeViewDocumentsSave
        '
        Me.ToolStripButton_TreeViewDocumentsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsSave.Image = My.Resources.Resources.DocumentTreeViewSave
        Me.ToolStripButton_TreeViewDocumentsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsSave.Name = "ToolStripButton_TreeViewDocumentsSave"
        Me.ToolStripButton_TreeViewDocumentsSave.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsSave.ToolTipText = "Dokument(e) in Exportverzeichnis kopieren"
        '
        'ToolStripSeparator_TreeViewDocumentsB
        '
        Me.ToolStripSeparator_TreeViewDocumentsB.Name = "ToolStripSeparator_TreeViewDocumentsB"
        Me.ToolStripSeparator_TreeViewDocumentsB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsAddDocument
        '
        Me.ToolStripButton_TreeViewDocumentsAddDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsAddDocument.Image = My.Resources.Resources.DocumentTreeViewAddDocument
        Me.ToolStripButton_TreeViewDocumentsAddDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsAddDocument.Name = "ToolStripButton_TreeViewDocumentsAddDocument"
        Me.ToolStripButton_TreeViewDocumentsAddDocument.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsAddDocument.ToolTipText = "Dokument anlegen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Dokumente können auch weitere Doku" &
    "mente oder Links enthalten (Ordnerfunktion)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erford" &
    "erlich"
        '
        'ToolStripButton_TreeViewDocumentsAddLink
        '
        Me.ToolStripButton_TreeViewDocumentsAddLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsAddLink.Image = My.Resources.Resources.DocumentTreeViewAddLink
        Me.ToolStripButton_TreeViewDocumentsAddLink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsAddLink.Name = "ToolStripButton_TreeViewDocumentsAddLink"
        Me.ToolStripButton_TreeViewDocumentsAddLink.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsAddLink.ToolTipText = "Verlinkung anlegen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Links können auch weitere Links oder D" &
    "okumente enthalten (Ordnerfunktion)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_TreeViewDocumentsDelete
        '
        Me.ToolStripButton_TreeViewDocumentsDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsDelete.Image = My.Resources.Resources.DocumentTreeViewDelete
        Me.ToolStripButton_TreeViewDocumentsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsDelete.Name = "ToolStripButton_TreeViewDocumentsDelete"
        Me.ToolStripButton_TreeViewDocumentsDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsDelete.ToolTipText = "Element(e) löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - alle untergeordneten Dokumente müssen f" &
    "ür den aktuellen Benutzer sichtbar sein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderli" &
    "ch"
        '
        'ToolStripSeparator_TreeViewDocumentsC
        '
        Me.ToolStripSeparator_TreeViewDocumentsC.Name = "ToolStripSeparator_TreeViewDocumentsC"
        Me.ToolStripSeparator_TreeViewDocumentsC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsMoveUp
        '
        Me.ToolStripButton_TreeViewDocumentsMoveUp.CheckOnClick = True
        Me.ToolStripButton_TreeViewDocumentsMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsMoveUp.DoubleClickEnabled = True
        Me.ToolStripButton_TreeViewDocumentsMoveUp.Image = My.Resources.Resources.DocumentTreeViewArrowUp
        Me.ToolStripButton_TreeViewDocumentsMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsMoveUp.Name = "ToolStripButton_TreeViewDocumentsMoveUp"
        Me.ToolStripButton_TreeViewDocumentsMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsMoveUp.ToolTipText = "Element nach oben verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mit Doppelklick 10x verschieben" &
    "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_TreeViewDocumentsMoveDown
        '
        Me.ToolStripButton_TreeViewDocumentsMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsMoveDown.DoubleClickEnabled = True
        Me.ToolStripButton_TreeViewDocumentsMoveDown.Image = My.Resources.Resources.DocumentTreeViewArrowDown
        Me.ToolStripButton_TreeViewDocumentsMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsMoveDown.Name = "ToolStripButton_TreeViewDocumentsMoveDown"
        Me.ToolStripButton_TreeViewDocumentsMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsMoveDown.ToolTipText = "Element nach unten verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mit Doppelklick 10x verschiebe" &
    "n" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripSeparator_TreeViewDocumentsD
        '
        Me.ToolStripSeparator_TreeViewDocumentsD.Name = "ToolStripSeparator_TreeViewDocumentsD"
        Me.ToolStripSeparator_TreeViewDocumentsD.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsCut
        '
        Me.ToolStripButton_TreeViewDocumentsCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsCut.Image = My.Resources.Resources.DocumentTreeViewClipboardCut
        Me.ToolStripButton_TreeViewDocumentsCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsCut.Name = "ToolStripButton_TreeViewDocumentsCut"
        Me.ToolStripButton_TreeViewDocumentsCut.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsCut.ToolTipText = "Element ausschneiden (Strg + X)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - alle untergeordneten Dokumente mü" &
    "ssen sichtbar (eingeblendet) sein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_TreeViewDocumentsPaste
        '
        Me.ToolStripButton_TreeViewDocumentsPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsPaste.Image = My.Resources.Resources.DocumentTreeViewClipboardPaste
        Me.ToolStripButton_TreeViewDocumentsPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsPaste.Name = "ToolStripButton_TreeViewDocumentsPaste"
        Me.ToolStripButton_TreeViewDocumentsPaste.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsPaste.ToolTipText = "Element einfügen (Strg + V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripSeparator_TreeViewDocumentsE
        '
        Me.ToolStripSeparator_TreeViewDocumentsE.Name = "ToolStripSeparator_TreeViewDocumentsE"
        Me.ToolStripSeparator_TreeViewDocumentsE.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsRename
        '
        Me.ToolStripButton_TreeViewDocumentsRename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsRename.Image = My.Resources.Resources.DocumentTreeViewRename
        Me.ToolStripButton_TreeViewDocumentsRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsRename.Name = "ToolStripButton_TreeViewDocumentsRename"
        Me.ToolStripButton_TreeViewDocumentsRename.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsRename.ToolTipText = "Element umbenennen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripSeparator_TreeViewDocumentsF
        '
        Me.ToolStripSeparator_TreeViewDocumentsF.Name = "ToolStripSeparator_TreeViewDocumentsF"
        Me.ToolStripSeparator_TreeViewDocumentsF.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentsExport
        '
        Me.ToolStripButton_TreeViewDocumentsExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsExport.Image = My.Resources.Resources.DocumentTreeViewExport
        Me.ToolStripButton_TreeViewDocumentsExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsExport.Name = "ToolStripButton_TreeViewDocumentsExport"
        Me.ToolStripButton_TreeViewDocumentsExport.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsExport.ToolTipText = resources.GetString("ToolStripButton_TreeViewDocumentsExport.ToolTipText")
        '
        'ToolStripButton_TreeViewDocumentsImport
        '
        Me.ToolStripButton_TreeViewDocumentsImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentsImport.Image = My.Resources.Resources.DocumentTreeViewImport
        Me.ToolStripButton_TreeViewDocumentsImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentsImport.Name = "ToolStripButton_TreeViewDocumentsImport"
        Me.ToolStripButton_TreeViewDocumentsImport.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentsImport.ToolTipText = "Dokumentknoten aus ZIP-Datei importieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforde" &
    "rlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Die ZIP-Datei muss mit dem Doc-Manager erstellt worden sein!"
        '
        'ToolStripSeparator_TreeViewDocumentsG
        '
        Me.ToolStripSeparator_TreeViewDocumentsG.Name = "ToolStripSeparator_TreeViewDocumentsG"
        Me.ToolStripSeparator_TreeViewDocumentsG.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewDocumentMatrixExport
        '
        Me.ToolStripButton_TreeViewDocumentMatrixExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewDocumentMatrixExport.Image = My.Resources.Resources.DocumentTreeViewDocumentMatrixExport
        Me.ToolStripButton_TreeViewDocumentMatrixExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewDocumentMatrixExport.Name = "ToolStripButton_TreeViewDocumentMatrixExport"
        Me.ToolStripButton_TreeViewDocumentMatrixExport.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewDocumentMatrixExport.ToolTipText = "Ausgewählten Dokumentknoten als Excel-Datei (Dokumentenmatrix) exportieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - wird inklusive untergeo" &
    "rdneter Dokumente exportiert" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'TabPage_TreeViewUsers
        '
        Me.TabPage_TreeViewUsers.Controls.Add(Me.ToolStripContainer_TreeViewUsers)
        Me.TabPage_TreeViewUsers.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_TreeViewUsers.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_TreeViewUsers.Name = "TabPage_TreeViewUsers"
        Me.TabPage_TreeViewUsers.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_TreeViewUsers.TabIndex = 1
        Me.TabPage_TreeViewUsers.Tag = ""
        Me.TabPage_TreeViewUsers.Text = "Benutzerverwaltung"
        Me.TabPage_TreeViewUsers.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_TreeViewUsers
        '
        '
        'ToolStripContainer_TreeViewUsers.ContentPanel
        '
        Me.ToolStripContainer_TreeViewUsers.ContentPanel.Controls.Add(Me.TreeView_Users)
        Me.ToolStripContainer_TreeViewUsers.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_TreeViewUsers.ContentPanel.Size = New System.Drawing.Size(850, 661)
        Me.ToolStripContainer_TreeViewUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_TreeViewUsers.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer_TreeViewUsers.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_TreeViewUsers.Name = "ToolStripContainer_TreeViewUsers"
        Me.ToolStripContainer_TreeViewUsers.Size = New System.Drawing.Size(850, 686)
        Me.ToolStripContainer_TreeViewUsers.TabIndex = 19
        Me.ToolStripContainer_TreeViewUsers.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_TreeViewUsers.TopToolStripPanel
        '
        Me.ToolStripContainer_TreeViewUsers.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer_TreeViewUsers.TopToolStripPanel.Controls.Add(Me.ToolStrip_TreeViewUsers)
        '
        'TreeView_Users
        '
        Me.TreeView_Users.BackColor = System.Drawing.SystemColors.Window
        Me.TreeView_Users.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Users.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Users.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Users.FullRowSelect = True
        Me.TreeView_Users.HideSelection = False
        Me.TreeView_Users.HotTracking = True
        Me.TreeView_Users.ImageKey = "20130329_131003000_iOS.jpg"
        Me.TreeView_Users.ImageList = Me.ImageList_TreeViewUsers
        Me.TreeView_Users.Indent = 5
        Me.TreeView_Users.ItemHeight = 28
        Me.TreeView_Users.LabelEdit = True
        Me.TreeView_Users.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Users.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TreeView_Users.Name = "TreeView_Users"
        TreeNode17.Name = "Knoten0"
        TreeNode17.Text = "Knoten0"
        TreeNode18.ImageIndex = 1
        TreeNode18.Name = "Knoten1"
        TreeNode18.Text = "Knoten1"
        TreeNode19.ImageIndex = 2
        TreeNode19.Name = "Knoten2"
        TreeNode19.Text = "Knoten2"
        TreeNode20.ImageIndex = 3
        TreeNode20.Name = "Knoten3"
        TreeNode20.Text = "Knoten3"
        TreeNode21.ImageIndex = 4
        TreeNode21.Name = "Knoten4"
        TreeNode21.Text = "Knoten4"
        TreeNode22.ImageIndex = 5
        TreeNode22.Name = "Knoten5"
        TreeNode22.Text = "Knoten5"
        TreeNode23.ImageIndex = 6
        TreeNode23.Name = "Knoten6"
        TreeNode23.Text = "Knoten6"
        TreeNode24.ImageIndex = 7
        TreeNode24.Name = "Knoten7"
        TreeNode24.Text = "Knoten7"
        TreeNode25.ImageIndex = 8
        TreeNode25.Name = "Knoten8"
        TreeNode25.Text = "Knoten8"
        TreeNode26.ImageIndex = 9
        TreeNode26.Name = "Knoten9"
        TreeNode26.Text = "Knoten9"
        TreeNode27.ImageIndex = 10
        TreeNode27.Name = "Knoten10"
        TreeNode27.Text = "Knoten10"
        TreeNode28.ImageIndex = 11
        TreeNode28.Name = "Knoten11"
        TreeNode28.Text = "Knoten11"
        TreeNode29.ImageIndex = 12
        TreeNode29.Name = "Knoten12"
        TreeNode29.Text = "Knoten12"
        TreeNode30.ImageIndex = 13
        TreeNode30.Name = "Knoten13"
        TreeNode30.Text = "Knoten13"
        TreeNode31.ImageIndex = 14
        TreeNode31.Name = "Knoten14"
        TreeNode31.Text = "Knoten14"
        TreeNode32.ImageIndex = 15
        TreeNode32.Name = "Knoten15"
        TreeNode32.Text = "Knoten15"
        TreeNode33.ImageIndex = 0
        TreeNode33.Name = "Knoten0"
        TreeNode33.Text = "Knoten0"
        TreeNode34.Name = "Knoten3"
        TreeNode34.Text = "Knoten3"
        TreeNode35.Name = "Knoten1"
        TreeNode35.Text = "Knoten1"
        Me.TreeView_Users.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode33, TreeNode35})
        InitializeComponentContentPages()
        InitializeComponentUserPreviewAndInfoPages()
        InitializeComponentLicenceManagerAndDialogs()
    End Sub

End Class
