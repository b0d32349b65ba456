Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports DocManager.Database
Imports Spire.Pdf
Imports Spire.PdfViewer.Forms
Imports System.Security.Cryptography

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Home, User and Option"

    Public Sub RefreshHome()

        Dim CurrentUser As User = User.GetCurrentUser

        ' The list is rebuilt on each refresh: an empty entry first, then every user name in tree
        ' order.
        If ComboBox_LoginUserName.Items.Count > 0 Then ComboBox_LoginUserName.Items.Clear()
        ComboBox_LoginUserName.Items.Add("")
        ComboBox_LoginUserName.Items.AddRange((From x As User In User.GetAllUsers Select x.Name).ToArray)

        Dim CurrentUserLoginName As String = If(CurrentUser IsNot Nothing, CurrentUser.Name, "")
        If Not ComboBox_LoginUserName.Text = CurrentUserLoginName Then ComboBox_LoginUserName.Text = CurrentUserLoginName

        ' When a user is logged in, the box gets that user's decrypted password, so the colour
        ' check below sees it as correct.
        TextBox_LoginUserPassword.Text = If(CurrentUser IsNot Nothing, CurrentUser.GetPassword, "")
        RefreshHomePasswortInputFieldColors()

        ' With a database loaded but no name chosen, auto-login is switched off.
        If ComboBox_LoginUserName.Text = "" And GetCurrentDatabaseRootNode() IsNot Nothing Then CheckBox_LoginAutoLogin.Checked = False
        If CurrentView = ViewEnum.Login And ComboBox_LoginUserName.Text = "" And GetCurrentDatabaseRootNode() IsNot Nothing Then ComboBox_LoginUserName.Focus()
        If CurrentUser IsNot Nothing Then TextBox_LoginUserLoginTip.Text = "Der Benutzer " & Str.Quotes(CurrentUser.Name) & " ist eingeloggt!" Else TextBox_LoginUserLoginTip.Text = ""

        ' The hint is shown for as long as the first administrator still has the default password.
        If User.IsDefaultAdminPasswordSet() = True Then
            TextBox_LoginUserAdminDefaultPasswortTip.Text = "Das Standardpasswort des Benutzers " & Str.Quotes(User.GetAdminDefaultUserName) & " ist " & Str.Quotes(User.GetAdminDefaultPassword) & " und sollte in den Benutzer-Einstellungen geändert werden!"
        Else
            TextBox_LoginUserAdminDefaultPasswortTip.Text = ""
        End If

        Dim text As String = ""
        text &= "© " & Now.Year & vbCrLf & "Beispiel AG (www.beispiel-ag.example) " & vbCrLf & "Muster Engineering (www.muster-engineering.example)" & vbCrLf & vbCrLf
        If GetCurrentLicence() IsNot Nothing Then
            text &= GetCurrentLicence.ToString
        End If
        TextBox_LoginInfo.Text = text

    End Sub

    Private Sub RefreshHomePasswortInputFieldColors()

        ' Matches the typed name against all users without regard to case.
        Dim UserInDatabase As User = User.GetAllUsers.Find(Function(x) x.Name.ToLower = ComboBox_LoginUserName.Text.ToLower)

        Dim IsUserLoggedIn As Boolean = User.GetCurrentUser IsNot Nothing
        Dim IsUserNameInDatabase As Boolean = UserInDatabase IsNot Nothing
        ' A name is unknown only when no list entry starts with the typed text, ignoring case.
        ' Because of this, a partly typed name is not marked wrong: typing "adm" while
        ' Administrator is in the list matches at position 0.
        Dim IsUserNameUnknown As Boolean = ComboBox_LoginUserName.Text.Length > 0 And ComboBox_LoginUserName.Items.OfType(Of String).ToList.Find(Function(x) x.ToLower.IndexOf(ComboBox_LoginUserName.Text.ToLower) = 0) Is Nothing
        ' Shorter input is left unjudged while typing. For example, with a stored password of 5
        ' characters, 3 typed characters are not yet wrong, but 5 that differ are. A user with an
        ' empty stored password is always marked wrong.
        Dim IsPasswordWrong As Boolean = UserInDatabase IsNot Nothing AndAlso ((TextBox_LoginUserPassword.Text.Length >= UserInDatabase.GetPassword.Length AndAlso TextBox_LoginUserPassword.Text <> UserInDatabase.GetPassword) Or UserInDatabase.GetPassword = "")

        ' Colours are set in rising priority: default, then required, then correct, then wrong,
        ' and finally default again when no database is loaded. Later lines overwrite earlier
        ' ones.
        ComboBox_LoginUserName.BackColor = BoxColorDefault
        TextBox_LoginUserPassword.BackColor = BoxColorDefault

        If IsUserLoggedIn = False Then ComboBox_LoginUserName.BackColor = BoxColorRequire
        If IsUserLoggedIn = False And IsUserNameInDatabase = True Then TextBox_LoginUserPassword.BackColor = BoxColorRequire

        If IsUserLoggedIn = True Or IsUserNameInDatabase = True Then ComboBox_LoginUserName.BackColor = BoxColorCorrect
        If IsUserLoggedIn = True Then TextBox_LoginUserPassword.BackColor = BoxColorCorrect

        If IsUserNameUnknown = True Then ComboBox_LoginUserName.BackColor = BoxColorWrong
        If IsPasswordWrong = True Then TextBox_LoginUserPassword.BackColor = BoxColorWrong

        If GetCurrentDatabaseRootNode() Is Nothing Then ComboBox_LoginUserName.BackColor = BoxColorDefault
        If GetCurrentDatabaseRootNode() Is Nothing Then TextBox_LoginUserPassword.BackColor = BoxColorDefault

        ComboBox_LoginUserName.Enabled = True
        ' The password can only be entered once the name matches a user.
        TextBox_LoginUserPassword.Enabled = IsUserNameInDatabase

    End Sub

    Public Sub RefreshLink()

        Dim link As Link = GetSelectedLink()

        If link Is Nothing Then Exit Sub

        ToolStripComboBox_Link.Items.Clear()
        ToolStripComboBox_Link.Items.Add("")
        ToolStripComboBox_Link.AutoCompleteCustomSource.Clear()
        ToolStripComboBox_Link.AutoCompleteCustomSource.Add("")

        ' Lists only documents the current user may see; with no one logged in, only the blank
        ' entry is left.
        For Each item As Document In Document.GetAllDocuments.FindAll(Function(x) User.HasCurrentUserPermissionToViewLevel(x.ViewLevel))

            Dim NewText As String = ""
            ' Indents two spaces per tree level, where GetTreeDepth(0) is 0 for the documents root
            ' and 1 for its children, so the drop-down shows the hierarchy. The auto-complete list
            ' gets the text without indent.
            For n = 0 To item.GetRelatedNode.GetTreeDepth(0) - 1 : NewText &= "  " : Next
            NewText &= "- " & item.ToStringWithId

            ToolStripComboBox_Link.Items.Add(NewText)
            ToolStripComboBox_Link.AutoCompleteCustomSource.Add(item.ToStringWithId)

        Next

        ToolStripComboBox_Link.Text = If(link.GetTargetDocument IsNot Nothing, link.GetTargetDocument.ToString, "")
        PictureBox_LinkNoTarget.Visible = link.GetTargetDocument Is Nothing
        TableLayoutPanel_LinkNoTargetCenter.Visible = link.GetTargetDocument Is Nothing
        ' An empty box, meaning no target, is marked as wrong.
        ToolStripComboBox_Link.BackColor = If(ToolStripComboBox_Link.Text = "", BoxColorWrong, BoxColorDefault)

    End Sub

    Public Sub RefreshDocument()

        ' A selected link shows its target's data. A link without a target leaves the fields as
        ' they were.
        Dim document As Document = If(GetSelectedLink() Is Nothing, GetSelectedDocument(), GetSelectedLink.GetTargetDocument)

        If document Is Nothing Then Exit Sub
        ToolStripTextBox_DocumentId.Text = document.Id
        ToolStripTextBox_DocumentName.Text = document.Name
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_DocumentViewLevel, document.ViewLevel.ToString)
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_DocumentColor, document.Coloring.ToString)
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_DocumentHidden, document.Hidden.ToString)
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_DocumentExportCloud, document.ExportCloud.ToString)

    End Sub

    Public Sub RefreshUser()

        ' The window title carries the logged-in user's name, so it is refreshed even when no user
        ' is selected.
        Me.Text = ThisApplicationName & " - v" & ApplicationVersion & If(User.GetCurrentUser IsNot Nothing, " - " & User.GetCurrentUser.Name, "")

        Dim SelectedUser As User = Me.GetSelectedUser

        If SelectedUser Is Nothing Then Exit Sub

        ToolStripTextBox_UserName.Text = SelectedUser.Name
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_UserViewLevel, SelectedUser.ViewLevel.ToString)
        ToolStripDropDownButtonLoadValue(ToolStripDropDownButton_UserAccessLevel, SelectedUser.AccessLevel.ToString)

        'Passwort change fields clear
        TextBox_UserOldPassword.Text = ""
        TextBox_UserNewPassword.Text = ""
        TextBox_UserNewPasswordRepeat.Text = ""
        Button_UserPasswordChangeConfirm.Enabled = False

        Dim Text As String = ""
        ' Builds the rights sentence from the access level: Manager (1) or Administrator (0) adds
        ' editing, and only Administrator adds deleting. For example, a Viewer (2) gets viewing
        ' only, with the "not deleting" ending.
        Text &= If(GetSelectedUser.Name = "", "Der namenlose Benutzer", "Der Benutzer " & Str.Quotes(GetSelectedUser.Name)) & " verfügt über " & Str.Quotes(User.GetAccessLevelClearText(GetSelectedUser.AccessLevel)) & "-Rechte und darf somit Dokumente betrachten"
        Text &= If(GetSelectedUser.AccessLevel <= User.AccessLevelEnum.Manager, ", bearbeiten", "")
        Text &= If(GetSelectedUser.AccessLevel <= User.AccessLevelEnum.Administrator, " und löschen", ", aber nicht löschen")
        Text &= ". "
        Text &= "Mit dem eingestellten Leserecht " & Str.Quotes(User.GetViewLevelClearText(GetSelectedUser.ViewLevel)) & " können Dokumente eingesehen werden, die als " & Str.Quotes(User.GetViewLevelClearText(GetSelectedUser.ViewLevel)) & " oder niedriger eingestuft sind. " & vbNewLine & vbNewLine
        ' Counts the file versions whose Author matches this user's name exactly.
        Text &= If(GetSelectedUser.Name = "", "Der namenlose Benutzer", GetSelectedUser.Name) & " ist in " & FileVersion.GetAllFileVersionItems.FindAll(Function(x) x.Author = GetSelectedUser.Name).Count & " Dateiversionen als Autor eingetragen. "
        Text &= vbNewLine & vbNewLine
        Text &= If(GetSelectedUser.IsUserRootNode = True, "Als zuerst erstellter Administrator kann dieser Benutzer umbennant, aber nicht gelöscht werden. Die für Ihn eingestellten Berechtigungen sind maximal und unveränderbar.", "")
        TextBox_UserInfo.Text = Text

        RefreshPasswortInputFields()

        If CurrentView = ViewEnum.Users Then
            ' BeginInvoke posts the assignment, so the help text is set after the current event
            ' has finished.
            Me.BeginInvoke(Sub()
                               RichTextBox_UsersHelp.Rtf = My.Resources.UsersHelpRtf
                           End Sub)
        End If


    End Sub

    Private Sub RefreshPasswortInputFields()

        ' The same minimum that User.ChangePassword enforces.
        Dim MinimumLengthNew As Integer = 4

        Dim UserHasNoPassword As Boolean = GetSelectedUser.GetPassword = ""
        ' With no stored password, an empty old-password box counts as correct, which unlocks the
        ' new-password box.
        Dim OldPasswordIsCorrect As Boolean = TextBox_UserOldPassword.Text = GetSelectedUser.GetPassword
        Dim TextBox_UserOldPasswordAtLeastLengthOld As Boolean = TextBox_UserOldPassword.Text.Count >= GetSelectedUser.GetPassword.Length
        Dim TextBox_UserNewPasswordAtLeastLengthNew As Boolean = TextBox_UserNewPassword.Text.Count >= MinimumLengthNew
        ' The repeat counts as complete once the new password meets the minimum and the repeat is
        ' at least as long; only then is a mismatch shown as wrong.
        Dim TextBox_UserNewPasswordRepeatAtLeastLengthNewPasswort As Boolean = TextBox_UserNewPasswordAtLeastLengthNew And TextBox_UserNewPasswordRepeat.Text.Count >= TextBox_UserNewPassword.Text.Count
        Dim TextBox_UserNewPasswordRepeatIsValid As Boolean = TextBox_UserNewPasswordRepeatAtLeastLengthNewPasswort And TextBox_UserNewPasswordRepeat.Text = TextBox_UserNewPassword.Text
        Dim ButtonConfirmIsEnabled As Boolean = TextBox_UserNewPasswordRepeatIsValid

        'REFRESH PASSWORD FIELDS

        TextBox_UserOldPassword.BackColor = BoxColorDefault
        TextBox_UserNewPassword.BackColor = BoxColorDefault
        TextBox_UserNewPasswordRepeat.BackColor = BoxColorDefault
        ' Later lines overwrite earlier colours, so the wrong states set at the end win over the
        ' correct ones.
        If UserHasNoPassword = True Or (OldPasswordIsCorrect = True And TextBox_UserNewPasswordAtLeastLengthNew = False) Then TextBox_UserNewPassword.BackColor = BoxColorWrong
        If OldPasswordIsCorrect = True And TextBox_UserNewPasswordAtLeastLengthNew = True Then TextBox_UserNewPasswordRepeat.BackColor = BoxColorRequire
        If OldPasswordIsCorrect = True And UserHasNoPassword = False Then TextBox_UserOldPassword.BackColor = BoxColorCorrect
        If TextBox_UserNewPasswordAtLeastLengthNew = True Then TextBox_UserNewPassword.BackColor = BoxColorCorrect
        If TextBox_UserNewPasswordRepeatIsValid = True Then TextBox_UserNewPasswordRepeat.BackColor = BoxColorCorrect
        If TextBox_UserOldPasswordAtLeastLengthOld = True And OldPasswordIsCorrect = False Then TextBox_UserOldPassword.BackColor = BoxColorWrong
        If TextBox_UserNewPasswordRepeatAtLeastLengthNewPasswort = True And TextBox_UserNewPasswordRepeatIsValid = False Then TextBox_UserNewPassword.BackColor = BoxColorWrong
        If TextBox_UserNewPasswordRepeatAtLeastLengthNewPasswort = True And TextBox_UserNewPasswordRepeatIsValid = False Then TextBox_UserNewPasswordRepeat.BackColor = BoxColorWrong

        ' All three inputs and the confirm button also depend on
        ' DatabaseSourceSync.DatabaseInCloudPahtOk.
        TextBox_UserOldPassword.Enabled = UserHasNoPassword = False And DatabaseSourceSync.DatabaseInCloudPahtOk
        TextBox_UserNewPassword.Enabled = (OldPasswordIsCorrect) And DatabaseSourceSync.DatabaseInCloudPahtOk
        TextBox_UserNewPasswordRepeat.Enabled = TextBox_UserNewPasswordAtLeastLengthNew And DatabaseSourceSync.DatabaseInCloudPahtOk
        Button_UserPasswordChangeConfirm.Enabled = ButtonConfirmIsEnabled And DatabaseSourceSync.DatabaseInCloudPahtOk

        ' Users without a password see neither the old-password box nor its label.
        TextBox_UserOldPassword.Visible = UserHasNoPassword = False
        Label_UserOldPassword.Visible = UserHasNoPassword = False

        ' Clearing the later fields whenever an earlier step fails forces the steps to be entered
        ' in order.
        If OldPasswordIsCorrect = False Then TextBox_UserNewPassword.Text = ""
        If OldPasswordIsCorrect = False Then TextBox_UserNewPasswordRepeat.Text = ""

        If TextBox_UserNewPasswordAtLeastLengthNew = False Then TextBox_UserNewPasswordRepeat.Text = ""


    End Sub

    Public Sub RefreshFormular()

        Dim DocumentForm As Database.Form = GetSelectedDocumentForm()
        If DocumentForm Is Nothing Then Exit Sub


        'ADD ROWS
        If DataGridView_Form.Rows.Count = 0 Then
            ' DoubleBuffered is protected on controls, so it is switched on through reflection to
            ' cut flicker while the rows are repainted.
            DataGridView_Form.GetType().GetProperty("DoubleBuffered",
            Reflection.BindingFlags.NonPublic Or
            Reflection.BindingFlags.Instance).SetValue(DataGridView_Form, True, Nothing)
            ' A fixed pool of 100 rows is made once and then reused and hidden, never added to or
            ' removed. A form with more than 100 items shows only the first 100.
            Do While DataGridView_Form.Rows.Count < 100
                DataGridView_Form.Rows.Add()
            Loop
        End If

        'UPDATE TOOL STRIP COMBO BOX TEMPLATE
        Dim FormTemplates As List(Of String) = Database.Form.GetAllFormTemplateNames()
        FormTemplates.Sort()
        ToolStripComboBox_FormTemplate.Items.Clear()
        ToolStripComboBox_FormTemplate.Items.AddRange(FormTemplates.ToArray)
        ' An empty entry is kept so that a form without a template can be selected.
        If Not ToolStripComboBox_FormTemplate.Items.Contains("") Then ToolStripComboBox_FormTemplate.Items.Add("")
        ToolStripComboBox_FormTemplate.SelectedItem = DocumentForm.FormTemplateName
        ToolStripComboBox_FormTemplate.Text = CStr(ToolStripComboBox_FormTemplate.SelectedItem)

        'UPDATE ROW CONTENT
        For Each row As DataGridViewRow In DataGridView_Form.Rows

            ' Rows past the item count are hidden.
            If row.Index > DocumentForm.FormItems.Count - 1 Then

                row.Visible = False

            Else

                'CONTENT
                Dim FormItem As FormItem = DocumentForm.FormItems(row.Index)
                row.Visible = True
                ' The row's Tag holds the FormItem, so a row can be mapped back to its item.
                row.Tag = FormItem
                row.Cells(Column_FormItemName.Index).Value = FormItem.Name
                row.Cells(Column_FormItemValue.Index).Value = FormItem.Value
                'COLOR
                row.DefaultCellStyle.BackColor = If(FormItem.BelongsToFormTemplate, BackColorFormItemBelongsToTemplate, BackColorFormItemBelongsNotToTemplate)
                row.DefaultCellStyle.SelectionBackColor = If(FormItem.BelongsToFormTemplate, BackColorFormItemBelongsToTemplateSelected, BackColorFormItemBelongsNotToTemplateSelected)
                'WAS SELECTED
                If FormItem.Name = LastSelectedFormFieldName Then row.Selected = True
                'FILL FORM INFORMATIONS
                If Not FormItem.Value = "" Then FormKeyValuesForPrefillForms(FormItem.Name) = FormItem.Value

            End If

        Next row

        'COLOR TEMPLATE COMBOBOX
        ToolStripComboBox_FormTemplate.BackColor = If(GetSelectedDocumentForm.GetFormItemsBelongsToTemplate.Count > 0, BackColorFormItemBelongsToTemplate, BackColorFormItemBelongsNotToTemplate)

        'CLEAR LAST SCROLL ROW IF NEW DOCUMENT
        Static FormLast As Database.Form = Nothing
        ' The static local keeps the last form across calls, so the selection is cleared only when
        ' a different form is shown.
        If Not FormLast Is GetSelectedDocumentForm() Then FormLast = GetSelectedDocumentForm() : DataGridView_Form.ClearSelection()

    End Sub

    Public Sub RefreshFileVersions()

        Dim DocumentFile As Database.DocumentFile = GetSelectedDocumentFile()
        If DocumentFile Is Nothing Then Exit Sub

        'FILL EMPTY LINES
        If DataGridView_FileVersion.Rows.Count = 0 Then
            DataGridView_FileVersion.GetType().GetProperty("DoubleBuffered",
            Reflection.BindingFlags.NonPublic Or
            Reflection.BindingFlags.Instance).SetValue(DataGridView_FileVersion, True, Nothing)
            Do While DataGridView_FileVersion.Rows.Count < 100
                DataGridView_FileVersion.Rows.Add()
            Loop
        End If

        'FILL LINES WITH CONTENT AND UNUSED LINES INVISIBLE
        For Each row As DataGridViewRow In DataGridView_FileVersion.Rows


            ' Same pooled-row scheme as the form grid: 100 rows, and rows past the version count
            ' are hidden.
            If row.Index > DocumentFile.FileVersions.Count - 1 Then

                row.Visible = False

            Else

                Dim FileVersion As FileVersion = DocumentFile.FileVersions(row.Index)
                row.Visible = True
                row.Tag = FileVersion
                row.Cells(Column_FileVersion.Index).Value = FileVersion.VersionNumber
                row.Cells(Column_FileDateCreated.Index).Value = FileVersion.DateOfLastChange.ToString("dd.MM.yyyy HH:mm")
                row.Cells(Column_FileAuthor.Index).Value = FileVersion.Author
                row.Cells(Column_FileExtension.Index).Value = FileVersion.FileExtension
                row.Cells(Column_FileNote.Index).Value = FileVersion.Note

                ' A version that cannot take a footer has FooterEnabled turned off on the version
                ' object itself, not only in the grid.
                If FileVersion.IsFooterAddable = False Then FileVersion.FooterEnabled = False
                row.Cells(Column_FileFooter.Index).Value = FileVersion.FooterEnabled
                row.Cells(Column_FileFooter.Index).ToolTipText = FileVersion.CurrentFooter

                ' The row colour shows whether the version's file is present, as reported by
                ' FileExist(False).
                row.DefaultCellStyle.BackColor = If(FileVersion.FileExist(False), BackColorFileVersionFileExist, BackColorFileVersionFileIsMissing)
                row.DefaultCellStyle.SelectionBackColor = If(FileVersion.FileExist(False), BackColorFileVersionFileExistSelected, BackColorFileVersionFileIsMissingSelected)
                ' The selection is restored by version number across refreshes.
                If FileVersion.VersionNumber = LastSelectedFileVersion Then row.Selected = True
            End If

        Next


        'CLEAR LAST SCROLL ROW IF NEW DOCUMENT
        Static LastDocumentForm As Database.Form = Nothing
        ' Another form means another document is shown, so the grid scrolls back to the top and
        ' loses its selection.
        If Not LastDocumentForm Is GetSelectedDocumentForm() Then
            LastDocumentForm = GetSelectedDocumentForm()
            ' Scrolling to a hidden row is not allowed, so the grid only scrolls when row 0 is
            ' visible.
            If DataGridView_FileVersion.Rows(0).Visible Then DataGridView_FileVersion.FirstDisplayedScrollingRowIndex = 0
            DataGridView_FileVersion.ClearSelection()
        End If

    End Sub

    Public Sub RefreshPreview(Optional ForceRefresh As Boolean = False)

        'READ FILE VERSION ID Label Text
        Dim file As FileVersion = GetSelectedDocumentFileVersionForPreview()
        ToolStripTextBox_PreviewDocumentId.Text = If(file IsNot Nothing, file.GetDocumentIdDotVersion, "")
        ToolStripTextBox_PreviewDocumentName.Text = If(file IsNot Nothing, file.GetDocumentName, "<Keine Vorschau>")

        ' Static locals keep the viewer control and the version it shows between calls, so the
        ' same version is not loaded twice.
        Static FileVersion_actual_for_viewer As FileVersion = Nothing
        Static Spire_PDF_viewer As PdfDocumentViewer

        ' Forgetting the shown version makes the check below load the file again.
        If ForceRefresh = True Then FileVersion_actual_for_viewer = Nothing

        ' Nothing is loaded unless the preview tab is open; a version selected meanwhile is loaded
        ' on a later call while the tab is shown.
        If TabControl_RightForContent.SelectedTab Is TabPage_ContentDocumentPreview Then

            If file IsNot Nothing Then

                If Not FileVersion_actual_for_viewer Is file Or ForceRefresh = True Then
                    If Spire_PDF_viewer IsNot Nothing Then Spire_PDF_viewer.Show()

                    Try

                        FileVersion_actual_for_viewer = file

                        ' The viewer is created on first need, and again after any failure has
                        ' disposed it.
                        If Spire_PDF_viewer Is Nothing Then

                            Spire_PDF_viewer = New PdfDocumentViewer
                            ToolStripContainer_Preview.ContentPanel.Controls.Add(Spire_PDF_viewer)
                            Spire_PDF_viewer.Dock = DockStyle.Fill
                            Spire_PDF_viewer.ZoomMode = Spire.PdfViewer.Forms.ZoomMode.FitWidth

                        End If

                        Dim FilePath As String = DatabaseSourceSync.CopyFileVersionPreviewFileToTempPathAndReturnPath(file)
                        ' An empty file raises an exception so that it takes the same path as a
                        ' failed load.
                        If New FileInfo(FilePath).Length = 0 Then Throw New Exception("Die Datei " & Str.Quotes(FilePath) & " hat 0 Bytes und kann nicht angezeigt werden.")

                        'THIS METHOD IS IMPORTANT FOR SHOWING DOCUMENT IN SPIRE CONTROL. DO NOT CHANGE!!!
                        Spire_PDF_viewer.LoadFromFile(FilePath)
                        ' Polls IsDocumentLoaded every millisecond on the calling thread. After 10
                        ' seconds it goes on without an error.
                        Dim TimeStart As Date = Now
                        Do
                            Threading.Thread.Sleep(1)
                        Loop Until Spire_PDF_viewer.IsDocumentLoaded = True Or (Now.Subtract(TimeStart).TotalSeconds > 10)

                    Catch ex As Exception

                        ' On any failure the viewer is removed, disposed and set to Nothing, so
                        ' the next load builds a new one. The shown version still names the failed
                        ' file, so that file is only retried with ForceRefresh.
                        Try
                            ToolStripContainer_Preview.ContentPanel.Controls.Remove(Spire_PDF_viewer)
                            If Spire_PDF_viewer IsNot Nothing Then Spire_PDF_viewer.Dispose()
                        Catch ex2 As Exception

                        End Try

                        Spire_PDF_viewer = Nothing

                    End Try

                End If

            Else
                ' With no version to show, the viewer is hidden rather than disposed, and the
                ' shown version is forgotten so that it reloads when selected again.
                If Spire_PDF_viewer IsNot Nothing Then Spire_PDF_viewer.Hide()
                FileVersion_actual_for_viewer = Nothing
            End If

        End If

    End Sub

#End Region

End Class
