' Event handlers of the main form connect toolbar buttons, menu items, text boxes, tree views and
' grids to the selected document, user, form template, form item or file version. Nearly every
' handler changes model state through a GetSelected... accessor and then calls RefreshView so the
' whole form redraws from that state. Grid handlers call EndEdit before any change, so a pending
' cell edit reaches its row's object first. Enter-key handlers reuse the matching Validated or
' Validating handler, so both routes share one commit path. Search and filter boxes hold "Filter
' ..." or "Suche ..." when idle, and IsSearchingProcessIsActive treats those texts as empty.
Imports DocManager.Database

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ' =================================================================================================
    ' ContextMenuTreeView
    ' =================================================================================================
    Private Sub ToolStripComboBox_TreeViewDocuments_Any_Leave(sender As Object, e As EventArgs) Handles _
                    ToolStripTextBox_TreeViewDocumentsSearch.Leave,
                    ToolStripComboBox_TreeViewDocumentsFilter.Leave


        ' An emptied search or filter box gets its placeholder back when it loses focus. The
        ' "About" drop-down is reset and the view is rebuilt, so no stale search result stays
        ' visible. A box that still holds text keeps it, and nothing is refreshed.
        If sender.Text = "" Then
            If sender Is ToolStripComboBox_TreeViewDocumentsFilter Then sender.text = "Filter ..."
            If sender Is ToolStripTextBox_TreeViewDocumentsSearch Then sender.text = "Suche ..."
            ' OwnerItem is the drop-down button that holds the SearchAbout menu item, so the reset
            ' is shown on that button.
            ToolStripDropDownButtonLoadValue(ToolStripMenuItem_SearchAbout.OwnerItem, "About")
            RefreshView(True)
        End If

    End Sub


    ''' <summary>
    ''' Resets both boxes to their placeholders in one step, unlike the Leave handler, which resets
    ''' only the box that was left.
    ''' </summary>
    Private Sub ToolStripButton_TreeViewDocumentsSearchAndFilterClear_Click(sender As Object, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsSearchAndFilterClear.Click

        ToolStripComboBox_TreeViewDocumentsFilter.Text = "Filter ..."
        ToolStripTextBox_TreeViewDocumentsSearch.Text = "Suche ..."
        ToolStripDropDownButtonLoadValue(ToolStripMenuItem_SearchAbout.OwnerItem, "About")
        RefreshView(True)
    End Sub


    ''' <summary>
    ''' Both controls count as idle when they hold their placeholder or nothing. The search is
    ''' active if either one holds anything else. Example: filter "Filter ..." and search "abc"
    ''' gives Contains True and False, And gives False, and Not gives True. Both at placeholder
    ''' gives False.
    ''' </summary>
    Private Function IsSearchingProcessIsActive()
        Return Not ({"Filter ...", ""}.Contains(ToolStripComboBox_TreeViewDocumentsFilter.Text) And
                    {"Suche ...", ""}.Contains(ToolStripTextBox_TreeViewDocumentsSearch.Text))
    End Function

    Private Sub ToolStripButton_FilterAndSearchInfo_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FilterAndSearchInfo.Click
        MessageBox.Show(
            "Intelligente Suche" & vbCrLf &
            " - kompensiert Tippfehler und sucht nach Ähnlichkeit" & vbCrLf &
            " - Hintergrund gelb: Textvergleich aktiv (Standard)" & vbCrLf &
            " - Hintergrund blau: Wertevergleich aktiv " & vbCrLf &
            "   (Einheit z. B. kg wird vernachlässigt)" & vbCrLf &
            " - Hintergrund grün: Datumvergleich aktiv " & vbCrLf &
            "   (alle Schreibweisen werden akzeptiert)" & vbCrLf &
            vbCrLf &
            "Filterfunktion" & vbCrLf &
            " - Formularfeldname auswählen" & vbCrLf &
            vbCrLf &
            "Suchverhalten, wenn kein Filter ausgewählt ist:" & vbCrLf &
            " - durchsucht Dokumentnamen und Dokument-IDs" & vbCrLf &
            vbCrLf &
            "Suchverhalten, wenn ein Filter ausgewählt ist:" & vbCrLf &
            " - durchsucht das als Filter ausgewählte Formularfeld" & vbCrLf &
            " - Suchtext eingeben, um nach Werten der Formularfelder zu suchen" & vbCrLf &
            " - Suchfeld leer lassen, um nach Werten der Formularfelder zu sortieren" & vbCrLf &
            "- Vergleichen von Datumsangaben und Werten möglich" & vbCrLf,
"Info zu Suche und Fileter",
MessageBoxButtons.OK,
MessageBoxIcon.Information)
    End Sub


    ' =================================================================================================
    ' ToolstripDocumentLink
    ' =================================================================================================

    Private Sub ToolStripComboBox_Link_SelectedIndexChanged(sender As System.Windows.Forms.ToolStripComboBox, e As EventArgs) Handles ToolStripComboBox_Link.SelectedIndexChanged, ToolStripComboBox_Link.TextChanged
        Static IsVoid As Boolean = False
        If IsVoid = True Then Exit Sub

        ' The typed or selected text is normalised before lookup, so list entries and typed names
        ' compare equally.
        Dim comparingValue As String = ToolStripComboBox_Link.Text
        ' Pairs of "  " or "- " are cut from the front as long as they repeat. Example: "  -
        ' Report" becomes "- Report" after one pass and "Report" after the second. A single
        ' leading "-" followed by a letter stays.
        While (comparingValue.Length >= 2 _
            AndAlso (comparingValue(0) = " " OrElse comparingValue(0) = "-") _
            AndAlso comparingValue(1) = " ")
            comparingValue = comparingValue.Substring(2)
        End While

        ' The name, or the list entry with the Id, must match exactly, case included, and the first
        ' match wins if names repeat. No match yields an empty id.
        Dim newDoc As Document = Document.GetAllDocuments.Find(Function(x) x.Name = comparingValue OrElse x.ToStringWithId = comparingValue)
        Dim newDocId As String = If(newDoc Is Nothing, "", newDoc.Id)

        ' The link changes only when the id differs and either the box is empty or a document was
        ' found. Example: half-typed "Rep" finds nothing and leaves the current target in place,
        ' while an empty box writes the id from the lookup of "".
        If GetSelectedLink.TargetId <> newDocId AndAlso (ToolStripComboBox_Link.Text = "" Or newDocId <> "") Then

            GetSelectedLink.TargetId = newDocId
            ' The call to RefreshView(False) from the auto-completion of the
            ' ToolStripComboBox control interferes with the selection of the new
            ' item in the combo box, so if we call it directly, it behaves wrongly.
            ' The solution is to make the call take place after the combo box
            ' has finished the update in the user interface, we can achieve this
            ' postponing the call until the end of the message queue.
            BeginInvoke(Sub() RefreshView())
        End If

        IsVoid = False
    End Sub

    ''' <summary>
    ''' One handler serves the link button and the help item. A selected document is required for
    ''' both, so the hint appears only then, and the no-target message appears in every other case.
    ''' </summary>
    Private Sub ToolStripButton_LinkAny_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Link.Click, ToolStripComboBox_LinkHelp.Click
        If GetSelectedDocument() IsNot Nothing Then
            If sender Is ToolStripComboBox_LinkHelp Then
                MessageBox.Show("Ein Klick auf die Büroklammer wechselt zum Linkziel.",
                                "Hinweis Verlinkung",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
            Else
                ' Moves the tree selection to the node bound to the selected document's related
                ' node. Changing SelectedNode raises the tree's own selection handling.
                TreeView_Documents.SelectedNode = GetSelectedDocument.GetRelatedNode.GetBindedTreeViewNode()
            End If
        Else
            MessageBox.Show("Es wurde noch kein Ziel-Dokument ausgewählt." & vbCrLf &
                            "Zum Ändern des Link-Ziels muss der Dokumentname in das Auswahlfeld rechts eingeben werden.",
                            "Kein Linkziel",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
        ' Focus returns to the link box in every branch, so the user can keep typing a target.
        ToolStripComboBox_Link.Focus()
    End Sub

    ' =================================================================================================
    ' ToolStripDocumentName
    ' =================================================================================================
    Private Sub ToolStripTextBox_DocumentId_Validated(sender As Object, e As EventArgs) Handles ToolStripTextBox_DocumentId.Validated
        If GetSelectedDocument() Is Nothing Then Exit Sub 'When all nodes are unchecked, rename ist not allowed.
        ' This handler reads sender.Text, so the KeyDown handler must pass the real text box as
        ' sender. Trailing spaces are cut before the id change is applied.
        GetSelectedDocument().ChangeDocumentId(Str.CutFollowingSpace(sender.Text))
        RefreshView()
    End Sub

    Private Sub ToolStripTextBox_DocumentId_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBox_DocumentId.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter commits at once through the same path that leaving the box uses.
            ToolStripTextBox_DocumentId_Validated(sender, Nothing)
        End If
    End Sub

    Private Sub ToolStripTextBox_DocumentName_Validating(sender As System.Windows.Forms.ToolStripTextBox, e As EventArgs) Handles ToolStripTextBox_DocumentName.Validating
        If GetSelectedDocument() Is Nothing Then Exit Sub 'When all nodes are unchecked, rename ist not allowed.
        ' The name is set through the property, while the tree label edit uses ChangeDocumentName.
        ' Both end in RefreshView.
        GetSelectedDocument().Name = Str.CutFollowingSpace(ToolStripTextBox_DocumentName.Text)
        RefreshView()
    End Sub

    Private Sub ToolStripTextBox_DocumentName_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBox_DocumentName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Nothing is passed as sender without harm, because the Validating handler reads the
            ' text box field directly instead of its sender.
            ToolStripTextBox_DocumentName_Validating(Nothing, Nothing)
        End If
    End Sub

    Private Sub TreeView_Documents_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_Documents.AfterLabelEdit
        ' TreeView reports a Nothing label when the user cancels the edit or leaves the text
        ' unchanged. In that case nothing is renamed.
        If e.Label Is Nothing Then Exit Sub
        If GetSelectedDocument() Is Nothing Then Exit Sub 'When all nodes are unchecked, rename ist not allowed.
        ' The label edit goes in as typed, without the trailing-space cut used by the text box
        ' route.
        GetSelectedDocument().ChangeDocumentName(e.Label)
        RefreshView()

    End Sub

    ' =================================================================================================
    ' ToolStripDocumentSettings
    ' =================================================================================================    
    Private Sub ApplyFunctionToSelectedOrCheckedDocuments(ApplyToDocument As Action(Of DocManager.Database.Document))
        ' This list serves only to count checked nodes before asking. Its count also includes
        ' checked nodes without a document, which the loop below skips.
        Dim documents = (From x In GetAllCheckedNodes Select x.GetDocumentOrLinkedDocument()).ToList
        ' And and AndAlso share precedence and evaluate left to right. The question is therefore
        ' asked only when the checkbox mode is on and at least one node is checked. "No" or
        ' checkbox mode off falls through to the single selected document.
        If ToolStripButton_TreeViewDocumentsCheckBox.Checked _
                    And documents.Count > 0 _
                    AndAlso MessageBox.Show("Soll die Änderung für alle per Häkchen ausgewählten Dokumente übernommen werden?" & vbCrLf &
                                            vbCrLf &
                                            "Ja -> für alle Häkchen" & vbCrLf &
                                            "Nein -> Nur für markiertes Dokument",
    "Für alle übernehmen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes _
            Then
            ' Apply function to all checked nodes
            For Each node In GetAllCheckedNodes()
                ' Checked nodes without their own or a linked document are skipped, so the action
                ' never receives Nothing from this loop.
                If node.GetDocumentOrLinkedDocument() Is Nothing Then
                    Continue For
                End If
                ' GetDocumentOrLinkedDocument is called again here, so a link node changes its
                ' target document, not the link itself.
                ApplyToDocument.Invoke(node.GetDocumentOrLinkedDocument)
            Next
        Else
            ' Apply function to selected node
            ApplyToDocument.Invoke(GetSelectedDocument)
        End If
    End Sub

    Private Sub ToolStripMenuItem_DocumentViewLevelAny_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles _
        ToolStripMenuItem_DocumentViewLevelExternal.Click,
        ToolStripMenuItem_DocumentViewLevelInternal.Click,
        ToolStripMenuItem_DocumentViewLevelConfidential.Click,
        ToolStripMenuItem_DocumentViewLevelSecret.Click,
        ToolStripMenuItem_DocumentViewLevelOfficial.Click

        ' Each menu item's Tag holds the level name, and TryGetViewLevelEnum turns it into the
        ' enum value for every affected document.
        ApplyFunctionToSelectedOrCheckedDocuments(Sub(x) x.SetViewLevel(x.TryGetViewLevelEnum(sender.Tag)))

    End Sub

    Private Sub ToolStripMenuItem_DocumentColorAny_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles _
        ToolStripMenuItem_DocumentColorBlue.Click,
        ToolStripMenuItem_DocumentColorCyan.Click,
        ToolStripMenuItem_DocumentColorGreen.Click,
        ToolStripMenuItem_DocumentColorMagenta.Click,
        ToolStripMenuItem_DocumentColorRed.Click,
        ToolStripMenuItem_DocumentColorYellow.Click
        ' The Tag holds a known color name, such as the one in the item's name. Color.FromName
        ' turns that string into the color.
        ApplyFunctionToSelectedOrCheckedDocuments(Sub(x) x.SetColor(Color.FromName(sender.Tag)))

    End Sub

    Private Sub ToolStripMenuItem_DocumentVisibleAny_Click(sender As System.Windows.Forms.ToolStripMenuItem, e As System.EventArgs) Handles ToolStripMenuItem_DocumentHiddenTrue.Click, ToolStripMenuItem_DocumentHiddenFalse.Click
        ' Boolean.Parse accepts only "True" or "False" (any case), so the Tag of both items must
        ' hold one of these or a FormatException ends the click.
        ApplyFunctionToSelectedOrCheckedDocuments(Sub(x) x.SetVisibility(Boolean.Parse(sender.Tag)))
    End Sub

    Private Sub ToolStripMenuItem_DocumentExportCloudAny_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles ToolStripDropDownButton_DocumentExportCloudDisable.Click, ToolStripDropDownButton_DocumentExportCloudEnable.Click
        ' Same Tag rule as the visibility items, applied to cloud export for the selected or
        ' checked documents.
        ApplyFunctionToSelectedOrCheckedDocuments(Sub(x) x.SetExportCloud(Boolean.Parse(sender.Tag)))
    End Sub

    ' =================================================================================================
    ' Preview
    ' =================================================================================================
    Private Sub TabControl_RightForContent_Selected(sender As Object, e As EventArgs) Handles TabControl_RightForContent.Selected
        ' The preview is rebuilt on every tab switch, so it always matches the selection made on
        ' another tab.
        RefreshPreview()
    End Sub

    ' =================================================================================================
    ' ToolStripPersmissionsUserName
    ' =================================================================================================
    Private Sub ToolStripTextBox_UserName_Validating(sender As Object, e As EventArgs) Handles ToolStripTextBox_UserName.Validating
        ' Renames only when a user is selected, with trailing spaces cut from the typed name.
        If GetSelectedUser() Is Nothing Then Exit Sub 'When all nodes are unchecked, rename ist not allowed.
        GetSelectedUser.RenameUser(Str.CutFollowingSpace(ToolStripTextBox_UserName.Text))
        RefreshView()
    End Sub

    Private Sub ToolStripTextBox_UserName_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBox_UserName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Nothing is passed as sender; the Validating handler uses ToolStripTextBox_UserName
            ' directly, so this is enough.
            ToolStripTextBox_UserName_Validating(Nothing, Nothing)
        End If
    End Sub

    Private Sub TreeView_Users_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_Users.AfterLabelEdit
        If e.Label Is Nothing Then Exit Sub
        ' The label goes to RenameUser as typed, without the trailing-space cut used by the text
        ' box route.
        GetSelectedUser.RenameUser(e.Label)
        RefreshView()

    End Sub

    Private Sub ToolStripMenuItem_UserViewLevelAny_Click(sender As System.Windows.Forms.ToolStripMenuItem, e As System.EventArgs) Handles _
        ToolStripMenuItem_UserViewLevelExternal.Click,
        ToolStripMenuItem_UserViewLevelInternal.Click,
        ToolStripMenuItem_UserViewLevelConfidential.Click,
        ToolStripMenuItem_UserViewLevelSecret.Click,
        ToolStripMenuItem_UserViewLevelOfficial.Click
        ' Enum.Parse is case-sensitive and throws on unknown names, so each item's Tag must match
        ' a ViewLevelEnum member exactly. The same Tag is then shown on the owning drop-down
        ' button.
        GetSelectedUser().SetViewLevel([Enum].Parse(GetType(User.ViewLevelEnum), sender.Tag))
        ToolStripDropDownButtonLoadValue(sender.OwnerItem, sender.Tag)
        RefreshView()
    End Sub

    Private Sub ToolStripMenuItem_UserAccessLevelAny_Click(sender As System.Windows.Forms.ToolStripMenuItem, e As System.EventArgs) Handles _
    ToolStripMenuItem_UserAccessLevelAdministrator.Click,
    ToolStripMenuItem_UserAccessLevelManager.Click,
    ToolStripMenuItem_UserAccessLevelViewer.Click
        ' Same pattern for access levels: the Tag must name an AccessLevelEnum member, and it also
        ' becomes the drop-down's displayed value.
        GetSelectedUser().SetAccessLevel([Enum].Parse(GetType(User.AccessLevelEnum), sender.Tag))
        ToolStripDropDownButtonLoadValue(sender.OwnerItem, sender.Tag)
        RefreshView()
    End Sub


    Private Sub TextBox_UserOldPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBox_UserOldPassword.TextChanged
        ' All three password boxes call the same refresh, so the confirm button's state is
        ' recomputed on every keystroke in any of them.
        RefreshPasswortInputFields()
    End Sub

    Private Sub TextBox_UserNewPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBox_UserNewPassword.TextChanged
        RefreshPasswortInputFields()
    End Sub

    Private Sub TextBox_UserNewPasswordRepeat_TextChanged(sender As Object, e As EventArgs) Handles TextBox_UserNewPasswordRepeat.TextChanged
        RefreshPasswortInputFields()
    End Sub

    Private Sub Button_UserPasswordChangeConfirm_Click(sender As Object, e As EventArgs) Handles Button_UserPasswordChangeConfirm.Click
        ' Only the new password text is passed. The old-password and repeat boxes act solely
        ' through RefreshPasswortInputFields and the button's Enabled state.
        GetSelectedUser().ChangePassword(TextBox_UserNewPassword.Text)
        RefreshView()
    End Sub

    Private Sub TextBox_UserNewPasswordRepeat_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_UserNewPasswordRepeat.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter confirms only when the button is enabled, so the keyboard path follows the
            ' same checks as a mouse click.
            If Button_UserPasswordChangeConfirm.Enabled = True Then
                Button_UserPasswordChangeConfirm_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ' =================================================================================================
    ' ToolStripFormularTemplate
    ' ================================================================================================= 
    Private Sub ToolStripComboBox_FormTemplate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox_FormTemplate.SelectedIndexChanged
        ' SelectedItem is cast to String. A change only counts when it names a different template
        ' than the form already has.
        Dim newValue As String = ToolStripComboBox_FormTemplate.SelectedItem
        ' Choosing the current template again does nothing, so a selection set again during a
        ' refresh causes no second template change.
        If GetSelectedDocumentForm.FormTemplateName <> newValue Then 'prevent multi execution
            GetSelectedDocumentForm.ChangeFormTemplate(newValue)
            RefreshView()
        End If
    End Sub

    Private Sub ToolStripComboBox_FormTemplate_Validated(sender As Object, e As EventArgs) Handles ToolStripComboBox_FormTemplate.Validated
        ' TextMatchesExistingTemplate ends up True when the typed text, cut of trailing spaces,
        ' equals an existing template name ignoring case. Only text that matches none of them
        ' renames the selected template. For example, with "Standard" listed, typing "standard "
        ' renames nothing.
        Dim TextMatchesExistingTemplate As Boolean = False
        For Each Item As String In ToolStripComboBox_FormTemplate.Items
            If Item.ToLower = Str.CutFollowingSpace(ToolStripComboBox_FormTemplate.Text).ToLower() Then
                TextMatchesExistingTemplate = True
            End If
        Next
        ' Typed text that matches no listed template renames the selected template. Matching text
        ' changes nothing here, and the selection route handles the switch.
        If Not TextMatchesExistingTemplate Then 'renaming selected Template
            GetSelectedDocumentForm.RenameFormTemplate(Str.CutFollowingSpace(ToolStripComboBox_FormTemplate.Text))
        End If
        ' The view is rebuilt in either case, so the combo box shows the stored template name
        ' again after a rejected or matching entry.
        RefreshView()
    End Sub

    Private Sub ToolStripComboBox_FormTemplate_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripComboBox_FormTemplate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same rename check as leaving the box.
            ToolStripComboBox_FormTemplate_Validated(sender, Nothing)
        End If
    End Sub

    Private Sub ToolStripButton_FormTemplateCreate_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormTemplateCreate.Click
        ' EndEdit commits a pending cell edit to its FormItem before the template list changes.
        ' Without it the typed value could be written after the rebuild or lost.
        DataGridView_Form.EndEdit()
        ' The new template is created with an empty name. The user can then rename it through the
        ' combo box text, which the Validated handler turns into a rename.
        GetSelectedDocumentForm.AddNewFormTemplate("")
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormTemplateDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormTemplateDelete.Click
        DataGridView_Form.EndEdit()
        GetSelectedDocumentForm.DeleteFormTemplate()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormTemplateAddFormItem_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormTemplateAddFormItem.Click
        DataGridView_Form.EndEdit()
        ' Adds the selected form item to the template of the current form.
        GetSelectedDocumentFormItem.AddFormItemToTemplate()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormItemCreate_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormItemCreate.Click
        DataGridView_Form.EndEdit()
        ' With no item selected, -1 is passed. Otherwise the selected item's index from GetIndex
        ' decides where AddNewFormItem places the new one.
        Dim index As Integer = -1
        If GetSelectedDocumentFormItem() IsNot Nothing Then index = GetSelectedDocumentFormItem.GetIndex
        GetSelectedDocumentForm.AddNewFormItem(index)
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormItemDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormItemDelete.Click
        DataGridView_Form.EndEdit()
        GetSelectedDocumentFormItem.DeleteFormItem()
        ' The selection is cleared after deletion, so the next SelectionChanged does not point at
        ' the removed row.
        DataGridView_Form.ClearSelection()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormItemDeleteFromAllForms_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormItemDeleteFromAllForms.Click
        DataGridView_Form.EndEdit()
        ' Same flow as the single delete, but the field is removed from every form, not only the
        ' current one.
        GetSelectedDocumentFormItem.DeleteFormItemFromAllForms()
        DataGridView_Form.ClearSelection()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormItemUp_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormItemUp.Click
        DataGridView_Form.EndEdit()
        ' True moves the selected item up, and the Down button passes False. Both commit pending
        ' edits first so the moved item carries its latest values.
        GetSelectedDocumentFormItem.MoveUpDown(True)
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormItemDown_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormItemDown.Click
        DataGridView_Form.EndEdit()
        GetSelectedDocumentFormItem.MoveUpDown(False)
        RefreshView()
    End Sub

    Private Sub DataGridView_Form_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Form.CellEndEdit
        ' Each row's Tag holds the FormItem it shows, so the edit is written straight to that
        ' object.
        Dim row As DataGridViewRow = DataGridView_Form.Rows.Item(e.RowIndex)
        Dim cell As DataGridViewCell = row.Cells(e.ColumnIndex)
        Dim formItem As FormItem = CType(row.Tag, FormItem)
        ' Only the name and value columns change the model. Edits in other columns are ignored,
        ' yet the view is still rebuilt.
        Select Case e.ColumnIndex
            Case Column_FormItemName.Index
                ' A name change goes through RenameFormItem, while a value change is a plain
                ' assignment. Both cut trailing spaces from the cell text.
                formItem.RenameFormItem(Str.CutFollowingSpace(cell.Value))
            Case Column_FormItemValue.Index
                formItem.Value = Str.CutFollowingSpace(cell.Value)
        End Select
        RefreshView()
    End Sub

    Private Sub DataGridView_Form_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_Form.SelectionChanged
        ' The name of the first selected row is stored. With no selection the last stored name
        ' stays as it was.
        If DataGridView_Form.SelectedRows.Count > 0 Then
            LastSelectedFormFieldName = DataGridView_Form.SelectedRows.Item(0).Cells(Column_FormItemName.Name).Value
        End If
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FormHelp_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FormHelp.Click

        MessageBox.Show("Fügen Sie dem Dokument im frei editierbaren Formular beliebig viele Felder mit Zusatzinformationen hinzu." & vbCrLf &
                        "Vereinfachen Sie sich das Anlegen mehrerer Dokumente durch die Erstellung von Formularvorlagen." &
                        vbCrLf & vbCrLf &
                        "Tipp: Mehrzeilige Formulareingaben können mit der Tastenkombination Shift + Enter erzeugt werden.",
                        "Formular Hilfe",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub

    ' =================================================================================================
    ' ToolStripFileVersion
    ' ================================================================================================= 
    Private Sub ToolStripButton_FileVersionOpen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionOpen.Click
        ' Opens the selected file version, then refreshes in case opening changed its state.
        GetSelectedDocumentFileVersion.Open()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FileVersionPrint_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionPrint.Click
        ' Printing needs an OK in the dialog that names the default printer. Cancel prints nothing
        ' and skips the refresh.
        If MessageBox.Show(
            "Ausgewählte Dateiversion wird mit dem Standarddrucker " & Str.Quotes(GetDefaultPrinterName) & " gedruckt.",
            "Ausgewählte Dateiversion drucken",
            MessageBoxButtons.OKCancel,
            MessageBoxIcon.Question) = DialogResult.OK Then


            GetSelectedDocumentFileVersion.Print()

            RefreshView()

        End If
    End Sub

    Private Sub ToolStripButton_FileVersionSave_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionSave.Click
        GetSelectedDocumentFileVersion.Export()
        ' Runs after Export, so the file just written is the one shown in Explorer.
        Database.DatabaseSourceSync.ShowLastSavedFileInExplorer()
        RefreshView()
    End Sub


    Private Sub ToolStripButton_FileVersionAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionAdd.Click
        DataGridView_FileVersion.EndEdit()
        ' OpenFileDialog_AddFileVersion also serves Replace. Only an OK result passes the chosen
        ' path on, and cancelling changes nothing.
        If OpenFileDialog_AddFileVersion.ShowDialog() = DialogResult.OK Then
            GetSelectedDocumentFile.AddNewFileVersion(OpenFileDialog_AddFileVersion.FileName)
            RefreshView()
        End If
    End Sub

    Private Sub ToolStripButton_FileVersionDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionDelete.Click
        DataGridView_FileVersion.EndEdit()
        GetSelectedDocumentFileVersion.DeleteFileVersion()
        DataGridView_FileVersion.ClearSelection()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FileVersionClone_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionClone.Click
        DataGridView_FileVersion.EndEdit()
        ' The clone is made first and the view rebuilt, so the selection reflects the new list.
        ' newFileVersion serves only as a check: when cloning returns Nothing, no edit starts.
        Dim newFileVersion As FileVersion = GetSelectedDocumentFileVersion.CloneFileVersion()
        RefreshView()
        If newFileVersion IsNot Nothing Then
            ' The edit acts on whatever version is selected after the refresh, not on
            ' newFileVersion directly.
            GetSelectedDocumentFileVersion.EditFileVersion()
            RefreshView()
        End If
    End Sub

    Private Sub ToolStripButton_FileVersionReplace_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionReplace.Click
        DataGridView_FileVersion.EndEdit()
        If OpenFileDialog_AddFileVersion.ShowDialog() = DialogResult.OK Then
            ' Replaces the file behind the selected version with the chosen one. Same dialog and
            ' OK rule as Add.
            GetSelectedDocumentFileVersion.ReplaceFileVersion(OpenFileDialog_AddFileVersion.FileName)
            RefreshView()
        End If
    End Sub

    Private Sub ToolStripButton_FileVersionEdit_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionEdit.Click
        DataGridView_FileVersion.EndEdit()
        GetSelectedDocumentFileVersion.EditFileVersion()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FileVersionDeleteOnlyFile_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionDeleteOnlyFile.Click
        DataGridView_FileVersion.EndEdit()
        ' Separate from DeleteFileVersion above: this button calls DeleteFileVersionOnlyFile
        ' instead.
        GetSelectedDocumentFileVersion.DeleteFileVersionOnlyFile()
        RefreshView()

    End Sub

    Private Sub ToolStripButton_FileVersionLinkableEnable_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionLinkableEnable.Click
        DataGridView_FileVersion.EndEdit()
        ' EnableLinkable and DisableLinkable are separate buttons. Each commits pending grid edits
        ' first and rebuilds the view.
        GetSelectedDocumentFileVersion.EnableLinkable()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FileVersionLinkableDisable_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionLinkableDisable.Click
        DataGridView_FileVersion.EndEdit()
        GetSelectedDocumentFileVersion.DisableLinkable()
        RefreshView()
    End Sub

    Private Sub DataGridView_FileVersion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_FileVersion.CellEndEdit
        Dim row As DataGridViewRow = DataGridView_FileVersion.Rows.Item(e.RowIndex)
        Dim cell As DataGridViewCell = row.Cells(e.ColumnIndex)
        ' Each row's Tag holds its FileVersion. Only the note and footer columns write back; other
        ' columns are ignored apart from the refresh.
        Dim fileversion As FileVersion = CType(row.Tag, FileVersion)
        Select Case e.ColumnIndex()
            Case Column_FileNote.Index
                fileversion.Note = cell.Value
            Case Column_FileFooter.Index
                ' The footer column holds a checkbox value assigned to FooterEnabled. EndEdit
                ' follows so the grid leaves edit mode for that cell.
                fileversion.FooterEnabled = cell.Value
                DataGridView_FileVersion.EndEdit()
        End Select
        RefreshView()
    End Sub

    Private Sub DataGridView_FileVersion_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_FileVersion.CellContentClick
        ' A DataGridView checkbox commits its value only when editing ends. Ending the edit on the
        ' content click makes CellEndEdit write FooterEnabled at once, without the user leaving
        ' the cell.
        If e.ColumnIndex() = Column_FileFooter.Index Then
            DataGridView_FileVersion.EndEdit()
        End If
    End Sub

    Private Sub DataGridView_FileVersion_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView_FileVersion.DoubleClick
        ' A double-click opens the selected version without rebuilding the view, unlike the Open
        ' button.
        GetSelectedDocumentFileVersion.Open()
    End Sub

    Private Sub DataGridView_FileVersion_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_FileVersion.SelectionChanged
        ' The version value of the first selected row is stored. An empty selection keeps the
        ' previous value.
        If DataGridView_FileVersion.SelectedRows.Count > 0 Then
            LastSelectedFileVersion = DataGridView_FileVersion.SelectedRows.Item(0).Cells(Column_FileVersion.Name).Value
        End If
        RefreshView()
    End Sub

    Private Sub ToolStripButton_FileVersionHelp_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FileVersionHelp.Click

        MessageBox.Show("Ist für eine Dateiversion die Fußzeile aktiviert, wird ein automatisch generierter Text in die zugrundeliegende Datei geschrieben." &
                        vbCrLf &
                        "Unterstützt werden Word- und Excel-Dateien.",
                        "Dateiversion Hilfe",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub


    ' =================================================================================================
    ' Preview
    ' =================================================================================================

    Private Sub ToolStripButton_PreviewOpen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_PreviewOpen.Click
        ' The preview buttons act on GetSelectedDocumentFileVersionForPreview, not on the grid
        ' selection used by the file version toolbar.
        GetSelectedDocumentFileVersionForPreview.Open()
        RefreshView()
    End Sub


    Private Sub ToolStripButton_PreviewPrint_Click(sender As Object, e As EventArgs) Handles ToolStripButton_PreviewPrint.Click
        ' Same OK/Cancel rule as the file version print button, with a wording for the preview.
        If MessageBox.Show("Ausgewählte Dateiversion wird mit dem Standarddrucker " & Str.Quotes(GetDefaultPrinterName) & " gedruckt." & vbCrLf &
                           "Ist keine ausgewählt, wird die neueste gedruckt.", "Dateiversion Drucken", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            GetSelectedDocumentFileVersionForPreview.Print()
            RefreshView()
        End If
    End Sub


    Private Sub ToolStripButton_PreviewSave_Click(sender As Object, e As EventArgs) Handles ToolStripButton_PreviewSave.Click
        GetSelectedDocumentFileVersionForPreview.Export()
        ' As in the file version toolbar, the export comes first so the file just saved is the one
        ' shown.
        Database.DatabaseSourceSync.ShowLastSavedFileInExplorer()
        RefreshView()
    End Sub

    Private Sub ToolStripButton_PreviewRefresh_Click(sender As Object, e As EventArgs) Handles ToolStripButton_PreviewRefresh.Click
        ' True is passed here, while the tab switch calls RefreshPreview without an argument.
        RefreshPreview(True)
    End Sub

    ' =================================================================================================
    ' Datenschütz-Bestimmungen
    ' =================================================================================================
    Private Sub RichTextBox_InfoConditions_Click(sender As Object, e As EventArgs) Handles RichTextBox_InfoConditions.Click
        ' Process.Start hands the InfoHomepage string to the shell, which opens it with the
        ' registered handler.
        Process.Start(InfoHomepage)
    End Sub
    Private Sub RichTextBox_InfoConditions_SelectionChanged(sender As Object, e As EventArgs) Handles RichTextBox_InfoConditions.SelectionChanged
        ' Every selection is collapsed to length 0, so the text cannot be marked and the box stays
        ' a click target.
        RichTextBox_InfoConditions.SelectionLength = 0
    End Sub

    ' =================================================================================================
    ' LicenceTools
    ' =================================================================================================
    Private Sub PictureBox_LicenceManagerButtonShow_Click(sender As Object, e As EventArgs) Handles PictureBox_LicenceManagerButtonShow.Click
        ' Switches to the licence generator view before the full refresh draws it.
        SetTabPageView(ViewEnum.Licencegenerator)
        RefreshView()
    End Sub

    Private Sub TextBox_LicenceToolsPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LicenceToolsPassword.TextChanged
        ' The UI thread pauses 10 ms on each text change before the licence generator refresh.
        System.Threading.Thread.Sleep(10)
        RefreshLicenceGenerator()
    End Sub

    Private Sub TextBox_LicenceToolsPassword_GotFocus(sender As Object, e As EventArgs) Handles TextBox_LicenceToolsPassword.GotFocus
        ' Focusing the box always empties it, so a password must be typed in full each time.
        TextBox_LicenceToolsPassword.Text = ""
        RefreshLicenceGenerator()
    End Sub

    Private Sub Button_LicenceToolCreateBlankLicences_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolCreateBlankLicences.Click
        ' One folder dialog serves all three licence actions, so its path and description are set
        ' again before each use.
        FolderBrowserDialog_SelectDirectory.SelectedPath = ""
        FolderBrowserDialog_SelectDirectory.Description = "Zielordner für neue Lizenzrohlinge auswählen."
        If FolderBrowserDialog_SelectDirectory.ShowDialog = DialogResult.OK Then
            ' A backslash is appended so the callee receives a folder path ending in a separator.
            ' The NumericUpDown's Decimal value gives the number of blank licences to create.
            DocManager.Database.DatabaseInfo.CreateNewBlankLicences(ThisApplicationName,
                                                   FolderBrowserDialog_SelectDirectory.SelectedPath & "\",
                                                   NumericUpDown_LicenceToolCreateBlankLicences.Value)
            RefreshView()
        End If

    End Sub

    Private Sub Button_LicenceToolCreateBlankQmLicences_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolCreateBlankQmLicences.Click
        FolderBrowserDialog_SelectDirectory.SelectedPath = ""
        FolderBrowserDialog_SelectDirectory.Description = "Zielordner für neue QM-Tool-Lizenzrohlinge auswählen."
        If FolderBrowserDialog_SelectDirectory.ShowDialog = DialogResult.OK Then
            ' Same flow as the button above, with a fixed product string in place of
            ' ThisApplicationName and its own count box.
            DocManager.Database.DatabaseInfo.CreateNewBlankLicences("QM-Tool",
                                                   FolderBrowserDialog_SelectDirectory.SelectedPath & "\",
                                                   NumericUpDown_LicenceToolCreateBlankQmLicences.Value)
            RefreshView()
        End If
    End Sub

    Private Sub Button_LicenceToolUnlockLicenceWriter_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolUnlockLicenceWriter.Click
        ' Each click flips the setting, and Save writes it at once so the state survives a
        ' restart.
        My.Settings.LicenceManagerActivated = Not My.Settings.LicenceManagerActivated
        My.Settings.Save()
        RefreshView()
    End Sub

    Private Sub Button_LicenceToolImportLicences_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolImportLicences.Click

        FolderBrowserDialog_SelectDirectory.SelectedPath = ""
        FolderBrowserDialog_SelectDirectory.Description = "Ordner auswählen, aus dem die Lizenzen importiert werden sollen." & vbCrLf &
                                                          "Es werden alle enthaltene Lizenzen importiert."
        If FolderBrowserDialog_SelectDirectory.ShowDialog = DialogResult.OK Then
            ' The chosen folder is passed with a trailing backslash. Cancelling the dialog imports
            ' nothing and skips the refresh.
            DatabaseInfo.ImportLicenceFiles(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
            RefreshView()
        End If
    End Sub


End Class
