' Handles start-up, shutdown, lookup of the current selection, and the full view refresh for the
' main form. On load it registers an assembly resolver that serves the Spire libraries from
' embedded resources. It then copies a user.config from the program folder over the stored
' settings, reads an optional database path from a text file, and runs first-start setup. Next it
' loads the settings into the controls, starts the database background worker and refreshes the
' whole view. The GetSelected functions form a chain in which each returns Nothing as soon as any
' earlier link is missing, so callers only test the final result.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private BoxColorDefault As Color = Color.FromArgb(255, 255, 255)
    Private BoxColorRequire As Color = Color.FromArgb(255, 255, 224)
    Private BoxColorCorrect As Color = Color.FromArgb(224, 255, 224)
    Private BoxColorWrong As Color = Color.FromArgb(255, 224, 224)

    ''' <summary>
    ''' Each item color comes as a plain and a darker Selected shade, one pair for items belonging
    ''' to a template and one pair for items that do not.
    ''' </summary>
    Private BackColorFormItemBelongsNotToTemplate As Color = Color.FromArgb(255, 255, 255)
    Private BackColorFormItemBelongsNotToTemplateSelected As Color = Color.FromArgb(96, 96, 96)
    Private BackColorFormItemBelongsToTemplate As Color = Color.FromArgb(224, 255, 224)
    Private BackColorFormItemBelongsToTemplateSelected As Color = Color.FromArgb(64, 128, 64)

    Private BackColorFileVersionFileExist As Color = Color.FromArgb(213, 234, 255)
    Private BackColorFileVersionFileExistSelected As Color = Color.FromArgb(61, 119, 178)
    Private BackColorFileVersionFileIsMissing As Color = Color.FromArgb(224, 224, 224)
    Private BackColorFileVersionFileIsMissingSelected As Color = Color.FromArgb(128, 128, 128)

    Private ForeColorTreeViewNode As Color = Color.FromArgb(0, 0, 0)
    Private ForeColorTreeViewCuttedNode As Color = Color.FromArgb(192, 0, 0)

    Public FormKeyValuesForPrefillForms As New Dictionary(Of String, String)


    Private LockCheckBox_DatabaseSourceEncryptDocuments As Boolean = False

    Private ToolStripButton_UpDown_WasDoubleClicked As Boolean = False
    Private AnalyticsStartReported As Boolean = False
    Private RemoteActionsPending As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Diese Unterroutine wird beim Starten des Programmes ausgeführt.
    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The status bar message is shown first and replaced with the Ok message at the end of
        ' Load, so a failure part way through leaves the start message visible.
        ShowMessageStausBar(0, "Doc-Manager: Start ...", 0)

        ' AssemblyResolve is raised only after normal probing fails, so this must be registered
        ' before any code touches a Spire type. AssemblyName strips version, culture and key, so
        ' "Spire.Pdf, Version=..., Culture=neutral" becomes "Spire.Pdf", which is loaded from the
        ' embedded byte resource. The comparison is case-sensitive.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(AssemblyResolveSender As Object, args As ResolveEventArgs)
                                                                Dim DllName As String = New Reflection.AssemblyName(args.Name).Name
                                                                If DllName = "Spire.Doc" Then
                                                                    Return Reflection.Assembly.Load(My.Resources.Spire_Doc)
                                                                ElseIf DllName = "Spire.Pdf" Then
                                                                    Return Reflection.Assembly.Load(My.Resources.Spire_Pdf)
                                                                ElseIf DllName = "Spire.PdfViewer.Forms" Then
                                                                    Return Reflection.Assembly.Load(My.Resources.Spire_PdfViewer_Forms)
                                                                ElseIf DllName = "Spire.Presentation" Then
                                                                    Return Reflection.Assembly.Load(My.Resources.Spire_Presentation)
                                                                ElseIf DllName = "Spire.XLS" Then
                                                                    Return Reflection.Assembly.Load(My.Resources.Spire_XLS)
                                                                End If
                                                                ' Returning Nothing for every other name lets
                                                                ' resolution fail as it would without this handler.
                                                                Return Nothing
                                                            End Function

        Me.Text = ThisApplicationName & " - v" & ApplicationVersion
        ' The splitter is reset to 400 pixels on every start, so no user-dragged width is kept
        ' between runs.
        Me.SplitContainer_TreeviewAndContent.SplitterDistance = 400

        'Test, ob Einstellungsdatei user.config im Programmordner abglegt ist
        'Schritt 1:
        'Ist user.config im Programmenordner abgelegt?
        'Ja, dann:
        '-Überschreibe die Einstellungsdateien im AppData-Ordner
        'Schritt 2:
        'Lade user.config in den Speicher



        Const XMLConfigFileName_VersionInsensitiv As String = "user.config"

        'Die XML Datei user.config im Programmverzeichnis wird in den Arbeitsbereich (Environment) geladen
        'Die XML Dateien im Ordner AppData\Local\DocManager ersetzen
        Dim CurrentConfigFilePath As String = System.Windows.Forms.Application.StartupPath & "\" & XMLConfigFileName_VersionInsensitiv
        If System.IO.File.Exists(CurrentConfigFilePath) = True Then
            Try
                ' Saving before the search writes the current settings to disk. After Reload,
                ' ApplicationFirstStart holds whatever the copied file contains.
                My.Settings.ApplicationFirstStart = False
                My.Settings.Save()
                Dim CurrentAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\DocManager\"
                ' AllDirectories means every user.config below LocalAppData\DocManager is
                ' overwritten, across all version subfolders. If that folder does not exist,
                ' GetFiles throws and the catch shows the error box.
                For Each ItemString As String In IO.Directory.GetFiles(CurrentAppDataPath, XMLConfigFileName_VersionInsensitiv, IO.SearchOption.AllDirectories)
                    IO.File.Copy(CurrentConfigFilePath, ItemString, True)
                Next
                ' Reload is needed because My.Settings still holds the values read before the
                ' files were replaced.
                My.Settings.Reload()
            Catch ex As Exception
                MessageBox.Show("Fehler beim Ersetzen der Einstellungsdatei " & XMLConfigFileName_VersionInsensitiv & "!" & vbNewLine & vbNewLine & ex.Message, "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        'Alternation Datenbankquelle für Programmapplikationsdaten aus Text-Datei auslesen
        Dim DatabaseSourcesFilePathString As String = System.Windows.Forms.Application.StartupPath & "\" & "Datenbankverzeichnis.txt"
        If System.IO.File.Exists(DatabaseSourcesFilePathString) Then
            Try
                ' Only the first line is used. An empty file or a first line naming a missing
                ' directory leaves the cloud path unchanged, and read errors are swallowed.
                Dim DatabaseSourcesStringArray() As String = System.IO.File.ReadAllLines(DatabaseSourcesFilePathString)
                If DatabaseSourcesStringArray.Count > 0 Then
                    If System.IO.Directory.Exists(DatabaseSourcesStringArray(0)) Then Database.DatabaseSourceSync.SetCloudPath(DatabaseSourcesStringArray(0))
                End If

            Catch ex As Exception
            End Try
        End If


        'Wenn es die erste Ausführung ist:
        'Frage den Nutzer nach Ordner, in denen eine Datenbank liegt oder erstellt werden soll
        If My.Settings.ApplicationFirstStart = True Then
            ' The flag is cleared and saved before the dialog, so first-start setup runs only once
            ' even if the user cancels.
            My.Settings.ApplicationFirstStart = False
            My.Settings.DatabaseSourceCloudPath = ""
            ' Default offline and export folders sit under Documents and the Desktop. Both paths
            ' end with a backslash.
            My.Settings.DatabaseSourceOfflineDirectoryPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Doc-Manager-Offline\"
            My.Settings.DatabaseSourceExportDirectoryPath = My.Computer.FileSystem.SpecialDirectories.Desktop & "\Doc-Manager-Export\"
            My.Settings.Save()
            ' CreateDirectory does nothing when the folder already exists, and other failures are
            ' ignored, so start-up continues without the folder.
            Try
                System.IO.Directory.CreateDirectory(My.Settings.DatabaseSourceOfflineDirectoryPath)
            Catch ex As Exception

            End Try

            Try
                System.IO.Directory.CreateDirectory(My.Settings.DatabaseSourceExportDirectoryPath)
            Catch ex As Exception

            End Try

            ' BringToFront keeps the welcome message from opening behind other windows on first
            ' start.
            BringToFront()
            If MessageBox.Show("Schön, dass Sie sich für Doc-Manager entscheiden haben!" & vbNewLine & vbNewLine & "Bitte wählen Sie einen Verzeichnis aus, in dem sich die Datenbank befindet oder eine neue Datenbank angelegt werden soll." & vbNewLine & vbNewLine & "In der Regel ist dies ein Ordner eines Netzwerklaufwerks." & vbNewLine & "z. B.: " & Str.Quotes("\\Server\Transferlaufwerk\Doc-Manager-Cloud\"), "Doc-Manager - Erste Schritte", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ' The click handler is called with Nothing for sender and e, so it must not rely
                ' on either argument.
                Button_DatabaseSourceSelectCloudPath_Click(Nothing, Nothing)
            End If

        End If

        'Datenbankeinstellungen aufbereiten
        CheckBox_DatabaseSourceBackupRemindEnabled.Checked = My.Settings.RemindToDoBackup
        ' NumericUpDown.Value throws ArgumentOutOfRangeException for a stored value outside the
        ' control's Minimum and Maximum. SelectedIndex below throws for an index outside the
        ' items.
        NumericUpDown_DatabaseSourceBackupRemindDays.Value = My.Settings.RemindToDoBackupIntervall
        NumericUpDown_DatabaseSourceAutoShowTreeDeepth.Value = My.Settings.AutoShowTreeDeepth
        ComboBox_DatabaseSourceWindowsState.SelectedIndex = My.Settings.WindowState


        ' The worker is initialised before the cloud path check and before RefreshView, which both
        ' run against the database source.
        Database.DatabaseSourceSync.InitDatabaseBackgroundWorker()
        If Database.DatabaseSourceSync.IsCloudPathSet = False Then
            ' With no cloud path set, the database source page is opened through the toolbar
            ' button's handler so the user can choose one.
            ToolStripButton_ToolBarIconDatabaseSource_Click(Nothing, Nothing)
        End If
        ' Passing True also rebuilds the tree structure, which is needed on start because no tree
        ' has been built yet.
        RefreshView(True)

        'Die Anzeige wird nach 5s von Maximiert zu Normal geändert, damit die Ansicht etwas größer bleibt
        Select Case My.Settings.WindowState
            ' Setting 0 gives Normal and 2 gives Maximized. Any other value leaves the window
            ' state unchanged.
            Case 0
                WindowState = FormWindowState.Normal
            Case 1
                ' The lambda captures the timer, and the timer stops itself in its first Tick, so
                ' it fires once, 5000 ms after Load.
                Dim RestoreNormalWindowStateTimer As New System.Windows.Forms.Timer
                RestoreNormalWindowStateTimer.Interval = 5000
                AddHandler RestoreNormalWindowStateTimer.Tick, Sub()
                                                                   RestoreNormalWindowStateTimer.Stop()
                                                                   Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                                                               End Sub

                RestoreNormalWindowStateTimer.Start()
            Case 2
                WindowState = FormWindowState.Maximized
        End Select

        ShowMessageStausBar(0, "Doc-Manager: Start ... Ok", 0)
    End Sub
    Private Sub Form_Main_Closing(sender As Object, e As EventArgs) Handles Me.Closing
        ' The background worker is stopped before the temp directory is cleared.
        Database.DatabaseSourceSync.KillDatabaseBackgroundWorker()
        Database.DatabaseSourceSync.TryToClearTempDirectory()
    End Sub
    Private Function GetCurrentDatabaseRootNode() As Database.Node
        ' Returns Nothing when no database root is loaded, and every other getter below depends on
        ' this.
        If IsNothing(Database.Node.GetRootNode) = True Then Return Nothing
        Return Database.Node.GetRootNode
    End Function
    Private Function GetCurrentDatabaseInfo() As Database.DatabaseInfo
        If IsNothing(GetCurrentDatabaseRootNode) = True Then Return Nothing
        Return GetCurrentDatabaseRootNode.DatabaseInfo
    End Function
    Public Function GetCurrentLicence() As Database.Licence
        If IsNothing(GetCurrentDatabaseInfo) = True Then Return Nothing
        Return GetCurrentDatabaseInfo.Licence
    End Function

    ''' <summary>
    ''' The tree node's Tag is cast to Database.Node. A Tag of another type makes CType throw, while
    ''' a Tag of Nothing returns Nothing.
    ''' </summary>
    Private Function GetSelectedDocumentNode() As Database.Node
        If IsNothing(GetCurrentDatabaseRootNode) = True Then Return Nothing
        If TreeView_Documents.SelectedNode Is Nothing Then Return Nothing
        Return CType(TreeView_Documents.SelectedNode.Tag, Database.Node)
    End Function
    Private Function GetSelectedUserNode() As Database.Node
        If IsNothing(GetCurrentDatabaseRootNode) = True Then Return Nothing
        If TreeView_Users.SelectedNode Is Nothing Then Return Nothing
        Return CType(TreeView_Users.SelectedNode.Tag, Database.Node)
    End Function

    Private Function GetSelectedLink() As Database.Link
        ' Each getter re-runs the whole chain on every call, so one call reads the tree selection
        ' several times.
        If IsNothing(GetSelectedDocumentNode) = True Then Return Nothing
        ' Only link nodes yield a Link. A document node returns Nothing here.
        If GetSelectedDocumentNode.GetNodeType <> Database.Node.NodeTypeEnum.Link Then Return Nothing
        Return GetSelectedDocumentNode.Link
    End Function
    Private Function GetSelectedDocument() As Database.Document
        If IsNothing(GetSelectedDocumentNode) = True Then Return Nothing
        If IsNothing(GetSelectedDocumentNode.GetDocumentOrLinkedDocument) = True Then Return Nothing
        Return GetSelectedDocumentNode.GetDocumentOrLinkedDocument
    End Function
    Private Function GetSelectedUser() As Database.User
        If IsNothing(GetSelectedUserNode) = True Then Return Nothing
        If IsNothing(GetSelectedUserNode.User) = True Then Return Nothing
        Return GetSelectedUserNode.User
    End Function
    Private Function GetSelectedDocumentForm() As Database.Form
        If IsNothing(GetSelectedDocument) = True Then Return Nothing
        Return GetSelectedDocument.Forms
    End Function
    ''' <summary>
    ''' Returns Nothing when nothing is selected in the grid.
    ''' </summary>
    Private Function GetSelectedDocumentFormItem() As Database.FormItem
        If IsNothing(GetSelectedDocumentForm) = True Then Return Nothing
        If DataGridView_Form.SelectedRows.Count = 0 Then Return Nothing
        ' A selected row that is hidden counts as no selection, so invisible rows never reach
        ' callers.
        If DataGridView_Form.SelectedRows(0).Visible = False Then Return Nothing
        Return CType(DataGridView_Form.SelectedRows(0).Tag, Database.FormItem)
    End Function

    Private Function GetSelectedDocumentFile() As Database.DocumentFile
        If IsNothing(GetSelectedDocument) = True Then Return Nothing
        Return GetSelectedDocument.File
    End Function
    Private Function GetSelectedDocumentFileVersion() As Database.FileVersion
        If IsNothing(GetSelectedDocumentFile) = True Then Return Nothing
        If DataGridView_FileVersion.SelectedRows.Count = 0 Then Return Nothing
        If DataGridView_FileVersion.SelectedRows(0).Visible = False Then Return Nothing
        Return CType(DataGridView_FileVersion.SelectedRows(0).Tag, Database.FileVersion)
    End Function
    ''' <summary>
    ''' Prefers the selected version when it is openable. Otherwise it falls back to the file's
    ''' GetJungestFileVersion when the file is openable. For example, a selected version that cannot
    ''' be opened in an openable file gives the jungest version, and if neither is openable the
    ''' result is Nothing.
    ''' </summary>
    Private Function GetSelectedDocumentFileVersionForPreview() As Database.FileVersion
        If IsNothing(GetSelectedDocumentFileVersion) = False Then
            If GetSelectedDocumentFileVersion.IsOpenable = True Then Return GetSelectedDocumentFileVersion
        End If
        If IsNothing(GetSelectedDocumentFile) = False Then
            If GetSelectedDocumentFile.IsOpenable = True Then Return GetSelectedDocumentFile.GetJungestFileVersion
        End If

        Return Nothing
    End Function



    Public Sub RefreshView(Optional ByVal RefreshTreeStructure As Boolean = False) 'Geht durch jedes Steuerelement und aktualisiert das mit dem Aktuellen aus der Datenbank
        ' The Static flag keeps its value across calls, so a RefreshView raised by control events
        ' during a refresh returns at once instead of running the sections again.
        Static RunningNow As Boolean = False
        If RunningNow = True Then Exit Sub
        RunningNow = True

        ' The structure is rebuilt before the nodes are refreshed, so node refreshing works on the
        ' current tree.
        If RefreshTreeStructure = True Then RefreshTreeViewNodeStructure()

        RefreshTreeViewNodes()
        RefreshSearch()
        RefreshApplication()
        RefreshHome()
        RefreshLink()
        RefreshDocument()
        RefreshUser()
        RefreshFormular()
        RefreshFileVersions()
        RefreshPreview(False)

        RefreshDatabaseSettings()
        RefreshLicenceGenerator()

        ' Enable and visible states are set only after every section has loaded its content, and
        ' the tab page is chosen last.
        RefreshControlsEnableAndVisible()

        RefreshTabPage()

        ' Analytics and remote actions run at the end of every completed refresh.
        HitAnalytics(False)
        RunRemoteActions()
        RunningNow = False
    End Sub
    Private Sub RefreshViewDelayedForSearch()
        ' The Static timer is created and its Tick handler attached only on the first call, so
        ' repeated calls never add duplicate handlers.
        Static RefreshViewDelayedForSearchTimer As System.Windows.Forms.Timer
        If RefreshViewDelayedForSearchTimer Is Nothing Then
            RefreshViewDelayedForSearchTimer = New System.Windows.Forms.Timer()
            RefreshViewDelayedForSearchTimer.Interval = 500
            AddHandler RefreshViewDelayedForSearchTimer.Tick, AddressOf RefreshViewDelayedForSearchTimerTick
        End If
        ' Turning the timer off and on restarts the 500 ms countdown, so Tick fires once after the
        ' last call. For example, calls at 0, 200 and 400 ms produce one Tick at about 900 ms.
        RefreshViewDelayedForSearchTimer.Enabled = False
        RefreshViewDelayedForSearchTimer.Enabled = True
    End Sub
End Class
