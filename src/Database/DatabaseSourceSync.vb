Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text

Namespace Database
    Public Module DatabaseSourceSync

        ''' <summary>
        ''' Holds a database tree waiting to be installed. CreateOrReplaceDatabase sets it; the sync
        ''' pass takes it on the UI thread, hands it to Node.SetNewDatabase and resets it to
        ''' Nothing, so each assigned tree is installed once. A pass that installs one sets
        ''' NewDatabaseLoaded. That pass then skips the stored cloud and offline copies and treats
        ''' the new tree as the state to save.
        ''' </summary>
        Public NewSelectedDatabase As Node

        ''' <summary>
        ''' Win32 shell file operation in its ANSI form, used only by DoShellCopy for backups. The
        ''' structure is passed by reference, so fields the call writes back, such as
        ''' fAnyOperationsAborted, can be read after it returns.
        ''' </summary>
        Private Declare Function SHFileOperation Lib "shell32.dll" _
            Alias "SHFileOperationA" _
            (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

        ''' <summary>
        ''' Recomputed in every sync pass. It is true when the tree came from the offline copy or
        ''' when the chosen database path fails the write test. A failed save also sets it, until
        ''' the next pass computes it again.
        ''' </summary>
        Public ReadOnlyActive As Boolean

        ''' <summary>
        ''' Written by the sync thread at the start of every loop iteration: true while the
        ''' iteration runs a full pass, false while it only polls.
        ''' </summary>
        Public IsSyncing As Boolean

        ''' <summary>
        ''' Request flag for an immediate sync pass. The path setters, SaveDatabaseToDirectory and a
        ''' failed save raise it. The loop reads and clears it on the UI thread, so a request raised
        ''' during a pass is served by the next iteration instead of being lost.
        ''' </summary>
        Private ThreadStartTrigger As Boolean
        ''' <summary>
        ''' Name of the serialized tree inside a database folder. Its presence and UTC write time
        ''' decide whether a folder holds a database and when the cached copy must be reloaded.
        ''' </summary>
        Private Const RootNodeFileName As String = "$database.xml"
        ''' <summary>
        ''' Export name of the file last copied to the working folder. It is reset to "" on failure,
        ''' so ShowLastSavedFileInExplorer opens the folder instead of selecting a file.
        ''' </summary>
        Private LastExportedFileName As String
        ''' <summary>
        ''' Name of the serialized subtree inside export zips. Import refuses archives without it
        ''' and skips it when copying document files into the database.
        ''' </summary>
        Private Const ExportNodeFileName As String = "$node.xml"
        ''' <summary>
        ''' Each folder is kept as a pair: the current value used by the sync thread and a pending
        ''' New value set from the UI. Only the sync pass copies pending to current, and it does so
        ''' on the UI thread, so all steps of one pass see the same paths. File names are appended
        ''' by plain concatenation, so stored paths need a trailing separator for the results to
        ''' land inside the folder.
        ''' </summary>
        Private _CloudPath As String = ""
        Private _NewCloudPath As String = ""
        Private _OfflinePath As String = ""
        Private _NewOfflinePath As String = ""
        Private _ExportPath As String = ""
        Private _NewExportPath As String = ""
        Private _ExportCloudPath As String = ""
        Private _NewExportCloudPath As String = ""
        ''' <summary>
        ''' Set by SetDatabaseEncryptionHasChanged. Step ⑥ clears it only when the cloud folder
        ''' exists; while that folder is missing, the request stays pending for a later pass.
        ''' </summary>
        Private DatabaseEncryptionHasChanged As Boolean = False
        ''' <summary>
        ''' Bound to RefreshDatabaseThreadRoutine when the module initializes and started by
        ''' InitDatabaseBackgroundWorker. A Thread object cannot be started twice, so a second start
        ''' throws.
        ''' </summary>
        Private SyncThread As New System.Threading.Thread(AddressOf RefreshDatabaseThreadRoutine)
        ''' <summary>
        ''' Held for the whole of a sync pass, from status step ⓪ to the final status reset. Any
        ''' code holding it keeps a pass from starting, and any code taking it waits while a pass
        ''' runs.
        ''' </summary>
        Public SyncPassLock As New Object
        ''' <summary>
        ''' Ends in a separator so names can be appended directly. Temp copies for viewing, editing,
        ''' printing and conversion live here, along with in-place conversion .tmp files and
        ''' ExportZip folders. TryToClearTempDirectory empties it, apart from files with ".search"
        ''' in the path.
        ''' </summary>
        Public TemporaryDirectory As String = Path.GetTempPath() & "Doc-Manager" & Path.DirectorySeparatorChar

        ''' <summary>
        ''' Returns the path the sync thread has adopted. After SetNextCloudPath it keeps the old
        ''' value until the next pass copies the pending one over.
        ''' </summary>
        Public Function GetCurrentCloudPath() As String
            SyncLock _CloudPath
                Return _CloudPath
            End SyncLock
        End Function
        ''' <summary>
        ''' Stores only the pending value and starts nothing. SetCloudPath raises ThreadStartTrigger
        ''' so a pass adopts the value promptly; otherwise the periodic pass does.
        ''' </summary>
        Public Sub SetNextCloudPath(NewPath As String)
            SyncLock _NewCloudPath
                _NewCloudPath = NewPath
            End SyncLock
        End Sub
        Public Function GetCurrentOfflinePath() As String
            SyncLock _OfflinePath
                Return _OfflinePath
            End SyncLock
        End Function
        Public Sub SetNextOfflinePath(NewPath As String)
            SyncLock _NewOfflinePath
                _NewOfflinePath = NewPath
            End SyncLock
        End Sub
        Public Function GetCurrentExportPath() As String
            SyncLock _ExportPath
                Return _ExportPath
            End SyncLock
        End Function
        Public Sub SetNextExportPath(NewPath As String)
            SyncLock _NewExportPath
                _NewExportPath = NewPath
            End SyncLock
        End Sub
        Public Function GetCurrentExportCloudPath() As String
            SyncLock _ExportCloudPath
                Return _ExportCloudPath
            End SyncLock
        End Function
        Public Sub SetNextExportCloudPath(NewPath As String)
            SyncLock _NewExportCloudPath
                _NewExportCloudPath = NewPath
            End SyncLock
        End Sub

        ''' <summary>
        ''' Compares the adopted and pending values so the UI can show a waiting text while they
        ''' differ. Example: the user picks a new folder, so pending holds the new folder while
        ''' current still holds the old one. The text is shown until the pass assigns _CloudPath;
        ''' after that both match and the real path is returned. The other ...ToShow functions apply
        ''' the same rule to their own pair.
        ''' </summary>
        Public Function GetCloudPathToShow() As String
            Dim Current As String = ""
            Dim [Next] As String = ""
            SyncLock _CloudPath
                Current = _CloudPath
            End SyncLock
            SyncLock _NewCloudPath
                [Next] = _NewCloudPath
            End SyncLock
            If Current <> [Next] Then
                Return "Wird aktualisiert, bitte warten ..."
            Else
                Return Current
            End If
        End Function

        Public Function GetOfflinePathToShow() As String
            Dim Current As String = ""
            Dim [Next] As String = ""
            SyncLock _OfflinePath
                Current = _OfflinePath
            End SyncLock
            SyncLock _NewOfflinePath
                [Next] = _NewOfflinePath
            End SyncLock
            If Current <> [Next] Then
                Return "Wird aktualisiert, bitte warten ..."
            Else
                Return Current
            End If
        End Function
        Public Function GetExportPathToShow() As String
            Dim Current As String = ""
            Dim [Next] As String = ""
            SyncLock _ExportPath
                Current = _ExportPath
            End SyncLock
            SyncLock _NewExportPath
                [Next] = _NewExportPath
            End SyncLock
            If Current <> [Next] Then
                Return "Wird aktualisiert, bitte warten ..."
            Else
                Return Current
            End If
        End Function
        Public Function GetExportCloudPathToShow() As String
            Dim Current As String = ""
            Dim [Next] As String = ""
            SyncLock _ExportCloudPath
                Current = _ExportCloudPath
            End SyncLock
            SyncLock _NewExportCloudPath
                [Next] = _NewExportCloudPath
            End SyncLock
            If Current <> [Next] Then
                Return "Wird aktualisiert, bitte warten ..."
            Else
                Return Current
            End If
        End Function
        ''' <summary>
        ''' Tests the pending value, so it turns true as soon as a path is requested, before the
        ''' sync thread adopts it.
        ''' </summary>
        Public Function IsCloudPathSet() As Boolean
            Return _NewCloudPath <> ""
        End Function

        ''' <summary>
        ''' Only marks the request. The stored files are rewritten in step ⑥ of the next pass that
        ''' reaches it, which needs a stored change, a user edit or a path change.
        ''' </summary>
        Public Sub SetDatabaseEncryptionHasChanged()
            DatabaseEncryptionHasChanged = True
        End Sub

        ''' <summary>
        ''' Hands a tree to the sync thread and forces a pass. That pass installs the tree and loads
        ''' no stored copy. When the tree differs from the last known saved state, the pass counts
        ''' it as a user edit and saves it to the cloud path.
        ''' </summary>
        Public Sub CreateOrReplaceDatabase(Database As Node)
            NewSelectedDatabase = Database
            ThreadStartTrigger = True
        End Sub
        ''' <summary>
        ''' Refreshed in every pass. The first two tell whether a database could be loaded from the
        ''' cloud or the offline folder, and they drive GetCurrentDatabaseSourcePath. The last two
        ''' tell whether the export folders exist.
        ''' </summary>
        Public Property DatabaseInCloudPahtOk As Boolean
        Public Property DatabaseInOfflineDirectoryPathOk As Boolean
        Public Property ExportWorkingFolderExist As Boolean
        Public Property ExportCloudDirectoryPathExist As Boolean
        ''' <summary>
        ''' Loads the saved folder settings as pending paths, so the first pass adopts all of them
        ''' together. Background status keeps the thread from holding the process open, and the
        ''' lower priority favours the UI. Form_Main is passed as the thread parameter, which the
        ''' routine uses for every Invoke and status call.
        ''' </summary>
        Public Sub InitDatabaseBackgroundWorker()
            SetNextCloudPath(My.Settings.DatabaseSourceCloudPath)
            SetNextOfflinePath(My.Settings.DatabaseSourceOfflineDirectoryPath)
            SetNextExportPath(My.Settings.DatabaseSourceExportDirectoryPath)
            SetNextExportCloudPath(My.Settings.DatabaseSourceExportCloudDirectoryPath)
            SyncThread.IsBackground = True
            SyncThread.Priority = Threading.ThreadPriority.BelowNormal
            SyncThread.Start(Form_Main)
        End Sub

        ''' <summary>
        ''' Thread.Abort raises an abort exception in the sync thread, which ends the loop wherever
        ''' it stands, whether inside a pass or not.
        ''' </summary>
        Public Sub KillDatabaseBackgroundWorker()
            SyncThread.Abort()
        End Sub

        ''' <summary>
        ''' Endless loop on the sync thread. Each iteration first decides on the UI thread whether a
        ''' pass is due; if not, it sleeps 10 ms. A pass runs numbered steps shown in the status
        ''' bar: ⓪ adopt paths and any new tree, ① load and compare stored copies, ② install stored
        ''' changes, ③ undo handling and saving user edits, ④ footers, ⑤ previews and search text, ⑥
        ''' encryption rewrite, ⑦ offline mirror, ⑧ cloud export. Static locals carry state from one
        ''' pass to the next.
        ''' </summary>
        Public Sub RefreshDatabaseThreadRoutine(Form_Main As Form_Main)
            While True
                Dim RefreshView As Boolean = False
                ' Statics start at DateTime.MinValue, so both interval checks succeed in the first
                ' iteration and the first pass runs at once.
                Static LastTimeDatabaseRefreshed As DateTime
                Static LastTimeDatabaseCompared As DateTime
                Static PastRootNode As Node = Nothing
                Form_Main.Invoke(Sub()
                                     ' Forces a pass at least every 8 seconds even without local
                                     ' changes. This is how changes written to the database folder
                                     ' from outside get picked up.
                                     If (Now.Subtract(LastTimeDatabaseRefreshed).TotalSeconds > 8) Then
                                         LastTimeDatabaseRefreshed = Now
                                         RefreshView = True
                                     End If
                                     ' Once per second the in-memory tree is compared with a
                                     ' snapshot by serialized form. A difference takes a new
                                     ' snapshot, calls GetLastChangeDate on each document (the
                                     ' result is discarded) and requests a pass. So a user edit is
                                     ' typically saved within about a second.
                                     If Now.Subtract(LastTimeDatabaseCompared).TotalSeconds > 1 Then
                                         LastTimeDatabaseCompared = Now
                                         If (IsSerializedStringEqual(Node.GetRootNode, PastRootNode) = False) Then
                                             PastRootNode = CopyObject(Node.GetRootNode)
                                             RefreshView = True
                                             For Each doc In Document.GetAllDocuments
                                                 doc.GetLastChangeDate()
                                             Next
                                         End If
                                     End If
                                     ' The trigger is cleared here, on the UI thread. It only
                                     ' forces a pass; it does not change what the pass does.
                                     If ThreadStartTrigger = True Then
                                         ThreadStartTrigger = False
                                         RefreshView = True
                                     End If
                                 End Sub)
                IsSyncing = RefreshView
                If RefreshView = False Then
                    ' Idle polling interval, so the Invoke above runs on the UI thread roughly a
                    ' hundred times a second while nothing is due.
                    Threading.Thread.Sleep(10)
                Else
                    SyncLock SyncPassLock
                        ' Counts passes for the lifetime of the thread. Only the first pass (value
                        ' 1) is the initial sync, which shows per-file progress in step ⑤ and
                        ' calls LoadAutoLogin.
                        Static SyncCounter As ULong = 0
                        SyncCounter += 1
                        Dim IsInitialSync As Boolean = (SyncCounter = 1)
                        Form_Main.ShowMessageStausBar(0, "🗘⓪", If(IsInitialSync = False, 0.1, 0))
                        Dim NewDatabaseLoaded As Boolean = False
                        ' Runs on the UI thread, so installing a tree and switching paths cannot
                        ' interleave with UI reads. The paths are adopted here before any later
                        ' step of this pass reads them.
                        Form_Main.Invoke(Sub()
                                             If NewSelectedDatabase IsNot Nothing Then
                                                 Node.SetNewDatabase(NewSelectedDatabase)
                                                 Form_Main.RefreshView(True)
                                                 NewDatabaseLoaded = True
                                                 NewSelectedDatabase = Nothing
                                             End If
                                             _CloudPath = _NewCloudPath
                                             _OfflinePath = _NewOfflinePath
                                             _ExportPath = _NewExportPath
                                             _ExportCloudPath = _NewExportCloudPath
                                         End Sub)
                        Form_Main.ShowMessageStausBar(0, "🗘①", If(IsInitialSync = False, 0.1, 0))
                        ' Cached cloud tree, together with the root-file write time it was loaded
                        ' at. It reloads only when that time changes or the cache is empty, so an
                        ' unchanged cloud file is not parsed again on every periodic pass.
                        Static PastCloudDatabase As Node = Nothing
                        Static LastWriteTimeOfCloudDatabase As DateTime
                        ' GetLastWriteTimeOfDatabase returns DateTime.MinValue, whose Ticks are 0,
                        ' when the folder or its root file is missing. So Ticks > 0 means a stored
                        ' database file exists.
                        Dim CloudDatabaseLastWriteTime As DateTime = GetLastWriteTimeOfDatabase(GetCurrentCloudPath)
                        If NewDatabaseLoaded = False AndAlso
                            GetLastWriteTimeOfDatabase(GetCurrentCloudPath).Ticks > 0 Then
                            If CloudDatabaseLastWriteTime <> LastWriteTimeOfCloudDatabase Or PastCloudDatabase Is Nothing Then
                                LastWriteTimeOfCloudDatabase = CloudDatabaseLastWriteTime
                                PastCloudDatabase = LoadDatabaseOfDirectory(GetCurrentCloudPath)
                                ' A failed load leaves the cache empty, and the Is Nothing test
                                ' above retries the load on every pass until it succeeds.
                                If PastCloudDatabase Is Nothing Then
                                    Form_Main.ShowMessageStausBar(1, "Cloud-Datenbank ist defekt!", 4)
                                End If
                            End If
                        Else
                            ' When a new tree was installed or no root file exists, the cache is
                            ' dropped, so a later pass reloads from scratch.
                            LastWriteTimeOfCloudDatabase = DateTime.MinValue
                            PastCloudDatabase = Nothing
                        End If
                        Static PastOfflineDatabase As Node = Nothing
                        Static LastWriteTimeOfOfflineDatabase As DateTime
                        Dim OfflineDatabaseLastWriteTime As DateTime = GetLastWriteTimeOfDatabase(GetCurrentOfflinePath)
                        If NewDatabaseLoaded = False AndAlso
                            GetLastWriteTimeOfDatabase(GetCurrentOfflinePath).Ticks > 0 Then
                            ' Unlike the cloud cache, the offline copy reloads only when its write
                            ' time changes. A copy that failed to load stays Nothing until its
                            ' root file is rewritten.
                            If OfflineDatabaseLastWriteTime <> LastWriteTimeOfOfflineDatabase Then
                                LastWriteTimeOfOfflineDatabase = OfflineDatabaseLastWriteTime
                                PastOfflineDatabase = LoadDatabaseOfDirectory(GetCurrentOfflinePath)
                                If PastOfflineDatabase Is Nothing Then
                                    Form_Main.ShowMessageStausBar(1, "Offlineverzeichnis-Datenbank ist defekt!", 4)
                                End If
                            End If
                        Else
                            LastWriteTimeOfOfflineDatabase = DateTime.MinValue
                            PastOfflineDatabase = Nothing
                        End If
                        ' Offline oder Online Database ?
                        Dim ThisNewDatabase As Node = Nothing
                        ThisNewDatabase = If(PastCloudDatabase IsNot Nothing, PastCloudDatabase, PastOfflineDatabase)
                        Dim ThisNewDatabasePath As String = If(PastCloudDatabase IsNot Nothing Or NewDatabaseLoaded, GetCurrentCloudPath, GetCurrentOfflinePath)
                        If (PastCloudDatabase Is Nothing And PastOfflineDatabase Is Nothing) Then ThisNewDatabasePath = GetCurrentCloudPath
                        DatabaseInCloudPahtOk = (PastCloudDatabase IsNot Nothing)
                        DatabaseInOfflineDirectoryPathOk = (PastOfflineDatabase IsNot Nothing)
                        ' Read-only applies when the tree comes from the offline copy or the save
                        ' path fails the write test. IsPathWriteable writes and deletes a test
                        ' file in that folder on every pass.
                        ReadOnlyActive = (ThisNewDatabase Is PastOfflineDatabase And PastOfflineDatabase IsNot Nothing) Or
                            Not IsPathWriteable(ThisNewDatabasePath)
                        ExportWorkingFolderExist = Directory.Exists(GetCurrentExportPath)
                        ExportCloudDirectoryPathExist = Directory.Exists(GetCurrentExportCloudPath)
                        ' Lets the settings view show the freshly computed flags and the adopted
                        ' paths.
                        Form_Main.Invoke(Sub() Form_Main.RefreshDatabaseSettings())
                        Dim CopyOfThisNewDatabase As Node
                        ' Database neu geladen oder initial gesetzt ?
                        CopyOfThisNewDatabase = Nothing
                        ' Snapshot of the in-memory tree, copied on the UI thread so later edits
                        ' do not disturb the comparison below. It is Nothing when no root node is
                        ' installed.
                        Form_Main.Invoke(Sub() CopyOfThisNewDatabase = CopyObject(Node.GetRootNode))
                        ' PastDatabase is the stored state last accepted, and PastUnsavedDatabase
                        ' is the state last known to match the store. LastUnsavedDatabase keeps
                        ' the latter as it was before this pass, to serve as the undo point in
                        ' step ③.
                        Static PastDatabase As Node = Nothing
                        Static PastUnsavedDatabase As Node = Nothing
                        Dim LastUnsavedDatabase As Node = PastUnsavedDatabase
                        ' True when no new tree was installed and the stored copy differs from the
                        ' accepted one. In the first pass PastDatabase is Nothing, so a loaded
                        ' database counts as changed and becomes the initial tree.
                        Dim StoredDatabaseChangedOrIsInitial As Boolean = Not NewDatabaseLoaded And Not IsSerializedStringEqual(PastDatabase, ThisNewDatabase)
                        If StoredDatabaseChangedOrIsInitial <> False Then
                            PastDatabase = CopyObject(ThisNewDatabase)
                            PastUnsavedDatabase = CopyObject(ThisNewDatabase)
                        End If
                        Dim TheDatabaseHasBeenEditedByTheUserAndNotChangedViaOutsideCloud As Boolean = StoredDatabaseChangedOrIsInitial = False AndAlso Not IsSerializedStringEqual(PastUnsavedDatabase, CopyOfThisNewDatabase)
                        ' Taking the in-memory tree as the new baseline keeps the same edit from
                        ' being saved again in the next pass. The save itself happens after step
                        ' ③.
                        If TheDatabaseHasBeenEditedByTheUserAndNotChangedViaOutsideCloud And StoredDatabaseChangedOrIsInitial = False And CopyOfThisNewDatabase IsNot Nothing Then
                            ' Wenn Datenbank manuell geändert, Änderungen übernehmen und sichern
                            PastUnsavedDatabase = CopyObject(CopyOfThisNewDatabase)
                            PastDatabase = CopyObject(CopyOfThisNewDatabase)
                        End If
                        Form_Main.ShowMessageStausBar(0, "🗘②", If(IsInitialSync = False, 0.1, 0))
                        ' Wenn neuer und geändeter Datenbankinhalt angefordert (INITIALER INSTANZ), von ausserhalb oder vom Benutzer geändert
                        If StoredDatabaseChangedOrIsInitial <> False Then
                            Form_Main.ShowMessageStausBar(0.5, "Datenbank laden ...", 0)
                            ' Installs a copy rather than the cached node, so UI edits never alter
                            ' the cache used for the next comparison.
                            Form_Main.Invoke(Sub() Node.SetNewDatabase(CopyObject(ThisNewDatabase)))
                            Form_Main.Invoke(Sub() Form_Main.RefreshView(True))
                            If IsInitialSync Then Form_Main.Invoke(Sub() Form_Main.LoadAutoLogin())
                            Form_Main.ShowMessageStausBar(1, "Datenbank laden ... Ok", If(IsInitialSync = False, 1, 0))
                        End If
                        Form_Main.ShowMessageStausBar(0, "🗘③", If(IsInitialSync = False, 0.1, 0))
                        ' Wenn neuer aber unveränderter Datenbankinhalt angefordert WENN ODER ES KEINE NEUEN DATEN GIBT (initial, kein Speichern notwendig)
                        If TheDatabaseHasBeenEditedByTheUserAndNotChangedViaOutsideCloud Or StoredDatabaseChangedOrIsInitial Or NewDatabaseLoaded Then
                            Static HashDatabase As String = ""
                            Form_Main.Invoke(Sub()
                                                 Dim Hash As New StringWriter
                                                 For Each Doc In Document.GetAllDocuments
                                                     ' Documents without versions add nothing, so
                                                     ' creating or removing an empty document leaves the
                                                     ' text unchanged.
                                                     If Doc.File.FileVersions.Count = 0 Then Continue For
                                                     Hash.WriteLine(Doc.Id)
                                                     For Each Version In Doc.File.FileVersions
                                                         Hash.WriteLine(Version.DateOfLastChange)
                                                         Hash.WriteLine(Version.FooterEnabled)
                                                     Next
                                                 Next
                                                 ' The first build only seeds the text, so the first
                                                 ' time this block runs it falls into the undo-point
                                                 ' branch.
                                                 If HashDatabase = "" Then HashDatabase = Hash.ToString
                                                 If HashDatabase <> Hash.ToString Then
                                                     HashDatabase = Hash.ToString
                                                     DatabaseUndo.ClearUndo()
                                                 Else
                                                     DatabaseUndo.CreateUndoDatabasePoint(LastUnsavedDatabase)
                                                 End If
                                             End Sub)
                        End If
                        ' Vom Benutzer geänderte Datenbank speichern:
                        If TheDatabaseHasBeenEditedByTheUserAndNotChangedViaOutsideCloud And CopyOfThisNewDatabase IsNot Nothing Then
                            Form_Main.ShowMessageStausBar(0.5, "Datenbank speichern ...", 0)
                            If SaveDatabaseToDirectory(CopyOfThisNewDatabase, ThisNewDatabasePath) Then
                                Form_Main.ShowMessageStausBar(1, "Datenbank speichern ... Ok", 0.5)
                            Else
                                Form_Main.ShowMessageStausBar(1, "Datenbank speichern ... Fehler!", 4)
                                ThreadStartTrigger = True
                                ReadOnlyActive = True
                            End If
                            Form_Main.Invoke(Sub() Form_Main.HitAnalytics(True))
                        End If
                        ' Detects a path change by comparing the joined adopted paths with those
                        ' of the previous pass. The static initializer runs only once, in the
                        ' first pass, so that pass reports no change.
                        Dim CurrentAllPaths As String = _CloudPath & _OfflinePath & _ExportPath & _ExportCloudPath
                        Static LastAllPaths As String = CurrentAllPaths
                        Dim AnyPathChanged As Boolean = (LastAllPaths <> CurrentAllPaths)
                        LastAllPaths = CurrentAllPaths
                        ' Steps ④ to ⑦ run only when the stored tree changed, the user edited it
                        ' or a folder path changed. Step ⑧ below runs in every pass.
                        If StoredDatabaseChangedOrIsInitial Or TheDatabaseHasBeenEditedByTheUserAndNotChangedViaOutsideCloud Or AnyPathChanged Then
                            Form_Main.ShowMessageStausBar(0, "🗘④", If(IsInitialSync = False, 0.1, 0))
                            Dim ChangedFileVersions As New List(Of Dictionary(Of String, String))
                            Form_Main.Invoke(Sub()
                                                 ' Collected on the UI thread: every version whose
                                                 ' computed footer text differs from its stored
                                                 ' CurrentFooter. CurrentFooter is updated here,
                                                 ' before the file is written, so each job is
                                                 ' recorded as done whatever its outcome.
                                                 For Each ThisFileVersion In FileVersion.GetAllFileVersionItems
                                                     If ThisFileVersion.GetFooterString <> ThisFileVersion.CurrentFooter Then
                                                         ThisFileVersion.CurrentFooter = ThisFileVersion.GetFooterString
                                                         Dim FooterJob As New Dictionary(Of String, String)
                                                         ChangedFileVersions.Add(FooterJob)
                                                         FooterJob.Add("Path", GetPathOfFileVersion(ThisFileVersion))
                                                         FooterJob.Add("FileExtension", ThisFileVersion.FileExtension)
                                                         ' A disabled footer still produces a job, with empty
                                                         ' text, which clears the footer in the file.
                                                         FooterJob.Add("FooterText", If(ThisFileVersion.FooterEnabled, ThisFileVersion.GetFooterString, ""))
                                                     End If
                                                 Next
                                             End Sub)

                            For Each ChangedFileVersion In ChangedFileVersions
                                ' Static, so the registry is read once per process, at the first
                                ' job. The presence of the Word App Paths key decides between
                                ' Office automation and the Spire libraries, for both Word and
                                ' Excel files.
                                Static WordIsInstalled As Boolean = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Winword.exe", False) IsNot Nothing
                                Dim StatusText As String = "Schreibe Fußzeile " & If(WordIsInstalled, "mit MSOffice", "mit SpireOffice") & " in Datei: " & Str.Quotes(Path.GetFileName(ChangedFileVersion.Item("Path")))
                                Form_Main.ShowMessageStausBar(0.25, StatusText & " ...", 0)
                                Try
                                    ' Each job runs on its own thread so its duration can be
                                    ' bounded. Join waits at most 20000 ms; a thread still alive
                                    ' after that is aborted and reported as a timeout. Errors
                                    ' inside the job are caught within it, while the outer Catch
                                    ' covers starting and joining the thread.
                                    Dim FooterThread As New Threading.Thread(
                                        Sub()
                                            Try
                                                Dim FileVersionPath As String = ChangedFileVersion.Item("Path")
                                                Dim FileExtension As String = ChangedFileVersion.Item("FileExtension")
                                                Dim FooterText As String = ChangedFileVersion.Item("FooterText")
                                                ' Works on a temp copy. The target lies outside the
                                                ' database folder, so CopyDocFile writes plain
                                                ' content there, and dropping ".dat" keeps the real
                                                ' extension for the editing library.
                                                Dim TempFilePath As String = CopyFileToTempPathAndReturnPath(FileVersionPath, "Fußzeile - " & Path.GetFileName(FileVersionPath.Replace(".dat", "")), False)

                                                ' The extension is compared against these lowercase
                                                ' strings without a dot, so only an exact match
                                                ' selects a route. Any other extension skips both
                                                ' blocks, and the temp copy is copied back
                                                ' unchanged.
                                                If {"doc", "docx"}.Contains(FileExtension) Then
                                                    If WordIsInstalled Then
                                                        '=================================
                                                        ' Word: MS Office
                                                        '=================================
                                                        Dim WordApplication = Nothing
                                                        Try
                                                            ' Late-bound COM through the ProgID, so every member
                                                            ' call on WordApplication is resolved at run time.
                                                            WordApplication = Activator.CreateInstance(Type.GetTypeFromProgID("Word.Application"))
                                                            ' Run without showing the UI.
                                                            WordApplication.Visible = False
                                                            ' Open the document.
                                                            With WordApplication.Documents.Open(TempFilePath)
                                                                ' Add the footer.
                                                                For Each section In .Sections
                                                                    ' Footers(1) is the primary footer of each section.
                                                                    ' Assigning Range.Text replaces its whole content
                                                                    ' with the plain footer text.
                                                                    section.Footers(1).Range.Text = FooterText
                                                                Next
                                                                ' Save and close the document.
                                                                .Save()
                                                                .Close(False)
                                                            End With
                                                        Catch ex As Exception
                                                            ' Rethrown with the message only, which the job's
                                                            ' outer Catch turns into a failure status. The
                                                            ' Finally block still quits Word.
                                                            Throw New Exception(ex.Message)
                                                        Finally
                                                            ' Quit the application to clean up.
                                                            If WordApplication IsNot Nothing Then WordApplication.Quit()
                                                        End Try
                                                    Else
                                                        Try
                                                            ' Load word document
                                                            Dim Doc = New Spire.Doc.Document()
                                                            Doc.LoadFromFile(TempFilePath)
                                                            ' Add Footer
                                                            If Doc.Sections.Count = 0 Then Doc.AddSection()
                                                            ' A document without sections gets one first, so the
                                                            ' footer has somewhere to go. Each section's footer
                                                            ' is then emptied and filled with a single
                                                            ' paragraph.
                                                            For Each Section In Doc.Sections
                                                                If Section.HeadersFooters.Footer IsNot Nothing Then Section.HeadersFooters.Footer.ChildObjects.Clear()
                                                                Dim FooterParagraph As Spire.Doc.Documents.Paragraph = Section.HeadersFooters.Footer.AddParagraph()
                                                                FooterParagraph.AppendText(FooterText)
                                                            Next
                                                            ' Save
                                                            Doc.SaveToFile(TempFilePath)
                                                            Doc.Close()
                                                            Doc.Dispose()
                                                        Catch ex As Exception
                                                            Throw New Exception(ex.Message)
                                                        End Try
                                                    End If
                                                End If

                                                ' The same Word registry check also chooses between
                                                ' Excel automation and Spire.Xls.
                                                If {"xls", "xlsx"}.Contains(FileExtension) Then
                                                    If WordIsInstalled Then
                                                        '=================================
                                                        ' Excel: MS Office
                                                        '=================================
                                                        Dim ExcelApplication = Nothing
                                                        Try
                                                            ExcelApplication = Activator.CreateInstance(Type.GetTypeFromProgID("Excel.Application"))
                                                            ' Run without showing the UI.
                                                            ExcelApplication.Visible = False
                                                            ' Open the document.
                                                            With ExcelApplication.Workbooks.Open(TempFilePath)
                                                                ' Add the footer.
                                                                For Each worksheet In .Worksheets
                                                                    ' Only the left footer of each sheet is set; the
                                                                    ' centre and right footers keep their content.
                                                                    worksheet.PageSetup.LeftFooter = FooterText
                                                                Next
                                                                ' Save and close the document.
                                                                .Save()
                                                                .Close(False)
                                                            End With
                                                        Catch ex As Exception
                                                            Throw New Exception(ex.Message)
                                                        Finally
                                                            ' Quit the application to clean up.
                                                            If ExcelApplication IsNot Nothing Then ExcelApplication.Quit()
                                                        End Try
                                                    Else
                                                        Try
                                                            ' Load Excel document
                                                            Dim ExcelDocument As New Spire.Xls.Workbook()
                                                            ExcelDocument.LoadFromFile(TempFilePath)
                                                            ' Add Footer
                                                            If ExcelDocument.Worksheets.Count = 0 Then ExcelDocument.Worksheets.Add("Neues Arbeitsblatt")
                                                            For Each Sheet As Spire.Xls.Worksheet In ExcelDocument.Worksheets
                                                                If Sheet.PageSetup.LeftFooter <> "" Then Sheet.PageSetup.LeftFooter = ""
                                                                Sheet.PageSetup.LeftFooter = FooterText
                                                            Next
                                                            ' Save
                                                            ExcelDocument.SaveToFile(TempFilePath)
                                                            ExcelDocument.Dispose()
                                                        Catch ex As Exception
                                                            Throw New Exception(ex.Message)
                                                        End Try
                                                    End If
                                                End If
                                                ' Copies the edited temp file back. CopyDocFile
                                                ' re-encrypts it when the target is a .dat file in
                                                ' the database folder and stamps it with the temp
                                                ' file's write time. That time now differs from the
                                                ' sidecars, so step ⑤ rebuilds the preview and
                                                ' search text.
                                                CopyDocFile(TempFilePath, ChangedFileVersion.Item("Path"))
                                                File.Delete(TempFilePath)
                                                Form_Main.ShowMessageStausBar(1, StatusText & " Ok", 0.8)
                                            Catch ex As Exception
                                                Form_Main.ShowMessageStausBar(1, StatusText & " Fehler!", 2)
                                            End Try
                                        End Sub)
                                    FooterThread.IsBackground = True
                                    FooterThread.Priority = Threading.ThreadPriority.BelowNormal
                                    FooterThread.Start()
                                    FooterThread.Join(20000)
                                    If FooterThread.IsAlive Then
                                        FooterThread.Abort()
                                        Form_Main.ShowMessageStausBar(1, StatusText & " Fehler Zeitüberschreitung!", 2)
                                    End If
                                    FooterThread = Nothing
                                Catch ex As Exception
                                    Form_Main.ShowMessageStausBar(1, StatusText & " Fehler!", 2)
                                End Try
                            Next

                            Form_Main.ShowMessageStausBar(0, "🗘⑤", If(IsInitialSync = False, 0.1, 0))
                            ' Paths are collected on the UI thread because the file version list
                            ' belongs to the tree. DoEvents every 100 ms keeps the window
                            ' responsive on large databases. Per-item progress is shown only in
                            ' the initial pass.
                            Dim DocumentPaths As New List(Of String)
                            Form_Main.Invoke(Sub()
                                                 Dim start As DateTime = Now
                                                 Dim FileVersions = FileVersion.GetAllFileVersionItems
                                                 Dim i As Integer = 0
                                                 For Each fv As FileVersion In FileVersions
                                                     i += 1
                                                     If IsInitialSync Then Form_Main.ShowMessageStausBar(i / FileVersions.Count, "Vorschau und Suchindex aktualisieren: Datenbankverzeichnis einlesen" & Str.Quotes(fv.GetDocumentId), 0)
                                                     DocumentPaths.Add(GetPathOfFileVersion(fv))
                                                     If (Now - start).TotalMilliseconds > 100 Then
                                                         start = Now
                                                         Application.DoEvents()
                                                     End If
                                                 Next
                                             End Sub)

                            ' Vorschau und Suchindex aktualisieren
                            Dim PreviewProportion As Double = 0.5
                            Dim PreviewUpdated As Boolean = False
                            For Each DocumentPath In DocumentPaths
                                ' IndexOf returns the first position of the path; the value is
                                ' used only as a progress fraction.
                                Dim FactorOfDocuments As Double = DocumentPaths.IndexOf(DocumentPath) / DocumentPaths.Count
                                If File.Exists(DocumentPath) = False Then Continue For
                                ' Sidecar names derive from the document path with every ".dat"
                                ' removed. Example: "…\X.docx.dat" gives "…\X.docx.preview.dat"
                                ' and "…\X.docx.search.dat", and a linked plain file "…\X.docx"
                                ' gives the same two names.
                                Dim PathWithoutDat As String = DocumentPath.Replace(".dat", "")
                                Dim FileName As String = Path.GetFileName(PathWithoutDat)
                                Dim PreviewPath As String = PathWithoutDat & ".preview.dat"
                                Dim SearchPath As String = PathWithoutDat & ".search.dat"
                                Dim PreviewOutdated As Boolean = Not File.Exists(PreviewPath) OrElse File.GetLastWriteTimeUtc(PreviewPath) <> File.GetLastWriteTimeUtc(DocumentPath)
                                Dim SearchOutdated As Boolean = Not File.Exists(SearchPath) OrElse File.GetLastWriteTimeUtc(SearchPath) <> File.GetLastWriteTimeUtc(DocumentPath)
                                If PreviewOutdated Or SearchOutdated Then
                                    Try
                                        ' Plain temp copy named after the document without ".dat",
                                        ' used as the input for the converters below.
                                        Dim TempFilePath As String = CopyFileToTempPathAndReturnPath(DocumentPath, "", False)
                                        Dim TempPdfPath As String = TempFilePath & ".pdf"
                                        Dim TempTxtPath As String = TempFilePath & ".txt"
                                        ' Lowercased, so "X.DOCX.dat" yields ".docx" and matches
                                        ' the branches below.
                                        Dim Extension As String = Path.GetExtension(PathWithoutDat).ToLower
                                        Form_Main.ShowMessageStausBar(FactorOfDocuments, "Vorschau und Suchindex aktualisieren: Datei " & Str.Quotes(Path.GetFileName(TempPdfPath)) & " ...", PreviewProportion / 2)
                                        If Extension = ".docx" Or Extension = ".doc" Or Extension = ".txt" Or Extension = ".rtf" Then
                                            Dim WordDocument As New Spire.Doc.Document()
                                            WordDocument.LoadFromFile(TempFilePath)
                                            WordDocument.SaveToFile(TempPdfPath, New Spire.Doc.ToPdfParameterList() With {.IsEmbeddedAllFonts = True})
                                            WordDocument.Close()
                                            WordDocument.Dispose()
                                        ElseIf Extension = ".xlsx" Or Extension = ".xls" Then
                                            Dim ExcelWorkbook As New Spire.Xls.Workbook()
                                            ExcelWorkbook.LoadFromFile(TempFilePath)
                                            ExcelWorkbook.ConverterSetting.SheetFitToPage = True
                                            ExcelWorkbook.SaveToFile(TempPdfPath, Spire.Xls.FileFormat.PDF)
                                            ExcelWorkbook.Dispose()
                                        ElseIf Extension = ".pptx" Or Extension = ".ppt" Then
                                            Dim PowerPointPresentation As New Spire.Presentation.Presentation()
                                            PowerPointPresentation.LoadFromFile(TempFilePath)
                                            PowerPointPresentation.SaveToFile(TempPdfPath, Spire.Presentation.FileFormat.PDF)
                                            PowerPointPresentation.Dispose()
                                        ElseIf Extension = ".jpg" Or Extension = ".jpeg" Or Extension = ".png" Or Extension = ".bmp" Or Extension = ".gif" Then
                                            Dim ImagePdfDocument As New Spire.Pdf.PdfDocument()
                                            Dim ImagePage As Spire.Pdf.PdfPageBase = ImagePdfDocument.Pages.Add()
                                            Dim SourceImage As System.Drawing.Image = System.Drawing.Image.FromFile(TempFilePath)
                                            Dim PreviewImage As Spire.Pdf.Graphics.PdfImage = Spire.Pdf.Graphics.PdfImage.FromImage(SourceImage)
                                            ' Scales the image to the page width and keeps its
                                            ' aspect ratio. Example: a 2000 × 1000 image on a page
                                            ' 595 units wide is drawn at 595 × 297.5.
                                            ImagePage.Canvas.DrawImage(PreviewImage, New RectangleF(0, 0, ImagePage.Size.Width, ImagePage.Size.Width / PreviewImage.Width * PreviewImage.Height))
                                            ImagePdfDocument.SaveToFile(TempPdfPath)
                                            ImagePdfDocument.Close()
                                            ImagePdfDocument.Dispose()
                                            SourceImage.Dispose()
                                        ElseIf Extension = ".pdf" Then
                                            CopyDocFile(TempFilePath, TempPdfPath)
                                        Else
                                            ' Unsupported types get a PDF showing a fixed error
                                            ' text. The preview then exists, so the file is not
                                            ' converted again until the document changes.
                                            File.WriteAllText(TempFilePath & ".error.txt", "ERROR: Dateiformat wird nicht unterstützt!")
                                            Dim ErrorDocument As New Spire.Doc.Document()
                                            ErrorDocument.LoadFromFile(TempFilePath & ".error.txt")
                                            ErrorDocument.SaveToFile(TempPdfPath, New Spire.Doc.ToPdfParameterList() With {.IsEmbeddedAllFonts = True})
                                            ErrorDocument.Close()
                                            ErrorDocument.Dispose()
                                        End If
                                        Form_Main.ShowMessageStausBar(FactorOfDocuments, "Vorschau und Suchindex aktualisieren: Datei " & Str.Quotes(Path.GetFileName(TempTxtPath)) & " ...", PreviewProportion / 2)
                                        ' Search text is taken from the PDF, so every supported
                                        ' type is indexed the same way. CR, LF and tab become
                                        ' spaces, runs of spaces collapse to one, and both ends
                                        ' are trimmed. Example: "Plan\r\n\tA  B" becomes "Plan A
                                        ' B". On an extraction error, the search file holds
                                        ' "ERROR: " followed by the message.
                                        If File.Exists(TempPdfPath) Then
                                            Try
                                                Dim SearchPdfDocument As New Spire.Pdf.PdfDocument()
                                                SearchPdfDocument.LoadFromFile(TempPdfPath)
                                                Dim SearchTextWriter As New StringWriter
                                                For Each Page As Spire.Pdf.PdfPageBase In SearchPdfDocument.Pages
                                                    SearchTextWriter.WriteLine(Page.ExtractText())
                                                Next
                                                Dim SearchText As String = SearchTextWriter.ToString
                                                SearchText = SearchText.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                                                While SearchText.Contains("  ")
                                                    SearchText = SearchText.Replace("  ", " ")
                                                End While
                                                SearchText = SearchText.TrimStart(" "c).TrimEnd(" "c)
                                                File.WriteAllText(TempTxtPath, SearchText)
                                                SearchPdfDocument.Close()
                                                SearchPdfDocument.Dispose()
                                            Catch ex As Exception
                                                Try
                                                    File.WriteAllText(TempTxtPath, "ERROR: " & ex.Message)
                                                Catch ex2 As Exception
                                                End Try
                                            End Try
                                        End If
                                        Form_Main.ShowMessageStausBar(FactorOfDocuments, "Vorschau und Suchindex aktualisieren: Datei " & Str.Quotes(FileName) & " zurück kopieren ...", PreviewProportion / 2)
                                        ' Copied back through CopyDocFile, so sidecars in the
                                        ' database folder are encrypted like documents when
                                        ' encryption is on. Both sidecars then take the document's
                                        ' write time.
                                        If File.Exists(TempPdfPath) Then CopyDocFile(TempPdfPath, PreviewPath)
                                        If File.Exists(TempTxtPath) Then CopyDocFile(TempTxtPath, SearchPath)
                                        If File.Exists(PreviewPath) Then File.SetLastWriteTimeUtc(PreviewPath, File.GetLastWriteTimeUtc(DocumentPath))
                                        If File.Exists(SearchPath) Then File.SetLastWriteTimeUtc(SearchPath, File.GetLastWriteTimeUtc(DocumentPath))
                                        PreviewUpdated = True
                                        ' The third status argument shrinks by a factor of 0.8
                                        ' after each converted file.
                                        PreviewProportion *= 0.8
                                    Catch ex As Exception
                                        ' On failure, empty sidecars are written, brought into the
                                        ' current encryption state in place, and stamped with the
                                        ' document's time. Later passes therefore skip the file
                                        ' until the document itself changes.
                                        Form_Main.ShowMessageStausBar(1, "Vorschau und Suchindex aktualisieren: Datei " & Str.Quotes(FileName) & " überspringen!", PreviewProportion / 2)
                                        Try
                                            File.WriteAllText(PreviewPath, "")
                                            CopyDocFile(PreviewPath, PreviewPath)
                                            File.SetLastWriteTimeUtc(PreviewPath, File.GetLastWriteTimeUtc(DocumentPath))
                                            File.WriteAllText(SearchPath, "")
                                            CopyDocFile(SearchPath, SearchPath)
                                            File.SetLastWriteTimeUtc(SearchPath, File.GetLastWriteTimeUtc(DocumentPath))
                                        Catch ex2 As Exception
                                            Form_Main.ShowMessageStausBar(1, "Vorschau und Suchindex aktualisieren: Fehler beim Überspringen!", 2)
                                        End Try
                                    End Try
                                End If
                            Next
                            If PreviewUpdated Then
                                ' BeginInvoke returns without waiting for the preview refresh, so
                                ' the pass continues at once.
                                Form_Main.BeginInvoke(Sub() Form_Main.RefreshPreview(True))
                            End If

                            ' Verschlüsselung als Sicherheitsmecanismus (vor Daten-Klau durch Cloud-Anbieter oder Unberingugt (OSUser-Level))
                            Form_Main.ShowMessageStausBar(0, "🗘⑥", If(IsInitialSync = False, 0.1, 0))
                            ' Rewrites every .dat file in the cloud folder in place, skipping
                            ' names that contain "~". CopyDocFile compares each file's marker with
                            ' the current setting. A marked file that no longer needs encryption
                            ' is restored to plain content, an unmarked file that needs it is
                            ' encrypted, and a file that already matches is left as it is. The
                            ' offline folder is then emptied, so step ⑦ mirrors the rewritten
                            ' files.
                            If DatabaseEncryptionHasChanged Then
                                If Directory.Exists(GetCurrentCloudPath) Then
                                    DatabaseEncryptionHasChanged = False
                                    Dim Proportion As Double = 0.8
                                    Dim DocToEncrypt As List(Of String) = Directory.GetFiles(GetCurrentCloudPath).ToList
                                    For Each DocumentVersion In DocToEncrypt
                                        Dim DocName As String = Path.GetFileName(DocumentVersion)
                                        ' ".dat" anywhere in the name matches, so the preview and
                                        ' search sidecars are rewritten along with the documents.
                                        If DocName.Contains(".dat") = False Then Continue For
                                        If DocName.Contains("~") Then Continue For
                                        Try
                                            Dim Progress = DocToEncrypt.IndexOf(DocumentVersion) / DocToEncrypt.Count
                                            Form_Main.ShowMessageStausBar(Progress, "Verschlüsselung: Datei " & Str.Quotes(DocName) & " ver- oder entschlüsseln ...", 0)
                                            CopyDocFile(DocumentVersion, DocumentVersion)
                                            Form_Main.ShowMessageStausBar(Progress, "Verschlüsselung: Datei " & Str.Quotes(DocName) & " ver- oder entschlüsseln ... Ok", Proportion)
                                            Proportion *= 0.8
                                        Catch ex As Exception
                                            Form_Main.ShowMessageStausBar(1, "Verschlüsselung: Fehler!", 2)
                                        End Try
                                    Next
                                    Proportion = 0.5
                                    Dim OfflineDocs As List(Of String) = If(Directory.Exists(GetCurrentOfflinePath), Directory.GetFiles(GetCurrentOfflinePath).ToList, New List(Of String))
                                    For Each OfflineDocument In OfflineDocs
                                        Try
                                            Dim DocName As String = Path.GetFileName(OfflineDocument)
                                            Dim Progress = OfflineDocs.IndexOf(OfflineDocument) / OfflineDocs.Count
                                            Form_Main.ShowMessageStausBar(Progress, "Offlineverzeichnis leeren: Datei " & Str.Quotes(DocName) & " löschen ...", Proportion / 2)
                                            File.SetAttributes(GetCurrentOfflinePath & DocName, FileAttributes.Normal)
                                            File.Delete(GetCurrentOfflinePath & DocName)
                                            Form_Main.ShowMessageStausBar(Progress, "Offlineverzeichnis leeren: Datei " & Str.Quotes(DocName) & " löschen ... Ok", Proportion / 2)
                                            Proportion *= 0.8
                                        Catch ex As Exception
                                            Form_Main.ShowMessageStausBar(1, "Offlineverzeichnis leeren: Fehler!", 2)
                                        End Try
                                    Next
                                End If
                            End If
                            Form_Main.ShowMessageStausBar(0, "🗘⑦", If(IsInitialSync = False, 0.1, 0))
                            ' Mirrors the cloud folder into the offline folder when both exist.
                            ' Files missing offline, or with a different UTC write time, are
                            ' copied; then offline files absent from the cloud are deleted.
                            ' File.Copy keeps the last write time, so a mirrored file matches in
                            ' the next pass and is not copied again.
                            If Directory.Exists(GetCurrentCloudPath) And Directory.Exists(GetCurrentOfflinePath) Then
                                ' Offline-Synchronisation : Cloud-Ordner -> lokaler Synchronistationsordner (für den Offline-Modus):
                                Try
                                    Dim CloudDocs As List(Of String) = Directory.GetFiles(GetCurrentCloudPath).ToList.Select(Function(x) Path.GetFileName(x)).ToList
                                    Dim LocalDocs As List(Of String) = Directory.GetFiles(GetCurrentOfflinePath).ToList.Select(Function(x) Path.GetFileName(x)).ToList
                                    Dim Proportion As Double = 0.8

                                    ' Update/Hinzugügen in Offline-Synchronisation
                                    For Each Doc In CloudDocs
                                        Try
                                            ' Names starting with "~" are never copied into the
                                            ' offline folder.
                                            If Doc(0) = "~" Then Continue For
                                            ' File.Copy moves the bytes as they are, so the
                                            ' offline copy holds the same encrypted or plain
                                            ' content as the cloud folder.
                                            If LocalDocs.Contains(Doc) = False OrElse File.GetLastWriteTimeUtc(GetCurrentCloudPath() & Doc) <> File.GetLastWriteTimeUtc(GetCurrentOfflinePath() & Doc) Then
                                                Dim ProportionOfUpdates = CloudDocs.IndexOf(Doc) / CloudDocs.Count
                                                Form_Main.ShowMessageStausBar(ProportionOfUpdates, "Offlineverzeichnis aktualisieren: Datei " & Str.Quotes(Doc) & " kopieren ...", 0)
                                                File.Copy(GetCurrentCloudPath() & Doc, GetCurrentOfflinePath() & Doc, True)
                                                Form_Main.ShowMessageStausBar(ProportionOfUpdates, "Offlineverzeichnis aktualisieren: Datei " & Str.Quotes(Doc) & " kopieren ... Ok", Proportion)
                                                Proportion *= 0.8
                                            End If
                                        Catch ex As Exception
                                            Form_Main.ShowMessageStausBar(1, "Offlineverzeichnis aktualisieren: Fehler!", 2)
                                        End Try
                                    Next
                                    ' Löschen in Offline-Synchronisation
                                    Proportion = 0.5
                                    For Each Doc In LocalDocs
                                        Try
                                            If CloudDocs.Contains(Doc) = False Then
                                                Dim ProportionOfDeletions = LocalDocs.IndexOf(Doc) / LocalDocs.Count
                                                Form_Main.ShowMessageStausBar(ProportionOfDeletions, "Offlineverzeichnis aktualisieren: Datei " & Str.Quotes(Doc) & " löschen ...", Proportion / 2)
                                                File.SetAttributes(GetCurrentOfflinePath() & Doc, FileAttributes.Normal)
                                                File.Delete(GetCurrentOfflinePath() & Doc)
                                                Form_Main.ShowMessageStausBar(ProportionOfDeletions, "Offlineverzeichnis aktualisieren: Datei " & Str.Quotes(Doc) & " löschen ... Ok", Proportion / 2)
                                                Proportion *= 0.8
                                            End If
                                        Catch ex As Exception
                                            Form_Main.ShowMessageStausBar(1, "Offlineverzeichnis aktualisieren: Fehler!", 2)
                                        End Try
                                    Next
                                Catch
                                End Try

                            End If
                        End If
                        ' Export-Synchronisation : Datenbank -> Cloudverzeichnis
                        ' Update in Synchronisation
                        Form_Main.ShowMessageStausBar(0, "🗘⑧", If(IsInitialSync = False, 0.1, 0))
                        ' Runs in every pass. GetCurrentDatabaseSourcePath returns the text
                        ' "NoPath" when neither stored copy loaded.
                        If Directory.Exists(GetCurrentDatabaseSourcePath) And Directory.Exists(GetCurrentExportCloudPath) Then
                            Try
                                Dim ArchiveName As String = "_Archiv (max 100 Dateien)"
                                ' Only documents flagged for cloud export take part, each with its
                                ' youngest version. Documents without versions give Nothing and
                                ' are removed.
                                Dim FileVersions As List(Of FileVersion) = Document.GetAllDocuments.Where(Function(x) x.ExportCloud).
                                    Select(Function(x) x.File.GetJungestFileVersion).ToList
                                FileVersions.RemoveAll(Function(x) x Is Nothing)
                                Dim PathsExportCloudWithTargetPath As List(Of KeyValuePair(Of String, String)) =
                                    FileVersions.Select(Function(x) New KeyValuePair(Of String, String)(GetPathOfFileVersion(x), Path.Combine(GetCurrentExportCloudPath(), GetExportFileNameOfFileVersion(x)))).ToList
                                Dim Proportion As Double = 0.5
                                For Each SourceAndTarget In PathsExportCloudWithTargetPath
                                    Dim SourceFilepath As String = SourceAndTarget.Key
                                    Dim TargetFilepath As String = SourceAndTarget.Value
                                    Dim FactorWasExported As Double = PathsExportCloudWithTargetPath.IndexOf(SourceAndTarget) / PathsExportCloudWithTargetPath.Count
                                    Try
                                        ' An outdated target, one whose write time differs from
                                        ' its source, is first moved into the archive folder; any
                                        ' archive file of the same name is deleted beforehand. The
                                        ' second block then finds the target missing and copies
                                        ' the source fresh. The archive name is the target's name
                                        ' prefixed with its local write time as "yyyy-MM-dd
                                        ' HH-mm-ss ".
                                        If File.Exists(SourceFilepath) AndAlso File.Exists(TargetFilepath) AndAlso File.GetLastWriteTimeUtc(SourceFilepath) <> File.GetLastWriteTimeUtc(TargetFilepath) Then
                                            Dim TargetArchivezFilepath As String = Path.Combine(GetCurrentExportCloudPath(), ArchiveName, File.GetLastWriteTime(TargetFilepath).ToString("yyyy-MM-dd HH-mm-ss") & " " & Path.GetFileName(TargetFilepath))
                                            Directory.CreateDirectory(Path.GetDirectoryName(TargetArchivezFilepath))
                                            Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis archivieren: Datei " & Str.Quotes(Path.GetFileName(SourceAndTarget.Value)) & " in Archiv verschieben ...", Proportion / 2)
                                            ' Move
                                            If File.Exists(TargetArchivezFilepath) Then File.Delete(TargetArchivezFilepath)
                                            If File.Exists(TargetArchivezFilepath) = False Then
                                                CopyDocFile(TargetFilepath, TargetArchivezFilepath)
                                                File.Delete(TargetFilepath)
                                            End If

                                            Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis archivieren: Datei " & Str.Quotes(Path.GetFileName(SourceAndTarget.Value)) & " in Archiv verschieben ... Ok", Proportion / 2)
                                        End If
                                    Catch ex As Exception
                                        Form_Main.ShowMessageStausBar(1, "Cloudverzeichnis archivieren: Fehler!", 2)
                                    End Try
                                    Try
                                        If File.Exists(SourceFilepath) AndAlso Not File.Exists(TargetFilepath) Then
                                            Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis aktualisieren: Datei " & Str.Quotes(Path.GetFileName(SourceAndTarget.Value)) & " kopieren ...", Proportion / 2)
                                            ' The export folder lies outside the database folder,
                                            ' so CopyDocFile writes plain content. The copy takes
                                            ' the source's write time, so the next pass sees equal
                                            ' times and leaves it alone.
                                            CopyDocFile(SourceFilepath, TargetFilepath)
                                            Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis aktualisieren: Datei " & Str.Quotes(Path.GetFileName(SourceAndTarget.Value)) & " kopieren ... Ok", Proportion / 2)
                                            Proportion *= 0.8
                                        End If
                                    Catch ex As Exception
                                        Form_Main.ShowMessageStausBar(1, "Cloudverzeichnis aktualisieren: Fehler!", 2)
                                    End Try
                                Next
                                ' Löschen aus Synchronisation
                                Dim ExportCloudFiles As List(Of String) = Directory.GetFiles(GetCurrentExportCloudPath).ToList
                                Dim ExportCloudFilesAsTargetfiles As List(Of String) = PathsExportCloudWithTargetPath.
                                    Select(Function(x) x.Value).ToList
                                ' Files in the export folder that are not export targets are
                                ' archived and then removed. Except compares full paths as exact
                                ' strings. GetFiles lists only the top level, so the files inside
                                ' the archive folder are not touched.
                                Dim DeletableFilesInExportCloudContainer As List(Of String) = ExportCloudFiles.Except(ExportCloudFilesAsTargetfiles).ToList
                                For Each DeletableFileInExportCloudContainer In DeletableFilesInExportCloudContainer
                                    ' ".DS_Store" files are left in place here and are also
                                    ' excluded from the archive count below.
                                    If Path.GetFileName(DeletableFileInExportCloudContainer) = ".DS_Store" Then Continue For
                                    Try
                                        Dim TargetArchivezFilepath As String = Path.Combine(GetCurrentExportCloudPath(), ArchiveName, File.GetLastWriteTime(DeletableFileInExportCloudContainer).ToString("yyyy-MM-dd HH-mm-ss") & " " & Path.GetFileName(DeletableFileInExportCloudContainer))
                                        Directory.CreateDirectory(Path.GetDirectoryName(TargetArchivezFilepath))
                                        Dim FactorWasExported As Double = DeletableFilesInExportCloudContainer.IndexOf(DeletableFileInExportCloudContainer) / DeletableFilesInExportCloudContainer.Count
                                        Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis aufräumen: Datei " & Str.Quotes(Path.GetFileName(DeletableFileInExportCloudContainer)) & " in Archiv verschieben ...", Proportion / 2)
                                        ' Move
                                        If File.Exists(TargetArchivezFilepath) Then File.Delete(TargetArchivezFilepath)
                                        CopyDocFile(DeletableFileInExportCloudContainer, TargetArchivezFilepath)
                                        File.Delete(DeletableFileInExportCloudContainer)
                                        Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis aufräumen: Datei " & Str.Quotes(Path.GetFileName(DeletableFileInExportCloudContainer)) & " in Archiv verschieben ... Ok", Proportion / 2)
                                        Proportion *= 0.8
                                    Catch ex As Exception
                                        Form_Main.ShowMessageStausBar(1, "Cloudverzeichnis aufräumen: Fehler!", 2)
                                    End Try
                                Next
                                ' Keeps only the newest 100 archive files, ordered by UTC write
                                ' time. Archived files carry the write time of what was archived,
                                ' because CopyDocFile copies it. Example: 104 files give 4 to
                                ' delete, so the 4 oldest go; 100 or fewer give a zero or negative
                                ' count and the loop does not run. A missing archive folder makes
                                ' GetFiles throw, which ends the step through the empty Catch.
                                Dim ArchiveCloudDirectoryPath As String = Path.Combine(GetCurrentExportCloudPath(), ArchiveName)
                                Dim ArchiveFiles As List(Of String) = Directory.GetFiles(ArchiveCloudDirectoryPath).ToList.OrderBy(Function(x) File.GetLastWriteTimeUtc(x)).ToList
                                If ArchiveFiles.Contains(Path.Combine(ArchiveCloudDirectoryPath, ".DS_Store")) Then ArchiveFiles.Remove(Path.Combine(ArchiveCloudDirectoryPath, ".DS_Store"))
                                Dim WillBeFilesDeleted As Integer = ArchiveFiles.Count - 100
                                For i As Integer = 0 To WillBeFilesDeleted - 1
                                    Try
                                        Dim PathFile As String = ArchiveFiles(i)
                                        Dim FactorWasExported As Double = i / WillBeFilesDeleted
                                        Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis Archiv aufräumen: Datei " & Str.Quotes(Path.GetFileName(PathFile)) & " löschen ...", Proportion / 2)
                                        ' Löschen:
                                        File.Delete(PathFile)
                                        Form_Main.ShowMessageStausBar(FactorWasExported, "Cloudverzeichnis Archiv aufräumen: Datei " & Str.Quotes(Path.GetFileName(PathFile)) & " löschen ... Ok", Proportion / 2)
                                        Proportion *= 0.8
                                    Catch ex As Exception
                                        Form_Main.ShowMessageStausBar(1, "Cloudverzeichnis Archiv aufräumen: Fehler!", 2)
                                    End Try
                                Next
                            Catch ex As Exception
                            End Try
                        End If
                        ' Clears the status bar at the end of every pass.
                        Form_Main.ShowMessageStausBar(0, "", 0)
                    End SyncLock
                End If
            End While
        End Sub

        ''' <summary>
        ''' Every copy into, out of or within the database runs through here. A target needs
        ''' encryption only when the root node's DocumentsEncrypted is set, the target path starts
        ''' with the current database folder and the target has a ".dat" extension. The encrypted
        ''' form is the marker text followed by a zip archive, and the source's state is read from
        ''' its leading bytes. Example: with encryption on, cloud "X.docx.dat" copied to temp
        ''' "X.docx" needs no encryption and the source is marked, so plain content is written. The
        ''' target always takes the source's UTC write time.
        ''' </summary>
        Private Sub CopyDocFile(SourcePath As String, TargetPath As String)
            Dim EncryptionEnabled As Boolean = False
            If Node.GetRootNode IsNot Nothing Then EncryptionEnabled = Node.GetRootNode.DatabaseInfo.DocumentsEncrypted
            Dim IsDatabaseSourcePath As Boolean = TargetPath.StartsWith(GetCurrentDatabaseSourcePath)
            Dim IsDatabaseSourceFile As Boolean = Path.GetExtension(TargetPath).ToLower = ".dat"
            Dim TargetEncryptionNeeded As Boolean = EncryptionEnabled And IsDatabaseSourcePath And IsDatabaseSourceFile
            Dim CurrentEncryptionState As Boolean = False
            Using CurrentFileStream As New FileStream(SourcePath, FileMode.Open, FileAccess.Read)
                ' Reads as many bytes as the marker has. A shorter or empty file leaves trailing
                ' zero bytes, so the prefix test fails and the file counts as plain.
                Dim header As Byte() = New Byte("$$DOC_MANAGER_ENCRYPTED_FILE$$".Length - 1) {}
                CurrentFileStream.Read(header, 0, "$$DOC_MANAGER_ENCRYPTED_FILE$$".Length)
                Dim FileHeader As String = Encoding.ASCII.GetString(header)
                CurrentEncryptionState = FileHeader.StartsWith("$$DOC_MANAGER_ENCRYPTED_FILE$$")
            End Using
            ' Copy after Check
            Dim SourceCopyEqualToTargetInPlaceCopy As Boolean = SourcePath = TargetPath
            Dim EncryptionTargetEqualsEncryptionCurrent As Boolean = CurrentEncryptionState = TargetEncryptionNeeded
            Dim SourceWriteTimeUtc As DateTime = File.GetLastWriteTimeUtc(SourcePath)
            Dim TargetWriteTimeUtc As DateTime = File.GetLastWriteTimeUtc(TargetPath)
            ' An in-place call whose state already matches does nothing. In place, the write-time
            ' test always holds, because source and target are the same file.
            If EncryptionTargetEqualsEncryptionCurrent And SourceCopyEqualToTargetInPlaceCopy AndAlso SourceWriteTimeUtc = TargetWriteTimeUtc Then
                ' SIMPLE IF EQUAL FILEPATH AND EQUAL WRITE-DATE
            ElseIf EncryptionTargetEqualsEncryptionCurrent Then
                ' Clearing attributes first lets a read-only target be overwritten.
                If File.Exists(TargetPath) Then File.SetAttributes(TargetPath, FileAttributes.Normal)
                File.Copy(SourcePath, TargetPath, True)
                ' Set WriteTimeUtc:
                File.SetLastWriteTimeUtc(TargetPath, SourceWriteTimeUtc)
            Else
                If File.Exists(TargetPath) Then File.SetAttributes(TargetPath, FileAttributes.Normal)
                Dim TargetDocumentPathDestination As String = ""
                ' A file cannot be read and rewritten at the same time. An in-place conversion
                ' therefore writes to a ".tmp" file in the temp folder and copies it back
                ' afterwards.
                If SourceCopyEqualToTargetInPlaceCopy Then
                    TargetDocumentPathDestination = TemporaryDirectory & Path.GetFileName(SourcePath) & ".tmp"
                Else
                    TargetDocumentPathDestination = TargetPath
                End If
                Using sourceFile As New FileStream(SourcePath, FileMode.Open, FileAccess.Read)
                    Using destinationFile As New FileStream(TargetDocumentPathDestination, FileMode.Create, FileAccess.Write)
                        ' Restoring plain content skips the marker and expects a zip with exactly
                        ' one entry, whose bytes become the target. Any other entry count raises
                        ' an error.
                        If CurrentEncryptionState Then
                            ' Decrypt
                            sourceFile.Seek("$$DOC_MANAGER_ENCRYPTED_FILE$$".Length, SeekOrigin.Begin)
                            Using zipArchive As New ZipArchive(sourceFile, ZipArchiveMode.Read)
                                If zipArchive.Entries.Count <> 1 Then Throw New Exception("Decryption: Die Quelldatei ist beschädigt.")
                                Using zippedStream As Stream = zipArchive.Entries.Item(0).Open()
                                    zippedStream.CopyTo(destinationFile)
                                End Using
                            End Using
                        Else
                            ' Encrypt
                            Dim Identificator As Byte() = System.Text.Encoding.ASCII.GetBytes("$$DOC_MANAGER_ENCRYPTED_FILE$$")
                            ' Encrypting writes the marker, then a zip with a single entry named
                            ' "file" at the fastest compression level. This is the layout the
                            ' other branch reads.
                            destinationFile.Write(Identificator, 0, Identificator.Length)
                            Using zipArchive As New ZipArchive(destinationFile, ZipArchiveMode.Create)
                                Using zippedStream As Stream = zipArchive.CreateEntry("file", CompressionLevel.Fastest).Open()
                                    sourceFile.CopyTo(zippedStream)
                                End Using
                            End Using
                        End If
                    End Using
                End Using
                If SourceCopyEqualToTargetInPlaceCopy Then
                    ' The .tmp file replaces the original and is then removed; the original's
                    ' write time is set again below.
                    File.Copy(TargetDocumentPathDestination, TargetPath, True)
                    File.Delete(TargetDocumentPathDestination)
                End If
                ' Set WriteTimeUtc:
                File.SetLastWriteTimeUtc(TargetPath, SourceWriteTimeUtc)
            End If
        End Sub

        ''' <summary>
        ''' Returns the UTC write time of the root file. It returns DateTime.MinValue when the
        ''' folder is missing or cannot be listed. It also does so when no file of exactly that name
        ''' exists: Find yields Nothing, File.GetLastWriteTimeUtc throws, and the empty Catch
        ''' absorbs the error.
        ''' </summary>
        Private Function GetLastWriteTimeOfDatabase(DatabaseDirectory As String) As DateTime
            Dim LastWriteTimeOfDatabase As DateTime = DateTime.MinValue
            Try
                Dim RootNodeFile As String = Directory.GetFiles(DatabaseDirectory).ToList.Find(Function(x) Path.GetFileName(x) = RootNodeFileName)
                LastWriteTimeOfDatabase = File.GetLastWriteTimeUtc(RootNodeFile)
            Catch ex As Exception
            End Try
            Return LastWriteTimeOfDatabase
        End Function
        ''' <summary>
        ''' Any failure of FileGetOrModify, which is called with no modifier function, yields
        ''' Nothing. Callers treat Nothing as a missing or damaged database.
        ''' </summary>
        Private Function LoadDatabaseOfDirectory(Path As String) As Node
            Dim Database As Node = Nothing
            Try
                Database = FileGetOrModify(Path & RootNodeFileName, GetType(Node), Nothing)
            Catch ex As Exception
                Return Nothing
            End Try
            Return Database
        End Function
        ''' <summary>
        ''' An empty path fails at once. When this call creates the root file rather than
        ''' overwriting it, the trigger forces another pass, which then finds and loads the new
        ''' database.
        ''' </summary>
        Private Function SaveDatabaseToDirectory(RootNode As Node, Path As String) As Boolean
            If Path = "" Then Return False
            Try
                Dim NewRootFile As Boolean = Not File.Exists(Path & RootNodeFileName)
                FileGetOrModify(Path & RootNodeFileName, GetType(Node), Function() RootNode)
                If NewRootFile Then ThreadStartTrigger = True
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' The cloud folder wins when both stored copies loaded. "NoPath" is returned when neither
        ''' did, including before the first pass sets the flags. CopyDocFile tests target paths
        ''' against this value to decide on encryption.
        ''' </summary>
        Private Function GetCurrentDatabaseSourcePath() As String
            Dim DatabaseSourcePath As String = "NoPath"
            If DatabaseInOfflineDirectoryPathOk Then
                DatabaseSourcePath = GetCurrentOfflinePath()
            End If
            If DatabaseInCloudPahtOk Then
                DatabaseSourcePath = GetCurrentCloudPath()
            End If
            Return DatabaseSourcePath
        End Function
        ''' <summary>
        ''' Builds the stored name from the id-dot-version text, the extension and ".dat", cleaned
        ''' of illegal characters, inside the current database folder. If that file is missing but
        ''' the same name without ".dat" exists, the version is a linked plain file and that path is
        ''' returned. Example: "N.docx.dat" is missing and "N.docx" is present, so the result is
        ''' "N.docx".
        ''' </summary>
        Private Function GetPathOfFileVersion(FileVersion As FileVersion) As String
            Dim DocumentPath As String = GetCurrentDatabaseSourcePath() & Str.GetFileNameWithoutIllegalChars(FileVersion.GetDocumentIdDotVersion & "." & FileVersion.GetDocumentVersionExtension & ".dat")
            If File.Exists(DocumentPath) = False AndAlso File.Exists(DocumentPath.Replace(".dat", "")) = True Then DocumentPath = DocumentPath.Replace(".dat", "")
            Return DocumentPath
        End Function
        ''' <summary>
        ''' Builds "&lt;name&gt; (&lt;id&gt;_&lt;version&gt;)&lt;suffix&gt;.&lt;extension&gt;", with
        ''' each part reduced to letters, digits and spaces, then cleaned for the file system. The
        ''' suffix marks read-only temp copies.
        ''' </summary>
        Public Function GetExportFileNameOfFileVersion(FileVersion As FileVersion, Optional PostFileName As String = "")
            Dim ExportFileName As String = Str.GetOnlyLettersAndNumbersAndSpaceOfString(FileVersion.GetDocumentName) &
            " (" & Str.GetOnlyLettersAndNumbersAndSpaceOfString(FileVersion.GetDocumentId) &
            "_" & Str.GetOnlyLettersAndNumbersAndSpaceOfString(FileVersion.GetDocumentVersion) & ")" & PostFileName &
            "." & FileVersion.FileExtension
            ExportFileName = Str.GetFileNameWithoutIllegalChars(ExportFileName)
            Return ExportFileName
        End Function
        ''' <summary>
        ''' Any error while building or testing the path counts as "does not exist".
        ''' </summary>
        Public Function DoesFileOfFileVersionExist(FileVersion As FileVersion) As Boolean
            Dim DocumentExist As Boolean = False
            Try
                DocumentExist = File.Exists(GetPathOfFileVersion(FileVersion))
            Catch ex As Exception
                Return False
            End Try
            Return DocumentExist
        End Function
        ''' <summary>
        ''' If a file already sits at the target, both files are hashed through temp copies, so they
        ''' are compared by their plain bytes whatever their stored form. Equal hashes mean the
        ''' existing file is taken as this version and nothing is copied. Different hashes keep the
        ''' existing file for this version and add the chosen file as a new version of the related
        ''' file. If the comparison throws, the error is shown and the code goes on to copy the
        ''' chosen file over the existing one.
        ''' </summary>
        Public Function AddFileVersion(FileVersion As FileVersion, SourcePath As String) As Boolean
            Dim TargetDocumentFullName As String = GetPathOfFileVersion(FileVersion)
            If File.Exists(TargetDocumentFullName) Then

                ' Filecheck:
                Try
                    ' Hash Source
                    Dim FileToHashSource As New FileStream(CopyFileToTempPathAndReturnPath(SourcePath), FileMode.Open)
                    Dim HashSource As Byte() = HashAlgorithm.Create.ComputeHash(FileToHashSource)
                    FileToHashSource.Close()
                    ' Hash orphaned
                    Dim FileToHashOrphaned As New FileStream(CopyFileToTempPathAndReturnPath(TargetDocumentFullName), FileMode.Open)
                    Dim HashOrphaned As Byte() = HashAlgorithm.Create.ComputeHash(FileToHashOrphaned)
                    FileToHashOrphaned.Close()
                    ' Compare hashes
                    If BitConverter.ToString(HashSource) = BitConverter.ToString(HashOrphaned) Then
                        ' Files are identical
                        MessageBox.Show("Die ausgewählte Datei war bereits im Datenbankverzeichnis als nicht in der Datenbank referenzierte Datei vorhanden. Sie wurde erfolgreich hinzugefügt.",
                                        "Fertig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return True
                    End If

                    ' Orphaned version exists -> Document is linked file
                    FileVersion.GetRelatedFile.AddNewFileVersion(SourcePath)
                    MessageBox.Show("Eine nicht in der Datenbank referenzierte Datei wurde aus dem Datenbankverzeichnis aufgenommen. Die ausgewählte Datei wurde zudem erfolgreich hinzugefügt.",
                                    "Fertig!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return True
                Catch ex As Exception
                    MessageBox.Show("Fehler beim Abgleichen der Datei mit der Datenbank!" & vbNewLine & vbNewLine & ex.Message,
                                    "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            Try
                ' The target is a ".dat" path in the database folder, so CopyDocFile encrypts it
                ' when encryption is on.
                CopyDocFile(SourcePath, TargetDocumentFullName)
                File.SetAttributes(TargetDocumentFullName, FileAttributes.Normal)
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Kopieren der Datei in die Datenbank!" & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Ggf. ist die Datei geöffnet. Bitte schließen.",
                                "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        Public Function CloneFileVersion(SourceFileVersion As FileVersion, TargetFileVersion As FileVersion) As Boolean
            Try
                CopyDocFile(GetPathOfFileVersion(SourceFileVersion), GetPathOfFileVersion(TargetFileVersion))
                File.SetAttributes(GetPathOfFileVersion(TargetFileVersion), FileAttributes.Normal)
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Duplizieren der Datei!" & vbNewLine & vbNewLine & ex.Message,
                   "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' The sidecars are removed best effort. Replace turns "X.docx.dat" into
        ''' "X.docx.preview.dat" and "X.docx.search.dat", the names step ⑤ writes. For a linked path
        ''' without ".dat", Replace changes nothing and both deletes aim at the already deleted
        ''' file.
        ''' </summary>
        Public Function DeleteFileVersion(FileVersion As FileVersion) As Boolean
            Try
                File.SetAttributes(GetPathOfFileVersion(FileVersion), FileAttributes.Normal)
                File.Delete(GetPathOfFileVersion(FileVersion))
                Try
                    File.Delete(GetPathOfFileVersion(FileVersion).Replace(".dat", ".preview.dat"))
                Catch ex As Exception
                End Try
                Try
                    File.Delete(GetPathOfFileVersion(FileVersion).Replace(".dat", ".search.dat"))
                Catch ex As Exception
                End Try
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Löschen der Datei!" & vbNewLine & vbNewLine & ex.Message,
                   "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Turns a stored version into a plain linked file. The copy target has no ".dat", so
        ''' CopyDocFile writes plain content, and GetPathOfFileVersion afterwards finds the plain
        ''' name through its fallback. Explorer opens with the new file selected.
        ''' </summary>
        Public Function EnableLinkableFileVersion(FileVersion As FileVersion) As Boolean
            Try
                Dim DatPath As String = GetPathOfFileVersion(FileVersion)
                Dim LinkPath As String = DatPath.Replace(".dat", "")
                File.SetAttributes(DatPath, FileAttributes.Normal)
                CopyDocFile(DatPath, LinkPath)
                File.Delete(DatPath)
                Process.Start("explorer.exe", "/select,""" & LinkPath & """")
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Umbenennen der Datei!" & vbNewLine & vbNewLine & ex.Message,
                   "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Reverse of the above: ".dat" is stripped and then appended, so a linked "X.docx" becomes
        ''' "X.docx.dat" and is encrypted when encryption is on.
        ''' </summary>
        Public Function DisableLinkableFileVersion(FileVersion As FileVersion) As Boolean
            Try
                Dim DatPath As String = GetPathOfFileVersion(FileVersion)
                Dim LinkPath As String = DatPath.Replace(".dat", "") & ".dat"
                File.SetAttributes(DatPath, FileAttributes.Normal)
                CopyDocFile(DatPath, LinkPath)
                File.Delete(DatPath)
                Process.Start("explorer.exe", "/select,""" & LinkPath & """")
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Umbenennen der Datei!" & vbNewLine & vbNewLine & ex.Message,
                   "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Read-only copies get the " (schreibgeschützt)" suffix in their name and the ReadOnly
        ''' attribute, so they do not share a name with editable copies of the same version.
        ''' </summary>
        Public Function CopyFileVersionToTempPathAndReturnPath(FileVersion As FileVersion, Optional ForceReadOnly As Boolean = False) As String
            Return CopyFileToTempPathAndReturnPath(GetPathOfFileVersion(FileVersion), GetExportFileNameOfFileVersion(FileVersion, If(ForceReadOnly, " (schreibgeschützt)", "")), ForceReadOnly)
        End Function
        ''' <summary>
        ''' The preview becomes "&lt;export name&gt;.preview.pdf" in the temp folder, with plain
        ''' content because the target is outside the database folder.
        ''' </summary>
        Public Function CopyFileVersionPreviewFileToTempPathAndReturnPath(FileVersion As FileVersion) As String
            Dim PathOfFileVersion As String = GetPathOfFileVersion(FileVersion)
            Dim PathOfPreview As String = PathOfFileVersion.Replace(".dat", "") & ".preview.dat"
            Dim ExportNewNameOfPreview As String = GetExportFileNameOfFileVersion(FileVersion) & ".preview.pdf"
            Return CopyFileToTempPathAndReturnPath(PathOfPreview, ExportNewNameOfPreview)
        End Function
        Public Function CopyFileVersionSearchFileToTempPathAndReturnPath(FileVersion As FileVersion) As String
            Dim PathOfFileVersion As String = GetPathOfFileVersion(FileVersion)
            Dim PathOfSearch As String = PathOfFileVersion.Replace(".dat", "") & ".search.dat"
            Dim ExportNewNameOfSearch As String = GetExportFileNameOfFileVersion(FileVersion) & ".search.txt"
            Return CopyFileToTempPathAndReturnPath(PathOfSearch, ExportNewNameOfSearch)
        End Function

        ''' <summary>
        ''' Without a name, the copy takes the source name with ".dat" removed. The temp path is
        ''' returned even when a step failed, since every step swallows its error, so callers learn
        ''' of a failure only when they use the file. Every call, from any thread, restarts the 10
        ''' second window before the next cleanup.
        ''' </summary>
        Public Function CopyFileToTempPathAndReturnPath(SourcePath As String, Optional TempFileName As String = "",
                                                        Optional ForceReadOnly As Boolean = False) As String
            If TempFileName = "" Then TempFileName = Path.GetFileName(SourcePath).Replace(".dat", "")
            Dim TargetDocumentPath As String = TemporaryDirectory & TempFileName
            Static LastTempOpen As DateTime
            Try
                ' Aufräumen nur im Fenster-Thread (STA): die Hintergrund-Threads würden Dateien löschen, die gerade bearbeitet oder exportiert werden
                If Now.Subtract(LastTempOpen).TotalSeconds > 10 AndAlso Threading.Thread.CurrentThread.GetApartmentState = Threading.ApartmentState.STA Then TryToClearTempDirectory()
                LastTempOpen = Now
            Catch ex As Exception

            End Try

            Try
                Directory.CreateDirectory(TemporaryDirectory)
            Catch ex As Exception

            End Try
            Try
                CopyDocFile(SourcePath, TargetDocumentPath)
            Catch ex As Exception

            End Try

            Try
                File.SetAttributes(TargetDocumentPath, If(ForceReadOnly, FileAttributes.ReadOnly, FileAttributes.Normal))
            Catch ex As Exception

            End Try
            Return TargetDocumentPath
        End Function

        ''' <summary>
        ''' Opens a read-only temp copy through the shell's file association; changes made to it
        ''' never reach the database.
        ''' </summary>
        Public Function OpenFileVersion(FileVersion As FileVersion) As Boolean
            Try
                Dim TargetDocumentPath As String = CopyFileVersionToTempPathAndReturnPath(FileVersion, True)
                Process.Start(TargetDocumentPath)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Round trip for editing. A writable temp copy is opened and its UTC write time recorded;
        ''' after the user confirms the modal box, the time is read again. If it is unchanged, the
        ''' user can retry or cancel; if it changed, the file is copied back, encrypted as needed.
        ''' Setting DateOfLastChange and Author changes the tree, so the sync loop detects the edit
        ''' within about a second and saves it.
        ''' </summary>
        Public Sub OpenFileVersionDirectToEdit(FileVersion As FileVersion)
            Dim TargetDocumentPath As String = CopyFileVersionToTempPathAndReturnPath(FileVersion, False)
            Dim LastwriteTime As DateTime
            Try
                Process.Start(TargetDocumentPath)
            Catch ex As Exception
                Exit Sub
            End Try
            ' FromFileTime(0) is the fallback when the write time cannot be read. If both reads
            ' fail, the two values are equal and the file counts as unchanged.
            LastwriteTime = DateTime.FromFileTime(0)
            Try
                LastwriteTime = File.GetLastWriteTimeUtc(TargetDocumentPath)
            Catch ex As Exception
                'Failed to get last current lastwrite time of the temp file
            End Try
            MessageBox.Show("Die Dateiversion " & Str.Quotes(FileVersion.GetDocumentVersion) & " des Dokuments " & Str.Quotes(FileVersion.GetDocumentName) & " wurde zum Bearbeiten in das temporäre Verzeichnis kopiert und geöffnet." & vbNewLine & vbNewLine &
                            "Führen Sie Änderungen durch und klicken sie dann auf " & Str.Quotes("Speichern") & " und " & Str.Quotes("Schließen") & "." & vbNewLine & vbNewLine &
                            "! ! ! KLICKEN SIE ERST DANACH AUF OK ! ! !" & vbNewLine &
                            "Anschließend wird die geänderte Datei wieder zurück in die Datenbank kopiert.", "Bearbeitete Dateiversion übernehmen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Dim CurrentWriteTime As DateTime
            While True
                CurrentWriteTime = DateTime.FromFileTime(0)
                Try
                    CurrentWriteTime = File.GetLastWriteTimeUtc(TargetDocumentPath)
                Catch ex As Exception
                    'Failed to get current lastwrite time of the temp file
                End Try
                If LastwriteTime.Ticks = CurrentWriteTime.Ticks Then
                    If MessageBox.Show("Die Datei wurde nicht geändert bzw. überspeichert." & vbNewLine & "Somit bleibt die Dateiversion unverändert.", "Keine Änderung!", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = DialogResult.Retry Then
                        Continue While
                    Else
                        Exit Sub
                    End If
                End If
                Try
                    CopyDocFile(TargetDocumentPath, GetPathOfFileVersion(FileVersion))
                    File.SetAttributes(GetPathOfFileVersion(FileVersion), FileAttributes.Normal)
                Catch ex As Exception
                    If MessageBox.Show("Beim Kopieren der geänderten Dateiversion aus dem temporären Verzeichnis in das Datenbankverzeichnis ist ein Fehler aufgetreten. Möglicherweise wurde das Dokument nicht geschlossen:" & vbNewLine & vbNewLine & ex.Message, "Fehler beim Übernehmen der Änderungen!", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Retry Then
                        Continue While
                    Else
                        Exit Sub
                    End If
                End Try
                Exit While
            End While
            FileVersion.DateOfLastChange = Now
            FileVersion.Author = User.GetCurrentUser.Name
            Form_Main.BringToFront()
            MessageBox.Show("Die Änderungen der bearbeiteten Dateiversion " & Str.Quotes(FileVersion.GetDocumentVersion) & " des Dokuments " & Str.Quotes(FileVersion.GetDocumentName) &
                                " wurden erfolgreich übernommen." & vbNewLine &
                                "Der Autor und das Datum der Dateiversion wurden aktualisiert.",
                            "Bearbeitete Dateiversion erfolgreich übernommen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ''' <summary>
        ''' Sends a read-only temp copy to the shell "print" verb, which requires UseShellExecute.
        ''' The printing application is whatever program the extension is registered to.
        ''' </summary>
        Public Function PrintFileVersion(FileVersion As FileVersion) As Boolean
            Try
                Dim PrintProcess As New Process
                Dim FilePath As String = CopyFileVersionToTempPathAndReturnPath(FileVersion, True)
                PrintProcess.StartInfo.FileName = FilePath
                PrintProcess.StartInfo.UseShellExecute = True
                PrintProcess.StartInfo.Verb = "print"
                PrintProcess.Start()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' The working folder is outside the database folder, so the copy has plain content. The
        ''' name is kept for ShowLastSavedFileInExplorer.
        ''' </summary>
        Public Function CopyFileVersionToWorkingFolder(FileVersion As FileVersion) As Boolean
            Try
                Dim TargetFileName As String = GetExportFileNameOfFileVersion(FileVersion)
                CopyDocFile(GetPathOfFileVersion(FileVersion), GetCurrentExportPath() & TargetFileName)
                LastExportedFileName = TargetFileName
                Return True
            Catch ex As Exception
                GoTo ErrorExit
            End Try
            Exit Function
ErrorExit:
            LastExportedFileName = ""
            Return False
        End Function
        ''' <summary>
        ''' With a remembered name, Explorer selects that file; without one, the path is just the
        ''' working folder and Explorer opens it.
        ''' </summary>
        Public Sub ShowLastSavedFileInExplorer()
            Process.Start("explorer.exe", If(LastExportedFileName <> "", "/e,/select,", "") & """" & GetCurrentExportPath() & LastExportedFileName & """")
        End Sub
        ''' <summary>
        ''' Builds the archive in a unique temp folder named by the current ticks. It holds the
        ''' serialized subtree, then every version file of each document node, following linked
        ''' documents. The files keep their stored names but have plain content, since the temp
        ''' folder is outside the database folder. Missing source files are skipped. Every exit
        ''' clears the whole temp folder, not only this export's subfolder.
        ''' </summary>
        Public Function ExportNodeToZipFolder(NodeToExport As Node, PathOfZipFolder As String) As Boolean
            Dim ExportTempPath As String = TemporaryDirectory & "ExportZip" & Now.Ticks & "\"
            Try
                Directory.CreateDirectory(ExportTempPath)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Erstellen des temporären Ordners:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Exportieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            Try
                ObjectToFile(ExportTempPath & ExportNodeFileName, NodeToExport)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Serialisieren des Dokumenten-Knoten:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Exportieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            For Each ExportFileVersion In NodeToExport.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing).FindAll(Function(x) x.GetNodeType = Node.NodeTypeEnum.Document).
                SelectMany(Function(x) x.GetDocumentOrLinkedDocument.File.FileVersions)
                Dim FileVersionSourcePath As String
                Dim FileVersionTargetPath As String
                Try
                    FileVersionSourcePath = GetPathOfFileVersion(ExportFileVersion)
                    FileVersionTargetPath = ExportTempPath & Path.GetFileName(FileVersionSourcePath)
                    If Not File.Exists(FileVersionSourcePath) Then Continue For
                    CopyDocFile(FileVersionSourcePath, FileVersionTargetPath)
                    File.SetAttributes(FileVersionTargetPath, FileAttributes.Normal)
                Catch ex As Exception
                    MessageBox.Show("Fehler beim Kopieren der Datei:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Exportieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TryToClearTempDirectory()
                    Return False
                End Try
            Next
            Try
                ' An existing archive at the chosen path is replaced.
                If File.Exists(PathOfZipFolder) Then File.Delete(PathOfZipFolder)
                ZipFile.CreateFromDirectory(ExportTempPath, PathOfZipFolder, CompressionLevel.Fastest, False)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Komprimieren der Dateien:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Exportieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            TryToClearTempDirectory()
            Return True
        End Function
        ''' <summary>
        ''' Writes one row per node below the root, starting at row 2 under a bold header. The row
        ''' counter advances for every node, so a node without a document leaves an empty row. Type,
        ''' date and author come from the first entry of FileVersions. A date with 0 ticks stays
        ''' blank; other dates are stored as OLE automation numbers with a date-time format.
        ''' </summary>
        Public Function ExportNodeToExcelFile(PathOfExcelFile As String) As Boolean
            Try
                Dim Workbook As New Spire.Xls.Workbook()
                Dim Sheet As Spire.Xls.Worksheet = Workbook.Worksheets(0)
                Sheet.Range("A1").Text = "Nr."
                Sheet.Range("B1").Text = "Dokument-Name"
                Sheet.Range("C1").Text = "Typ"
                Sheet.Range("D1").Text = "Letzte Änderung"
                Sheet.Range("E1").Text = "Autor"
                Sheet.Range("A1:E1").Style.Font.IsBold = True
                Dim LastExcelRow As Integer = 2
                For Each ThisNode In Node.GetRootNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing)
                    If ThisNode Is Node.GetRootNode Then Continue For
                    Dim Document As Document = ThisNode.GetDocumentOrLinkedDocument
                    If Document IsNot Nothing Then
                        Sheet.Range("A" & LastExcelRow).Text = Document.Id
                        Sheet.Range("B" & LastExcelRow).Text = Document.Name
                        If Document.File.FileVersions.Count > 0 Then
                            Sheet.Range("C" & LastExcelRow).Text = Document.File.FileVersions(0).FileExtension
                            If Document.File.FileVersions(0).DateOfLastChange.Ticks > 0 Then
                                Sheet.Range("D" & LastExcelRow).NumberValue = Document.File.FileVersions(0).DateOfLastChange.ToOADate
                                Sheet.Range("D" & LastExcelRow).Style.NumberFormat = "dd.MM.yyyy HH:mm:ss"
                            Else
                                Sheet.Range("D" & LastExcelRow).Text = ""
                            End If
                            Sheet.Range("E" & LastExcelRow).Text = Document.File.FileVersions(0).Author
                        End If
                    End If
                    LastExcelRow += 1
                Next
                ' Widths for columns A to E, addressed by zero-based index.
                Sheet.Columns(0).ColumnWidth = 10
                Sheet.Columns(1).ColumnWidth = 60
                Sheet.Columns(2).ColumnWidth = 6
                Sheet.Columns(3).ColumnWidth = 20
                Sheet.Columns(4).ColumnWidth = 25
                Workbook.SaveToFile(PathOfExcelFile)
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Exportieren:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Exportieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' The import runs in a fixed order: extract to a unique temp folder, require and
        ''' deserialize the subtree file, resolve id conflicts, check that the target node still
        ''' exists, insert, then copy files. Files go to the cloud path through CopyDocFile, so they
        ''' are encrypted there when encryption is on.
        ''' </summary>
        Public Function ImportNodeFromZipFolder(NodeToInsertImportedNode As Node, PathOfZipFolder As String) As Boolean
            Dim ImportTempPath As String = TemporaryDirectory & "ExportZip" & Now.Ticks & "\"
            Try
                Directory.CreateDirectory(ImportTempPath)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Erstellen des temporären Ordners:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            Try
                ZipFile.ExtractToDirectory(PathOfZipFolder, ImportTempPath)
            Catch ex As Exception
                MessageBox.Show("Fehler Dekomprimieren der Dateien:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            Dim DeserializedNode As Node = Nothing
            Try
                If File.Exists(ImportTempPath & ExportNodeFileName) = False Then Throw New Exception("Die Ausgewählte ZIP-Datei enthällt keine $node.xml-Datei und wurde nicht mit dem Doc-Manager erstellt.")
                DeserializedNode = FileToObject(ImportTempPath & ExportNodeFileName, GetType(Node))
            Catch ex As Exception
                MessageBox.Show("Fehler beim Deserialisieren des Dokumenten-Knoten:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End Try
            ' Check Id
            Try
' After each deletion the scan restarts here, so the node list is rebuilt and every id is checked
' again against the changed database. Answering No, or finding a document that cannot be deleted,
' ends the import.
CheckIdsAgain:
                Dim DeserializedNodes As List(Of Node) = DeserializedNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing)
                Dim DeserializedDocuments As List(Of Node) = DeserializedNodes.FindAll(Function(x) x.GetNodeType = Node.NodeTypeEnum.Document)
                For Each DeserializedId In DeserializedDocuments.Select(Function(x) x.GetDocumentOrLinkedDocument.Id)
                    Dim AlreadyExistingDoc = Document.GetDocumentByDocumnetId(DeserializedId)
                    If AlreadyExistingDoc IsNot Nothing Then
                        If MessageBox.Show("Das Dokument mit der ID: " & Str.Quotes(AlreadyExistingDoc.Id) &
                            " kann nur importiert werden, wenn das bereits existierende Dokument " & Str.Quotes(AlreadyExistingDoc.Name) &
                            " mit identischer ID davor gelöscht wurde." & vbNewLine & vbNewLine &
                            "Soll das Dokument " & Str.Quotes(AlreadyExistingDoc.Name) & " gelöscht (bzw. ersetzt) werden, um den Importvorgang fortsetzen zu können?",
                            "Dokument löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            If AlreadyExistingDoc.GetRelatedNode.IsDeleteable = False Then
                                MessageBox.Show("Das Dokument " & Str.Quotes(AlreadyExistingDoc.Name) & " mit der ID " & Str.Quotes(AlreadyExistingDoc.Id) & " kann nicht gelöscht werden." & vbNewLine &
                                "Womöglich fehlen die notwendigen Leserechte. Dies ist zum Beispiel dann der Fall, wenn das Dokument selbst oder ein untergeordnetes Dokument für den aktuellen Benutzer nicht sichtbar ist.", "Dokument nicht löschbar!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                TryToClearTempDirectory()
                                Return False
                            Else
                                AlreadyExistingDoc.GetRelatedNode.Delete(True)
                                GoTo CheckIdsAgain
                            End If
                        Else
                            TryToClearTempDirectory()
                            Return False
                        End If
                    End If
                Next
            Catch ex As Exception
                ' Errors in the id check are only reported; the import then continues.
                MessageBox.Show("Fehler beim Löschen von Dokumenten mit identischer ID:" & vbNewLine & vbNewLine & ex.Message,
                "Fehler beim Löschen!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Deleting a conflicting document can remove the chosen target node along with it, so
            ' the target's presence is checked before inserting.
            If Node.GetAllNodes.Find(Function(x) x Is NodeToInsertImportedNode) Is Nothing Then
                MessageBox.Show("Der Zielknoten für den Import-Vorgang wurde gelöscht. Bitte einen neuen Zielknoten auswählen und Import erneut starten.",
                    "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TryToClearTempDirectory()
                Return False
            End If
            ' The imported subtree becomes the first child of the target.
            NodeToInsertImportedNode.Nodes.Insert(0, DeserializedNode)
            Form_Main.RefreshView(True)
            Form_Main.TreeView_Documents.SelectedNode = DeserializedNode.GetBindedTreeViewNode
            For Each ImportFile In Directory.GetFiles(ImportTempPath)
                Try
                    If Path.GetFileName(ImportFile) = ExportNodeFileName Then Continue For
                    Dim TargetPath As String = GetCurrentCloudPath() & Path.GetFileName(ImportFile)
                    CopyDocFile(ImportFile, TargetPath)
                Catch ex As Exception
                    MessageBox.Show("Fehler beim Kopieren der Datei:" & vbNewLine & vbNewLine & ex.Message,
                        "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TryToClearTempDirectory()
                    Return False
                End Try
            Next
            TryToClearTempDirectory()

            ' After run:
            For Each ImportedNode In NodeToInsertImportedNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing)
                Try
                    ' FileExist(True) runs for every version under the target node, including
                    ' documents that were there before the import.
                    If ImportedNode.GetDocumentOrLinkedDocument Is Nothing Then Continue For
                    For Each fv As FileVersion In ImportedNode.GetDocumentOrLinkedDocument.File.FileVersions
                        fv.FileExist(True)
                    Next
                Catch ex As Exception
                    MessageBox.Show("Fehler überprüfen der Existenz der Datei einer importieren Dateiversion:" & vbNewLine & vbNewLine & ex.Message,
                        "Fehler beim Importieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next
            Return True
        End Function
        ''' <summary>
        ''' Renames the stored files of a document for a new id. For each existing version, the old
        ''' and new paths are computed by setting the id temporarily and then restoring it, so the
        ''' document keeps its old id on return. The file and its preview move by copy and delete;
        ''' the search file is deleted and rebuilt later by step ⑤. On error, files already at the
        ''' new path are moved back and False is returned.
        ''' </summary>
        Public Function ChangeIdFromTo(Document As Document, NewId As String)
            Dim OldId As String = Document.Id
            Try
                For Each Version In Document.File.FileVersions
                    If Version.FileExist(False) = False Then Continue For
                    Dim DocPath As String = GetPathOfFileVersion(Version)
                    Document.Id = NewId
                    Dim NewDocPath As String = GetPathOfFileVersion(Version)
                    Document.Id = OldId
                    File.SetAttributes(DocPath, FileAttributes.Normal)
                    CopyDocFile(DocPath, NewDocPath)
                    File.Delete(DocPath)
                    CopyDocFile(DocPath.Replace(".dat", ".preview.dat"), NewDocPath.Replace(".dat", ".preview.dat"))
                    File.Delete(DocPath.Replace(".dat", ".preview.dat"))
                    Try
                        File.Delete(GetPathOfFileVersion(Version).Replace(".dat", ".preview.dat"))
                    Catch ex As Exception
                    End Try
                    Try
                        File.Delete(GetPathOfFileVersion(Version).Replace(".dat", ".search.dat"))
                    Catch ex As Exception
                    End Try
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show("Fehler beim Umbenennen der Datei:" & vbNewLine & vbNewLine & ex.Message,
                   "Fehler beim Umbenennen!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Try
                    For Each Version In Document.File.FileVersions
                        Dim DocPath As String = GetPathOfFileVersion(Version)
                        Document.Id = NewId
                        Dim NewDocPath As String = GetPathOfFileVersion(Version)
                        Document.Id = OldId
                        If File.Exists(NewDocPath) = False Then Continue For
                        File.SetAttributes(NewDocPath, FileAttributes.Normal)
                        CopyDocFile(NewDocPath, DocPath)
                        File.Delete(NewDocPath)
                    Next
                Catch
                End Try
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Deletes temp files, except those with ".search" in the path, then every subfolder with
        ''' its content. Each failure is skipped, and a missing temp folder ends the call quietly.
        ''' </summary>
        Public Sub TryToClearTempDirectory()
            Try
                For Each TempFile In Directory.GetFiles(TemporaryDirectory)
                    ' Suchindex nicht löschen
                    If TempFile.Contains(".search") Then Continue For
                    Try
                        File.SetAttributes(TempFile, FileAttributes.Normal)
                        File.Delete(TempFile)
                    Catch ex As Exception
                    End Try
                Next
                For Each TempSubDirectory In Directory.GetDirectories(TemporaryDirectory)
                    Try
                        Directory.Delete(TempSubDirectory, True)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Names the backup folder after the root file's write time, so an existing folder of that
        ''' name means the current state was already backed up. After confirmation, the cloud folder
        ''' is copied by the shell, and the result is checked only by comparing top-level file
        ''' counts. The given path needs a trailing separator, since the folder name is appended
        ''' directly.
        ''' </summary>
        Public Sub BackupDatabase(Path As String)
            Dim DatabaseCloudPath As String = GetCurrentCloudPath()
            Dim LastWriteTimeOfCloudDatabase As DateTime = GetLastWriteTimeOfDatabase(DatabaseCloudPath)
            Path &= "Doc-Manager-Backup " & LastWriteTimeOfCloudDatabase.ToString("(yyyy-MM-dd HH-mm-ss)") & "\"
            Try
                If Directory.Exists(Path) Then
                    MessageBox.Show("Die aktuelle Datenbank (Stand: " & LastWriteTimeOfCloudDatabase.ToString("(dd.MM.yyyy HH:mm:ss)") & ") wurde bereits nach " & Path & vbNewLine &
                                    " gesichert." & vbNewLine &
                                    "Seit dem letzten Backup wurden keine Änderungen an der Datenbank vorgenommen.", "Backup bereits erstellt!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Catch ex As Exception

            End Try

            If MessageBox.Show("Soll die Datenbank von " & vbNewLine &
                               Str.Quotes(DatabaseCloudPath) & vbNewLine &
                               " nach " & vbNewLine &
                               Str.Quotes(Path) & vbNewLine &
                               " kopiert werden?" & vbNewLine & vbNewLine &
                               "(Der angegebene Zeitpunkt ist der, an dem die Datenbank das letzte Mal geändert wurde.)", "Backup starten?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' The shell shows its own progress. Errors are reported inside DoShellCopy, and the
            ' count check below runs either way.
            DoShellCopy(DatabaseCloudPath, Path)
            Form_Main.BringToFront()

            ' Sicherung überprüfen
            Dim FileCountAsSource As Integer = 0
            Dim FileCountAsTarget As Integer = 0
            Try
                FileCountAsSource = Directory.GetFiles(DatabaseCloudPath).Count
                FileCountAsTarget = Directory.GetFiles(Path).Count
            Catch ex As Exception
                MessageBox.Show("Fehler beim Validieren des Backup-Ordners!" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            MessageBox.Show("Es wurden " & FileCountAsTarget & " von " & FileCountAsSource & " Dateien kopiert. " & vbNewLine &
                            If(FileCountAsTarget = FileCountAsSource, "Das Backup wurde erfolgreich abgeschlossen!", "Das Backup wurde nicht vollständig ausgeführt!"),
                            "Ergebnis der Backup-Validierung", MessageBoxButtons.OK, If(FileCountAsTarget = FileCountAsSource, MessageBoxIcon.Information, MessageBoxIcon.Error))

        End Sub
        ''' <summary>
        ''' The source and target strings end in two null characters, because the shell API reads
        ''' them as null-separated lists ending in an empty entry. An abort flag is reported as an
        ''' error; the integer result is not checked.
        ''' </summary>
        Private Sub DoShellCopy(SourcePath As String, TargetPath As String)
            Try
                Dim sh As New SHFILEOPSTRUCT
                With sh
                    .wFunc = &H2
                    .pFrom = SourcePath & vbNullChar + vbNullChar
                    .pTo = TargetPath & vbNullChar + vbNullChar
                    .fFlags = &H81
                End With
                SHFileOperation(sh)
                If sh.fAnyOperationsAborted Then Throw New Exception("SHFILEOPSTRUCT.fAnyOperationsAborted")
            Catch ex As Exception
                MessageBox.Show("Fehler beim Starten des Kopiervorgangs:" & vbNewLine & vbNewLine & ex.Message,
                    "Fehler beim Kopieren!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Field order mirrors the native structure, since the ANSI call receives it by reference.
        ''' </summary>
        Private Structure SHFILEOPSTRUCT
            Public hwnd As Integer
            Public wFunc As Integer
            Public pFrom As String
            Public pTo As String
            Public fFlags As Short
            Public fAnyOperationsAborted As Boolean
            Public hNameMappings As Integer
            Public lpszProgressTitle As String
        End Structure

        ''' <summary>
        ''' Validates and requests a new database folder. A path equal to the current one does
        ''' nothing, and the offline or export cloud folder is refused. A non-empty folder without a
        ''' loadable database can be emptied after two confirmations. An accepted path is stored in
        ''' the settings, the current user is cleared, the undo history for that path is reset and a
        ''' pass is requested. An empty writable folder gets a new empty tree, which the next pass
        ''' saves there.
        ''' </summary>
        Public Sub SetCloudPath(NewPath As String)
            If NewPath = "" Then
                SetNextCloudPath("")
                My.Settings.DatabaseSourceCloudPath = ""
                My.Settings.Save()
                ThreadStartTrigger = True
                Exit Sub
            ElseIf NewPath = GetCurrentCloudPath() Then
                Exit Sub
            ElseIf NewPath = GetCurrentOfflinePath() Then
                MessageBox.Show("Für die Datenbank und das Offlineverzeichnis müssen unterschiedliche Ordner gewählt werden.", "Auswahl nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf NewPath = GetCurrentExportCloudPath() Then
                MessageBox.Show("Für die Datenbank und das Cloudverzeichnis müssen unterschiedliche Ordner gewählt werden.", "Auswahl nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf IsPathEmpty(NewPath) = False And IsDatabaseInPath(NewPath) = False Then
                If MessageBox.Show("Unter dem Pfad " & Str.Quotes(NewPath) & " wurde keine Datenbank gefunden! Um eine neue Datenbank anzulegen, muss der Ordner leer sein." & vbNewLine &
                                   "Soll er unwiderruflich geleert werden?", "Ordnerinhalt löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    If ClearDirectory(NewPath) = False Then Exit Sub
                Else
                    Exit Sub
                End If
            End If
            If IsPathEmpty(NewPath) = True And IsPathWriteable(NewPath) = False Then
                MessageBox.Show("Es kann keine neue Datenbank im Ordner " & Str.Quotes(NewPath) & " angelegt werden, da die Schreibrechte fehlen!", "Keine Schreibrechte!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SetNextCloudPath(NewPath)
            My.Settings.DatabaseSourceCloudPath = NewPath
            My.Settings.Save()
            User.SetCurrentUser(Nothing)
            DatabaseUndo.ClearUndo(NewPath)
            ThreadStartTrigger = True
            If IsPathEmpty(NewPath) = True And IsPathWriteable(NewPath) = True Then
                MessageBox.Show("Eine neue Datenbank wird im Ordner " & Str.Quotes(NewPath) & " angelegt.", "Neue Datenbank wird angelegt", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CreateOrReplaceDatabase(New Node)
            End If
            ' The database still opens, and the pass sets ReadOnlyActive because the write test on
            ' this path fails.
            If IsDatabaseInPath(NewPath) = True And IsPathWriteable(NewPath) = False Then
                MessageBox.Show("Die Datenbank wird schreibgeschützt geöffnet, weil die Schreibrechte zum ausgewählten Pfad " & Str.Quotes(NewPath) & " fehlen!", "Datenbank ist schreibgeschützt!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Sub
        ''' <summary>
        ''' The offline folder must differ from the database and export cloud folders, be empty or
        ''' emptied, and be writable. Step ⑦ deletes everything in it that is not in the cloud
        ''' folder.
        ''' </summary>
        Public Sub SetOfflineDirectoryPath(NewPath As String)
            If NewPath = "" Then
                SetNextOfflinePath("")
                My.Settings.DatabaseSourceOfflineDirectoryPath = ""
                My.Settings.Save()
                ThreadStartTrigger = True
                Exit Sub
            ElseIf NewPath = GetCurrentOfflinePath() Then
                Exit Sub
            ElseIf NewPath = GetCurrentCloudPath() Then
                MessageBox.Show("Für das Offlineverzeichnis und die Datenbank müssen unterschiedliche Ordner gewählt werden.", "Auswahl nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf NewPath = GetCurrentExportCloudPath() Then
                MessageBox.Show("Für das Offlineverzeichnis und das Cloudverzeichnis müssen unterschiedliche Ordner gewählt werden.", "Auswahl nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf IsPathEmpty(NewPath) = False Then
                If MessageBox.Show("Der Ordner für das Offlineverzeichnis, in dem eine Schattenkopie der Datenbank für den Offlinemodus abgelegt wird, muss anfangs leer sein!" & vbNewLine &
                                   "Soll das Verzeichnis " & Str.Quotes(NewPath) & " unwiderruflich geleert werden?", "Ordnerinhalt löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    If ClearDirectory(NewPath) = False Then Exit Sub
                Else
                    Exit Sub
                End If
            End If
            If IsPathWriteable(NewPath) = False Then
                MessageBox.Show("Der Ordner " & Str.Quotes(NewPath) & " kann nicht ausgewählt werden, da die Schreibrechte fehlen!", "Keine Schreibrechte!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SetNextOfflinePath(NewPath)
            My.Settings.DatabaseSourceOfflineDirectoryPath = NewPath
            My.Settings.Save()
            ThreadStartTrigger = True
        End Sub
        ''' <summary>
        ''' The working folder only needs to be writable; it may already contain files.
        ''' </summary>
        Public Sub SetWorkingPath(NewPath As String)
            If NewPath = "" Then
                SetNextExportPath("")
                My.Settings.DatabaseSourceExportDirectoryPath = ""
                My.Settings.Save()
                ThreadStartTrigger = True
                Exit Sub
            ElseIf NewPath = GetCurrentExportPath() Then
                Exit Sub
            ElseIf IsPathWriteable(NewPath) = False Then
                MessageBox.Show("Der Ordner " & Str.Quotes(NewPath) & " kann nicht ausgewählt werden, da die Schreibrechte fehlen!", "Keine Schreibrechte!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SetNextExportPath(NewPath)
            My.Settings.DatabaseSourceExportDirectoryPath = NewPath
            My.Settings.Save()
            ThreadStartTrigger = True
        End Sub

        ''' <summary>
        ''' The export cloud folder must be empty or emptied, and writable. Step ⑧ archives any file
        ''' there that is not an export target.
        ''' </summary>
        Public Sub SetCloudExportPath(NewPath As String)
            If NewPath = "" Then
                SetNextExportCloudPath("")
                My.Settings.DatabaseSourceExportCloudDirectoryPath = ""
                My.Settings.Save()
                ThreadStartTrigger = True
                Exit Sub
            ElseIf NewPath = GetCurrentExportCloudPath() Then
                Exit Sub
            ElseIf IsPathEmpty(NewPath) = False Then
                If MessageBox.Show("Der Ordner für das Cloudverzeichnis, in dem Dokumente für die synchronisation in eine Cloud expotiert werden, muss anfangs leer sein!" & vbNewLine &
                                   "Soll das Verzeichnis " & Str.Quotes(NewPath) & " unwiderruflich geleert werden?", "Ordnerinhalt löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    If ClearDirectory(NewPath) = False Then Exit Sub
                Else
                    Exit Sub
                End If
            End If
            If IsPathWriteable(NewPath) = False Then
                MessageBox.Show("Der Ordner " & Str.Quotes(NewPath) & " kann nicht ausgewählt werden, da die Schreibrechte fehlen!", "Keine Schreibrechte!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SetNextExportCloudPath(NewPath)
            My.Settings.DatabaseSourceExportCloudDirectoryPath = NewPath
            My.Settings.Save()
            ThreadStartTrigger = True
        End Sub

        ''' <summary>
        ''' A folder counts as holding a database only if its root file can be loaded as a tree.
        ''' </summary>
        Private Function IsDatabaseInPath(Path As String) As Boolean
            Try
                Dim Database = LoadDatabaseOfDirectory(Path)
                If Database Is Nothing Then Throw New Exception
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Only top-level files count; subfolders are ignored. Any error, such as a missing folder,
        ''' returns False.
        ''' </summary>
        Private Function IsPathEmpty(Path As String) As Boolean
            Try
                If Directory.GetFiles(Path).Length <> 0 Then Throw New Exception
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Probes by writing a test file, reading it back and deleting it. The name is appended
        ''' directly, so the path needs its trailing separator.
        ''' </summary>
        Private Function IsPathWriteable(Path As String) As Boolean
            Try
                Dim TestFilePath As String = Path & "CheckWritePermissions.dat"
                File.WriteAllText(TestFilePath, "Test")
                If File.ReadAllText(TestFilePath) <> "Test" Then Return False
                File.Delete(TestFilePath)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Asks for confirmation once more, then deletes top-level files only. The first failure
        ''' stops the loop and returns False; files already deleted stay deleted.
        ''' </summary>
        Private Function ClearDirectory(Path As String) As Boolean
            If MessageBox.Show("Sollen alle Dateien im Verzeichnis " & Str.Quotes(Path) & " wirklich unwiderruflich gelöscht werden?", "Ordnerinhalt löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Error) <> DialogResult.Yes Then Return False
            Try
                For Each FilePath In Directory.GetFiles(Path)
                    IO.File.Delete(FilePath)
                Next
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Module
End Namespace
