Partial Class Form_Main
  Inherits System.Windows.Forms.Form

  'WICHTIG: Die folgende Routine ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentLicenceManagerAndDialogs()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
    Me.GroupBox_LicenceManagerLicenceWriter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.TextBox_LicenceWriterInfo)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.TextBox_LicenceWriterEmail)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.Button_LicenceWriterSubmit)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.TextBox_LicenceWriterCity)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.TextBox_LicenceWriterStreet)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.TextBox_LicenceWriterCompany)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.Label_LicenceWriterLicenceEmail)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.Label_LicenceWriterLicenceCity)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.Label_LicenceWriterLicenceStreet)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.Label_LicenceWriterLicenceCompany)
    Me.GroupBox_LicenceManagerLicenceWriter.Controls.Add(Me.PictureBox_LicenceManagerLicenceWriter)
    Me.GroupBox_LicenceManagerLicenceWriter.Location = New System.Drawing.Point(528, 281)
    Me.GroupBox_LicenceManagerLicenceWriter.Name = "GroupBox_LicenceManagerLicenceWriter"
    Me.GroupBox_LicenceManagerLicenceWriter.Size = New System.Drawing.Size(311, 232)
    Me.GroupBox_LicenceManagerLicenceWriter.TabIndex = 7
    Me.GroupBox_LicenceManagerLicenceWriter.TabStop = False
    Me.GroupBox_LicenceManagerLicenceWriter.Text = "Lizenzrohlinge beschreiben"
    '
    'TextBox_LicenceWriterInfo
    '
    Me.TextBox_LicenceWriterInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TextBox_LicenceWriterInfo.BackColor = System.Drawing.SystemColors.Window
    Me.TextBox_LicenceWriterInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.TextBox_LicenceWriterInfo.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.TextBox_LicenceWriterInfo.Enabled = False
    Me.TextBox_LicenceWriterInfo.Location = New System.Drawing.Point(73, 20)
    Me.TextBox_LicenceWriterInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.TextBox_LicenceWriterInfo.Multiline = True
    Me.TextBox_LicenceWriterInfo.Name = "TextBox_LicenceWriterInfo"
    Me.TextBox_LicenceWriterInfo.ReadOnly = True
    Me.TextBox_LicenceWriterInfo.Size = New System.Drawing.Size(230, 64)
    Me.TextBox_LicenceWriterInfo.TabIndex = 8
    Me.TextBox_LicenceWriterInfo.TabStop = False
    Me.TextBox_LicenceWriterInfo.Text = "Zum Ausstellen einer Lizenz-Datei wird eine Lizenrohling-Datei benötigt, die mit d" & _
    "en Informationen der Formularfelder personalisiert und aktiviert wird." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'TextBox_LicenceWriterEmail
    '
    Me.TextBox_LicenceWriterEmail.Location = New System.Drawing.Point(76, 171)
    Me.TextBox_LicenceWriterEmail.Name = "TextBox_LicenceWriterEmail"
    Me.TextBox_LicenceWriterEmail.Size = New System.Drawing.Size(229, 21)
    Me.TextBox_LicenceWriterEmail.TabIndex = 16
    Me.ToolTip_Notes.SetToolTip(Me.TextBox_LicenceWriterEmail, "E-Mail-Adresse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - im Format ""postfach@server.de""")
    '
    'Button_LicenceWriterSubmit
    '
    Me.Button_LicenceWriterSubmit.Location = New System.Drawing.Point(5, 198)
    Me.Button_LicenceWriterSubmit.Name = "Button_LicenceWriterSubmit"
    Me.Button_LicenceWriterSubmit.Size = New System.Drawing.Size(298, 24)
    Me.Button_LicenceWriterSubmit.TabIndex = 10
    Me.Button_LicenceWriterSubmit.Text = "Lizenzrohling auswählen und Lizenz ausstellen"
    Me.Button_LicenceWriterSubmit.UseVisualStyleBackColor = True
    '
    'TextBox_LicenceWriterCity
    '
    Me.TextBox_LicenceWriterCity.Location = New System.Drawing.Point(76, 144)
    Me.TextBox_LicenceWriterCity.Name = "TextBox_LicenceWriterCity"
    Me.TextBox_LicenceWriterCity.Size = New System.Drawing.Size(229, 21)
    Me.TextBox_LicenceWriterCity.TabIndex = 15
    Me.ToolTip_Notes.SetToolTip(Me.TextBox_LicenceWriterCity, "PLZ und Ort" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - im Format ""12345 Ort""")
    '
    'TextBox_LicenceWriterStreet
    '
    Me.TextBox_LicenceWriterStreet.Location = New System.Drawing.Point(76, 117)
    Me.TextBox_LicenceWriterStreet.Name = "TextBox_LicenceWriterStreet"
    Me.TextBox_LicenceWriterStreet.Size = New System.Drawing.Size(229, 21)
    Me.TextBox_LicenceWriterStreet.TabIndex = 14
    Me.ToolTip_Notes.SetToolTip(Me.TextBox_LicenceWriterStreet, "Straße und Hausnummer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - im Format ""Straßenname 123""")
    '
    'TextBox_LicenceWriterCompany
    '
    Me.TextBox_LicenceWriterCompany.Location = New System.Drawing.Point(76, 90)
    Me.TextBox_LicenceWriterCompany.Name = "TextBox_LicenceWriterCompany"
    Me.TextBox_LicenceWriterCompany.Size = New System.Drawing.Size(229, 21)
    Me.TextBox_LicenceWriterCompany.TabIndex = 13
    Me.ToolTip_Notes.SetToolTip(Me.TextBox_LicenceWriterCompany, "Firma oder Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - mindestens 3 Buchstaben")
    '
    'Label_LicenceWriterLicenceEmail
    '
    Me.Label_LicenceWriterLicenceEmail.AutoSize = True
    Me.Label_LicenceWriterLicenceEmail.Location = New System.Drawing.Point(8, 174)
    Me.Label_LicenceWriterLicenceEmail.Name = "Label_LicenceWriterLicenceEmail"
    Me.Label_LicenceWriterLicenceEmail.Size = New System.Drawing.Size(41, 15)
    Me.Label_LicenceWriterLicenceEmail.TabIndex = 9
    Me.Label_LicenceWriterLicenceEmail.Text = "E-Mail"
    '
    'Label_LicenceWriterLicenceCity
    '
    Me.Label_LicenceWriterLicenceCity.AutoSize = True
    Me.Label_LicenceWriterLicenceCity.Location = New System.Drawing.Point(8, 147)
    Me.Label_LicenceWriterLicenceCity.Name = "Label_LicenceWriterLicenceCity"
    Me.Label_LicenceWriterLicenceCity.Size = New System.Drawing.Size(23, 15)
    Me.Label_LicenceWriterLicenceCity.TabIndex = 9
    Me.Label_LicenceWriterLicenceCity.Text = "Ort"
    '
    'Label_LicenceWriterLicenceStreet
    '
    Me.Label_LicenceWriterLicenceStreet.AutoSize = True
    Me.Label_LicenceWriterLicenceStreet.Location = New System.Drawing.Point(8, 120)
    Me.Label_LicenceWriterLicenceStreet.Name = "Label_LicenceWriterLicenceStreet"
    Me.Label_LicenceWriterLicenceStreet.Size = New System.Drawing.Size(44, 15)
    Me.Label_LicenceWriterLicenceStreet.TabIndex = 9
    Me.Label_LicenceWriterLicenceStreet.Text = "Straße"
    '
    'Label_LicenceWriterLicenceCompany
    '
    Me.Label_LicenceWriterLicenceCompany.AutoSize = True
    Me.Label_LicenceWriterLicenceCompany.Location = New System.Drawing.Point(8, 93)
    Me.Label_LicenceWriterLicenceCompany.Name = "Label_LicenceWriterLicenceCompany"
    Me.Label_LicenceWriterLicenceCompany.Size = New System.Drawing.Size(39, 15)
    Me.Label_LicenceWriterLicenceCompany.TabIndex = 9
    Me.Label_LicenceWriterLicenceCompany.Text = "Firma"
    '
    'PictureBox_LicenceManagerLicenceWriter
    '
    Me.PictureBox_LicenceManagerLicenceWriter.Image = My.Resources.Resources.LicenceGeneratorMakeOutLicence
    Me.PictureBox_LicenceManagerLicenceWriter.Location = New System.Drawing.Point(5, 20)
    Me.PictureBox_LicenceManagerLicenceWriter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.PictureBox_LicenceManagerLicenceWriter.Name = "PictureBox_LicenceManagerLicenceWriter"
    Me.PictureBox_LicenceManagerLicenceWriter.Size = New System.Drawing.Size(64, 64)
    Me.PictureBox_LicenceManagerLicenceWriter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox_LicenceManagerLicenceWriter.TabIndex = 8
    Me.PictureBox_LicenceManagerLicenceWriter.TabStop = False
    '
    'GroupBox_LicenceManagerLicenceTools
    '
    Me.GroupBox_LicenceManagerLicenceTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.NumericUpDown_LicenceToolCreateBlankQmLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolCreateBlankQmLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolResetLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.NumericUpDown_LicenceToolCreateBlankLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.TextBox_LicenceToolsInfo)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.PictureBox_LicenceManagerLicenceTools)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolImportLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.TextBox_LicenceToolsPassword)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolExportLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolUnlockLicenceWriter)
    Me.GroupBox_LicenceManagerLicenceTools.Controls.Add(Me.Button_LicenceToolCreateBlankLicences)
    Me.GroupBox_LicenceManagerLicenceTools.Location = New System.Drawing.Point(528, 3)
    Me.GroupBox_LicenceManagerLicenceTools.Name = "GroupBox_LicenceManagerLicenceTools"
    Me.GroupBox_LicenceManagerLicenceTools.Size = New System.Drawing.Size(311, 272)
    Me.GroupBox_LicenceManagerLicenceTools.TabIndex = 6
    Me.GroupBox_LicenceManagerLicenceTools.TabStop = False
    Me.GroupBox_LicenceManagerLicenceTools.Text = "Lizenzgenerator-Werkzeuge"
    '
    'NumericUpDown_LicenceToolCreateBlankQmLicences
    '
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.Location = New System.Drawing.Point(7, 120)
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.Name = "NumericUpDown_LicenceToolCreateBlankQmLicences"
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.Size = New System.Drawing.Size(43, 21)
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.TabIndex = 11
    Me.ToolTip_Notes.SetToolTip(Me.NumericUpDown_LicenceToolCreateBlankQmLicences, "Anzahl der zu erstellenden Lizenzrohlinge")
    Me.NumericUpDown_LicenceToolCreateBlankQmLicences.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'Button_LicenceToolCreateBlankQmLicences
    '
    Me.Button_LicenceToolCreateBlankQmLicences.Location = New System.Drawing.Point(6, 119)
    Me.Button_LicenceToolCreateBlankQmLicences.Name = "Button_LicenceToolCreateBlankQmLicences"
    Me.Button_LicenceToolCreateBlankQmLicences.Size = New System.Drawing.Size(297, 23)
    Me.Button_LicenceToolCreateBlankQmLicences.TabIndex = 10
    Me.Button_LicenceToolCreateBlankQmLicences.Text = "neue QM-Lizenzrohlinge erstellen"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolCreateBlankQmLicences, "Neue Lizenzrohlinge erstellen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Lizenzrohlinge sind Blankolizenzen, die durch Beschreiben (Ausstellen) personali" & _
    "siert und in Lizenzen gewandelt werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passworteingabe erforderlich")
    Me.Button_LicenceToolCreateBlankQmLicences.UseVisualStyleBackColor = True
    '
    'Button_LicenceToolResetLicences
    '
    Me.Button_LicenceToolResetLicences.Location = New System.Drawing.Point(6, 235)
    Me.Button_LicenceToolResetLicences.Name = "Button_LicenceToolResetLicences"
    Me.Button_LicenceToolResetLicences.Size = New System.Drawing.Size(298, 23)
    Me.Button_LicenceToolResetLicences.TabIndex = 9
    Me.Button_LicenceToolResetLicences.Text = "Bisher ausgestellte Lizenzen zurücksetzen"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolResetLicences, "Bisher ausgestellte Lizenzen zurücksetzen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Löscht die bisher ausgestellten Lizenzen aus der Liste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passworteingabe e" & _
    "rforderlich")
    Me.Button_LicenceToolResetLicences.UseVisualStyleBackColor = True
    '
    'NumericUpDown_LicenceToolCreateBlankLicences
    '
    Me.NumericUpDown_LicenceToolCreateBlankLicences.Location = New System.Drawing.Point(7, 91)
    Me.NumericUpDown_LicenceToolCreateBlankLicences.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.NumericUpDown_LicenceToolCreateBlankLicences.Name = "NumericUpDown_LicenceToolCreateBlankLicences"
    Me.NumericUpDown_LicenceToolCreateBlankLicences.Size = New System.Drawing.Size(43, 21)
    Me.NumericUpDown_LicenceToolCreateBlankLicences.TabIndex = 8
    Me.ToolTip_Notes.SetToolTip(Me.NumericUpDown_LicenceToolCreateBlankLicences, "Anzahl der zu erstellenden Lizenzrohlinge")
    Me.NumericUpDown_LicenceToolCreateBlankLicences.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'TextBox_LicenceToolsInfo
    '
    Me.TextBox_LicenceToolsInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TextBox_LicenceToolsInfo.BackColor = System.Drawing.SystemColors.Window
    Me.TextBox_LicenceToolsInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.TextBox_LicenceToolsInfo.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.TextBox_LicenceToolsInfo.Enabled = False
    Me.TextBox_LicenceToolsInfo.Location = New System.Drawing.Point(78, 20)
    Me.TextBox_LicenceToolsInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.TextBox_LicenceToolsInfo.Multiline = True
    Me.TextBox_LicenceToolsInfo.Name = "TextBox_LicenceToolsInfo"
    Me.TextBox_LicenceToolsInfo.ReadOnly = True
    Me.TextBox_LicenceToolsInfo.Size = New System.Drawing.Size(225, 37)
    Me.TextBox_LicenceToolsInfo.TabIndex = 8
    Me.TextBox_LicenceToolsInfo.TabStop = False
    Me.TextBox_LicenceToolsInfo.Text = "Zum Aktivieren der folgenden Funktionen wird ein Passwort benötigt."
    '
    'PictureBox_LicenceManagerLicenceTools
    '
    Me.PictureBox_LicenceManagerLicenceTools.Image = My.Resources.Resources.LicenceGeneratorSetup
    Me.PictureBox_LicenceManagerLicenceTools.Location = New System.Drawing.Point(5, 20)
    Me.PictureBox_LicenceManagerLicenceTools.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.PictureBox_LicenceManagerLicenceTools.Name = "PictureBox_LicenceManagerLicenceTools"
    Me.PictureBox_LicenceManagerLicenceTools.Size = New System.Drawing.Size(64, 64)
    Me.PictureBox_LicenceManagerLicenceTools.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox_LicenceManagerLicenceTools.TabIndex = 7
    Me.PictureBox_LicenceManagerLicenceTools.TabStop = False
    '
    'Button_LicenceToolImportLicences
    '
    Me.Button_LicenceToolImportLicences.Location = New System.Drawing.Point(6, 177)
    Me.Button_LicenceToolImportLicences.Name = "Button_LicenceToolImportLicences"
    Me.Button_LicenceToolImportLicences.Size = New System.Drawing.Size(298, 23)
    Me.Button_LicenceToolImportLicences.TabIndex = 0
    Me.Button_LicenceToolImportLicences.Text = "Bisher ausgestellte Lizenzen importieren"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolImportLicences, "Bisher ausgestellte Lizenzen importieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Nach einer Neuinstallation können bisher ausgestellte Lizenzen in die Li" & _
    "ste importiert werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passworteingabe erforderlich")
    Me.Button_LicenceToolImportLicences.UseVisualStyleBackColor = True
    '
    'TextBox_LicenceToolsPassword
    '
    Me.TextBox_LicenceToolsPassword.Location = New System.Drawing.Point(78, 63)
    Me.TextBox_LicenceToolsPassword.Name = "TextBox_LicenceToolsPassword"
    Me.TextBox_LicenceToolsPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.TextBox_LicenceToolsPassword.Size = New System.Drawing.Size(225, 21)
    Me.TextBox_LicenceToolsPassword.TabIndex = 4
    Me.TextBox_LicenceToolsPassword.UseSystemPasswordChar = True
    '
    'Button_LicenceToolExportLicences
    '
    Me.Button_LicenceToolExportLicences.Location = New System.Drawing.Point(6, 206)
    Me.Button_LicenceToolExportLicences.Name = "Button_LicenceToolExportLicences"
    Me.Button_LicenceToolExportLicences.Size = New System.Drawing.Size(298, 23)
    Me.Button_LicenceToolExportLicences.TabIndex = 1
    Me.Button_LicenceToolExportLicences.Text = "Bisher ausgestellte Lizenzen exportieren"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolExportLicences, "Bisher ausgestellte Lizenzen exportieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Alle bisher ausgestellten Lizenzen der Liste können exportiert werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passworteingabe e" & _
    "rforderlich")
    Me.Button_LicenceToolExportLicences.UseVisualStyleBackColor = True
    '
    'Button_LicenceToolUnlockLicenceWriter
    '
    Me.Button_LicenceToolUnlockLicenceWriter.Location = New System.Drawing.Point(6, 148)
    Me.Button_LicenceToolUnlockLicenceWriter.Name = "Button_LicenceToolUnlockLicenceWriter"
    Me.Button_LicenceToolUnlockLicenceWriter.Size = New System.Drawing.Size(298, 23)
    Me.Button_LicenceToolUnlockLicenceWriter.TabIndex = 3
    Me.Button_LicenceToolUnlockLicenceWriter.Text = "Beschreiben von Lizenzrohlingen freischalten"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolUnlockLicenceWriter, "Beschreiben von Lizenzrohlingen freischalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Schaltet das Beschreiben von Lizenzrohlingen frei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passwo" & _
    "rteingabe erforderlich")
    Me.Button_LicenceToolUnlockLicenceWriter.UseVisualStyleBackColor = True
    '
    'Button_LicenceToolCreateBlankLicences
    '
    Me.Button_LicenceToolCreateBlankLicences.Location = New System.Drawing.Point(6, 90)
    Me.Button_LicenceToolCreateBlankLicences.Name = "Button_LicenceToolCreateBlankLicences"
    Me.Button_LicenceToolCreateBlankLicences.Size = New System.Drawing.Size(297, 23)
    Me.Button_LicenceToolCreateBlankLicences.TabIndex = 2
    Me.Button_LicenceToolCreateBlankLicences.Text = "neue Doc-Lizenzrohlinge erstellen"
    Me.ToolTip_Notes.SetToolTip(Me.Button_LicenceToolCreateBlankLicences, "Neue Lizenzrohlinge erstellen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Lizenzrohlinge sind Blankolizenzen, die durch Beschreiben (Ausstellen) personali" & _
    "siert und in Lizenzen gewandelt werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Passworteingabe erforderlich")
    Me.Button_LicenceToolCreateBlankLicences.UseVisualStyleBackColor = True
    '
    'TabControl_RightForContent
    '
    Me.TabControl_RightForContent.Controls.Add(Me.TabPage_ContentDummy)
    Me.TabControl_RightForContent.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TabControl_RightForContent.Location = New System.Drawing.Point(0, 0)
    Me.TabControl_RightForContent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.TabControl_RightForContent.Multiline = True
    Me.TabControl_RightForContent.Name = "TabControl_RightForContent"
    Me.TabControl_RightForContent.SelectedIndex = 0
    Me.TabControl_RightForContent.Size = New System.Drawing.Size(163, 712)
    Me.TabControl_RightForContent.TabIndex = 0
    Me.TabControl_RightForContent.Tag = ""
    '
    'TabPage_ContentDummy
    '
    Me.TabPage_ContentDummy.Location = New System.Drawing.Point(4, 24)
    Me.TabPage_ContentDummy.Name = "TabPage_ContentDummy"
    Me.TabPage_ContentDummy.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage_ContentDummy.Size = New System.Drawing.Size(155, 684)
    Me.TabPage_ContentDummy.TabIndex = 0
    Me.TabPage_ContentDummy.Text = "Dummy"
    Me.TabPage_ContentDummy.UseVisualStyleBackColor = True
    '
    'OpenFileDialog_AddLicence
    '
    Me.OpenFileDialog_AddLicence.DefaultExt = "Lizenz|*.spc"
    Me.OpenFileDialog_AddLicence.FileName = "Lizenz.spc"
    Me.OpenFileDialog_AddLicence.Filter = "Lizenz|*.spc"
    '
    'ToolTip_Notes
    '
    Me.ToolTip_Notes.ShowAlways = True
    '
    'NoFocus
    '
    Me.NoFocus.Location = New System.Drawing.Point(0, 0)
    Me.NoFocus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.NoFocus.Name = "NoFocus"
    Me.NoFocus.Size = New System.Drawing.Size(23, 22)
    Me.NoFocus.TabIndex = 0
    Me.NoFocus.TabStop = False
    Me.NoFocus.Text = "NoFocus"
    Me.ToolTip_Notes.SetToolTip(Me.NoFocus, "Textbox zum Verwerfen des Focus")
    Me.NoFocus.UseVisualStyleBackColor = True
    '
    'PictureBox_UndoRestore
    '
    Me.PictureBox_UndoRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PictureBox_UndoRestore.Cursor = System.Windows.Forms.Cursors.Hand
    Me.PictureBox_UndoRestore.Image = My.Resources.Resources.UndoRestore
    Me.PictureBox_UndoRestore.Location = New System.Drawing.Point(1021, 741)
    Me.PictureBox_UndoRestore.Name = "PictureBox_UndoRestore"
    Me.PictureBox_UndoRestore.Size = New System.Drawing.Size(16, 16)
    Me.PictureBox_UndoRestore.TabIndex = 30
    Me.PictureBox_UndoRestore.TabStop = False
    Me.ToolTip_Notes.SetToolTip(Me.PictureBox_UndoRestore, "Rückgängig" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - betrifft nur Änderungen der Datenbank" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Wie" & _
    "derherstellen von Änderungen an Dateien nicht möglich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - Rückgängigmachen von Änderungen an Dateien nicht möglich")
    '
    'PictureBox_LicenceManagerButtonShow
    '
    Me.PictureBox_LicenceManagerButtonShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PictureBox_LicenceManagerButtonShow.Image = My.Resources.Resources.LicenceGeneratorIcon
    Me.PictureBox_LicenceManagerButtonShow.Location = New System.Drawing.Point(1044, 741)
    Me.PictureBox_LicenceManagerButtonShow.Name = "PictureBox_LicenceManagerButtonShow"
    Me.PictureBox_LicenceManagerButtonShow.Size = New System.Drawing.Size(16, 16)
    Me.PictureBox_LicenceManagerButtonShow.TabIndex = 29
    Me.PictureBox_LicenceManagerButtonShow.TabStop = False
    Me.ToolTip_Notes.SetToolTip(Me.PictureBox_LicenceManagerButtonShow, "Lizenz-Manager" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " - nur für Softwarevertrieb")
    '
    'OpenFileDialog_AddFileVersion
    '
    Me.OpenFileDialog_AddFileVersion.DefaultExt = ""
    Me.OpenFileDialog_AddFileVersion.Filter = "Alle Dateien|*.*"
    '
    'ImageList_LoginUserToolBar
    '
    Me.ImageList_LoginUserToolBar.ImageStream = CType(resources.GetObject("ImageList_LoginUserToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList_LoginUserToolBar.Tag = ""
    Me.ImageList_LoginUserToolBar.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(0, "LoginUserConfidentialAdministrator.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(1, "LoginUserConfidentialManager.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(2, "LoginUserConfidentialViewer.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(3, "LoginUserExternalAdministrator.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(4, "LoginUserExternalManager.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(5, "LoginUserExternalViewer.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(6, "LoginUserHome.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(7, "LoginUserInternalAdministrator.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(8, "LoginUserInternalManager.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(9, "LoginUserInternalViewer.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(10, "LoginUserOfficialAdministrator.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(11, "LoginUserOfficialManager.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(12, "LoginUserOfficialViewer.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(13, "LoginUserSecretAdministrator.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(14, "LoginUserSecretManager.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(15, "LoginUserSecretViewer.png")
    Me.ImageList_LoginUserToolBar.Images.SetKeyName(16, "Wizard.png")
    '
    'OpenFileDialog_ImportDocumentNode
    '
    Me.OpenFileDialog_ImportDocumentNode.DefaultExt = "zip"
    Me.OpenFileDialog_ImportDocumentNode.Filter = "Doc-Manager ZIP-Dateien|*.zip"
    '
    'SaveFileDialog_ExportDocumentNode
    '
    Me.SaveFileDialog_ExportDocumentNode.DefaultExt = "zip"
    Me.SaveFileDialog_ExportDocumentNode.Filter = "Doc-Manager ZIP-Dateien|*.zip"
    '
    'OpenFileDialog_ImportDatabaseMatrix
    '
    Me.OpenFileDialog_ImportDatabaseMatrix.DefaultExt = "xlsx"
    Me.OpenFileDialog_ImportDatabaseMatrix.Filter = "Excel-Datei|*.xls;*.xlsx"
    '
    'SaveFileDialog_ExportExcelMatrix
    '
    Me.SaveFileDialog_ExportExcelMatrix.DefaultExt = "xlsx"
    Me.SaveFileDialog_ExportExcelMatrix.Filter = "Excel-Dateien|*.xlsx"
    '
    'ToolStripSeparator_PreviewE
    '
    Me.ToolStripSeparator_PreviewE.Name = "ToolStripSeparator_PreviewE"
    Me.ToolStripSeparator_PreviewE.Size = New System.Drawing.Size(6, 25)
    '
    'ToolStripLabel_SpireHint
    '
    Me.ToolStripLabel_SpireHint.Name = "ToolStripLabel_SpireHint"
    Me.ToolStripLabel_SpireHint.Size = New System.Drawing.Size(154, 22)
    Me.ToolStripLabel_SpireHint.Text = "(Vorschau bis max. 3 Seiten)"
    Me.ToolStripLabel_SpireHint.ToolTipText = "Um alle Seiten anzuzeigen, bitte das Dokument öffnen."
    '
    'Form_Main
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(1084, 761)
    Me.Controls.Add(Me.PictureBox_UndoRestore)
    Me.Controls.Add(Me.PictureBox_LicenceManagerButtonShow)
    Me.Controls.Add(Me.ToolStripContainer_ToolBar)
    Me.Controls.Add(Me.StatusStrip_Main)
    Me.Controls.Add(Me.NoFocus)
    Me.DoubleBuffered = True
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.MinimumSize = New System.Drawing.Size(640, 480)
    Me.Name = "Form_Main"
    Me.Text = ThisApplicationName
    Me.StatusStrip_Main.ResumeLayout(False)
    Me.StatusStrip_Main.PerformLayout()
    Me.ToolStrip_ToolBar.ResumeLayout(False)
    Me.ToolStrip_ToolBar.PerformLayout()
    Me.ToolStripContainer_ToolBar.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ToolBar.LeftToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ToolBar.LeftToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ToolBar.ResumeLayout(False)
    Me.ToolStripContainer_ToolBar.PerformLayout()
    Me.SplitContainer_TreeviewAndContent.Panel1.ResumeLayout(False)
    Me.SplitContainer_TreeviewAndContent.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer_TreeviewAndContent, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer_TreeviewAndContent.ResumeLayout(False)
    Me.TabControl_LeftForTreeView.ResumeLayout(False)
    Me.TabPage_Login.ResumeLayout(False)
    Me.Panel_LoginScroll.ResumeLayout(False)
    Me.Panel_LoginScroll.PerformLayout()
    Me.TableLayoutPanel_Login.ResumeLayout(False)
    Me.TableLayoutPanel_Login.PerformLayout()
    Me.TableLayoutPanel_LoginFormCenter.ResumeLayout(False)
    Me.GroupBox_Login.ResumeLayout(False)
    Me.GroupBox_Login.PerformLayout()
    Me.TableLayoutPanel_LoginLogoCenter.ResumeLayout(False)
    Me.TableLayoutPanel_LoginLogoCenter.PerformLayout()
    CType(Me.PictureBox_LoginLogo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage_DatabaseSource.ResumeLayout(False)
    Me.Panel_DatabaseSourceSettingsScroll.ResumeLayout(False)
    Me.TableLayoutPanel_DatabaseSourceSettings.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceExportCloudDirectory.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceExportCloudDirectory.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceExportCloudDirectory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceCloud.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceCloud.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceDatabase, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceAutoShowTreeDeepth.PerformLayout()
    CType(Me.NumericUpDown_DatabaseSourceAutoShowTreeDeepth, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox_DatabaseSourceAutoShowTreeDeepth, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceResetSettings.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceResetSettings.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceResetSettings, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceLicence.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceLicence.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceLicence, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceBackup.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceBackup.PerformLayout()
    CType(Me.NumericUpDown_DatabaseSourceBackupRemindDays, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox_DatabaseSourceBackup, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceExportDirectory.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceExportDirectory.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceExportDirectory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_DatabaseSourceOfflineDirectory.ResumeLayout(False)
    Me.GroupBox_DatabaseSourceOfflineDirectory.PerformLayout()
    CType(Me.PictureBox_DatabaseSourceOfflineDirectory, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage_TreeViewDocuments.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewDocuments.BottomToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewDocuments.BottomToolStripPanel.PerformLayout()
    Me.ToolStripContainer_TreeViewDocuments.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewDocuments.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewDocuments.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_TreeViewDocuments.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewDocuments.PerformLayout()
    Me.ToolStrip_TreeViewDocumentsBottom.ResumeLayout(False)
    Me.ToolStrip_TreeViewDocumentsBottom.PerformLayout()
    Me.ToolStrip_TreeViewDocumentsTop.ResumeLayout(False)
    Me.ToolStrip_TreeViewDocumentsTop.PerformLayout()
    Me.TabPage_TreeViewUsers.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewUsers.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewUsers.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewUsers.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_TreeViewUsers.ResumeLayout(False)
    Me.ToolStripContainer_TreeViewUsers.PerformLayout()
    Me.ToolStrip_TreeViewUsers.ResumeLayout(False)
    Me.ToolStrip_TreeViewUsers.PerformLayout()
    Me.TabPage_ContentLink.ResumeLayout(False)
    Me.ToolStripContainer_ContentLink.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentLink.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentLink.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ContentLink.ResumeLayout(False)
    Me.ToolStripContainer_ContentLink.PerformLayout()
    Me.TabControl_LinkTargetContent.ResumeLayout(False)
    Me.TabPage_ContentLinkNoTarget.ResumeLayout(False)
    Me.TableLayoutPanel_LinkNoTargetCenter.ResumeLayout(False)
    Me.TableLayoutPanel_LinkNoTargetCenter.PerformLayout()
    CType(Me.PictureBox_LinkNoTarget, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip_ContentLink.ResumeLayout(False)
    Me.ToolStrip_ContentLink.PerformLayout()
    Me.TabPage_ContentDocument.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocument.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocument.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocument.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ContentDocument.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocument.PerformLayout()
    Me.SplitContainer_DocumentFormAndFiles.Panel1.ResumeLayout(False)
    Me.SplitContainer_DocumentFormAndFiles.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer_DocumentFormAndFiles, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer_DocumentFormAndFiles.ResumeLayout(False)
    Me.TabControl_DocumentForm.ResumeLayout(False)
    Me.TabPage_ContentDocumentForm.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentForm.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentForm.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentForm.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ContentDocumentForm.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentForm.PerformLayout()
    CType(Me.DataGridView_Form, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip_ContentForm.ResumeLayout(False)
    Me.ToolStrip_ContentForm.PerformLayout()
    Me.TabControl_DocumentFile.ResumeLayout(False)
    Me.TabPage_ContentDocumentFile.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentFile.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentFile.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentFile.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ContentDocumentFile.ResumeLayout(False)
    Me.ToolStripContainer_ContentDocumentFile.PerformLayout()
    CType(Me.DataGridView_FileVersion, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip_ContentFile.ResumeLayout(False)
    Me.ToolStrip_ContentFile.PerformLayout()
    Me.ToolStrip_ContentDocument.ResumeLayout(False)
    Me.ToolStrip_ContentDocument.PerformLayout()
    Me.TabPage_ContentUser.ResumeLayout(False)
    Me.ToolStripContainer_ContentUser.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentUser.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_ContentUser.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_ContentUser.ResumeLayout(False)
    Me.ToolStripContainer_ContentUser.PerformLayout()
    Me.GroupBox_UserNotes.ResumeLayout(False)
    Me.GroupBox_UserInfo.ResumeLayout(False)
    Me.GroupBox_UserInfo.PerformLayout()
    Me.GroupBox_UserPasswordChange.ResumeLayout(False)
    Me.TableLayoutPanel_UserChangePassword.ResumeLayout(False)
    Me.TableLayoutPanel_UserChangePassword.PerformLayout()
    Me.ToolStrip_ContentUser.ResumeLayout(False)
    Me.ToolStrip_ContentUser.PerformLayout()
    Me.TabPage_ContentDocumentPreview.ResumeLayout(False)
    Me.ToolStripContainer_Preview.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer_Preview.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer_Preview.ResumeLayout(False)
    Me.ToolStripContainer_Preview.PerformLayout()
    Me.ToolStrip_ContentPreview.ResumeLayout(False)
    Me.ToolStrip_ContentPreview.PerformLayout()
    Me.TabPage_ContentInfo.ResumeLayout(False)
    Me.SplitContainer_Info.Panel1.ResumeLayout(False)
    Me.SplitContainer_Info.Panel2.ResumeLayout(False)
    CType(Me.SplitContainer_Info, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer_Info.ResumeLayout(False)
    Me.Panel_InfoWebBrowserPanel.ResumeLayout(False)
    Me.TabPage_LicenceManager.ResumeLayout(False)
    Me.Panel_LicenceManagerScroll.ResumeLayout(False)
    Me.GroupBox_LicenceManagerLicenceWriterQm.ResumeLayout(False)
    Me.GroupBox_LicenceManagerLicenceWriterQm.PerformLayout()
    CType(Me.PictureBox_LicenceManagerLicenceWriterQm, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_LicenceManagerLicences.ResumeLayout(False)
    Me.GroupBox_LicenceManagerLicences.PerformLayout()
    CType(Me.DataGridView_Licences, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox_LicenceManagerLicences, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_LicenceManagerLicenceWriter.ResumeLayout(False)
    Me.GroupBox_LicenceManagerLicenceWriter.PerformLayout()
    CType(Me.PictureBox_LicenceManagerLicenceWriter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox_LicenceManagerLicenceTools.ResumeLayout(False)
    Me.GroupBox_LicenceManagerLicenceTools.PerformLayout()
    CType(Me.NumericUpDown_LicenceToolCreateBlankQmLicences, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NumericUpDown_LicenceToolCreateBlankLicences, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox_LicenceManagerLicenceTools, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabControl_RightForContent.ResumeLayout(False)
    CType(Me.PictureBox_UndoRestore, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox_LicenceManagerButtonShow, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
