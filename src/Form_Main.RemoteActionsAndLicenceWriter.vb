Imports System.Net
Imports DocManager.Database

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>Shows on a drop-down button the item whose Tag is Value: its Tag, text and image.</summary>
    Public Sub ToolStripDropDownButtonLoadValue(DropDownButton As ToolStripDropDownItem, Value As String)
        ' The loop does not stop at the first match. If several items share the Tag, the last one
        ' wins. If none match, the button keeps its current Tag, text and image.
        For Each Item As ToolStripItem In DropDownButton.DropDownItems
            If CStr(Item.Tag) = Value Then
                DropDownButton.Tag = Value
                DropDownButton.Text = Item.Text
                DropDownButton.Image = Item.Image
            End If
        Next
    End Sub

    ''' <summary>The document and link nodes of a tree node and below it, in tree order.</summary>
    Private Function GetListOfTokenNodeFromTreeViewNode(TreeViewNode As TreeNode, TokenNodes As List(Of Database.Node)) As List(Of Database.Node)
        ' Callers pass Nothing at the top level. The recursion passes the same list down, so every
        ' level appends to one shared list, and the return value of the inner calls can be
        ' ignored.
        If TokenNodes Is Nothing Then TokenNodes = New List(Of Database.Node)
        Dim Node As Database.Node = TreeViewNode.Tag
        ' A node is added before its children, so the list is in pre-order. A tree node without a
        ' Tag is skipped, but its children are still visited.
        If Node IsNot Nothing AndAlso (Node.GetNodeType = Database.Node.NodeTypeEnum.Document OrElse Node.GetNodeType = Database.Node.NodeTypeEnum.Link) Then TokenNodes.Add(Node)
        For Each SubTreeViewNode As TreeNode In TreeViewNode.Nodes
            GetListOfTokenNodeFromTreeViewNode(SubTreeViewNode, TokenNodes)
        Next
        Return TokenNodes
    End Function

    ''' <summary>
    ''' Reports the start once per run, and each save when Save is True, to AnalyticsServer. The
    ''' request runs in the background; a failed one changes nothing.
    ''' </summary>
    Public Sub HitAnalytics(Save As Boolean)
        ' The first call always reports "start", even when Save is True. After that, only calls
        ' with Save True report, each as "save".
        If AnalyticsStartReported AndAlso Not Save Then Exit Sub
        Dim Action As String = If(AnalyticsStartReported, "save", "start")
        ' The flag is set before the request starts, so a failed start report is not sent again in
        ' this run.
        AnalyticsStartReported = True
        ' The request runs off the UI thread. Action is read into a local first, so the lambda
        ' sends the value chosen at call time.
        Task.Run(Sub()
                     Try
                         Using Client As New WebClient
                             ' Only the application name is escaped. The response text is
                             ' discarded, and any exception is swallowed.
                             Client.DownloadString(AnalyticsServer & "?app=" & Uri.EscapeDataString(ThisApplicationName) & "&version=" & ApplicationVersion & "&action=" & Action)
                         End Using
                     Catch ex As Exception
                     End Try
                 End Sub)
    End Sub

    ''' <summary>
    ''' Fetches RemoteActions.txt once per run, in the background, and carries out what it holds:
    ''' each line is a message that is shown to the user. A failed request changes nothing.
    ''' </summary>
    Public Sub RunRemoteActions()
        If Not RemoteActionsPending Then Exit Sub
        ' The flag is cleared before the download, so a failed fetch is not retried in this run.
        RemoteActionsPending = False
        Task.Run(Sub()
                     Try
                         Dim Actions As String
                         Using Client As New WebClient
                             Actions = Client.DownloadString(RemoteActionFileServer)
                         End Using
                         ' Splitting on both CR and LF with RemoveEmptyEntries means CRLF endings
                         ' and blank lines give no empty messages. An empty file shows nothing.
                         For Each Line In Actions.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                             ' BeginInvoke moves each message onto the UI thread without waiting.
                             ' Each line gets its own message box, queued in file order.
                             BeginInvoke(Sub() MessageBox.Show(Line, ThisApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information))
                         Next
                     Catch ex As Exception
                     End Try
                 End Sub)
    End Sub

    ' =================================================================================================
    ' Move up and down by one; a double click moves by ten (Form_Main.DocumentTree.vb) and is not counted again
    ' =================================================================================================
    Private Sub ToolStripButton_TreeView_Any_MoveUpDown_Click(sender As ToolStripButton, e As EventArgs) Handles ToolStripButton_TreeViewDocumentsMoveUp.Click, ToolStripButton_TreeViewDocumentsMoveDown.Click, ToolStripButton_TreeViewUsersMoveUp.Click, ToolStripButton_TreeViewUsersMoveDown.Click
        ' The flag swallows exactly one click after a double click, then resets, so the next click
        ' moves normally.
        If ToolStripButton_UpDown_WasDoubleClicked Then
            ToolStripButton_UpDown_WasDoubleClicked = False
            Exit Sub
        End If
        ' Up buttons give +1 and down buttons give -1, for either tree.
        Dim Steps As Integer = If(sender Is ToolStripButton_TreeViewDocumentsMoveUp Or sender Is ToolStripButton_TreeViewUsersMoveUp, 1, -1)
        ' The two document buttons act on the selected document node in TreeView_Documents. The
        ' user buttons act on the selected user node in TreeView_Users.
        If sender Is ToolStripButton_TreeViewDocumentsMoveUp Or sender Is ToolStripButton_TreeViewDocumentsMoveDown Then
            GetSelectedDocumentNode.MoveUpDown(Steps, TreeView_Documents)
        Else
            GetSelectedUserNode.MoveUpDown(Steps, TreeView_Users)
        End If
        RefreshView(False)
    End Sub

    ' =================================================================================================
    ' Undo
    ' =================================================================================================
    Private Sub PictureBox_UndoRestore_Click(sender As Object, e As EventArgs) Handles PictureBox_UndoRestore.Click
        DatabaseUndo.RestoreUndoDatabasePoint()
    End Sub

    Private Sub Form_Main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Z reuses the picture-box handler. The handler ignores its arguments, so passing
        ' Nothing is harmless.
        If e.Control AndAlso e.KeyCode = Keys.Z Then PictureBox_UndoRestore_Click(Nothing, Nothing)
    End Sub

    ' =================================================================================================
    ' LicenceWriter
    ' =================================================================================================
    Private Sub TextBox_LicenceWriter_Any_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LicenceWriterCompany.TextChanged, TextBox_LicenceWriterStreet.TextChanged, TextBox_LicenceWriterCity.TextChanged, TextBox_LicenceWriterEmail.TextChanged
        ' Any keystroke in the four licence fields refreshes the generator.
        RefreshLicenceGenerator()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled (without a message) or when the file is not a
    ''' licence (with a message). Callers then read the chosen path from
    ''' OpenFileDialog_AddLicence.FileName, which holds it only until the next call.
    ''' </summary>
    Private Function SelectLicenceFile(Title As String) As Licence
        OpenFileDialog_AddLicence.Title = Title
        If OpenFileDialog_AddLicence.ShowDialog() <> DialogResult.OK Then Return Nothing
        Dim SelectedLicence As Licence = Licence.FromFile(OpenFileDialog_AddLicence.FileName)
        If SelectedLicence Is Nothing Then MessageBox.Show("Die Datei ist keine Lizenzdatei.", "Keine Lizenz!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return SelectedLicence
    End Function

    Private Sub SaveIssuedLicence(IssuedLicence As Licence, FilePath As String)
        ' The hash is computed after all fields are set. Any field changed after this line would
        ' not match the stored hash.
        IssuedLicence.Hash = IssuedLicence.GetHash
        IssuedLicence.ToFile(FilePath)
        ' This is a read, append and write-back of the issued-licence list. Nothing checks for a
        ' licence that is already in it.
        Dim Licences As List(Of Licence) = Licence.GetAllCreatedLicences
        Licences.Add(IssuedLicence)
        Licence.SetAllCreatedLicences(Licences)
    End Sub

    Private Sub Button_LicenceWriterSubmit_Click(sender As Object, e As EventArgs) Handles Button_LicenceWriterSubmit.Click
        Dim BlankLicence As Licence = SelectLicenceFile("Lizenzrohling auswählen")
        If BlankLicence Is Nothing Then Exit Sub
        If BlankLicence.GetLicenceType <> Licence.LicenceType.BlankLicence Then
            MessageBox.Show("Die Datei ist kein gültiger Lizenzrohling.", "Kein Lizenzrohling!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The blank's holder fields are overwritten with the text box values. Empty boxes give
        ' empty fields.
        BlankLicence.Company = TextBox_LicenceWriterCompany.Text
        BlankLicence.Street = TextBox_LicenceWriterStreet.Text
        BlankLicence.City = TextBox_LicenceWriterCity.Text
        BlankLicence.Email = TextBox_LicenceWriterEmail.Text
        BlankLicence.DateOfIssue = Now
        ' The issued licence is written over the blank's own file, so the blank is replaced in
        ' place.
        SaveIssuedLicence(BlankLicence, OpenFileDialog_AddLicence.FileName)
        MessageBox.Show("Die Lizenz wurde ausgestellt: " & OpenFileDialog_AddLicence.FileName, "Lizenz ausgestellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        RefreshView()
    End Sub

    Private Sub Button_LicenceWriterAddQmSubmit_Click(sender As Object, e As EventArgs) Handles Button_LicenceWriterAddQmSubmit.Click
        Dim QmLicence As Licence = SelectLicenceFile("QM-Tool-Lizenzrohling auswählen")
        If QmLicence Is Nothing Then Exit Sub
        ' The path is kept now because the second file dialog below changes FileName.
        Dim QmLicencePath As String = OpenFileDialog_AddLicence.FileName
        ' The blank must be of type BlankLicence and name exactly "QM-Tool" as its application.
        If QmLicence.GetLicenceType <> Licence.LicenceType.BlankLicence OrElse QmLicence.ApplicationName <> "QM-Tool" Then
            MessageBox.Show("Die Datei ist kein gültiger QM-Tool-Lizenzrohling.", "Kein Lizenzrohling!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim DocManagerLicence As Licence = SelectLicenceFile("Doc-Manager-Lizenz auswählen")
        If DocManagerLicence Is Nothing Then Exit Sub
        ' The target must be valid for this application and not already valid for QM-Tool, so the
        ' tool is never added twice.
        If Not DocManagerLicence.IsValid(ThisApplicationName) OrElse DocManagerLicence.IsValid("QM-Tool") Then
            MessageBox.Show("Die Datei ist keine gültige Doc-Manager-Lizenz ohne QM-Tool.", "Keine Lizenz!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' ", QM-Tool" is appended to the existing application name, so the licence then names both
        ' applications.
        DocManagerLicence.ApplicationName &= ", QM-Tool"
        ' The updated licence is rehashed and written over the Doc-Manager licence file.
        SaveIssuedLicence(DocManagerLicence, OpenFileDialog_AddLicence.FileName)
        ' The QM blank is deleted only after the new licence is saved, so a failure while saving
        ' leaves the blank in place.
        IO.File.Delete(QmLicencePath)
        MessageBox.Show("Die QM-Tool-Lizenz wurde hinzugefügt: " & OpenFileDialog_AddLicence.FileName, "Lizenz ausgestellt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        RefreshView()
    End Sub

    Private Sub Button_LicenceTestQmLicence_Click(sender As Object, e As EventArgs) Handles Button_LicenceTestQmLicence.Click
        Dim QmLicence As Licence = SelectLicenceFile("QM-Tool-Lizenz auswählen")
        If QmLicence Is Nothing Then Exit Sub
        ' The licence text is shown in both outcomes so the user can see which fields were
        ' checked.
        If QmLicence.IsValid("QM-Tool") Then
            MessageBox.Show("Die QM-Tool-Lizenz ist gültig:" & vbNewLine & QmLicence.ToString, "Lizenz gültig", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Die Datei enthält keine gültige QM-Tool-Lizenz:" & vbNewLine & QmLicence.ToString, "Lizenz ungültig", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_LicenceToolExportLicences_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolExportLicences.Click
        ' The path is cleared so the dialog does not open on the previous export folder.
        FolderBrowserDialog_SelectDirectory.SelectedPath = ""
        FolderBrowserDialog_SelectDirectory.Description = "Ordner auswählen, in den die bisher ausgestellten Lizenzen exportiert werden sollen."
        If FolderBrowserDialog_SelectDirectory.ShowDialog = DialogResult.OK Then
            ' A trailing backslash is added, so ExportCreatedLicences receives a directory path
            ' ending in a separator.
            Licence.ExportCreatedLicences(FolderBrowserDialog_SelectDirectory.SelectedPath & "\")
        End If
    End Sub

    Private Sub Button_LicenceToolResetLicences_Click(sender As Object, e As EventArgs) Handles Button_LicenceToolResetLicences.Click
        If MessageBox.Show("Sollen alle bisher ausgestellten Lizenzen aus der Liste entfernt werden?", "Liste zurücksetzen?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' Only the stored list of issued licences is replaced with an empty one.
            Licence.SetAllCreatedLicences(New List(Of Licence))
            RefreshView()
        End If
    End Sub

End Class
