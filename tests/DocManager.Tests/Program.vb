Imports System.Threading
Imports DocManager.Database

''' <summary>
''' Runs the program itself, once per test run: its main window on a UI thread of its own, with the
''' sync thread it starts. Tests hand their steps to that thread, and message boxes shown meanwhile
''' are answered (Yes, else OK; or No, else Cancel) and their texts kept.
''' </summary>
Public Class Program
    Private Shared Form As Form_Main
    Public Shared Answer As DialogResult = DialogResult.Yes
    Public Shared ReadOnly MessageBoxTexts As New List(Of String)

    Public Shared Function MainForm() As Form_Main
        If Form IsNot Nothing Then Return Form
        Dim Settings = DocManager.My.MySettings.Default
        Settings.ApplicationFirstStart = False
        Settings.DatabaseSourceCloudPath = ""
        Settings.DatabaseSourceOfflineDirectoryPath = ""
        Settings.DatabaseSourceExportDirectoryPath = NewFolder()
        Settings.DatabaseSourceExportCloudDirectoryPath = ""
        Settings.AutoLogin = False
        Settings.Save()
        Dim Shown As New ManualResetEvent(False)
        Dim UiThread As New Thread(Sub()
                                       Form = DocManager.My.MyProject.Forms.Form_Main
                                       Dim Closer As New Windows.Forms.Timer With {.Interval = 100}
                                       AddHandler Closer.Tick, AddressOf AnswerMessageBoxes
                                       Closer.Start()
                                       AddHandler Form.Shown, Sub() Shown.Set()
                                       Application.Run(Form)
                                   End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Shown.WaitOne(60000)
        Return Form
    End Function

    Private Shared Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each Box As Windows.Forms.Form In Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
            If Box.GetType.Name <> "MessageBoxForm" Then Continue For
            Dim TextField = Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            SyncLock MessageBoxTexts
                MessageBoxTexts.Add(Box.Text & ": " & If(TextField Is Nothing, "", TextField.GetValue(Box)))
            End SyncLock
            Dim Buttons = Box.Controls.OfType(Of Button).ToList
            Dim Wanted = If(Answer = DialogResult.Yes, {DialogResult.Yes, DialogResult.OK}, {DialogResult.No, DialogResult.Cancel})
            Dim Chosen = Buttons.FirstOrDefault(Function(x) x.DialogResult = Wanted(0))
            If Chosen Is Nothing Then Chosen = Buttons.FirstOrDefault(Function(x) x.DialogResult = Wanted(1))
            If Chosen Is Nothing Then Chosen = Buttons.FirstOrDefault
            Chosen.PerformClick()
        Next
    End Sub

    ''' <summary>Runs the step on the program's UI thread.</summary>
    Public Shared Function Ui(Of T)(Step_ As Func(Of T)) As T
        Return MainForm.Invoke(Step_)
    End Function
    Public Shared Sub Ui(Step_ As Action)
        MainForm.Invoke(Step_)
    End Sub
    Public Shared Sub WaitFor(Condition As Func(Of Boolean), Optional Seconds As Integer = 60)
        Dim Start As Date = Now
        While Not Ui(Function()
                         Try
                             Return Condition()
                         Catch ex As Exception
                             Return False
                         End Try
                     End Function)
            If Now.Subtract(Start).TotalSeconds > Seconds Then Throw New TimeoutException("Die Bedingung wurde nicht erfüllt.")
            Thread.Sleep(100)
        End While
    End Sub
    Public Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath, "DocManagerTests", Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Chooses the folder as database folder, as the folder button does, and waits until its database is loaded.</summary>
    Public Shared Function OpenDatabase(Folder As String) As String
        Answer = DialogResult.Yes
        Ui(Sub() DatabaseSourceSync.SetCloudPath(Folder))
        WaitFor(Function() IO.File.Exists(Folder & "$database.xml") AndAlso DatabaseSourceSync.GetCurrentCloudPath = Folder AndAlso
                    DatabaseSourceSync.DatabaseInCloudPahtOk AndAlso Node.GetRootNode IsNot Nothing AndAlso Not DatabaseSourceSync.IsSyncing)
        Return Folder
    End Function
    ''' <summary>Makes a new database in an empty folder and waits until it is loaded.</summary>
    Public Shared Function NewDatabase() As String
        Return OpenDatabase(NewFolder())
    End Function
    ''' <summary>Waits until the sync thread has saved the database as it is now.</summary>
    Public Shared Sub WaitSaved(Folder As String)
        WaitFor(Function()
                    Try
                        Return Not DatabaseSourceSync.IsSyncing AndAlso IsSerializedStringEqual(FileToObject(Folder & "$database.xml", GetType(Node)), Node.GetRootNode)
                    Catch ex As Exception
                        Return False
                    End Try
                End Function)
    End Sub
    ''' <summary>
    ''' Adds a document below Parent (the documents root by default) as the add button does, and names it; its change
    ''' date is taken at once, as the sync thread does when it sees the change, so no later round saves that alone.
    ''' </summary>
    Public Shared Function AddDocument(Name As String, Optional Parent As Node = Nothing) As Node
        Return Ui(Function()
                      If Parent Is Nothing Then Parent = Node.GetDocumentsRootNode
                      Parent.AddNewNode(Node.NodeTypeEnum.Document, MainForm.TreeView_Documents, True)
                      Dim NewNode As Node = Parent.Nodes.Last
                      NewNode.Document.Name = Name
                      NewNode.Document.GetLastChangeDate()
                      Return NewNode
                  End Function)
    End Function
    ''' <summary>A new database with the default administrator logged in.</summary>
    Public Shared Function NewDatabaseLoggedIn() As String
        Dim Folder As String = NewDatabase()
        Login(User.GetAdminDefaultUserName, User.GetAdminDefaultPassword)
        Return Folder
    End Function
    ''' <summary>Runs one of the main window's event handlers on the UI thread, as its control would.</summary>
    Public Shared Sub Handler(Name As String, Sender As Object, Optional Args As EventArgs = Nothing)
        Dim Method = GetType(Form_Main).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        Ui(Sub() Method.Invoke(MainForm, {Sender, If(Args, EventArgs.Empty)}))
    End Sub
    Public Shared Function LastMessage() As String
        SyncLock MessageBoxTexts
            Return MessageBoxTexts.LastOrDefault
        End SyncLock
    End Function
    Public Shared Sub Login(Name As String, Password As String)
        Ui(Sub()
               MainForm.ComboBox_LoginUserName.Text = Name
               MainForm.TextBox_LoginUserPassword.Text = Password
           End Sub)
    End Sub
End Class

<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
