Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentUserPreviewAndInfoPages()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'ToolStripMenuItem_DocumentViewLevelExternal
        '
        Me.ToolStripMenuItem_DocumentViewLevelExternal.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelExternal
        Me.ToolStripMenuItem_DocumentViewLevelExternal.Name = "ToolStripMenuItem_DocumentViewLevelExternal"
        Me.ToolStripMenuItem_DocumentViewLevelExternal.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_DocumentViewLevelExternal.Tag = "External"
        Me.ToolStripMenuItem_DocumentViewLevelExternal.Text = "extern"
        Me.ToolStripMenuItem_DocumentViewLevelExternal.ToolTipText = "Externe Dokumente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - z. B. Abnahmeprotokolle, Dokumente fü" &
    "r Kunden, ..."
        '
        'ToolStripMenuItem_DocumentViewLevelOfficial
        '
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelOfficial
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.Name = "ToolStripMenuItem_DocumentViewLevelOfficial"
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.Tag = "Official"
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.Text = "öffentlich"
        Me.ToolStripMenuItem_DocumentViewLevelOfficial.ToolTipText = "Öffentliche Dokumente" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - z. B. Firmenportraits, Broschüren, Inform" &
    "ationsmaterialien, ..."
        '
        'ToolStripDropDownButton_DocumentColor
        '
        Me.ToolStripDropDownButton_DocumentColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_DocumentColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_DocumentColorRed, Me.ToolStripMenuItem_DocumentColorYellow, Me.ToolStripMenuItem_DocumentColorGreen, Me.ToolStripMenuItem_DocumentColorCyan, Me.ToolStripMenuItem_DocumentColorBlue, Me.ToolStripMenuItem_DocumentColorMagenta})
        Me.ToolStripDropDownButton_DocumentColor.Image = Global.DocManager.My.Resources.Resources.DocumentColoringRed
        Me.ToolStripDropDownButton_DocumentColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_DocumentColor.Name = "ToolStripDropDownButton_DocumentColor"
        Me.ToolStripDropDownButton_DocumentColor.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_DocumentColor.Text = "Dokument-Farbe"
        Me.ToolStripDropDownButton_DocumentColor.ToolTipText = "Dokument-Farbe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Einfärbung nur zur farblichen Hervorhebung " &
    "eines Dokuments" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripMenuItem_DocumentColorRed
        '
        Me.ToolStripMenuItem_DocumentColorRed.Image = Global.DocManager.My.Resources.Resources.DocumentColoringRed
        Me.ToolStripMenuItem_DocumentColorRed.Name = "ToolStripMenuItem_DocumentColorRed"
        Me.ToolStripMenuItem_DocumentColorRed.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorRed.Tag = "Red"
        Me.ToolStripMenuItem_DocumentColorRed.Text = "rot"
        '
        'ToolStripMenuItem_DocumentColorYellow
        '
        Me.ToolStripMenuItem_DocumentColorYellow.Image = Global.DocManager.My.Resources.Resources.DocumentColoringYellow
        Me.ToolStripMenuItem_DocumentColorYellow.Name = "ToolStripMenuItem_DocumentColorYellow"
        Me.ToolStripMenuItem_DocumentColorYellow.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorYellow.Tag = "Yellow"
        Me.ToolStripMenuItem_DocumentColorYellow.Text = "gelb"
        '
        'ToolStripMenuItem_DocumentColorGreen
        '
        Me.ToolStripMenuItem_DocumentColorGreen.Image = Global.DocManager.My.Resources.Resources.DocumentColoringGreen
        Me.ToolStripMenuItem_DocumentColorGreen.Name = "ToolStripMenuItem_DocumentColorGreen"
        Me.ToolStripMenuItem_DocumentColorGreen.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorGreen.Tag = "Green"
        Me.ToolStripMenuItem_DocumentColorGreen.Text = "grün"
        '
        'ToolStripMenuItem_DocumentColorCyan
        '
        Me.ToolStripMenuItem_DocumentColorCyan.Image = Global.DocManager.My.Resources.Resources.DocumentColoringCyan
        Me.ToolStripMenuItem_DocumentColorCyan.Name = "ToolStripMenuItem_DocumentColorCyan"
        Me.ToolStripMenuItem_DocumentColorCyan.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorCyan.Tag = "Cyan"
        Me.ToolStripMenuItem_DocumentColorCyan.Text = "cyan"
        '
        'ToolStripMenuItem_DocumentColorBlue
        '
        Me.ToolStripMenuItem_DocumentColorBlue.Image = Global.DocManager.My.Resources.Resources.DocumentColoringBlue
        Me.ToolStripMenuItem_DocumentColorBlue.Name = "ToolStripMenuItem_DocumentColorBlue"
        Me.ToolStripMenuItem_DocumentColorBlue.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorBlue.Tag = "Blue"
        Me.ToolStripMenuItem_DocumentColorBlue.Text = "blau"
        '
        'ToolStripMenuItem_DocumentColorMagenta
        '
        Me.ToolStripMenuItem_DocumentColorMagenta.Image = Global.DocManager.My.Resources.Resources.DocumentColoringMagenta
        Me.ToolStripMenuItem_DocumentColorMagenta.Name = "ToolStripMenuItem_DocumentColorMagenta"
        Me.ToolStripMenuItem_DocumentColorMagenta.Size = New System.Drawing.Size(129, 30)
        Me.ToolStripMenuItem_DocumentColorMagenta.Tag = "Magenta"
        Me.ToolStripMenuItem_DocumentColorMagenta.Text = "magenta"
        '
        'ToolStripDropDownButton_DocumentHidden
        '
        Me.ToolStripDropDownButton_DocumentHidden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_DocumentHidden.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_DocumentHiddenFalse, Me.ToolStripMenuItem_DocumentHiddenTrue})
        Me.ToolStripDropDownButton_DocumentHidden.Image = Global.DocManager.My.Resources.Resources.DocumentVisibleTrue
        Me.ToolStripDropDownButton_DocumentHidden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_DocumentHidden.Name = "ToolStripDropDownButton_DocumentHidden"
        Me.ToolStripDropDownButton_DocumentHidden.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_DocumentHidden.Text = "Dokument-Sichtbarkeit"
        Me.ToolStripDropDownButton_DocumentHidden.ToolTipText = "Dokument-Sichtbarkeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Inaktive (ausgegraute) Dokument" &
    "e können nicht geöffnet, gedruckt, gespeichert, bearbeitet oder in der Vorschau " &
    "angezeigt werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Managerrechte erforderlich"
        '
        'ToolStripMenuItem_DocumentHiddenFalse
        '
        Me.ToolStripMenuItem_DocumentHiddenFalse.Image = Global.DocManager.My.Resources.Resources.DocumentVisibleTrue
        Me.ToolStripMenuItem_DocumentHiddenFalse.Name = "ToolStripMenuItem_DocumentHiddenFalse"
        Me.ToolStripMenuItem_DocumentHiddenFalse.Size = New System.Drawing.Size(187, 30)
        Me.ToolStripMenuItem_DocumentHiddenFalse.Tag = "False"
        Me.ToolStripMenuItem_DocumentHiddenFalse.Text = "aktiv (sichtbar)"
        '
        'ToolStripMenuItem_DocumentHiddenTrue
        '
        Me.ToolStripMenuItem_DocumentHiddenTrue.Image = Global.DocManager.My.Resources.Resources.DocumentVisibleFalse
        Me.ToolStripMenuItem_DocumentHiddenTrue.Name = "ToolStripMenuItem_DocumentHiddenTrue"
        Me.ToolStripMenuItem_DocumentHiddenTrue.Size = New System.Drawing.Size(187, 30)
        Me.ToolStripMenuItem_DocumentHiddenTrue.Tag = "True"
        Me.ToolStripMenuItem_DocumentHiddenTrue.Text = "inaktiv (ausgegraut)"
        '
        'ToolStripDropDownButton_DocumentExportCloud
        '
        Me.ToolStripDropDownButton_DocumentExportCloud.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_DocumentExportCloud.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton_DocumentExportCloudEnable, Me.ToolStripDropDownButton_DocumentExportCloudDisable})
        Me.ToolStripDropDownButton_DocumentExportCloud.Image = Global.DocManager.My.Resources.Resources.ApplicationCloudDirectoryTrue
        Me.ToolStripDropDownButton_DocumentExportCloud.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_DocumentExportCloud.Name = "ToolStripDropDownButton_DocumentExportCloud"
        Me.ToolStripDropDownButton_DocumentExportCloud.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_DocumentExportCloud.Text = "Dokument-Cloud"
        Me.ToolStripDropDownButton_DocumentExportCloud.ToolTipText = "Cloudausgabe:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Ein: Das Dokument wird ins Cloud-Verzeic" &
    "hnis übertragen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Aus: Das Dokument wird aus dem Cloud-Verzeichnis" &
    " entfernt."
        '
        'ToolStripDropDownButton_DocumentExportCloudEnable
        '
        Me.ToolStripDropDownButton_DocumentExportCloudEnable.Image = Global.DocManager.My.Resources.Resources.ApplicationCloudDirectoryTrue
        Me.ToolStripDropDownButton_DocumentExportCloudEnable.Name = "ToolStripDropDownButton_DocumentExportCloudEnable"
        Me.ToolStripDropDownButton_DocumentExportCloudEnable.Size = New System.Drawing.Size(179, 30)
        Me.ToolStripDropDownButton_DocumentExportCloudEnable.Tag = "True"
        Me.ToolStripDropDownButton_DocumentExportCloudEnable.Text = "Cloudausgabe ein"
        '
        'ToolStripDropDownButton_DocumentExportCloudDisable
        '
        Me.ToolStripDropDownButton_DocumentExportCloudDisable.Image = Global.DocManager.My.Resources.Resources.ApplicationCloudDirectoryFalse
        Me.ToolStripDropDownButton_DocumentExportCloudDisable.Name = "ToolStripDropDownButton_DocumentExportCloudDisable"
        Me.ToolStripDropDownButton_DocumentExportCloudDisable.Size = New System.Drawing.Size(179, 30)
        Me.ToolStripDropDownButton_DocumentExportCloudDisable.Tag = "False"
        Me.ToolStripDropDownButton_DocumentExportCloudDisable.Text = "Cloudausgabe aus"
        '
        'TabPage_ContentUser
        '
        Me.TabPage_ContentUser.BackColor = System.Drawing.Color.White
        Me.TabPage_ContentUser.Controls.Add(Me.ToolStripContainer_ContentUser)
        Me.TabPage_ContentUser.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ContentUser.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentUser.Name = "TabPage_ContentUser"
        Me.TabPage_ContentUser.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentUser.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_ContentUser.TabIndex = 2
        Me.TabPage_ContentUser.Tag = ""
        Me.TabPage_ContentUser.Text = "Benutzer"
        '
        'ToolStripContainer_ContentUser
        '
        '
        'ToolStripContainer_ContentUser.ContentPanel
        '
        Me.ToolStripContainer_ContentUser.ContentPanel.Controls.Add(Me.GroupBox_UserNotes)
        Me.ToolStripContainer_ContentUser.ContentPanel.Controls.Add(Me.GroupBox_UserInfo)
        Me.ToolStripContainer_ContentUser.ContentPanel.Controls.Add(Me.GroupBox_UserPasswordChange)
        Me.ToolStripContainer_ContentUser.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentUser.ContentPanel.Size = New System.Drawing.Size(846, 649)
        Me.ToolStripContainer_ContentUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_ContentUser.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_ContentUser.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_ContentUser.Name = "ToolStripContainer_ContentUser"
        Me.ToolStripContainer_ContentUser.Size = New System.Drawing.Size(846, 680)
        Me.ToolStripContainer_ContentUser.TabIndex = 25
        Me.ToolStripContainer_ContentUser.Text = "ToolStripContainer2"
        '
        'ToolStripContainer_ContentUser.TopToolStripPanel
        '
        Me.ToolStripContainer_ContentUser.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentUser)
        '
        'GroupBox_UserNotes
        '
        Me.GroupBox_UserNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_UserNotes.Controls.Add(Me.RichTextBox_UsersHelp)
        Me.GroupBox_UserNotes.Location = New System.Drawing.Point(2, 217)
        Me.GroupBox_UserNotes.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserNotes.Name = "GroupBox_UserNotes"
        Me.GroupBox_UserNotes.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserNotes.Size = New System.Drawing.Size(837, 429)
        Me.GroupBox_UserNotes.TabIndex = 4
        Me.GroupBox_UserNotes.TabStop = False
        Me.GroupBox_UserNotes.Text = "Erläuterung der Benutzereinstellungen"
        '
        'RichTextBox_UsersHelp
        '
        Me.RichTextBox_UsersHelp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_UsersHelp.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox_UsersHelp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_UsersHelp.Location = New System.Drawing.Point(5, 20)
        Me.RichTextBox_UsersHelp.Name = "RichTextBox_UsersHelp"
        Me.RichTextBox_UsersHelp.ReadOnly = True
        Me.RichTextBox_UsersHelp.Size = New System.Drawing.Size(827, 403)
        Me.RichTextBox_UsersHelp.TabIndex = 10
        Me.RichTextBox_UsersHelp.Text = ""
        '
        'GroupBox_UserInfo
        '
        Me.GroupBox_UserInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_UserInfo.Controls.Add(Me.TextBox_UserInfo)
        Me.GroupBox_UserInfo.Location = New System.Drawing.Point(204, 3)
        Me.GroupBox_UserInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserInfo.Name = "GroupBox_UserInfo"
        Me.GroupBox_UserInfo.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserInfo.Size = New System.Drawing.Size(635, 208)
        Me.GroupBox_UserInfo.TabIndex = 4
        Me.GroupBox_UserInfo.TabStop = False
        Me.GroupBox_UserInfo.Text = "Benutzer-Informationen"
        '
        'TextBox_UserInfo
        '
        Me.TextBox_UserInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_UserInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_UserInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_UserInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_UserInfo.Location = New System.Drawing.Point(6, 21)
        Me.TextBox_UserInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_UserInfo.Multiline = True
        Me.TextBox_UserInfo.Name = "TextBox_UserInfo"
        Me.TextBox_UserInfo.ReadOnly = True
        Me.TextBox_UserInfo.Size = New System.Drawing.Size(623, 180)
        Me.TextBox_UserInfo.TabIndex = 4
        Me.TextBox_UserInfo.TabStop = False
        Me.TextBox_UserInfo.Text = "Benutzerinformation"
        '
        'GroupBox_UserPasswordChange
        '
        Me.GroupBox_UserPasswordChange.Controls.Add(Me.TableLayoutPanel_UserChangePassword)
        Me.GroupBox_UserPasswordChange.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox_UserPasswordChange.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserPasswordChange.Name = "GroupBox_UserPasswordChange"
        Me.GroupBox_UserPasswordChange.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox_UserPasswordChange.Size = New System.Drawing.Size(190, 208)
        Me.GroupBox_UserPasswordChange.TabIndex = 4
        Me.GroupBox_UserPasswordChange.TabStop = False
        Me.GroupBox_UserPasswordChange.Text = "Passwort"
        '
        'TableLayoutPanel_UserChangePassword
        '
        Me.TableLayoutPanel_UserChangePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_UserChangePassword.ColumnCount = 1
        Me.TableLayoutPanel_UserChangePassword.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.Button_UserPasswordChangeConfirm, 0, 7)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.Label_UserOldPassword, 0, 0)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.TextBox_UserOldPassword, 0, 1)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.Label_UserNewPassword, 0, 2)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.TextBox_UserNewPassword, 0, 3)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.Label_UserNewPasswordRepeat, 0, 4)
        Me.TableLayoutPanel_UserChangePassword.Controls.Add(Me.TextBox_UserNewPasswordRepeat, 0, 5)
        Me.TableLayoutPanel_UserChangePassword.Location = New System.Drawing.Point(6, 21)
        Me.TableLayoutPanel_UserChangePassword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel_UserChangePassword.Name = "TableLayoutPanel_UserChangePassword"
        Me.TableLayoutPanel_UserChangePassword.RowCount = 8
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_UserChangePassword.Size = New System.Drawing.Size(180, 181)
        Me.TableLayoutPanel_UserChangePassword.TabIndex = 5
        '
        'Button_UserPasswordChangeConfirm
        '
        Me.Button_UserPasswordChangeConfirm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_UserPasswordChangeConfirm.Location = New System.Drawing.Point(2, 140)
        Me.Button_UserPasswordChangeConfirm.Margin = New System.Windows.Forms.Padding(2, 14, 2, 3)
        Me.Button_UserPasswordChangeConfirm.Name = "Button_UserPasswordChangeConfirm"
        Me.Button_UserPasswordChangeConfirm.Size = New System.Drawing.Size(176, 22)
        Me.Button_UserPasswordChangeConfirm.TabIndex = 4
        Me.Button_UserPasswordChangeConfirm.Text = "Passwort setzen"
        Me.Button_UserPasswordChangeConfirm.UseVisualStyleBackColor = True
        '
        'Label_UserOldPassword
        '
        Me.Label_UserOldPassword.AutoSize = True
        Me.Label_UserOldPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_UserOldPassword.Location = New System.Drawing.Point(2, 0)
        Me.Label_UserOldPassword.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_UserOldPassword.Name = "Label_UserOldPassword"
        Me.Label_UserOldPassword.Size = New System.Drawing.Size(176, 15)
        Me.Label_UserOldPassword.TabIndex = 2
        Me.Label_UserOldPassword.Text = "altes Passwort"
        '
        'TextBox_UserOldPassword
        '
        Me.TextBox_UserOldPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_UserOldPassword.Location = New System.Drawing.Point(2, 18)
        Me.TextBox_UserOldPassword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_UserOldPassword.Name = "TextBox_UserOldPassword"
        Me.TextBox_UserOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_UserOldPassword.Size = New System.Drawing.Size(176, 21)
        Me.TextBox_UserOldPassword.TabIndex = 1
        Me.TextBox_UserOldPassword.UseSystemPasswordChar = True
        '
        'Label_UserNewPassword
        '
        Me.Label_UserNewPassword.AutoSize = True
        Me.Label_UserNewPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_UserNewPassword.Location = New System.Drawing.Point(2, 42)
        Me.Label_UserNewPassword.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_UserNewPassword.Name = "Label_UserNewPassword"
        Me.Label_UserNewPassword.Size = New System.Drawing.Size(176, 15)
        Me.Label_UserNewPassword.TabIndex = 2
        Me.Label_UserNewPassword.Text = "neues Passwort"
        '
        'TextBox_UserNewPassword
        '
        Me.TextBox_UserNewPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_UserNewPassword.Location = New System.Drawing.Point(2, 60)
        Me.TextBox_UserNewPassword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_UserNewPassword.Name = "TextBox_UserNewPassword"
        Me.TextBox_UserNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_UserNewPassword.Size = New System.Drawing.Size(176, 21)
        Me.TextBox_UserNewPassword.TabIndex = 2
        Me.TextBox_UserNewPassword.UseSystemPasswordChar = True
        '
        'Label_UserNewPasswordRepeat
        '
        Me.Label_UserNewPasswordRepeat.AutoSize = True
        Me.Label_UserNewPasswordRepeat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_UserNewPasswordRepeat.Location = New System.Drawing.Point(2, 84)
        Me.Label_UserNewPasswordRepeat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_UserNewPasswordRepeat.Name = "Label_UserNewPasswordRepeat"
        Me.Label_UserNewPasswordRepeat.Size = New System.Drawing.Size(176, 15)
        Me.Label_UserNewPasswordRepeat.TabIndex = 2
        Me.Label_UserNewPasswordRepeat.Text = "neues Passwort wiederholen"
        '
        'TextBox_UserNewPasswordRepeat
        '
        Me.TextBox_UserNewPasswordRepeat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_UserNewPasswordRepeat.Location = New System.Drawing.Point(2, 102)
        Me.TextBox_UserNewPasswordRepeat.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_UserNewPasswordRepeat.Name = "TextBox_UserNewPasswordRepeat"
        Me.TextBox_UserNewPasswordRepeat.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_UserNewPasswordRepeat.Size = New System.Drawing.Size(176, 21)
        Me.TextBox_UserNewPasswordRepeat.TabIndex = 3
        Me.TextBox_UserNewPasswordRepeat.UseSystemPasswordChar = True
        '
        'ToolStrip_ContentUser
        '
        Me.ToolStrip_ContentUser.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip_ContentUser.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentUser.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentUser.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip_ContentUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox_UserName, Me.ToolStripSeparator_UserAccesslevelA, Me.ToolStripDropDownButton_UserViewLevel, Me.ToolStripDropDownButton_UserAccessLevel, Me.ToolStripSeparator_UserAccesslevelB})
        Me.ToolStrip_ContentUser.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentUser.Name = "ToolStrip_ContentUser"
        Me.ToolStrip_ContentUser.Size = New System.Drawing.Size(846, 31)
        Me.ToolStrip_ContentUser.Stretch = True
        Me.ToolStrip_ContentUser.TabIndex = 9
        Me.ToolStrip_ContentUser.Text = "Werkzeugleiste"
        '
        'ToolStripTextBox_UserName
        '
        Me.ToolStripTextBox_UserName.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox_UserName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox_UserName.Name = "ToolStripTextBox_UserName"
        Me.ToolStripTextBox_UserName.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripTextBox_UserName.Size = New System.Drawing.Size(220, 31)
        Me.ToolStripTextBox_UserName.Text = "Benutzername"
        Me.ToolStripTextBox_UserName.ToolTipText = "Benutzernamen umbenennen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - gleiche oder höhere Lesebere" &
    "chtigung erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erfor" &
    "derlich"
        '
        'ToolStripSeparator_UserAccesslevelA
        '
        Me.ToolStripSeparator_UserAccesslevelA.Name = "ToolStripSeparator_UserAccesslevelA"
        Me.ToolStripSeparator_UserAccesslevelA.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripDropDownButton_UserViewLevel
        '
        Me.ToolStripDropDownButton_UserViewLevel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_UserViewLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_UserViewLevelSecret, Me.ToolStripMenuItem_UserViewLevelConfidential, Me.ToolStripMenuItem_UserViewLevelInternal, Me.ToolStripMenuItem_UserViewLevelExternal, Me.ToolStripMenuItem_UserViewLevelOfficial})
        Me.ToolStripDropDownButton_UserViewLevel.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelSecret
        Me.ToolStripDropDownButton_UserViewLevel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_UserViewLevel.Name = "ToolStripDropDownButton_UserViewLevel"
        Me.ToolStripDropDownButton_UserViewLevel.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_UserViewLevel.ToolTipText = "Benutzer-Leseberechtigung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - gleiche oder höhere Leserecht" &
    "e erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripMenuItem_UserViewLevelSecret
        '
        Me.ToolStripMenuItem_UserViewLevelSecret.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelSecret
        Me.ToolStripMenuItem_UserViewLevelSecret.Name = "ToolStripMenuItem_UserViewLevelSecret"
        Me.ToolStripMenuItem_UserViewLevelSecret.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_UserViewLevelSecret.Tag = "Secret"
        Me.ToolStripMenuItem_UserViewLevelSecret.Text = "geheim"
        '
        'ToolStripMenuItem_UserViewLevelConfidential
        '
        Me.ToolStripMenuItem_UserViewLevelConfidential.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelConfidential
        Me.ToolStripMenuItem_UserViewLevelConfidential.Name = "ToolStripMenuItem_UserViewLevelConfidential"
        Me.ToolStripMenuItem_UserViewLevelConfidential.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_UserViewLevelConfidential.Tag = "Confidential"
        Me.ToolStripMenuItem_UserViewLevelConfidential.Text = "vertrauenswürdig"
        '
        'ToolStripMenuItem_UserViewLevelInternal
        '
        Me.ToolStripMenuItem_UserViewLevelInternal.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelInternal
        Me.ToolStripMenuItem_UserViewLevelInternal.Name = "ToolStripMenuItem_UserViewLevelInternal"
        Me.ToolStripMenuItem_UserViewLevelInternal.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_UserViewLevelInternal.Tag = "Internal"
        Me.ToolStripMenuItem_UserViewLevelInternal.Text = "intern"
        '
        'ToolStripMenuItem_UserViewLevelExternal
        '
        Me.ToolStripMenuItem_UserViewLevelExternal.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelExternal
        Me.ToolStripMenuItem_UserViewLevelExternal.Name = "ToolStripMenuItem_UserViewLevelExternal"
        Me.ToolStripMenuItem_UserViewLevelExternal.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_UserViewLevelExternal.Tag = "External"
        Me.ToolStripMenuItem_UserViewLevelExternal.Text = "extern"
        '
        'ToolStripMenuItem_UserViewLevelOfficial
        '
        Me.ToolStripMenuItem_UserViewLevelOfficial.Image = Global.DocManager.My.Resources.Resources.DocumentViewLevelOfficial
        Me.ToolStripMenuItem_UserViewLevelOfficial.Name = "ToolStripMenuItem_UserViewLevelOfficial"
        Me.ToolStripMenuItem_UserViewLevelOfficial.Size = New System.Drawing.Size(174, 30)
        Me.ToolStripMenuItem_UserViewLevelOfficial.Tag = "Official"
        Me.ToolStripMenuItem_UserViewLevelOfficial.Text = "öffentlich"
        '
        'ToolStripDropDownButton_UserAccessLevel
        '
        Me.ToolStripDropDownButton_UserAccessLevel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton_UserAccessLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_UserAccessLevelAdministrator, Me.ToolStripMenuItem_UserAccessLevelManager, Me.ToolStripMenuItem_UserAccessLevelViewer})
        Me.ToolStripDropDownButton_UserAccessLevel.Image = Global.DocManager.My.Resources.Resources.UserAccessLevelAdministrator
        Me.ToolStripDropDownButton_UserAccessLevel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton_UserAccessLevel.Name = "ToolStripDropDownButton_UserAccessLevel"
        Me.ToolStripDropDownButton_UserAccessLevel.Size = New System.Drawing.Size(37, 28)
        Me.ToolStripDropDownButton_UserAccessLevel.ToolTipText = "Benutzer-Schreibberechtigung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - gleiche oder höhere Schreibr" &
    "echte erforderlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mind. Verwalterrechte erforderlich"
        '
        'ToolStripMenuItem_UserAccessLevelAdministrator
        '
        Me.ToolStripMenuItem_UserAccessLevelAdministrator.Image = Global.DocManager.My.Resources.Resources.UserAccessLevelAdministrator
        Me.ToolStripMenuItem_UserAccessLevelAdministrator.Name = "ToolStripMenuItem_UserAccessLevelAdministrator"
        Me.ToolStripMenuItem_UserAccessLevelAdministrator.Size = New System.Drawing.Size(155, 30)
        Me.ToolStripMenuItem_UserAccessLevelAdministrator.Tag = "Administrator"
        Me.ToolStripMenuItem_UserAccessLevelAdministrator.Text = "Administrator"
        '
        'ToolStripMenuItem_UserAccessLevelManager
        '
        Me.ToolStripMenuItem_UserAccessLevelManager.Image = Global.DocManager.My.Resources.Resources.UserAccessLevelManager
        Me.ToolStripMenuItem_UserAccessLevelManager.Name = "ToolStripMenuItem_UserAccessLevelManager"
        Me.ToolStripMenuItem_UserAccessLevelManager.Size = New System.Drawing.Size(155, 30)
        Me.ToolStripMenuItem_UserAccessLevelManager.Tag = "Manager"
        Me.ToolStripMenuItem_UserAccessLevelManager.Text = "Verwalter"
        '
        'ToolStripMenuItem_UserAccessLevelViewer
        '
        Me.ToolStripMenuItem_UserAccessLevelViewer.Image = Global.DocManager.My.Resources.Resources.UserAccessLevelViewer
        Me.ToolStripMenuItem_UserAccessLevelViewer.Name = "ToolStripMenuItem_UserAccessLevelViewer"
        Me.ToolStripMenuItem_UserAccessLevelViewer.Size = New System.Drawing.Size(155, 30)
        Me.ToolStripMenuItem_UserAccessLevelViewer.Tag = "Viewer"
        Me.ToolStripMenuItem_UserAccessLevelViewer.Text = "Betrachter"
        '
        'ToolStripSeparator_UserAccesslevelB
        '
        Me.ToolStripSeparator_UserAccesslevelB.Name = "ToolStripSeparator_UserAccesslevelB"
        Me.ToolStripSeparator_UserAccesslevelB.Size = New System.Drawing.Size(6, 31)
        '
        'TabPage_ContentDocumentPreview
        '
        Me.TabPage_ContentDocumentPreview.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_ContentDocumentPreview.Controls.Add(Me.ToolStripContainer_Preview)
        Me.TabPage_ContentDocumentPreview.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_ContentDocumentPreview.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentPreview.Name = "TabPage_ContentDocumentPreview"
        Me.TabPage_ContentDocumentPreview.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentDocumentPreview.Size = New System.Drawing.Size(850, 684)
        Me.TabPage_ContentDocumentPreview.TabIndex = 4
        Me.TabPage_ContentDocumentPreview.Text = "Vorschau"
        '
        'ToolStripContainer_Preview
        '
        '
        'ToolStripContainer_Preview.ContentPanel
        '
        Me.ToolStripContainer_Preview.ContentPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_Preview.ContentPanel.Size = New System.Drawing.Size(846, 653)
        Me.ToolStripContainer_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer_Preview.Location = New System.Drawing.Point(2, 3)
        Me.ToolStripContainer_Preview.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ToolStripContainer_Preview.Name = "ToolStripContainer_Preview"
        Me.ToolStripContainer_Preview.Size = New System.Drawing.Size(846, 678)
        Me.ToolStripContainer_Preview.TabIndex = 21
        Me.ToolStripContainer_Preview.Text = "ToolStripContainer1"
        '
        'ToolStripContainer_Preview.TopToolStripPanel
        '
        Me.ToolStripContainer_Preview.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripContainer_Preview.TopToolStripPanel.Controls.Add(Me.ToolStrip_ContentPreview)
        '
        'ToolStrip_ContentPreview
        '
        Me.ToolStrip_ContentPreview.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_ContentPreview.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_ContentPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator_PreviewA, Me.ToolStripButton_PreviewOpen, Me.ToolStripButton_PreviewPrint, Me.ToolStripButton_PreviewSave, Me.ToolStripSeparator_PreviewB, Me.ToolStripTextBox_PreviewDocumentId, Me.ToolStripSeparator_PreviewC, Me.ToolStripTextBox_PreviewDocumentName, Me.ToolStripSeparator_PreviewD, Me.ToolStripButton_PreviewRefresh, Me.ToolStripSeparator_PreviewE, Me.ToolStripLabel_SpireHint})
        Me.ToolStrip_ContentPreview.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ContentPreview.Name = "ToolStrip_ContentPreview"
        Me.ToolStrip_ContentPreview.Size = New System.Drawing.Size(846, 25)
        Me.ToolStrip_ContentPreview.Stretch = True
        Me.ToolStrip_ContentPreview.TabIndex = 6
        Me.ToolStrip_ContentPreview.Text = "Werkzeugleiste"
        '
        'ToolStripSeparator_PreviewA
        '
        Me.ToolStripSeparator_PreviewA.Name = "ToolStripSeparator_PreviewA"
        Me.ToolStripSeparator_PreviewA.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_PreviewOpen
        '
        Me.ToolStripButton_PreviewOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_PreviewOpen.Image = Global.DocManager.My.Resources.Resources.PreviewOpen
        Me.ToolStripButton_PreviewOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_PreviewOpen.Name = "ToolStripButton_PreviewOpen"
        Me.ToolStripButton_PreviewOpen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_PreviewOpen.ToolTipText = "Angezeigte Dateiversion öffnen"
        '
        'ToolStripButton_PreviewPrint
        '
        Me.ToolStripButton_PreviewPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_PreviewPrint.Image = Global.DocManager.My.Resources.Resources.PreviewPrint
        Me.ToolStripButton_PreviewPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_PreviewPrint.Name = "ToolStripButton_PreviewPrint"
        Me.ToolStripButton_PreviewPrint.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_PreviewPrint.ToolTipText = "Angezeigte Dateiversion drucken"
        '
        'ToolStripButton_PreviewSave
        '
        Me.ToolStripButton_PreviewSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_PreviewSave.Image = Global.DocManager.My.Resources.Resources.PreviewSave
        Me.ToolStripButton_PreviewSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_PreviewSave.Name = "ToolStripButton_PreviewSave"
        Me.ToolStripButton_PreviewSave.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_PreviewSave.ToolTipText = "Angezeigte Dateiversion in Exportverzeichnis kopieren"
        '
        'ToolStripSeparator_PreviewB
        '
        Me.ToolStripSeparator_PreviewB.Name = "ToolStripSeparator_PreviewB"
        Me.ToolStripSeparator_PreviewB.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripTextBox_PreviewDocumentId
        '
        Me.ToolStripTextBox_PreviewDocumentId.Name = "ToolStripTextBox_PreviewDocumentId"
        Me.ToolStripTextBox_PreviewDocumentId.ReadOnly = True
        Me.ToolStripTextBox_PreviewDocumentId.Size = New System.Drawing.Size(58, 25)
        Me.ToolStripTextBox_PreviewDocumentId.Text = "123456.12"
        Me.ToolStripTextBox_PreviewDocumentId.ToolTipText = "Dokument-ID"
        '
        'ToolStripSeparator_PreviewC
        '
        Me.ToolStripSeparator_PreviewC.Name = "ToolStripSeparator_PreviewC"
        Me.ToolStripSeparator_PreviewC.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripTextBox_PreviewDocumentName
        '
        Me.ToolStripTextBox_PreviewDocumentName.Name = "ToolStripTextBox_PreviewDocumentName"
        Me.ToolStripTextBox_PreviewDocumentName.ReadOnly = True
        Me.ToolStripTextBox_PreviewDocumentName.Size = New System.Drawing.Size(250, 25)
        Me.ToolStripTextBox_PreviewDocumentName.Text = "Dokumentname"
        Me.ToolStripTextBox_PreviewDocumentName.ToolTipText = "Dokument-Name"
        '
        'ToolStripSeparator_PreviewD
        '
        Me.ToolStripSeparator_PreviewD.Name = "ToolStripSeparator_PreviewD"
        Me.ToolStripSeparator_PreviewD.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_PreviewRefresh
        '
        Me.ToolStripButton_PreviewRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_PreviewRefresh.Image = Global.DocManager.My.Resources.Resources.PreviewRefresh
        Me.ToolStripButton_PreviewRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_PreviewRefresh.Name = "ToolStripButton_PreviewRefresh"
        Me.ToolStripButton_PreviewRefresh.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_PreviewRefresh.ToolTipText = "Vorschau aktualisieren (z.B. wenn die Fußzeile zeitverzögert in das Dokument gesc" &
    "hrieben wird.)"
        '
        'TabPage_ContentInfo
        '
        Me.TabPage_ContentInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage_ContentInfo.Controls.Add(Me.SplitContainer_Info)
        Me.TabPage_ContentInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ContentInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentInfo.Name = "TabPage_ContentInfo"
        Me.TabPage_ContentInfo.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_ContentInfo.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_ContentInfo.TabIndex = 3
        Me.TabPage_ContentInfo.Tag = ""
        Me.TabPage_ContentInfo.Text = "Info"
        '
        'SplitContainer_Info
        '
        Me.SplitContainer_Info.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Info.Location = New System.Drawing.Point(2, 3)
        Me.SplitContainer_Info.Name = "SplitContainer_Info"
        Me.SplitContainer_Info.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_Info.Panel1
        '
        Me.SplitContainer_Info.Panel1.Controls.Add(Me.Panel_InfoWebBrowserPanel)
        '
        'SplitContainer_Info.Panel2
        '
        Me.SplitContainer_Info.Panel2.Controls.Add(Me.RichTextBox_InfoConditions)
        Me.SplitContainer_Info.Size = New System.Drawing.Size(846, 680)
        Me.SplitContainer_Info.SplitterDistance = 434
        Me.SplitContainer_Info.TabIndex = 9
        '
        'Panel_InfoWebBrowserPanel
        '
        Me.Panel_InfoWebBrowserPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_InfoWebBrowserPanel.Controls.Add(Me.WebBrowser_Info)
        Me.Panel_InfoWebBrowserPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_InfoWebBrowserPanel.Location = New System.Drawing.Point(0, 0)
        Me.Panel_InfoWebBrowserPanel.Name = "Panel_InfoWebBrowserPanel"
        Me.Panel_InfoWebBrowserPanel.Size = New System.Drawing.Size(846, 434)
        Me.Panel_InfoWebBrowserPanel.TabIndex = 1
        '
        'WebBrowser_Info
        '
        Me.WebBrowser_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser_Info.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser_Info.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Info.Name = "WebBrowser_Info"
        Me.WebBrowser_Info.Size = New System.Drawing.Size(842, 430)
        Me.WebBrowser_Info.TabIndex = 0
        Me.WebBrowser_Info.Url = New System.Uri("", System.UriKind.Relative)
        '
        'RichTextBox_InfoConditions
        '
        Me.RichTextBox_InfoConditions.BackColor = System.Drawing.Color.White
        Me.RichTextBox_InfoConditions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RichTextBox_InfoConditions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_InfoConditions.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox_InfoConditions.Name = "RichTextBox_InfoConditions"
        Me.RichTextBox_InfoConditions.ReadOnly = True
        Me.RichTextBox_InfoConditions.Size = New System.Drawing.Size(846, 242)
        Me.RichTextBox_InfoConditions.TabIndex = 8
        Me.RichTextBox_InfoConditions.Text = "Allgemeine Geschäftsbedingungen"
        '
        'TabPage_LicenceManager
        '
        Me.TabPage_LicenceManager.Controls.Add(Me.Panel_LicenceManagerScroll)
        Me.TabPage_LicenceManager.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_LicenceManager.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_LicenceManager.Name = "TabPage_LicenceManager"
        Me.TabPage_LicenceManager.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage_LicenceManager.Size = New System.Drawing.Size(850, 686)
        Me.TabPage_LicenceManager.TabIndex = 6
        Me.TabPage_LicenceManager.Tag = ""
        Me.TabPage_LicenceManager.Text = "Lizenzmanager"
        Me.TabPage_LicenceManager.UseVisualStyleBackColor = True
        '
        'Panel_LicenceManagerScroll
        '
        Me.Panel_LicenceManagerScroll.AutoScroll = True
        Me.Panel_LicenceManagerScroll.BackColor = System.Drawing.Color.Transparent
        Me.Panel_LicenceManagerScroll.Controls.Add(Me.GroupBox_LicenceManagerLicenceWriterQm)
        Me.Panel_LicenceManagerScroll.Controls.Add(Me.GroupBox_LicenceManagerLicences)
        Me.Panel_LicenceManagerScroll.Controls.Add(Me.GroupBox_LicenceManagerLicenceWriter)
        Me.Panel_LicenceManagerScroll.Controls.Add(Me.GroupBox_LicenceManagerLicenceTools)
        Me.Panel_LicenceManagerScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_LicenceManagerScroll.Location = New System.Drawing.Point(2, 3)
        Me.Panel_LicenceManagerScroll.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel_LicenceManagerScroll.Name = "Panel_LicenceManagerScroll"
        Me.Panel_LicenceManagerScroll.Size = New System.Drawing.Size(846, 680)
        Me.Panel_LicenceManagerScroll.TabIndex = 9
        Me.Panel_LicenceManagerScroll.Tag = ""
        '
        'GroupBox_LicenceManagerLicenceWriterQm
        '
        Me.GroupBox_LicenceManagerLicenceWriterQm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Controls.Add(Me.Button_LicenceTestQmLicence)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Controls.Add(Me.TextBox_LicenceWriterQmInfo)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Controls.Add(Me.Button_LicenceWriterAddQmSubmit)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Controls.Add(Me.PictureBox_LicenceManagerLicenceWriterQm)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Location = New System.Drawing.Point(528, 519)
        Me.GroupBox_LicenceManagerLicenceWriterQm.Name = "GroupBox_LicenceManagerLicenceWriterQm"
        Me.GroupBox_LicenceManagerLicenceWriterQm.Size = New System.Drawing.Size(311, 124)
        Me.GroupBox_LicenceManagerLicenceWriterQm.TabIndex = 8
        Me.GroupBox_LicenceManagerLicenceWriterQm.TabStop = False
        Me.GroupBox_LicenceManagerLicenceWriterQm.Text = "QM-Tool-Lizenz zu Doc-Manager-Lizenz hinzufügen"
        '
        'Button_LicenceTestQmLicence
        '
        Me.Button_LicenceTestQmLicence.Location = New System.Drawing.Point(166, 60)
        Me.Button_LicenceTestQmLicence.Name = "Button_LicenceTestQmLicence"
        Me.Button_LicenceTestQmLicence.Size = New System.Drawing.Size(139, 24)
        Me.Button_LicenceTestQmLicence.TabIndex = 11
        Me.Button_LicenceTestQmLicence.Text = "QM-Tool-Lizenz testen"
        Me.Button_LicenceTestQmLicence.UseVisualStyleBackColor = True
        '
        'TextBox_LicenceWriterQmInfo
        '
        Me.TextBox_LicenceWriterQmInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LicenceWriterQmInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LicenceWriterQmInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LicenceWriterQmInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_LicenceWriterQmInfo.Enabled = False
        Me.TextBox_LicenceWriterQmInfo.Location = New System.Drawing.Point(73, 20)
        Me.TextBox_LicenceWriterQmInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_LicenceWriterQmInfo.Multiline = True
        Me.TextBox_LicenceWriterQmInfo.Name = "TextBox_LicenceWriterQmInfo"
        Me.TextBox_LicenceWriterQmInfo.ReadOnly = True
        Me.TextBox_LicenceWriterQmInfo.Size = New System.Drawing.Size(230, 64)
        Me.TextBox_LicenceWriterQmInfo.TabIndex = 8
        Me.TextBox_LicenceWriterQmInfo.TabStop = False
        Me.TextBox_LicenceWriterQmInfo.Text = "Eine bereits bestehende Doc-Manager-Lizenz wird um eine QM-Tool-Lizenz erweitert." &
    " "
        '
        'Button_LicenceWriterAddQmSubmit
        '
        Me.Button_LicenceWriterAddQmSubmit.Location = New System.Drawing.Point(7, 90)
        Me.Button_LicenceWriterAddQmSubmit.Name = "Button_LicenceWriterAddQmSubmit"
        Me.Button_LicenceWriterAddQmSubmit.Size = New System.Drawing.Size(298, 24)
        Me.Button_LicenceWriterAddQmSubmit.TabIndex = 10
        Me.Button_LicenceWriterAddQmSubmit.Text = "QM-Tool-Lizenz zu Doc-Manager-Lizenz hinzufügen"
        Me.Button_LicenceWriterAddQmSubmit.UseVisualStyleBackColor = True
        '
        'PictureBox_LicenceManagerLicenceWriterQm
        '
        Me.PictureBox_LicenceManagerLicenceWriterQm.Image = Global.DocManager.My.Resources.Resources.LicenceGeneratorMakeOutLicence
        Me.PictureBox_LicenceManagerLicenceWriterQm.Location = New System.Drawing.Point(5, 20)
        Me.PictureBox_LicenceManagerLicenceWriterQm.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_LicenceManagerLicenceWriterQm.Name = "PictureBox_LicenceManagerLicenceWriterQm"
        Me.PictureBox_LicenceManagerLicenceWriterQm.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_LicenceManagerLicenceWriterQm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_LicenceManagerLicenceWriterQm.TabIndex = 8
        Me.PictureBox_LicenceManagerLicenceWriterQm.TabStop = False
        '
        'GroupBox_LicenceManagerLicences
        '
        Me.GroupBox_LicenceManagerLicences.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_LicenceManagerLicences.Controls.Add(Me.TextBox_LicenceLicencesInfo)
        Me.GroupBox_LicenceManagerLicences.Controls.Add(Me.DataGridView_Licences)
        Me.GroupBox_LicenceManagerLicences.Controls.Add(Me.PictureBox_LicenceManagerLicences)
        Me.GroupBox_LicenceManagerLicences.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_LicenceManagerLicences.Name = "GroupBox_LicenceManagerLicences"
        Me.GroupBox_LicenceManagerLicences.Size = New System.Drawing.Size(515, 680)
        Me.GroupBox_LicenceManagerLicences.TabIndex = 7
        Me.GroupBox_LicenceManagerLicences.TabStop = False
        Me.GroupBox_LicenceManagerLicences.Text = "Bisher ausgestellte Lizenzen"
        '
        'TextBox_LicenceLicencesInfo
        '
        Me.TextBox_LicenceLicencesInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LicenceLicencesInfo.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_LicenceLicencesInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LicenceLicencesInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox_LicenceLicencesInfo.Enabled = False
        Me.TextBox_LicenceLicencesInfo.Location = New System.Drawing.Point(73, 20)
        Me.TextBox_LicenceLicencesInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox_LicenceLicencesInfo.Multiline = True
        Me.TextBox_LicenceLicencesInfo.Name = "TextBox_LicenceLicencesInfo"
        Me.TextBox_LicenceLicencesInfo.ReadOnly = True
        Me.TextBox_LicenceLicencesInfo.Size = New System.Drawing.Size(437, 64)
        Me.TextBox_LicenceLicencesInfo.TabIndex = 8
        Me.TextBox_LicenceLicencesInfo.TabStop = False
        Me.TextBox_LicenceLicencesInfo.Text = "Anzeige aller bisher ausgestellten Lizenzen, die mit dieser Anwendung erstellt wu" &
    "rden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(nur für Softwarevertrieb)"
        '
        'DataGridView_Licences
        '
        Me.DataGridView_Licences.AllowUserToAddRows = False
        Me.DataGridView_Licences.AllowUserToDeleteRows = False
        Me.DataGridView_Licences.AllowUserToResizeColumns = False
        Me.DataGridView_Licences.AllowUserToResizeRows = False
        Me.DataGridView_Licences.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Licences.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Licences.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Licences.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Licences.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_Licences.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Licences.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn_LicenceCreationDate, Me.DataGridViewTextBoxColumn_LicenceIssueDate, Me.DataGridViewTextBoxColumn_LicenceCompany, Me.DataGridViewTextBoxColumn_LicenceStreet, Me.DataGridViewTextBoxColumn_LicenceCity, Me.DataGridViewTextBoxColumn_EMail, Me.DataGridViewTextBoxColumn_LicenceApplicationName, Me.DataGridViewTextBoxColumn_LicenceTerminationDate, Me.DataGridViewTextBoxColumn_LicenceHash})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Licences.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView_Licences.Location = New System.Drawing.Point(5, 90)
        Me.DataGridView_Licences.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DataGridView_Licences.Name = "DataGridView_Licences"
        Me.DataGridView_Licences.ReadOnly = True
        Me.DataGridView_Licences.RowHeadersVisible = False
        Me.DataGridView_Licences.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Licences.Size = New System.Drawing.Size(505, 586)
        Me.DataGridView_Licences.TabIndex = 9
        Me.ToolTip_Notes.SetToolTip(Me.DataGridView_Licences, "Alle mit diesem Programm bisher ausgestellten Lizenzen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Sortiert nach Er" &
    "stelldatum des zugrundeliegenden Lizenzrohlings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Bei einer Neu" &
    "installation können die Lizenzen importiert werden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'DataGridViewTextBoxColumn_LicenceCreationDate
        '
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.DataPropertyName = "DateOfCreation"
        DataGridViewCellStyle9.Format = "G"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.HeaderText = "Erstelldatum"
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.Name = "DataGridViewTextBoxColumn_LicenceCreationDate"
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn_LicenceCreationDate.Width = 80
        '
        'DataGridViewTextBoxColumn_LicenceIssueDate
        '
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.DataPropertyName = "DateOfIssue"
        DataGridViewCellStyle10.Format = "G"
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.FillWeight = 66.0!
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.HeaderText = "Austelldatum"
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.Name = "DataGridViewTextBoxColumn_LicenceIssueDate"
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn_LicenceIssueDate.Width = 80
        '
        'DataGridViewTextBoxColumn_LicenceCompany
        '
        Me.DataGridViewTextBoxColumn_LicenceCompany.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn_LicenceCompany.DataPropertyName = "Company"
        Me.DataGridViewTextBoxColumn_LicenceCompany.HeaderText = "Firma"
        Me.DataGridViewTextBoxColumn_LicenceCompany.Name = "DataGridViewTextBoxColumn_LicenceCompany"
        Me.DataGridViewTextBoxColumn_LicenceCompany.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceCompany.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn_LicenceStreet
        '
        Me.DataGridViewTextBoxColumn_LicenceStreet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn_LicenceStreet.DataPropertyName = "Street"
        Me.DataGridViewTextBoxColumn_LicenceStreet.HeaderText = "Straße"
        Me.DataGridViewTextBoxColumn_LicenceStreet.Name = "DataGridViewTextBoxColumn_LicenceStreet"
        Me.DataGridViewTextBoxColumn_LicenceStreet.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceStreet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn_LicenceCity
        '
        Me.DataGridViewTextBoxColumn_LicenceCity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn_LicenceCity.DataPropertyName = "City"
        Me.DataGridViewTextBoxColumn_LicenceCity.HeaderText = "Ort"
        Me.DataGridViewTextBoxColumn_LicenceCity.Name = "DataGridViewTextBoxColumn_LicenceCity"
        Me.DataGridViewTextBoxColumn_LicenceCity.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceCity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn_EMail
        '
        Me.DataGridViewTextBoxColumn_EMail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn_EMail.DataPropertyName = "Email"
        Me.DataGridViewTextBoxColumn_EMail.HeaderText = "E-Mail"
        Me.DataGridViewTextBoxColumn_EMail.Name = "DataGridViewTextBoxColumn_EMail"
        Me.DataGridViewTextBoxColumn_EMail.ReadOnly = True
        Me.DataGridViewTextBoxColumn_EMail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn_LicenceApplicationName
        '
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.DataPropertyName = "ApplicationName"
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.HeaderText = "Programmname"
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.Name = "DataGridViewTextBoxColumn_LicenceApplicationName"
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceApplicationName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn_LicenceTerminationDate
        '
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.DataPropertyName = "DateOfTermination"
        DataGridViewCellStyle11.Format = "G"
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.HeaderText = "Ablaufdatum (nicht sichtbar)"
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.Name = "DataGridViewTextBoxColumn_LicenceTerminationDate"
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.Visible = False
        Me.DataGridViewTextBoxColumn_LicenceTerminationDate.Width = 80
        '
        'DataGridViewTextBoxColumn_LicenceHash
        '
        Me.DataGridViewTextBoxColumn_LicenceHash.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn_LicenceHash.DataPropertyName = "Hash"
        Me.DataGridViewTextBoxColumn_LicenceHash.HeaderText = "Hash (nicht sichtbar)"
        Me.DataGridViewTextBoxColumn_LicenceHash.Name = "DataGridViewTextBoxColumn_LicenceHash"
        Me.DataGridViewTextBoxColumn_LicenceHash.ReadOnly = True
        Me.DataGridViewTextBoxColumn_LicenceHash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn_LicenceHash.Visible = False
        '
        'PictureBox_LicenceManagerLicences
        '
        Me.PictureBox_LicenceManagerLicences.Image = Global.DocManager.My.Resources.Resources.LicenceGeneratorLicences
        Me.PictureBox_LicenceManagerLicences.Location = New System.Drawing.Point(5, 20)
        Me.PictureBox_LicenceManagerLicences.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox_LicenceManagerLicences.Name = "PictureBox_LicenceManagerLicences"
        Me.PictureBox_LicenceManagerLicences.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox_LicenceManagerLicences.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_LicenceManagerLicences.TabIndex = 8
        Me.PictureBox_LicenceManagerLicences.TabStop = False
    End Sub

End Class
