Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports DocManager.Database
Imports Spire.Doc
Imports Spire.Doc.Documents
Imports Spire.Doc.Fields
Imports Spire.Pdf
Imports Spire.Pdf.Graphics
Imports Spire.Presentation
Imports Spire.Xls
Imports Path = System.IO.Path

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drives the main form's login page, database-source page and licence generator.
    ''' RefreshDatabaseSettings and RefreshLicenceGenerator read state from DatabaseSourceSync, the
    ''' current licence, the database root node and My.Settings, and turn it into text, icons,
    ''' colours and enabled flags. The click handlers change that state (paths, licence, encryption
    ''' flag, backups) and then call RefreshView(True) to redraw. Logging in happens in the password
    ''' box's TextChanged handler: each keystroke compares the text with the chosen user's password
    ''' and logs in or out, while SaveAutoLogin and LoadAutoLogin keep the name and encrypted
    ''' password in My.Settings. LockCheckBox_DatabaseSourceEncryptDocuments is shared between
    ''' RefreshDatabaseSettings and the encryption checkbox handler, so a refresh leaves the
    ''' checkbox alone while its change is being handled.
    ''' </summary>
    Public Sub RefreshDatabaseSettings()
        'TextBoxen aktualisieren
        TextBox_DatabaseSourceCloudPath.Text = DatabaseSourceSync.GetCloudPathToShow
        TextBox_DatabaseSourceOfflineDirectoryPath.Text = DatabaseSourceSync.GetOfflinePathToShow
        TextBox_DatabaseSourceExportDirectoryPath.Text = DatabaseSourceSync.GetExportPathToShow
        TextBox_DatabaseSourceExportCloudDirectoryPath.Text = DatabaseSourceSync.GetExportCloudPathToShow
        ' The licence's ToString can span several lines, so line breaks become " - " to fit on one
        ' button line; with no licence the placeholder text is shown.
        Button_DatabaseSourceLicenceText.Text = If(GetCurrentLicence() IsNot Nothing, GetCurrentLicence.ToString.Replace(vbNewLine, " - "), "<keine Lizenz>")
        ' While the encryption handler runs, the lock is True and the checkbox is left untouched;
        ' otherwise it mirrors the database's DocumentsEncrypted flag, taken as False when there
        ' is no root node.
        If Not LockCheckBox_DatabaseSourceEncryptDocuments Then
            Dim DocumentsEncrypted As Boolean = If(GetCurrentDatabaseRootNode IsNot Nothing, GetCurrentDatabaseRootNode.DatabaseInfo.DocumentsEncrypted, False)
            ' Assigning Checked raises CheckedChanged, which runs the encryption handler; because
            ' checkbox and flag then match, that handler shows no prompt.
            If Not DocumentsEncrypted = CheckBox_DatabaseSourceEncryptDocuments.Checked Then _
                CheckBox_DatabaseSourceEncryptDocuments.Checked = DocumentsEncrypted
        End If

        ' The tooltips repeat each full path, which may be wider than its text box.
        ToolTip_Notes.SetToolTip(TextBox_DatabaseSourceCloudPath, TextBox_DatabaseSourceCloudPath.Text)
        ToolTip_Notes.SetToolTip(TextBox_DatabaseSourceOfflineDirectoryPath, TextBox_DatabaseSourceOfflineDirectoryPath.Text)
        ToolTip_Notes.SetToolTip(TextBox_DatabaseSourceExportDirectoryPath, TextBox_DatabaseSourceExportDirectoryPath.Text)
        ToolTip_Notes.SetToolTip(TextBox_DatabaseSourceExportCloudDirectoryPath,
                    TextBox_DatabaseSourceExportCloudDirectoryPath.Text)

        'Icons aktualisieren
        Dim DatabaseSourceIcon As System.Drawing.Image = Nothing
        ' A working cloud path wins over the offline directory; both cases use the same "True"
        ' image, and only the case where neither is usable differs.
        If DatabaseSourceSync.DatabaseInCloudPahtOk Then
            ' A Static local keeps the image from the first run of this line, so later refreshes
            ' reuse it instead of reading the resource again.
            Static CloudIcon As System.Drawing.Image = My.Resources.ApplicationDatabaseSourceDatabaseTrue
            DatabaseSourceIcon = CloudIcon
        ElseIf DatabaseSourceSync.DatabaseInOfflineDirectoryPathOk Then
            Static OfflineIcon As System.Drawing.Image = My.Resources.ApplicationDatabaseSourceDatabaseTrue
            DatabaseSourceIcon = OfflineIcon
        Else
            Static MissingIcon As System.Drawing.Image = My.Resources.ApplicationDatabaseSourceDatabaseFalse
            DatabaseSourceIcon = MissingIcon
        End If
        ToolStripButton_ToolBarIconDatabaseSource.Image = DatabaseSourceIcon
        ' Unlike the combined toolbar icon, each picture box shows the state of one location on
        ' its own.
        PictureBox_DatabaseSourceDatabase.Image = If(DatabaseSourceSync.DatabaseInCloudPahtOk,
            My.Resources.ApplicationDatabaseSourceDatabaseTrue,
            My.Resources.ApplicationDatabaseSourceDatabaseFalse)
        PictureBox_DatabaseSourceOfflineDirectory.Image = If(
            DatabaseSourceSync.DatabaseInOfflineDirectoryPathOk,
            My.Resources.ApplicationDatabaseSourceOfflineDirectoryTrue,
            My.Resources.ApplicationDatabaseSourceOfflineDirectoryFalse)
        PictureBox_DatabaseSourceExportCloudDirectory.Image = If(
            DatabaseSourceSync.ExportCloudDirectoryPathExist,
            My.Resources.ApplicationCloudDirectoryTrue,
            My.Resources.ApplicationCloudDirectoryFalse)
        PictureBox_DatabaseSourceExportDirectory.Image = If(
            DatabaseSourceSync.ExportWorkingFolderExist,
            My.Resources.ApplicationExportDirectoryTrue,
            My.Resources.ApplicationExportDirectoryFalse)
        ' The certificate counts as valid only for a full-version or time-limited licence; any
        ' other licence type, or no licence, shows the missing image. AndAlso ensures
        ' GetLicenceType is never called when there is no licence.
        PictureBox_DatabaseSourceLicence.Image = If(
            (GetCurrentLicence() IsNot Nothing) _
            AndAlso (GetCurrentLicence.GetLicenceType = Licence.LicenceType.FullVersionLicence _
                 Or GetCurrentLicence.GetLicenceType = Licence.LicenceType.TimeLimitedLicence),
                 My.Resources.ApplicationCertificateOk,
                 My.Resources.ApplicationCertificateMissing)

    End Sub

    ''' <summary>
    ''' Recomputes the licence tools from the typed tools password and the licence writer fields,
    ''' and rebinds the list of created licences.
    ''' </summary>
    Public Sub RefreshLicenceGenerator()
        ' Only an exact match with the tools password unlocks the tools below.
        Dim LicenceToolPasswortOk As Boolean = Licence.LicenceGeneratorToolsPassword = TextBox_LicenceToolsPassword.Text
        ' Flags input that no further typing can fix: longer than the password, or the same length
        ' but different. With a 6-character password, 3 typed characters are not flagged, while 6
        ' wrong characters are.
        Dim LicenceToolPasswortToLong As Boolean = (TextBox_LicenceToolsPassword.Text.Length > Licence.LicenceGeneratorToolsPassword.Length) _
                                               Or (TextBox_LicenceToolsPassword.Text.Length = Licence.LicenceGeneratorToolsPassword.Length _
                                               And Licence.LicenceGeneratorToolsPassword <> TextBox_LicenceToolsPassword.Text)

        ' Later assignments override earlier ones: default when empty, "require" for any text,
        ' "correct" on a match, "wrong" when too long. Match and too long cannot both be true,
        ' because equal length with a match is excluded from the second flag.
        TextBox_LicenceToolsPassword.BackColor = BoxColorDefault
        If TextBox_LicenceToolsPassword.Text.Length > 0 Then TextBox_LicenceToolsPassword.BackColor = BoxColorRequire
        If LicenceToolPasswortOk Then TextBox_LicenceToolsPassword.BackColor = BoxColorCorrect
        If LicenceToolPasswortToLong Then TextBox_LicenceToolsPassword.BackColor = BoxColorWrong

        ' Every licence tool control is gated by the same exact-match flag.
        NumericUpDown_LicenceToolCreateBlankLicences.Enabled = LicenceToolPasswortOk
        NumericUpDown_LicenceToolCreateBlankQmLicences.Enabled = LicenceToolPasswortOk
        Button_LicenceToolCreateBlankLicences.Enabled = LicenceToolPasswortOk
        Button_LicenceToolCreateBlankQmLicences.Enabled = LicenceToolPasswortOk
        Button_LicenceToolUnlockLicenceWriter.Enabled = LicenceToolPasswortOk
        Button_LicenceToolImportLicences.Enabled = LicenceToolPasswortOk
        Button_LicenceToolExportLicences.Enabled = LicenceToolPasswortOk
        Button_LicenceToolResetLicences.Enabled = LicenceToolPasswortOk

        ' Only letters are counted, so "AB GmbH" has 6 letters and passes.
        Dim CompanyOk As Boolean = TextBox_LicenceWriterCompany.Text.ToList.FindAll(Function(x) Char.IsLetter(x)).Count >= 3
        ' A street needs at least three letters and one digit, for example "Main St 5".
        Dim StreetOk As Boolean = TextBox_LicenceWriterStreet.Text.ToList.FindAll(Function(x) Char.IsLetter(x)).Count >= 3 _
                              And TextBox_LicenceWriterStreet.Text.ToList.FindAll(Function(x) Char.IsNumber(x)).Count >= 1
        ' A city needs at least three letters and three digits, so "12345 Town" passes and "Town"
        ' fails.
        Dim CityOk As Boolean = TextBox_LicenceWriterCity.Text.ToList.FindAll(Function(x) Char.IsLetter(x)).Count >= 3 _
                            And TextBox_LicenceWriterCity.Text.ToList.FindAll(Function(x) Char.IsNumber(x)).Count >= 3
        Dim EmailOk As Boolean = TextBox_LicenceWriterEmail.Text.ToList.FindAll(Function(x) x = "@").Count = 1 _
                             And TextBox_LicenceWriterEmail.Text.ToList.FindAll(Function(x) x = ".").Count >= 1 _
                             And TextBox_LicenceWriterEmail.Text.Count > 0 AndAlso
                             Char.IsLetter(TextBox_LicenceWriterEmail.Text.Last)

        ' The fields are coloured only while the licence manager is activated; otherwise they keep
        ' the default colour whatever they contain.
        TextBox_LicenceWriterCompany.BackColor = If(My.Settings.LicenceManagerActivated, If(CompanyOk, BoxColorCorrect, BoxColorWrong), BoxColorDefault)
        TextBox_LicenceWriterStreet.BackColor = If(My.Settings.LicenceManagerActivated, If(StreetOk, BoxColorCorrect, BoxColorWrong), BoxColorDefault)
        TextBox_LicenceWriterCity.BackColor = If(My.Settings.LicenceManagerActivated, If(CityOk, BoxColorCorrect, BoxColorWrong), BoxColorDefault)
        TextBox_LicenceWriterEmail.BackColor = If(My.Settings.LicenceManagerActivated, If(EmailOk, BoxColorCorrect, BoxColorWrong), BoxColorDefault)

        ' Submitting requires all four fields to be valid at once.
        Button_LicenceWriterSubmit.Enabled = CompanyOk And StreetOk And CityOk And EmailOk

        GroupBox_LicenceManagerLicenceWriter.Enabled = My.Settings.LicenceManagerActivated
        GroupBox_LicenceManagerLicences.Enabled = My.Settings.LicenceManagerActivated
        Button_LicenceWriterAddQmSubmit.Enabled = My.Settings.LicenceManagerActivated
        ' Replace swaps only the verb in the caption, so repeated refreshes leave the text stable.
        ' If the setting is on, "freischalten" becomes "sperren"; if it is off, the change is
        ' reversed.
        If My.Settings.LicenceManagerActivated Then Button_LicenceToolUnlockLicenceWriter.Text =
            Button_LicenceToolUnlockLicenceWriter.Text.Replace("freischalten", "sperren")
        If Not My.Settings.LicenceManagerActivated Then Button_LicenceToolUnlockLicenceWriter.Text =
            Button_LicenceToolUnlockLicenceWriter.Text.Replace("sperren", "freischalten")

        ' A new BindingSource on each refresh rebinds the grid to the current list of created
        ' licences. ClearSelection afterwards leaves no row selected after rebinding.
        Dim BindingSource As New BindingSource With {.DataSource = Licence.GetAllCreatedLicences}
        DataGridView_Licences.DataSource = BindingSource
        DataGridView_Licences.ClearSelection()

    End Sub


    '----------------------------------------------------------------------------------------------------------------------------
    'Page: Info
    '----------------------------------------------------------------------------------------------------------------------------
    Private Sub ToolStripButton_ToolBarIconLogin_Click(sender As Object, e As EventArgs) Handles ToolStripButton_ToolBarIconLogin.Click
        ' Each toolbar button switches the page, refreshes without a full reload (False) and parks
        ' focus on NoFocus. On the login page, the name box gets focus when no password has been
        ' typed.
        SetTabPageView(ViewEnum.Login)
        RefreshView(False)
        NoFocus.Focus()
        If TextBox_LoginUserPassword.Text = "" Then ComboBox_LoginUserName.Focus()
    End Sub

    Private Sub ToolStripButton_ToolBarIconDatabaseSource_Click(sender As Object, e As EventArgs) Handles ToolStripButton_ToolBarIconDatabaseSource.Click
        SetTabPageView(ViewEnum.DatabaseSource)
        RefreshView(False)
        NoFocus.Focus()
    End Sub

    Private Sub ToolStripButton_ToolBarIconDocuments_Click(sender As Object, e As EventArgs) Handles ToolStripButton_ToolBarIconDocuments.Click
        SetTabPageView(ViewEnum.Documents)
        RefreshView(False)
        NoFocus.Focus()
    End Sub

    Private Sub ToolStripButton_ToolBarIconUsers_Click(sender As Object, e As EventArgs) Handles ToolStripButton_ToolBarIconUsers.Click
        SetTabPageView(ViewEnum.Users)
        RefreshView(False)
        NoFocus.Focus()
    End Sub

    Private Sub ToolStripButton_ToolBarIconInfo_Click(sender As Object, e As EventArgs) Handles ToolStripButton_ToolBarIconInfo.Click
        ' Writes the embedded PDF into the temporary directory and opens it with its associated
        ' program. Write errors are ignored, so a copy left there earlier is still opened; if
        ' opening fails as well, nothing is shown.
        Dim FilePath As String = DatabaseSourceSync.TemporaryDirectory & "Doc-Manager Conditions.pdf"
        Try
            System.IO.Directory.CreateDirectory(DatabaseSourceSync.TemporaryDirectory)
            File.WriteAllBytes(FilePath, My.Resources.Doc_Manager_Conditions)
        Catch ex As Exception
        End Try
        'Open it in its associated application
        Try
            Process.Start(FilePath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton_Help_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Help.Click
        ' Same steps as the info button, using the embedded feature overview PDF.
        Dim FilePath As String = DatabaseSourceSync.TemporaryDirectory & "Doc-Manager Funktionsumfang.pdf"
        Try
            System.IO.Directory.CreateDirectory(DatabaseSourceSync.TemporaryDirectory)
            File.WriteAllBytes(FilePath, My.Resources.Doc_Manager_Funktionsumfang)
        Catch ex As Exception
        End Try
        'Open it in its associated application
        Try
            Process.Start(FilePath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Any change of user name clears the password, which runs the password TextChanged handler
    ''' too. A logged-in user is logged out with a full refresh; otherwise only the field colours
    ''' are updated.
    ''' </summary>
    Private Sub ComboBox_HomeUserName_AnyChanged(sender As Object, e As EventArgs) _
        Handles ComboBox_LoginUserName.TextChanged, ComboBox_LoginUserName.SelectedValueChanged
        TextBox_LoginUserPassword.Text = ""
        If User.GetCurrentUser IsNot Nothing Then
            User.SetCurrentUser(Nothing)
            RefreshView(True)
        Else
            RefreshHomePasswortInputFieldColors()
        End If
    End Sub

    ''' <summary>
    ''' Both name handlers run on SelectedValueChanged; this one moves focus to the password box
    ''' after a name is picked.
    ''' </summary>
    Private Sub ComboBox_HomeUserName_SelectedValueChanged(sender As Object, e As EventArgs) _
        Handles ComboBox_LoginUserName.SelectedValueChanged
        TextBox_LoginUserPassword.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the name box moves on to the password, as picking from the list does.
    ''' </summary>
    Private Sub ComboBox_HomeUserName_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox_LoginUserName.KeyDown
        If e.KeyCode = Keys.Enter Then TextBox_LoginUserPassword.Focus()
    End Sub

    Public Sub TextBox_HomeUserPassword_TextChanged(sender As Object, e As EventArgs) _
        Handles TextBox_LoginUserPassword.TextChanged

        'Folgender Block ist ein Hack zur Behebung eines Bugs in der MS-Walzsteuerung (erst einloggen -> Laufwerk verbinden -> ganz schnell ausloggen -> danach ist ctrl+v verdammt langsam)
        System.Threading.Thread.Sleep(10)

        ' The name is matched after Str.CutFollowingSpace; Find gives the first user with that
        ' name, or Nothing.
        Dim CurrentUser As User = User.GetAllUsers.Find(Function(x) x.Name = Str.CutFollowingSpace(ComboBox_LoginUserName.Text))
        ' In VB a Nothing string equals "", so a user with an empty or missing password can never
        ' log in here, even with an empty password box.
        If CurrentUser IsNot Nothing AndAlso
           TextBox_LoginUserPassword.Text = CurrentUser.GetPassword AndAlso
           CurrentUser.GetPassword <> vbNullString Then
            'alle Standardpasswörter erfolgreich eingiben = Home
            If User.GetCurrentUser Is Nothing Then
                ' SaveAutoLogin runs before the login, so it stores the name and password just
                ' typed if auto-login is ticked.
                SaveAutoLogin()
                User.SetCurrentUser(CurrentUser)
                RefreshView(True)
                ' Update paints the refreshed form before the half-second pause, which blocks the
                ' UI thread.
                Me.Update()
                System.Threading.Thread.Sleep(500)
                ' Each top-level node is expanded to the depth set in My.Settings, then the first
                ' node is scrolled into view.
                For Each NODE As TreeNode In TreeView_Documents.Nodes
                    NODE.SubItemsExpand(My.Settings.AutoShowTreeDeepth)
                Next
                If TreeView_Documents.Nodes.Count > 0 AndAlso TreeView_Documents.Nodes(0) IsNot Nothing Then TreeView_Documents.Nodes(0).EnsureVisible()

                ' Switches to the documents page only if the login page is still showing, by
                ' calling the toolbar handler directly.
                If CurrentView = ViewEnum.Login Then ToolStripButton_ToolBarIconDocuments_Click(Nothing, Nothing)

                ' A Date left at Nothing has the default value, so on first use the reminder date
                ' is set to today without a time part.
                If My.Settings.RemindToDoBackupLastBackupNotificationDate = Nothing Then _
                    My.Settings.RemindToDoBackupLastBackupNotificationDate = Date.Parse(Now.ToString("dd.MM.yyyy"))
                ' The reminder needs the checkbox ticked, a working cloud database and a logged-in
                ' administrator. Because evaluation runs left to right, the permission check is
                ' called only after the user check is true.
                If CheckBox_DatabaseSourceBackupRemindEnabled.Checked _
                   And DatabaseSourceSync.DatabaseInCloudPahtOk _
                   And (User.GetCurrentUser IsNot Nothing) _
                   AndAlso User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Administrator) Then
                    ' If the last reminder was 10 days ago and the setting is 7, then 10 ≥ 7 and
                    ' the prompt appears. The date is stored at midnight, so TotalDays includes
                    ' today's hours.
                    If Now.Subtract(My.Settings.RemindToDoBackupLastBackupNotificationDate).TotalDays >= NumericUpDown_DatabaseSourceBackupRemindDays.Value Then
                        If MessageBox.Show("Es wurde seit mindestens " & NumericUpDown_DatabaseSourceBackupRemindDays.Value _
                                           & " Tagen kein Backup mehr erstellt." _
                                           & vbNewLine & "Soll ein Backup jetzt erstellt werden?",
                                           "Backup erstellen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' Yes runs the backup button handler; the reminder date is reset below
                            ' either way, so cancelling its folder dialog still delays the next
                            ' reminder.
                            Button_DatabaseSourceSelectBackupPath_Click(Nothing, Nothing)
                        Else
                            MessageBox.Show("Sie werden wieder in " & NumericUpDown_DatabaseSourceBackupRemindDays.Value _
                                           & " Tagen daran erinnert.",
                                           "Nächste Erinnerung", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        ' Resetting after either answer makes the next reminder come the
                        ' configured number of days from today.
                        My.Settings.RemindToDoBackupLastBackupNotificationDate = Date.Parse(Now.ToString("dd.MM.yyyy"))
                        My.Settings.Save()
                    End If
                End If
            End If
        Else
            'home -> nicht alle Passwörter erfolgreich eingiben
            If User.GetCurrentUser IsNot Nothing Then
                ' A mismatch logs out any current user, so editing the password box after login
                ' logs the user out.
                User.SetCurrentUser(Nothing)
                RefreshView(True)
            Else
                ' With no one logged in, only the field colours follow the typed text.
                RefreshHomePasswortInputFieldColors()
            End If
        End If
    End Sub

    Private Sub TextBox_HomeUserPassword_GotFocus(sender As Object, e As EventArgs) Handles TextBox_LoginUserPassword.GotFocus
        ' Clearing a filled password box runs TextChanged, which logs out any current user; focus
        ' then returns to the name box.
        If TextBox_LoginUserPassword.Text <> "" Then
            TextBox_LoginUserPassword.Text = ""
            ComboBox_LoginUserName.Focus()
        End If
    End Sub

    Private Sub CheckBox_HomeAutoLogin_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LoginAutoLogin.CheckedChanged
        ' Each toggle is saved at once, including clearing the stored credentials when the box is
        ' unticked.
        SaveAutoLogin()
    End Sub

    ''' <summary>
    ''' When auto-login is off, empty name and password are stored. The password is trimmed and
    ''' encrypted with a constant salt that LoadAutoLogin must use too.
    ''' </summary>
    Public Sub SaveAutoLogin()
        Const Salt As String = "Salt"
        My.Settings.AutoLoginUserName = If(CheckBox_LoginAutoLogin.Checked, Str.CutFollowingSpace(ComboBox_LoginUserName.Text), "")
        My.Settings.AutoLoginPassword = If(CheckBox_LoginAutoLogin.Checked,
                                           Crypt.EncryptString(Str.CutFollowingSpace(TextBox_LoginUserPassword.Text), Salt), "")
        My.Settings.AutoLogin = CheckBox_LoginAutoLogin.Checked
        My.Settings.Save()
    End Sub

    Public Sub LoadAutoLogin()
        Const Salt As String = "Salt"
        ' The handler is detached while the checkbox is set, so SaveAutoLogin does not overwrite
        ' the stored values with the still-empty fields.
        RemoveHandler CheckBox_LoginAutoLogin.CheckedChanged, AddressOf CheckBox_HomeAutoLogin_CheckedChanged
        CheckBox_LoginAutoLogin.Checked = My.Settings.AutoLogin
        AddHandler CheckBox_LoginAutoLogin.CheckedChanged, AddressOf CheckBox_HomeAutoLogin_CheckedChanged
        ' The name is set before the password, because a name change clears the password box.
        ' Setting the password last runs TextChanged, which logs in if it matches.
        ComboBox_LoginUserName.Text = My.Settings.AutoLoginUserName
        TextBox_LoginUserPassword.Text = Crypt.DecryptString(My.Settings.AutoLoginPassword, Salt)
    End Sub


    '----------------------------------------------------------------------------------------------------------------------------
    'Page: Datenbankquelle
    '----------------------------------------------------------------------------------------------------------------------------
    Private Sub Button_DatabaseSourceSelectCloudPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceSelectCloudPath.Click
        ' Each path dialog starts at the current path. On OK a backslash is appended, because
        ' SelectedPath has no trailing separator, and the whole view is refreshed.
        FolderBrowserDialog_SelectDirectory.SelectedPath = DatabaseSourceSync.GetCurrentCloudPath
        FolderBrowserDialog_SelectDirectory.Description = "Für das Stammverzeichnis der Datenbank muss ein leerer Ordner ausgewählt werden, oder einer, in dem sich bereits eine Datenbank befindet!"
        If FolderBrowserDialog_SelectDirectory.ShowDialog() = DialogResult.OK Then
            DatabaseSourceSync.SetCloudPath(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            RefreshView(True)
        End If
    End Sub

    Private Sub Button_DatabaseSourceClearCloudPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceClearCloudPath.Click
        ' An empty string clears the cloud path; the other clear buttons do the same for their
        ' paths.
        DatabaseSourceSync.SetCloudPath("")
        RefreshView(True)
    End Sub

    Private Sub Button_DatabaseSourceSelectOfflineDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceSelectOfflineDirectoryPath.Click
        FolderBrowserDialog_SelectDirectory.SelectedPath = DatabaseSourceSync.GetCurrentOfflinePath
        FolderBrowserDialog_SelectDirectory.Description = "Für den Offlinemodus muss ein leerer Ordner ausgewählt werden, in dem eine Schattenkopie der Datenbank abgelegt wird!"
        If FolderBrowserDialog_SelectDirectory.ShowDialog() = DialogResult.OK Then
            ' The offline directory is stored the same way, with a trailing backslash.
            DatabaseSourceSync.SetOfflineDirectoryPath(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            RefreshView(True)
        End If
    End Sub

    Private Sub Button_DatabaseSourceClearOfflineDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceClearOfflineDirectoryPath.Click
        DatabaseSourceSync.SetOfflineDirectoryPath("")
        RefreshView(True)
    End Sub

    Private Sub Button_DatabaseSourceSelectExportDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceSelectExportDirectoryPath.Click
        FolderBrowserDialog_SelectDirectory.SelectedPath = DatabaseSourceSync.GetCurrentExportPath
        FolderBrowserDialog_SelectDirectory.Description = "Als Exportverzeichnis kann ein beliebiger Ordner ausgewählt werden."
        If FolderBrowserDialog_SelectDirectory.ShowDialog() = DialogResult.OK Then
            ' The export directory is passed to SetWorkingPath.
            DatabaseSourceSync.SetWorkingPath(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            RefreshView(True)
        End If
    End Sub

    Private Sub Button_DatabaseSourceClearExportDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceClearExportDirectoryPath.Click
        DatabaseSourceSync.SetWorkingPath("")
        RefreshView(True)
    End Sub

    Private Sub Button_DatabaseSourceSelectExportCloudDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceSelectExportCloudDirectoryPath.Click
        FolderBrowserDialog_SelectDirectory.SelectedPath = DatabaseSourceSync.GetCurrentExportCloudPath
        FolderBrowserDialog_SelectDirectory.Description = "Als Cloudverzeichnis kann ein beliebiger Ordner ausgewählt werden."
        If FolderBrowserDialog_SelectDirectory.ShowDialog() = DialogResult.OK Then
            ' The export cloud directory goes through SetCloudExportPath.
            DatabaseSourceSync.SetCloudExportPath(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            RefreshView(True)
        End If
    End Sub

    Private Sub Button_DatabaseSourceClearExportCloudDirectoryPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceClearExportCloudDirectoryPath.Click
        DatabaseSourceSync.SetCloudExportPath("")
        RefreshView(True)
    End Sub

    ''' <summary>
    ''' After confirming and picking a file, the licence is loaded into the current database info if
    ''' there is one; the view is refreshed once a file has been chosen.
    ''' </summary>
    Public Sub Button_DatabaseSourceLicenceAdd_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceLicenceAdd.Click
        If MessageBox.Show("Bitte wählen Sie eine gültige Lizenzdatei aus, mit der die Datenbank aktiviert werden soll.", "Lizenz auswählen", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
            If OpenFileDialog_AddLicence.ShowDialog() = DialogResult.OK Then
                If GetCurrentDatabaseInfo() IsNot Nothing Then GetCurrentDatabaseInfo.LoadNewLicence(OpenFileDialog_AddLicence.FileName)
                RefreshView(True)
            End If
        End If
    End Sub

    Private Sub Button_DatabaseSourceLicenceClear_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceLicenceClear.Click
        ' Removes the licence from the current database info and redraws its text and icon.
        GetCurrentDatabaseInfo.DeleteLicence()
        RefreshView(True)
    End Sub

    ''' <summary>
    ''' Public so the login reminder can call it. The dialog starts at the export path; a backup is
    ''' made only on OK, and then today is recorded so the reminder counts from this backup.
    ''' </summary>
    Public Sub Button_DatabaseSourceSelectBackupPath_Click(sender As Object, e As EventArgs) Handles Button_DatabaseSourceSelectBackupPath.Click
        FolderBrowserDialog_SelectDirectory.SelectedPath = DatabaseSourceSync.GetCurrentExportPath
        FolderBrowserDialog_SelectDirectory.Description = "Im ausgewählten Backup-Ordner wird ein Unterordner mit dem letzten Änderungsdatum der Datenbank erstellt."
        If FolderBrowserDialog_SelectDirectory.ShowDialog() = DialogResult.OK Then
            DatabaseSourceSync.BackupDatabase(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            My.Settings.RemindToDoBackupLastBackupNotificationDate = Date.Parse(Now.ToString("dd.MM.yyyy"))
            My.Settings.Save()
        End If
    End Sub

    Private Sub CheckBox_DatabaseSourceEncryptDocuments_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_DatabaseSourceEncryptDocuments.CheckedChanged
        ' Holds the lock so that any refresh during this handler does not reset the checkbox.
        LockCheckBox_DatabaseSourceEncryptDocuments = True

        Dim RootNode As Database.Node = GetCurrentDatabaseRootNode()

        ' Acts only when the checkbox differs from the database flag. On OK the flag is set and
        ' re-encryption is triggered through DatabaseSourceSync; on Cancel the checkbox is flipped
        ' back. That re-enters this handler, which finds both values equal and does nothing.
        If RootNode IsNot Nothing _
            AndAlso (RootNode.DatabaseInfo.DocumentsEncrypted <> CheckBox_DatabaseSourceEncryptDocuments.Checked) Then
            'Hinweisanzeige + Bestätigung

            If MessageBox.Show("Bitte warten Sie im Folgenden, bis die Dokumente in der Datenbank kompett ver- bzw. entschlüsselt wurden.",
                               "Dokumentenverschlüsselung geändert", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                'Änderungen vornehmen
                If RootNode IsNot Nothing Then RootNode.DatabaseInfo.DocumentsEncrypted = CheckBox_DatabaseSourceEncryptDocuments.Checked

                'Dokumente bearbeiten
                DatabaseSourceSync.SetDatabaseEncryptionHasChanged()
            Else
                'Änderung rückgängig machen
                CheckBox_DatabaseSourceEncryptDocuments.Checked = Not CheckBox_DatabaseSourceEncryptDocuments.Checked
            End If

        End If

        ' Releases the lock, so later refreshes mirror the database flag into the checkbox again.
        LockCheckBox_DatabaseSourceEncryptDocuments = False
    End Sub

End Class
