Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentContentPages()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TreeView_Users.SelectedImageIndex = 0
        Me.TreeView_Users.ShowLines = False
        Me.TreeView_Users.ShowPlusMinus = False
        Me.TreeView_Users.ShowRootLines = False
        Me.TreeView_Users.Size = New System.Drawing.Size(850, 661)
        Me.TreeView_Users.TabIndex = 1
        '
        'ImageList_TreeViewUsers
        '
        Me.ImageList_TreeViewUsers.ImageStream = CType(resources.GetObject("ImageList_TreeViewUsers.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_TreeViewUsers.Tag = ""
        Me.ImageList_TreeViewUsers.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_TreeViewUsers.Images.SetKeyName(0, "UserTreeViewItemConfidentialAdministrator.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(1, "UserTreeViewItemConfidentialManager.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(2, "UserTreeViewItemConfidentialViewer.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(3, "UserTreeViewItemExternalAdministrator.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(4, "UserTreeViewItemExternalManager.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(5, "UserTreeViewItemExternalViewer.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(6, "UserTreeViewItemInternalAdministrator.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(7, "UserTreeViewItemInternalManager.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(8, "UserTreeViewItemInternalViewer.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(9, "UserTreeViewItemOfficialAdministrator.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(10, "UserTreeViewItemOfficialManager.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(11, "UserTreeViewItemOfficialViewer.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(12, "UserTreeViewItemSecretAdministrator.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(13, "UserTreeViewItemSecretManager.png")
        Me.ImageList_TreeViewUsers.Images.SetKeyName(14, "UserTreeViewItemSecretViewer.png")
        '
        'ToolStrip_TreeViewUsers
        '
        Me.ToolStrip_TreeViewUsers.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_TreeViewUsers.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_TreeViewUsers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator_TreeViewUsersA, Me.ToolStripButton_TreeViewUsersAddUser, Me.ToolStripButton_TreeViewUsersDelete, Me.ToolStripSeparator_TreeViewUsersB, Me.ToolStripButton_TreeViewUsersMoveUp, Me.ToolStripButton_TreeViewUsersMoveDown, Me.ToolStripButton_TreeViewUsersMoveUp10, Me.ToolStripButton_TreeViewUsersMoveDown10, Me.ToolStripSeparator_TreeViewUsersC, Me.ToolStripButton_TreeViewUsersRename})
        Me.ToolStrip_TreeViewUsers.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_TreeViewUsers.Name = "ToolStrip_TreeViewUsers"
        Me.ToolStrip_TreeViewUsers.Size = New System.Drawing.Size(850, 25)
        Me.ToolStrip_TreeViewUsers.Stretch = True
        Me.ToolStrip_TreeViewUsers.TabIndex = 6
        Me.ToolStrip_TreeViewUsers.Text = "Werkzeugleiste"
        '
        'ToolStripSeparator_TreeViewUsersA
        '
        Me.ToolStripSeparator_TreeViewUsersA.Name = "ToolStripSeparator_TreeViewUsersA"
        Me.ToolStripSeparator_TreeViewUsersA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewUsersAddUser
        '
        Me.ToolStripButton_TreeViewUsersAddUser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersAddUser.Image = My.Resources.Resources.UserTreeViewAddUser
        Me.ToolStripButton_TreeViewUsersAddUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersAddUser.Name = "ToolStripButton_TreeViewUsersAddUser"
        Me.ToolStripButton_TreeViewUsersAddUser.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersAddUser.ToolTipText = "Benutzer hinzufügen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrec" &
    "hte erforderlich"
        '
        'ToolStripButton_TreeViewUsersDelete
        '
        Me.ToolStripButton_TreeViewUsersDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersDelete.Image = My.Resources.Resources.UserTreeViewDelete
        Me.ToolStripButton_TreeViewUsersDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersDelete.Name = "ToolStripButton_TreeViewUsersDelete"
        Me.ToolStripButton_TreeViewUsersDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersDelete.Text = "Benutzer entfernen"
        Me.ToolStripButton_TreeViewUsersDelete.ToolTipText = "Benutzer entfernen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Autoreinträge in Dokumentversi" &
    "onen bleiben erhalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - gleiche oder höhere Leseberechtigu" &
    "ng erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'ToolStripSeparator_TreeViewUsersB
        '
        Me.ToolStripSeparator_TreeViewUsersB.Name = "ToolStripSeparator_TreeViewUsersB"
        Me.ToolStripSeparator_TreeViewUsersB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewUsersMoveUp
        '
        Me.ToolStripButton_TreeViewUsersMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersMoveUp.DoubleClickEnabled = True
        Me.ToolStripButton_TreeViewUsersMoveUp.Image = My.Resources.Resources.UserTreeViewArrowUp
        Me.ToolStripButton_TreeViewUsersMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersMoveUp.Name = "ToolStripButton_TreeViewUsersMoveUp"
        Me.ToolStripButton_TreeViewUsersMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersMoveUp.Text = "Benutzer nach oben verschieben"
        Me.ToolStripButton_TreeViewUsersMoveUp.ToolTipText = "Benutzer nach oben verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mit Doppelklick 10x verschi" &
    "eben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_TreeViewUsersMoveDown
        '
        Me.ToolStripButton_TreeViewUsersMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersMoveDown.DoubleClickEnabled = True
        Me.ToolStripButton_TreeViewUsersMoveDown.Image = My.Resources.Resources.UserTreeViewArrowDown
        Me.ToolStripButton_TreeViewUsersMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersMoveDown.Name = "ToolStripButton_TreeViewUsersMoveDown"
        Me.ToolStripButton_TreeViewUsersMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersMoveDown.Text = "Benutzer nach unten verschieben"
        Me.ToolStripButton_TreeViewUsersMoveDown.ToolTipText = "Benutzer nach unten verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mit Doppelklick 10x ver" &
    "schieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_TreeViewUsersMoveUp10
        '
        Me.ToolStripButton_TreeViewUsersMoveUp10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersMoveUp10.Image = My.Resources.Resources.UserTreeViewArrowUp10
        Me.ToolStripButton_TreeViewUsersMoveUp10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersMoveUp10.Name = "ToolStripButton_TreeViewUsersMoveUp10"
        Me.ToolStripButton_TreeViewUsersMoveUp10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersMoveUp10.Text = "Benutzer nach oben verschieben"
        Me.ToolStripButton_TreeViewUsersMoveUp10.ToolTipText = "Benutzer nach oben verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte " &
    "erforderlich"
        Me.ToolStripButton_TreeViewUsersMoveUp10.Visible = False
        '
        'ToolStripButton_TreeViewUsersMoveDown10
        '
        Me.ToolStripButton_TreeViewUsersMoveDown10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersMoveDown10.Image = My.Resources.Resources.UserTreeViewArrowDown10
        Me.ToolStripButton_TreeViewUsersMoveDown10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersMoveDown10.Name = "ToolStripButton_TreeViewUsersMoveDown10"
        Me.ToolStripButton_TreeViewUsersMoveDown10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersMoveDown10.Text = "Benutzer nach unten verschieben"
        Me.ToolStripButton_TreeViewUsersMoveDown10.ToolTipText = "Benutzer nach unten verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte " &
    "erforderlich"
        Me.ToolStripButton_TreeViewUsersMoveDown10.Visible = False
        '
        'ToolStripSeparator_TreeViewUsersC
        '
        Me.ToolStripSeparator_TreeViewUsersC.Name = "ToolStripSeparator_TreeViewUsersC"
        Me.ToolStripSeparator_TreeViewUsersC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_TreeViewUsersRename
        '
        Me.ToolStripButton_TreeViewUsersRename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TreeViewUsersRename.Image = My.Resources.Resources.UserTreeViewRename
        Me.ToolStripButton_TreeViewUsersRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TreeViewUsersRename.Name = "ToolStripButton_TreeViewUsersRename"
        Me.ToolStripButton_TreeViewUsersRename.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_TreeViewUsersRename.Text = "Benutzer nach unten verschieben"
        Me.ToolStripButton_TreeViewUsersRename.ToolTipText = "Benutzer umbenennen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderli" &
    "ch"
        '
        'TabPage_ContentLink
        '
        Me.TabPage_ContentLink.Controls.Add(Me.ToolStripContainer_ContentLink)
        Me.TabPage_ContentLink.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ContentLink.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentLink.Name = "TabPage_ContentLink"
        Me.TabPage_ContentLink.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentLink.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_ContentLink.TabIndex = 0
        Me.TabPage_ContentLink.Tag = ""
        Me.TabPage_ContentLink.Text = "Verlinkung"
        Me.TabPage_ContentLink.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_ContentLink
        '
        Me.ToolStripContainer_ContentLink.ContentPanel.Controls.Add(Me.TabControl_LinkTargetContent)
        Me.ToolStripContainer_ContentLink.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentLink.ContentPanel.Padding = New System.Windows.Forms.Padding(0, 12, 0, 0)
        Me.ToolStripContainer_ContentLink.ContentPanel.Size = New System.Drawing.Size(846, 655)
        Me.ToolStripContainer_ContentLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_ContentLink.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_ContentLink.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentLink.Name = "ToolStripContainer_ContentLink"
        Me.ToolStripContainer_ContentLink.Size = New System.Drawing.Size(846, 680)
        Me.ToolStripContainer_ContentLink.TabIndex = 23
        Me.ToolStripContainer_ContentLink.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_ContentLink.TopToolStripPanel
        '
        Me.ToolStripContainer_ContentLink.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentLink)
        '
        'TabControl_LinkTargetContent
        '
        Me.TabControl_LinkTargetContent.Controls.Add(Me.TabPage_ContentLinkNoTarget)
        Me.TabControl_LinkTargetContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_LinkTargetContent.Location = New System.Drawing.Point(0, 12)
        Me.TabControl_LinkTargetContent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_LinkTargetContent.Name = "TabControl_LinkTargetContent"
        Me.TabControl_LinkTargetContent.SelectedIndex = 0
        Me.TabControl_LinkTargetContent.Size = New System.Drawing.Size(846, 643)
        Me.TabControl_LinkTargetContent.TabIndex = 14
        '
        'TabPage_ContentLinkNoTarget
        '
        Me.TabPage_ContentLinkNoTarget.Controls.Add(Me.TableLayoutPanel_LinkNoTargetCenter)
        Me.TabPage_ContentLinkNoTarget.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_ContentLinkNoTarget.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentLinkNoTarget.Name = "TabPage_ContentLinkNoTarget"
        Me.TabPage_ContentLinkNoTarget.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentLinkNoTarget.Size = New System.Drawing.Size(838, 615)
        Me.TabPage_ContentLinkNoTarget.TabIndex = 0
        Me.TabPage_ContentLinkNoTarget.Text = "Kein Ziel-Dokument"
        Me.TabPage_ContentLinkNoTarget.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_LinkNoTargetCenter
        '
        Me.TableLayoutPanel_LinkNoTargetCenter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_LinkNoTargetCenter.ColumnCount = 3
        Me.TableLayoutPanel_LinkNoTargetCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LinkNoTargetCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_LinkNoTargetCenter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LinkNoTargetCenter.Controls.Add(Me.PictureBox_LinkNoTarget, 1, 1)
        Me.TableLayoutPanel_LinkNoTargetCenter.Location = New System.Drawing.Point(5, 6)
        Me.TableLayoutPanel_LinkNoTargetCenter.Name = "TableLayoutPanel_LinkNoTargetCenter"
        Me.TableLayoutPanel_LinkNoTargetCenter.RowCount = 3
        Me.TableLayoutPanel_LinkNoTargetCenter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LinkNoTargetCenter.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_LinkNoTargetCenter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_LinkNoTargetCenter.Size = New System.Drawing.Size(828, 766)
        Me.TableLayoutPanel_LinkNoTargetCenter.TabIndex = 4
        '
        'PictureBox_LinkNoTarget
        '
        Me.PictureBox_LinkNoTarget.Image = My.Resources.Resources.LinkNoTarget
        Me.PictureBox_LinkNoTarget.Location = New System.Drawing.Point(322, 362)
        Me.PictureBox_LinkNoTarget.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_LinkNoTarget.Name = "PictureBox_LinkNoTarget"
        Me.PictureBox_LinkNoTarget.Size = New System.Drawing.Size(184, 42)
        Me.PictureBox_LinkNoTarget.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_LinkNoTarget.TabIndex = 2
        Me.PictureBox_LinkNoTarget.TabStop = False
        '
        'ToolStrip_ContentLink
        '
        Me.ToolStrip_ContentLink.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentLink.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentLink.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator_LinkA, Me.ToolStripButton_Link, Me.ToolStripSeparator_LinkB, Me.ToolStripComboBox_Link, Me.ToolStripSeparator_LinkC, Me.ToolStripComboBox_LinkHelp})
        Me.ToolStrip_ContentLink.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentLink.Name = "ToolStrip_ContentLink"
        Me.ToolStrip_ContentLink.Size = New System.Drawing.Size(846, 25)
        Me.ToolStrip_ContentLink.Stretch = True
        Me.ToolStrip_ContentLink.TabIndex = 7
        Me.ToolStrip_ContentLink.Text = "Werkzeugleiste"
        Me.ToolTip_Notes.SetToolTip(Me.ToolStrip_ContentLink, "Ziel-Dokument")
        '
        'ToolStripSeparator_LinkA
        '
        Me.ToolStripSeparator_LinkA.Name = "ToolStripSeparator_LinkA"
        Me.ToolStripSeparator_LinkA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Link
        '
        Me.ToolStripButton_Link.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Link.Image = My.Resources.Resources.LinkSelectTarget
        Me.ToolStripButton_Link.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Link.Name = "ToolStripButton_Link"
        Me.ToolStripButton_Link.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Link.Text = "Verlinkung"
        Me.ToolStripButton_Link.ToolTipText = "zu Linkziel springen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - im Feld ausgewähltes Dokument"
        '
        'ToolStripSeparator_LinkB
        '
        Me.ToolStripSeparator_LinkB.Name = "ToolStripSeparator_LinkB"
        Me.ToolStripSeparator_LinkB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripComboBox_Link
        '
        Me.ToolStripComboBox_Link.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ToolStripComboBox_Link.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ToolStripComboBox_Link.Name = "ToolStripComboBox_Link"
        Me.ToolStripComboBox_Link.Size = New System.Drawing.Size(300, 25)
        Me.ToolStripComboBox_Link.ToolTipText = "Verlinkung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Dokumentname e" &
    "ingeben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Link erbt die Sichtbarkeitsstufe des Zieldokuments"
        '
        'ToolStripSeparator_LinkC
        '
        Me.ToolStripSeparator_LinkC.Name = "ToolStripSeparator_LinkC"
        Me.ToolStripSeparator_LinkC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripComboBox_LinkHelp
        '
        Me.ToolStripComboBox_LinkHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripComboBox_LinkHelp.Image = My.Resources.Resources.FileHelp
        Me.ToolStripComboBox_LinkHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripComboBox_LinkHelp.Name = "ToolStripComboBox_LinkHelp"
        Me.ToolStripComboBox_LinkHelp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripComboBox_LinkHelp.ToolTipText = "weitere Informationen"
        '
        'TabPage_ContentDocument
        '
        Me.TabPage_ContentDocument.Controls.Add(Me.ToolStripContainer_ContentDocument)
        Me.TabPage_ContentDocument.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ContentDocument.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocument.Name = "TabPage_ContentDocument"
        Me.TabPage_ContentDocument.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocument.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_ContentDocument.TabIndex = 1
        Me.TabPage_ContentDocument.Tag = ""
        Me.TabPage_ContentDocument.Text = "Dokument"
        Me.TabPage_ContentDocument.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_ContentDocument
        '
        Me.ToolStripContainer_ContentDocument.ContentPanel.Controls.Add(Me.SplitContainer_DocumentFormAndFiles)
        Me.ToolStripContainer_ContentDocument.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocument.ContentPanel.Size = New System.Drawing.Size(846, 649)
        Me.ToolStripContainer_ContentDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_ContentDocument.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_ContentDocument.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocument.Name = "ToolStripContainer_ContentDocument"
        Me.ToolStripContainer_ContentDocument.Size = New System.Drawing.Size(846, 680)
        Me.ToolStripContainer_ContentDocument.TabIndex = 24
        Me.ToolStripContainer_ContentDocument.Text = "ToolStripContainer2"
        '
        'ToolStripContainer_ContentDocument.TopToolStripPanel
        '
        Me.ToolStripContainer_ContentDocument.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentDocument)
        '
        'SplitContainer_DocumentFormAndFiles
        '
        Me.SplitContainer_DocumentFormAndFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_DocumentFormAndFiles.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_DocumentFormAndFiles.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SplitContainer_DocumentFormAndFiles.Name = "SplitContainer_DocumentFormAndFiles"
        Me.SplitContainer_DocumentFormAndFiles.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_DocumentFormAndFiles.Panel1
        '
        Me.SplitContainer_DocumentFormAndFiles.Panel1.Controls.Add(Me.TabControl_DocumentForm)
        Me.SplitContainer_DocumentFormAndFiles.Panel1.Padding = New System.Windows.Forms.Padding(0, 12, 0, 0)
        '
        'SplitContainer_DocumentFormAndFiles.Panel2
        '
        Me.SplitContainer_DocumentFormAndFiles.Panel2.Controls.Add(Me.TabControl_DocumentFile)
        Me.SplitContainer_DocumentFormAndFiles.Panel2.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.SplitContainer_DocumentFormAndFiles.Size = New System.Drawing.Size(846, 649)
        Me.SplitContainer_DocumentFormAndFiles.SplitterDistance = 253
        Me.SplitContainer_DocumentFormAndFiles.SplitterWidth = 5
        Me.SplitContainer_DocumentFormAndFiles.TabIndex = 15
        '
        'TabControl_DocumentForm
        '
        Me.TabControl_DocumentForm.Controls.Add(Me.TabPage_ContentDocumentForm)
        Me.TabControl_DocumentForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_DocumentForm.Location = New System.Drawing.Point(0, 12)
        Me.TabControl_DocumentForm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_DocumentForm.Multiline = True
        Me.TabControl_DocumentForm.Name = "TabControl_DocumentForm"
        Me.TabControl_DocumentForm.SelectedIndex = 0
        Me.TabControl_DocumentForm.Size = New System.Drawing.Size(846, 241)
        Me.TabControl_DocumentForm.TabIndex = 14
        '
        'TabPage_ContentDocumentForm
        '
        Me.TabPage_ContentDocumentForm.Controls.Add(Me.ToolStripContainer_ContentDocumentForm)
        Me.TabPage_ContentDocumentForm.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_ContentDocumentForm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentForm.Name = "TabPage_ContentDocumentForm"
        Me.TabPage_ContentDocumentForm.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentForm.Size = New System.Drawing.Size(838, 213)
        Me.TabPage_ContentDocumentForm.TabIndex = 0
        Me.TabPage_ContentDocumentForm.Text = "Formular"
        Me.TabPage_ContentDocumentForm.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_ContentDocumentForm
        '
        Me.ToolStripContainer_ContentDocumentForm.ContentPanel.Controls.Add(Me.DataGridView_Form)
        Me.ToolStripContainer_ContentDocumentForm.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocumentForm.ContentPanel.Size = New System.Drawing.Size(834, 182)
        Me.ToolStripContainer_ContentDocumentForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_ContentDocumentForm.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_ContentDocumentForm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocumentForm.Name = "ToolStripContainer_ContentDocumentForm"
        Me.ToolStripContainer_ContentDocumentForm.Size = New System.Drawing.Size(834, 207)
        Me.ToolStripContainer_ContentDocumentForm.TabIndex = 19
        Me.ToolStripContainer_ContentDocumentForm.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_ContentDocumentForm.TopToolStripPanel
        '
        Me.ToolStripContainer_ContentDocumentForm.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer_ContentDocumentForm.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentForm)
        '
        'DataGridView_Form
        '
        Me.DataGridView_Form.AllowUserToAddRows = False
        Me.DataGridView_Form.AllowUserToDeleteRows = False
        Me.DataGridView_Form.AllowUserToResizeColumns = False
        Me.DataGridView_Form.AllowUserToResizeRows = False
        Me.DataGridView_Form.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Form.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Form.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Form.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Form.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Form.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_FormItemName, Me.Column_FormItemValue})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Form.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Form.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Form.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Form.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DataGridView_Form.MultiSelect = False
        Me.DataGridView_Form.Name = "DataGridView_Form"
        Me.DataGridView_Form.RowHeadersVisible = False
        Me.DataGridView_Form.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Form.Size = New System.Drawing.Size(834, 182)
        Me.DataGridView_Form.TabIndex = 5
        '
        'Column_FormItemName
        '
        Me.Column_FormItemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column_FormItemName.DataPropertyName = "Name"
        Me.Column_FormItemName.FillWeight = 33.0!
        Me.Column_FormItemName.HeaderText = "Name"
        Me.Column_FormItemName.Name = "Column_FormItemName"
        Me.Column_FormItemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_FormItemValue
        '
        Me.Column_FormItemValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column_FormItemValue.DataPropertyName = "Value"
        Me.Column_FormItemValue.FillWeight = 66.0!
        Me.Column_FormItemValue.HeaderText = "Wert"
        Me.Column_FormItemValue.Name = "Column_FormItemValue"
        Me.Column_FormItemValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToolStrip_ContentForm
        '
        Me.ToolStrip_ContentForm.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentForm.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator_FormA, Me.ToolStripButton_FormTemplateCreate, Me.ToolStripButton_FormTemplateDelete, Me.ToolStripComboBox_FormTemplate, Me.ToolStripButton_FormTemplateAddFormItem, Me.ToolStripSeparator_FormB, Me.ToolStripButton_FormItemCreate, Me.ToolStripButton_FormItemDelete, Me.ToolStripButton_FormItemDeleteFromAllForms, Me.ToolStripButton_FormItemUp, Me.ToolStripButton_FormItemDown, Me.ToolStripSeparator_FormC, Me.ToolStripButton_FormHelp})
        Me.ToolStrip_ContentForm.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentForm.Name = "ToolStrip_ContentForm"
        Me.ToolStrip_ContentForm.Size = New System.Drawing.Size(834, 25)
        Me.ToolStrip_ContentForm.Stretch = True
        Me.ToolStrip_ContentForm.TabIndex = 6
        '
        'ToolStripSeparator_FormA
        '
        Me.ToolStripSeparator_FormA.Name = "ToolStripSeparator_FormA"
        Me.ToolStripSeparator_FormA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FormTemplateCreate
        '
        Me.ToolStripButton_FormTemplateCreate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormTemplateCreate.Image = My.Resources.Resources.FormTemplateNew
        Me.ToolStripButton_FormTemplateCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormTemplateCreate.Name = "ToolStripButton_FormTemplateCreate"
        Me.ToolStripButton_FormTemplateCreate.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormTemplateCreate.ToolTipText = "Neue Formularvorlage erstellen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - aus allen aktuellen Feldna" &
    "men dieses Dokuments" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'ToolStripButton_FormTemplateDelete
        '
        Me.ToolStripButton_FormTemplateDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormTemplateDelete.Image = My.Resources.Resources.FormTemplateDelete
        Me.ToolStripButton_FormTemplateDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormTemplateDelete.Name = "ToolStripButton_FormTemplateDelete"
        Me.ToolStripButton_FormTemplateDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormTemplateDelete.ToolTipText = "Formularvorlage löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Formularfelder bleiben erhalt" &
    "en" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripComboBox_FormTemplate
        '
        Me.ToolStripComboBox_FormTemplate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ToolStripComboBox_FormTemplate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ToolStripComboBox_FormTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBox_FormTemplate.Name = "ToolStripComboBox_FormTemplate"
        Me.ToolStripComboBox_FormTemplate.Size = New System.Drawing.Size(190, 25)
        Me.ToolStripComboBox_FormTemplate.Text = "Formularvorlage"
        Me.ToolStripComboBox_FormTemplate.ToolTipText = "Formularvorlage ändern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erf" &
    "orderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Formularvorlage umbenennen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - N" &
    "ame mit Textcursor ändern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'ToolStripButton_FormTemplateAddFormItem
        '
        Me.ToolStripButton_FormTemplateAddFormItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormTemplateAddFormItem.Image = My.Resources.Resources.FormTemplateAddFormItem
        Me.ToolStripButton_FormTemplateAddFormItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormTemplateAddFormItem.Name = "ToolStripButton_FormTemplateAddFormItem"
        Me.ToolStripButton_FormTemplateAddFormItem.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormTemplateAddFormItem.ToolTipText = "Formularfeld zur Formularvorlage hinzufügen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrec" &
    "hte erforderlich"
        '
        'ToolStripSeparator_FormB
        '
        Me.ToolStripSeparator_FormB.Name = "ToolStripSeparator_FormB"
        Me.ToolStripSeparator_FormB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FormItemCreate
        '
        Me.ToolStripButton_FormItemCreate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormItemCreate.Image = My.Resources.Resources.FormItemNew
        Me.ToolStripButton_FormItemCreate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormItemCreate.Name = "ToolStripButton_FormItemCreate"
        Me.ToolStripButton_FormItemCreate.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormItemCreate.ToolTipText = "Neues Formularfeld hinzufügen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erford" &
    "erlich"
        '
        'ToolStripButton_FormItemDelete
        '
        Me.ToolStripButton_FormItemDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormItemDelete.Image = My.Resources.Resources.FormItemDelete
        Me.ToolStripButton_FormItemDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormItemDelete.Name = "ToolStripButton_FormItemDelete"
        Me.ToolStripButton_FormItemDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormItemDelete.ToolTipText = "Formularfeld entfernen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - nur aus diesem Dokument" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " -" &
    " mind. Verwalterrechte erforderlich"
        '
        'ToolStripButton_FormItemDeleteFromAllForms
        '
        Me.ToolStripButton_FormItemDeleteFromAllForms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormItemDeleteFromAllForms.Image = My.Resources.Resources.FormItemDeleteAll
        Me.ToolStripButton_FormItemDeleteFromAllForms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormItemDeleteFromAllForms.Name = "ToolStripButton_FormItemDeleteFromAllForms"
        Me.ToolStripButton_FormItemDeleteFromAllForms.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormItemDeleteFromAllForms.ToolTipText = "Formularfeld entfernen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - aus allen Dokumenten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind." &
    " Verwalterrechte erforderlich"
        '
        'ToolStripButton_FormItemUp
        '
        Me.ToolStripButton_FormItemUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormItemUp.Image = My.Resources.Resources.FormItemUp
        Me.ToolStripButton_FormItemUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormItemUp.Name = "ToolStripButton_FormItemUp"
        Me.ToolStripButton_FormItemUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormItemUp.ToolTipText = "Formularfeld nach oben verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - in allen Dokumenten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - " &
    "Verwalterrechte erforderlich"
        '
        'ToolStripButton_FormItemDown
        '
        Me.ToolStripButton_FormItemDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormItemDown.Image = My.Resources.Resources.FormItemDown
        Me.ToolStripButton_FormItemDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormItemDown.Name = "ToolStripButton_FormItemDown"
        Me.ToolStripButton_FormItemDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormItemDown.ToolTipText = "Formularfeld nach unten verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - in allen Dokumenten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - " &
    "Verwalterrechte erforderlich"
        '
        'ToolStripSeparator_FormC
        '
        Me.ToolStripSeparator_FormC.Name = "ToolStripSeparator_FormC"
        Me.ToolStripSeparator_FormC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FormHelp
        '
        Me.ToolStripButton_FormHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FormHelp.Image = My.Resources.Resources.FileHelp
        Me.ToolStripButton_FormHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FormHelp.Name = "ToolStripButton_FormHelp"
        Me.ToolStripButton_FormHelp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FormHelp.ToolTipText = "weitere Informationen"
        '
        'TabControl_DocumentFile
        '
        Me.TabControl_DocumentFile.Controls.Add(Me.TabPage_ContentDocumentFile)
        Me.TabControl_DocumentFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_DocumentFile.Location = New System.Drawing.Point(0, 8)
        Me.TabControl_DocumentFile.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl_DocumentFile.Multiline = True
        Me.TabControl_DocumentFile.Name = "TabControl_DocumentFile"
        Me.TabControl_DocumentFile.SelectedIndex = 0
        Me.TabControl_DocumentFile.Size = New System.Drawing.Size(846, 383)
        Me.TabControl_DocumentFile.TabIndex = 30
        '
        'TabPage_ContentDocumentFile
        '
        Me.TabPage_ContentDocumentFile.Controls.Add(Me.ToolStripContainer_ContentDocumentFile)
        Me.TabPage_ContentDocumentFile.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_ContentDocumentFile.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentFile.Name = "TabPage_ContentDocumentFile"
        Me.TabPage_ContentDocumentFile.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentFile.Size = New System.Drawing.Size(838, 355)
        Me.TabPage_ContentDocumentFile.TabIndex = 2
        Me.TabPage_ContentDocumentFile.Text = "Dateiversionen"
        Me.TabPage_ContentDocumentFile.UseVisualStyleBackColor = True
        '
        'ToolStripContainer_ContentDocumentFile
        '
        Me.ToolStripContainer_ContentDocumentFile.ContentPanel.Controls.Add(Me.DataGridView_FileVersion)
        Me.ToolStripContainer_ContentDocumentFile.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocumentFile.ContentPanel.Size = New System.Drawing.Size(834, 324)
        Me.ToolStripContainer_ContentDocumentFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_ContentDocumentFile.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_ContentDocumentFile.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentDocumentFile.Name = "ToolStripContainer_ContentDocumentFile"
        Me.ToolStripContainer_ContentDocumentFile.Size = New System.Drawing.Size(834, 349)
        Me.ToolStripContainer_ContentDocumentFile.TabIndex = 20
        Me.ToolStripContainer_ContentDocumentFile.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_ContentDocumentFile.TopToolStripPanel
        '
        Me.ToolStripContainer_ContentDocumentFile.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer_ContentDocumentFile.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentFile)
        '
        'DataGridView_FileVersion
        '
        Me.DataGridView_FileVersion.AllowUserToAddRows = False
        Me.DataGridView_FileVersion.AllowUserToDeleteRows = False
        Me.DataGridView_FileVersion.AllowUserToResizeColumns = False
        Me.DataGridView_FileVersion.AllowUserToResizeRows = False
        Me.DataGridView_FileVersion.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_FileVersion.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_FileVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_FileVersion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_FileVersion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_FileVersion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_FileVersion, Me.Column_FileDateCreated, Me.Column_FileAuthor, Me.Column_FileExtension, Me.Column_FileNote, Me.Column_FileFooter})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FileVersion.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_FileVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_FileVersion.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_FileVersion.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DataGridView_FileVersion.MultiSelect = False
        Me.DataGridView_FileVersion.Name = "DataGridView_FileVersion"
        Me.DataGridView_FileVersion.RowHeadersVisible = False
        Me.DataGridView_FileVersion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_FileVersion.Size = New System.Drawing.Size(834, 324)
        Me.DataGridView_FileVersion.TabIndex = 5
        '
        'Column_FileVersion
        '
        Me.Column_FileVersion.DataPropertyName = "Version"
        Me.Column_FileVersion.HeaderText = "Ver."
        Me.Column_FileVersion.Name = "Column_FileVersion"
        Me.Column_FileVersion.ReadOnly = True
        Me.Column_FileVersion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_FileVersion.Width = 40
        '
        'Column_FileDateCreated
        '
        Me.Column_FileDateCreated.DataPropertyName = "DateCreated"
        Me.Column_FileDateCreated.HeaderText = "Datum"
        Me.Column_FileDateCreated.Name = "Column_FileDateCreated"
        Me.Column_FileDateCreated.ReadOnly = True
        Me.Column_FileDateCreated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_FileDateCreated.Width = 80
        '
        'Column_FileAuthor
        '
        Me.Column_FileAuthor.DataPropertyName = "Author"
        Me.Column_FileAuthor.HeaderText = "Autor"
        Me.Column_FileAuthor.Name = "Column_FileAuthor"
        Me.Column_FileAuthor.ReadOnly = True
        Me.Column_FileAuthor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_FileExtension
        '
        Me.Column_FileExtension.DataPropertyName = "FileExtension"
        Me.Column_FileExtension.HeaderText = "Typ"
        Me.Column_FileExtension.Name = "Column_FileExtension"
        Me.Column_FileExtension.ReadOnly = True
        Me.Column_FileExtension.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_FileExtension.Width = 40
        '
        'Column_FileNote
        '
        Me.Column_FileNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column_FileNote.DataPropertyName = "Note"
        Me.Column_FileNote.HeaderText = "Kommentar"
        Me.Column_FileNote.Name = "Column_FileNote"
        Me.Column_FileNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_FileFooter
        '
        Me.Column_FileFooter.DataPropertyName = "Footer"
        Me.Column_FileFooter.HeaderText = "Fußzeile"
        Me.Column_FileFooter.Name = "Column_FileFooter"
        Me.Column_FileFooter.Width = 60
        '
        'ToolStrip_ContentFile
        '
        Me.ToolStrip_ContentFile.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentFile.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_FileVersionOpen, Me.ToolStripButton_FileVersionPrint, Me.ToolStripButton_FileVersionSave, Me.ToolStripSeparator_FileA, Me.ToolStripButton_FileVersionAdd, Me.ToolStripButton_FileVersionDelete, Me.ToolStripButton_FileVersionClone, Me.ToolStripSeparator_FileB, Me.ToolStripButton_FileVersionDeleteOnlyFile, Me.ToolStripButton_FileVersionReplace, Me.ToolStripButton_FileVersionEdit, Me.ToolStripSeparator_FileC, Me.ToolStripButton_FileVersionLinkableEnable, Me.ToolStripButton_FileVersionLinkableDisable, Me.ToolStripSeparator_FileD, Me.ToolStripButton_FileVersionHelp})
        Me.ToolStrip_ContentFile.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentFile.Name = "ToolStrip_ContentFile"
        Me.ToolStrip_ContentFile.Size = New System.Drawing.Size(834, 25)
        Me.ToolStrip_ContentFile.Stretch = True
        Me.ToolStrip_ContentFile.TabIndex = 6
        Me.ToolStrip_ContentFile.Text = "Werkzeugleiste"
        '
        'ToolStripButton_FileVersionOpen
        '
        Me.ToolStripButton_FileVersionOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionOpen.Image = My.Resources.Resources.FileOpen
        Me.ToolStripButton_FileVersionOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionOpen.Name = "ToolStripButton_FileVersionOpen"
        Me.ToolStripButton_FileVersionOpen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionOpen.ToolTipText = "Ausgewählte Dokumentversion öffnen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erf" &
    "orderlich"
        '
        'ToolStripButton_FileVersionPrint
        '
        Me.ToolStripButton_FileVersionPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionPrint.Image = My.Resources.Resources.FilePrint
        Me.ToolStripButton_FileVersionPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionPrint.Name = "ToolStripButton_FileVersionPrint"
        Me.ToolStripButton_FileVersionPrint.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionPrint.ToolTipText = "Ausgewählte Dokumentversion drucken" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte er" &
    "forderlich"
        '
        'ToolStripButton_FileVersionSave
        '
        Me.ToolStripButton_FileVersionSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionSave.Image = My.Resources.Resources.PreviewSave
        Me.ToolStripButton_FileVersionSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionSave.Name = "ToolStripButton_FileVersionSave"
        Me.ToolStripButton_FileVersionSave.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionSave.ToolTipText = "Ausgewählte Dokumentversion in Exportverzeichnis kopieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Ver" &
    "walterrechte erforderlich"
        '
        'ToolStripSeparator_FileA
        '
        Me.ToolStripSeparator_FileA.Name = "ToolStripSeparator_FileA"
        Me.ToolStripSeparator_FileA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FileVersionAdd
        '
        Me.ToolStripButton_FileVersionAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionAdd.Image = My.Resources.Resources.FileAdd
        Me.ToolStripButton_FileVersionAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionAdd.Name = "ToolStripButton_FileVersionAdd"
        Me.ToolStripButton_FileVersionAdd.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionAdd.ToolTipText = "Dokumentversion hinzufügen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderli" &
    "ch"
        '
        'ToolStripButton_FileVersionDelete
        '
        Me.ToolStripButton_FileVersionDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionDelete.Image = My.Resources.Resources.FileDelete
        Me.ToolStripButton_FileVersionDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionDelete.Name = "ToolStripButton_FileVersionDelete"
        Me.ToolStripButton_FileVersionDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionDelete.ToolTipText = "Ausgewählte Dokumentversion löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrecht" &
    "e erforderlich"
        '
        'ToolStripButton_FileVersionClone
        '
        Me.ToolStripButton_FileVersionClone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionClone.Image = My.Resources.Resources.FileCopy
        Me.ToolStripButton_FileVersionClone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionClone.Name = "ToolStripButton_FileVersionClone"
        Me.ToolStripButton_FileVersionClone.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionClone.ToolTipText = "Ausgewählte Dokumentversion duplizieren und bearbeiten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. " &
    "Verwalterrechte erforderlich"
        '
        'ToolStripSeparator_FileB
        '
        Me.ToolStripSeparator_FileB.Name = "ToolStripSeparator_FileB"
        Me.ToolStripSeparator_FileB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FileVersionDeleteOnlyFile
        '
        Me.ToolStripButton_FileVersionDeleteOnlyFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionDeleteOnlyFile.Image = My.Resources.Resources.FileDeleteOnlyFile
        Me.ToolStripButton_FileVersionDeleteOnlyFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionDeleteOnlyFile.Name = "ToolStripButton_FileVersionDeleteOnlyFile"
        Me.ToolStripButton_FileVersionDeleteOnlyFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionDeleteOnlyFile.ToolTipText = "Datei der Dokumentversion löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erf" &
    "orderlich"
        '
        'ToolStripButton_FileVersionReplace
        '
        Me.ToolStripButton_FileVersionReplace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionReplace.Image = My.Resources.Resources.FileReplaceFile
        Me.ToolStripButton_FileVersionReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionReplace.Name = "ToolStripButton_FileVersionReplace"
        Me.ToolStripButton_FileVersionReplace.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionReplace.ToolTipText = "Datei der Dokumentversion ersetzen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erfo" &
    "rderlich"
        '
        'ToolStripButton_FileVersionEdit
        '
        Me.ToolStripButton_FileVersionEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionEdit.Image = My.Resources.Resources.FileEditFile
        Me.ToolStripButton_FileVersionEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionEdit.Name = "ToolStripButton_FileVersionEdit"
        Me.ToolStripButton_FileVersionEdit.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionEdit.ToolTipText = "Datei der Dokumentversion direkt öffnen und bearbeiten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administr" &
    "atorrechte erforderlich"
        '
        'ToolStripSeparator_FileC
        '
        Me.ToolStripSeparator_FileC.Name = "ToolStripSeparator_FileC"
        Me.ToolStripSeparator_FileC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FileVersionLinkableEnable
        '
        Me.ToolStripButton_FileVersionLinkableEnable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionLinkableEnable.Image = My.Resources.Resources.FileLinkableEnable
        Me.ToolStripButton_FileVersionLinkableEnable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionLinkableEnable.Name = "ToolStripButton_FileVersionLinkableEnable"
        Me.ToolStripButton_FileVersionLinkableEnable.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionLinkableEnable.ToolTipText = "Datei der Dokumentversion als Ziel für eine externe Verlinkung (z.B. von einem E" &
    "xcel-Dokument) freigschalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - die Dateiendung "".dat"" wird entfernt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'ToolStripButton_FileVersionLinkableDisable
        '
        Me.ToolStripButton_FileVersionLinkableDisable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionLinkableDisable.Image = My.Resources.Resources.FileLinkableDisable
        Me.ToolStripButton_FileVersionLinkableDisable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionLinkableDisable.Name = "ToolStripButton_FileVersionLinkableDisable"
        Me.ToolStripButton_FileVersionLinkableDisable.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionLinkableDisable.ToolTipText = "Datei der Dokumentversion als Ziel für eine externe Verlinkung (z.B. von einem E" &
    "xcel-Dokument) sperren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - die Dateiendung "".dat"" wird hinzugefügt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Administratorrechte erforderlich"
        '
        'ToolStripSeparator_FileD
        '
        Me.ToolStripSeparator_FileD.Name = "ToolStripSeparator_FileD"
        Me.ToolStripSeparator_FileD.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_FileVersionHelp
        '
        Me.ToolStripButton_FileVersionHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_FileVersionHelp.Image = My.Resources.Resources.FormHelp
        Me.ToolStripButton_FileVersionHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_FileVersionHelp.Name = "ToolStripButton_FileVersionHelp"
        Me.ToolStripButton_FileVersionHelp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_FileVersionHelp.ToolTipText = "weitere Informationen"
        '
        'ToolStrip_ContentDocument
        '
        Me.ToolStrip_ContentDocument.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip_ContentDocument.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentDocument.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentDocument.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip_ContentDocument.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox_DocumentId, Me.ToolStripSeparator_DocumentA, Me.ToolStripTextBox_DocumentName, Me.ToolStripSeparator_DocumentB, Me.ToolStripDropDownButton_DocumentViewLevel, Me.ToolStripDropDownButton_DocumentColor, Me.ToolStripDropDownButton_DocumentHidden, Me.ToolStripDropDownButton_DocumentExportCloud})
        Me.ToolStrip_ContentDocument.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentDocument.Name = "ToolStrip_ContentDocument"
        Me.ToolStrip_ContentDocument.Size = New System.Drawing.Size(846, 31)
        Me.ToolStrip_ContentDocument.Stretch = True
        Me.ToolStrip_ContentDocument.TabIndex = 9
        Me.ToolStrip_ContentDocument.Text = "Werkzeugleiste"
        '
        'ToolStripTextBox_DocumentId
        '
        Me.ToolStripTextBox_DocumentId.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox_DocumentId.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox_DocumentId.Name = "ToolStripTextBox_DocumentId"
        Me.ToolStripTextBox_DocumentId.Size = New System.Drawing.Size(60, 31)
        Me.ToolStripTextBox_DocumentId.Text = "123456"
        Me.ToolStripTextBox_DocumentId.ToolTipText = resources.GetString("ToolStripTextBox_DocumentId.ToolTipText")
        '
        'ToolStripSeparator_DocumentA
        '
        Me.ToolStripSeparator_DocumentA.Name = "ToolStripSeparator_DocumentA"
        Me.ToolStripSeparator_DocumentA.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripTextBox_DocumentName
        '
        Me.ToolStripTextBox_DocumentName.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox_DocumentName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox_DocumentName.Name = "ToolStripTextBox_DocumentName"
        Me.ToolStripTextBox_DocumentName.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripTextBox_DocumentName.Size = New System.Drawing.Size(320, 31)
        Me.ToolStripTextBox_DocumentName.Text = "Dokumentname"
        Me.ToolStripTextBox_DocumentName.ToolTipText = "Dokumentname" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlic" &
    "h"
        '
        'ToolStripSeparator_DocumentB
        '
        Me.ToolStripSeparator_DocumentB.Name = "ToolStripSeparator_DocumentB"
        Me.ToolStripSeparator_DocumentB.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripDropDownButton_DocumentViewLevel
        '
        Me.ToolStripDropDownButton_DocumentViewLevel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_DocumentViewLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_DocumentViewLevelSecret, Me.ToolStripMenuItem_DocumentViewLevelConfidential, Me.ToolStripMenuItem_DocumentViewLevelInternal, Me.ToolStripMenuItem_DocumentViewLevelExternal, Me.ToolStripMenuItem_DocumentViewLevelOfficial})
        Me.ToolStripDropDownButton_DocumentViewLevel.Image = My.Resources.Resources.DocumentViewLevelSecret
        Me.ToolStripDropDownButton_DocumentViewLevel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_DocumentViewLevel.Name = "ToolStripDropDownButton_DocumentViewLevel"
        Me.ToolStripDropDownButton_DocumentViewLevel.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_DocumentViewLevel.Text = "Dokument-Sichtbarkeitsstufe"
        Me.ToolStripDropDownButton_DocumentViewLevel.ToolTipText = "Dokument-Sichtbarkeitsstufe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Dokument wird nur bei Benutzern mi" &
    "t gleicher oder höherer Sichtbarkeitsstufe angezeigt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte" &
    " erforderlich"
        '
        'ToolStripMenuItem_DocumentViewLevelSecret
        '
        Me.ToolStripMenuItem_DocumentViewLevelSecret.Image = My.Resources.Resources.DocumentViewLevelSecret
        Me.ToolStripMenuItem_DocumentViewLevelSecret.Name = "ToolStripMenuItem_DocumentViewLevelSecret"
        Me.ToolStripMenuItem_DocumentViewLevelSecret.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_DocumentViewLevelSecret.Tag = "Secret"
        Me.ToolStripMenuItem_DocumentViewLevelSecret.Text = "geheim"
        Me.ToolStripMenuItem_DocumentViewLevelSecret.ToolTipText = "Geheime Dokumente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - z. B. Strategien, Entwicklung neuer" &
    " Produkte, ..."
        '
        'ToolStripMenuItem_DocumentViewLevelConfidential
        '
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.Image = My.Resources.Resources.DocumentViewLevelConfidential
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.Name = "ToolStripMenuItem_DocumentViewLevelConfidential"
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.Tag = "Confidential"
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.Text = "vertrauenswürdig"
        Me.ToolStripMenuItem_DocumentViewLevelConfidential.ToolTipText = "Vertrauenswürdige Dokumente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - z. B. Firmenorganisation, G" &
    "eschäftsleitung, ..."
        '
        'ToolStripMenuItem_DocumentViewLevelInternal
        '
        Me.ToolStripMenuItem_DocumentViewLevelInternal.Image = My.Resources.Resources.DocumentViewLevelInternal
        Me.ToolStripMenuItem_DocumentViewLevelInternal.Name = "ToolStripMenuItem_DocumentViewLevelInternal"
        Me.ToolStripMenuItem_DocumentViewLevelInternal.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_DocumentViewLevelInternal.Tag = "Internal"
        Me.ToolStripMenuItem_DocumentViewLevelInternal.Text = "intern"
        Me.ToolStripMenuItem_DocumentViewLevelInternal.ToolTipText = "Interne Dokumente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - z. B. Arbeitsabläufe, Projektbeschrei" &
    "bungen, Mitarbeiterformulare, ..."
    End Sub

End Class
