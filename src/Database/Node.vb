Imports System.Runtime.Serialization

Namespace Database
    ''' <summary>
    ''' One node of the database tree. The root holds the DatabaseInfo, the documents root and the
    ''' users root (the first administrator); every other node holds a document, a link or a user.
    ''' Parents are found by searching from the root, so a loaded tree needs no rebuilding.
    ''' </summary>
    <DataContract>
    Public Class Node

        ''' <summary>
        ''' Chooses which content property a node fills: Root fills DatabaseInfo, and Document, Link
        ''' and User fill the property of the same name. The constructor fills nothing for File.
        ''' </summary>
        Public Enum NodeTypeEnum
            Root
            Document
            Link
            User
            File
        End Enum

        ''' <summary>
        ''' The loaded tree. All the shared lookups, and every parent search given no SearchRoot,
        ''' start here. It stays Nothing until SetNewDatabase is called.
        ''' </summary>
        Private Shared RootNode As Node
        ''' <summary>
        ''' Node marked by CutNode and waiting for PasteCuttedNode. It is shared, so at most one
        ''' node is marked at a time. It is cleared by a new database, by deleting the subtree that
        ''' holds it, and by a paste.
        ''' </summary>
        Private Shared CuttedNode As Node
        ''' <summary>
        ''' Not a DataMember, so it is not part of the stored data and is only set through
        ''' SetBindedTreeViewNode.
        ''' </summary>
        Private BindedTreeViewNode As TreeNode

        ''' <summary>
        ''' The content property that matches NodeType is set by the constructor; the other content
        ''' properties stay Nothing.
        ''' </summary>
        <DataMember> Public Property NodeType As NodeTypeEnum
        <DataMember> Public Property Nodes As New List(Of Node)
        <DataMember> Public Property DatabaseInfo As DatabaseInfo
        <DataMember> Public Property Document As Document
        <DataMember> Public Property Link As Link
        <DataMember> Public Property User As User

        ''' <summary>Without a type a whole new database is made.</summary>
        Public Sub New(Optional NodeType As NodeTypeEnum = NodeTypeEnum.Root)
            Me.NodeType = NodeType
            Select Case NodeType
                Case NodeTypeEnum.Root
                    ' A root builds the whole starting tree: the documents root is added first and
                    ' the users root second. Both are direct children, which is where
                    ' GetDocumentsRootNode and GetUsersRootNode look for them by type.
                    DatabaseInfo = New DatabaseInfo
                    Dim DocumentsRoot As New Node(NodeTypeEnum.Document)
                    ' Id "0" is numeric, so the max-plus-one numbering in AddNewNode counts it
                    ' like any other document id.
                    DocumentsRoot.Document.Id = "0"
                    DocumentsRoot.Document.Name = "Dokumente"
                    Nodes.Add(DocumentsRoot)
                    Dim UsersRoot As New Node(NodeTypeEnum.User)
                    ' The first user gets Secret (0) and Administrator (0), the lowest values and
                    ' so the most rights. User.SetViewLevel and SetAccessLevel refuse to change
                    ' this user later.
                    UsersRoot.User.Name = User.GetAdminDefaultUserName
                    UsersRoot.User.ViewLevel = User.ViewLevelEnum.Secret
                    UsersRoot.User.AccessLevel = User.AccessLevelEnum.Administrator
                    ' The result of ChangePassword is not checked here; the default password is
                    ' long enough to pass its four-character minimum.
                    UsersRoot.User.ChangePassword(User.GetAdminDefaultPassword)
                    Nodes.Add(UsersRoot)
                Case NodeTypeEnum.Document
                    Document = New Document
                Case NodeTypeEnum.Link
                    Link = New Link
                Case NodeTypeEnum.User
                    User = New User
            End Select
        End Sub

#Region "Database"
        Public Shared Function GetRootNode() As Node
            Return RootNode
        End Function
        Public Shared Sub SetNewDatabase(NewRootNode As Node)
            ' Dropping the cut mark stops a node of the old tree from being pasted into the new
            ' one.
            RootNode = NewRootNode
            CuttedNode = Nothing
        End Sub
        Public Shared Function GetDocumentsRootNode() As Node
            If RootNode Is Nothing Then Return Nothing
            ' Find returns the first direct child of that type, which is the documents root added
            ' first by the constructor.
            Return RootNode.Nodes.Find(Function(x) x.NodeType = NodeTypeEnum.Document)
        End Function
        Public Shared Function GetUsersRootNode() As Node
            If RootNode Is Nothing Then Return Nothing
            Return RootNode.Nodes.Find(Function(x) x.NodeType = NodeTypeEnum.User)
        End Function
        Public Shared Function GetAllNodes() As List(Of Node)
            If RootNode Is Nothing Then Return New List(Of Node)
            ' Passing Nothing for both arguments starts a fresh list and keeps every node, so the
            ' result is the whole tree in pre-order with the root first.
            Return RootNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing)
        End Function
        ''' <summary>Parents before children; Filter Nothing takes every node.</summary>
        Public Function GetAllChildsNodesInclusiveThisNode(RecursiveAllNodes As List(Of Node), Filter As Predicate(Of Node)) As List(Of Node)
            ' Only the outermost call passes Nothing; the recursive calls share one list, so every
            ' match ends up in it.
            If RecursiveAllNodes Is Nothing Then RecursiveAllNodes = New List(Of Node)
            ' The filter only decides whether this node is listed. Its children are visited either
            ' way, so descendants of a node that was filtered out can still match.
            If Filter Is Nothing OrElse Filter(Me) Then RecursiveAllNodes.Add(Me)
            For Each SubNode As Node In Nodes
                SubNode.GetAllChildsNodesInclusiveThisNode(RecursiveAllNodes, Filter)
            Next
            Return RecursiveAllNodes
        End Function
        ''' <summary>The node whose Nodes hold this one, searched below SearchRoot (Nothing: the database root); every caller passes UseTreeView False.</summary>
        Public Function GetParentNode(UseTreeView As Boolean, SearchRoot As Node) As Node
            If SearchRoot Is Nothing Then SearchRoot = RootNode
            If SearchRoot Is Nothing Then Return Nothing
            ' Every node below SearchRoot is tested for holding this one in its Nodes list, so
            ' each call walks the whole subtree. The result is Nothing for the root itself and for
            ' a node that is not in the tree.
            Return SearchRoot.GetAllChildsNodesInclusiveThisNode(Nothing, Function(x) x.Nodes.Contains(Me)).FirstOrDefault
        End Function
        Public Function GetTreeDepth(Depth As Integer) As Integer
            ' Counts the steps up to a direct child of the root. For example, a document below the
            ' documents root called with 0 recurses once, to the documents root with 1, whose
            ' parent is the root, so it returns 1; the documents root itself returns 0.
            Dim ParentNode As Node = GetParentNode(False, Nothing)
            ' A node with no parent also stops the count and returns Depth unchanged.
            If ParentNode Is Nothing OrElse ParentNode.NodeType = NodeTypeEnum.Root Then Return Depth
            Return ParentNode.GetTreeDepth(Depth + 1)
        End Function
#End Region

#Region "Content"
        Public Function GetNodeType() As NodeTypeEnum
            Return NodeType
        End Function
        Public Function GetDocumentOrLinkedDocument() As Document
            If NodeType = NodeTypeEnum.Document Then Return Document
            ' A link follows its TargetId, so a link with no target or a missing target gives
            ' Nothing. Root, user and File nodes also give Nothing.
            If NodeType = NodeTypeEnum.Link Then Return Link.GetTargetDocument
            Return Nothing
        End Function
        Public Function GetViewLevel() As User.ViewLevelEnum
            ' User nodes report the user's own level, and documents and links report the level of
            ' the document or its target. Everything else, including the root and links without a
            ' target, falls back to Official (4). Every logged-in user passes the <= check against
            ' Official.
            If NodeType = NodeTypeEnum.User Then Return User.ViewLevel
            Dim Doc As Document = GetDocumentOrLinkedDocument()
            If Doc IsNot Nothing Then Return Doc.ViewLevel
            Return User.ViewLevelEnum.Official
        End Function
        Public Function GetBindedTreeViewNode() As TreeNode
            Return BindedTreeViewNode
        End Function
        Public Sub SetBindedTreeViewNode(TreeViewNode As TreeNode)
            BindedTreeViewNode = TreeViewNode
        End Sub
        Public Overrides Function ToString() As String
            Select Case NodeType
                Case NodeTypeEnum.Document
                    Return Document.ToString
                Case NodeTypeEnum.Link
                    ' The target is looked up twice, once for the test and once for the text.
                    Return If(Link.GetTargetDocument Is Nothing, "<kein Linkziel>", Link.GetTargetDocument.ToString)
                Case NodeTypeEnum.User
                    Return User.Name
            End Select
            ' Root and File nodes fall through to the fixed database label.
            Return "Datenbank"
        End Function
        Private Function IsRoot() As Boolean
            ' True for the database root and for its two fixed children, which are compared by
            ' reference with what the shared lookups return.
            Return NodeType = NodeTypeEnum.Root OrElse Me Is GetDocumentsRootNode() OrElse Me Is GetUsersRootNode()
        End Function
        Private Function IsInDocumentsTree() As Boolean
            ' Judged by type only, so the documents root counts as well; IsCutable excludes it
            ' separately through IsRoot.
            Return NodeType = NodeTypeEnum.Document OrElse NodeType = NodeTypeEnum.Link
        End Function
#End Region

#Region "Permissions"
        Public Function IsCheckable() As Boolean
            ' Viewer is the highest access value (2), so any logged-in user passes; with no one
            ' logged in the check fails.
            Return IsInDocumentsTree() AndAlso User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Viewer)
        End Function
        Public Function IsAddable() As Boolean
            ' A user is always added below the users root, whichever user is selected.
            Return (NodeType = NodeTypeEnum.Document OrElse NodeType = NodeTypeEnum.User) AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsDeleteable() As Boolean
            ' Deleting needs the Administrator threshold, stricter than the Manager threshold the
            ' other changes use. All three root nodes are refused.
            If IsRoot() OrElse Not DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Administrator) Then Return False
            ' A user can be deleted unless it is the one logged in. The users root has already
            ' been refused by IsRoot.
            If NodeType = NodeTypeEnum.User Then Return Not User.IsLoggedIn
            ' Nothing is deleted that the user can't see.
            Return GetAllChildsNodesInclusiveThisNode(Nothing, Function(x) Not User.HasCurrentUserPermissionToViewLevel(x.GetViewLevel)).Count = 0
        End Function
        Public Function IsRenameable() As Boolean
            ' Link nodes and the root type are excluded. The documents root and the users root can
            ' still be renamed.
            Return NodeType <> NodeTypeEnum.Link AndAlso NodeType <> NodeTypeEnum.Root AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsCutable() As Boolean
            ' Only document and link nodes below the documents root can be cut.
            Return IsInDocumentsTree() AndAlso Not IsRoot() AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsPasteable() As Boolean
            ' Only document nodes take a paste. The subtree test refuses pasting a node into
            ' itself or into its own descendant, which would detach it from the tree.
            Return CuttedNode IsNot Nothing AndAlso NodeType = NodeTypeEnum.Document AndAlso
                Not CuttedNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing).Contains(Me) AndAlso
                DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsExportable() As Boolean
            Return NodeType = NodeTypeEnum.Document AndAlso User.HasCurrentUserPermissionToAccessLevel(User.AccessLevelEnum.Viewer)
        End Function
        Public Function IsImportable() As Boolean
            Return NodeType = NodeTypeEnum.Document AndAlso DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsMoveUpable() As Boolean
            Dim ParentNode As Node = GetParentNode(False, Nothing)
            ' An index above 0 means the node is not already first among its siblings.
            Return Not IsRoot() AndAlso ParentNode IsNot Nothing AndAlso ParentNode.Nodes.IndexOf(Me) > 0 AndAlso
                DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        Public Function IsMoveDownable() As Boolean
            Dim ParentNode As Node = GetParentNode(False, Nothing)
            ' An index below Count - 1 means the node is not already last.
            Return Not IsRoot() AndAlso ParentNode IsNot Nothing AndAlso ParentNode.Nodes.IndexOf(Me) < ParentNode.Nodes.Count - 1 AndAlso
                DatabaseInfo.IsDatabaseChangeable(User.AccessLevelEnum.Manager)
        End Function
        ''' <summary>A move by ten stops at the end, so it is possible wherever a move by one is.</summary>
        Public Function IsMoveUpable10() As Boolean
            Return IsMoveUpable()
        End Function
        Public Function IsMoveDownable10() As Boolean
            Return IsMoveDownable()
        End Function
#End Region

#Region "Tree operations"
        ''' <summary>Adds a node of that type below this one and selects it; unless Silent, its name is opened for editing.</summary>
        Public Sub AddNewNode(NodeType As NodeTypeEnum, TreeView As TreeView, Silent As Boolean)
            Dim NewNode As New Node(NodeType)
            Select Case NodeType
                Case NodeTypeEnum.Document
                    ' Ids that are not numeric count as 0. For example, ids "0", "3" and "x" give
                    ' 0, 3 and 0, so the maximum is 3 and the new id is "4". An empty list gives
                    ' "1".
                    Dim Ids As List(Of Integer) = Document.GetAllDocuments.Select(Function(x) If(IsNumeric(x.Id), CInt(Val(x.Id)), 0)).ToList
                    NewNode.Document.Id = CStr(If(Ids.Count = 0, 0, Ids.Max) + 1)
                    NewNode.Document.Name = "Neues Dokument"
                    ' A new document takes the view level of the document, or link target, it is
                    ' added under; otherwise it keeps the level New Document gives it.
                    If GetDocumentOrLinkedDocument() IsNot Nothing Then NewNode.Document.ViewLevel = GetDocumentOrLinkedDocument.ViewLevel
                Case NodeTypeEnum.User
                    ' The test passed to Str.GetFreeName compares names without regard to case, as
                    ' RenameUser does.
                    NewNode.User.Name = Str.GetFreeName("Neuer Benutzer", Function(Candidate) User.GetAllUsers.Exists(Function(x) x.Name.ToLower = Candidate.ToLower))
            End Select
            ' The new node goes to the end of this node's own list, whatever type this node is.
            Nodes.Add(NewNode)
            NewNode.ShowInTreeView(TreeView)
            ' Editing only starts if the rebuilt tree left the new node bound to a node of this
            ' same TreeView. Links never enter edit mode, matching IsRenameable.
            If Not Silent AndAlso NewNode.NodeType <> NodeTypeEnum.Link AndAlso NewNode.BindedTreeViewNode IsNot Nothing AndAlso NewNode.BindedTreeViewNode.TreeView Is TreeView Then
                NewNode.BindedTreeViewNode.BeginEdit()
            End If
        End Sub
        Private Sub ShowInTreeView(TreeView As TreeView)
            ' A Nothing TreeView skips both the rebuild and the selection.
            If TreeView Is Nothing Then Exit Sub
            ' The display is rebuilt first so that the binding checked on the next line is
            ' current.
            Form_Main.RefreshTreeViewNodeStructure()
            If BindedTreeViewNode IsNot Nothing AndAlso BindedTreeViewNode.TreeView Is TreeView Then TreeView.SelectedNode = BindedTreeViewNode
        End Sub
        ''' <summary>Removes this node with its subtree and the files of its versions; unless Force, asks first.</summary>
        Public Sub Delete(Force As Boolean)
            Dim ParentNode As Node = GetParentNode(False, Nothing)
            ' No parent means the root or a node outside the tree, so nothing is asked and nothing
            ' is removed.
            If ParentNode Is Nothing Then Exit Sub
            If Not Force AndAlso MessageBox.Show("Soll " & Str.Quotes(ToString) & " mit allen untergeordneten Elementen gelöscht werden?",
                                                  "Löschen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' Files are removed before the nodes, because afterwards the versions can no longer be
            ' reached through the tree. Only document nodes are visited, so link nodes do not
            ' touch their targets' files.
            For Each SubNode As Node In GetAllChildsNodesInclusiveThisNode(Nothing, Function(x) x.NodeType = NodeTypeEnum.Document)
                For Each Version As FileVersion In SubNode.Document.File.FileVersions
                    ' Only versions whose file FileExist reports are passed to DatabaseSourceSync.
                    If Version.FileExist(True) Then DatabaseSourceSync.DeleteFileVersion(Version)
                Next
            Next
            ' Drops the cut mark if it lies inside the removed subtree, so a later paste cannot
            ' bring a deleted node back.
            If GetAllChildsNodesInclusiveThisNode(Nothing, Nothing).Contains(CuttedNode) Then CuttedNode = Nothing
            ParentNode.Nodes.Remove(Me)
        End Sub
        ''' <summary>Moves this node Steps places up (negative: down) among its siblings, stopping at the ends.</summary>
        Public Sub MoveUpDown(Steps As Integer, TreeView As TreeView)
            ' Expects a parent, because GetParentNode gives Nothing for the root; IsMoveUpable and
            ' IsMoveDownable check for this.
            Dim Siblings As List(Of Node) = GetParentNode(False, Nothing).Nodes
            ' The new index is computed before removal and clamped to 0..Count-1. For example,
            ' with 5 siblings and this node at 3, Steps 10 gives -7, clamped to 0. Steps -10 gives
            ' 13, clamped to 4, which is the end of the list once the node has been removed and
            ' inserted again.
            Dim NewIndex As Integer = Math.Max(0, Math.Min(Siblings.Count - 1, Siblings.IndexOf(Me) - Steps))
            Siblings.Remove(Me)
            Siblings.Insert(NewIndex, Me)
            ShowInTreeView(TreeView)
        End Sub
        Public Shared Function IsAnyNodeCutted() As Boolean
            Return CuttedNode IsNot Nothing
        End Function
        Public Function IsCutted() As Boolean
            Return Me Is CuttedNode
        End Function
        ''' <summary>Marks this node to be moved by the next paste; a second cut takes the mark back.</summary>
        Public Sub CutNode(TreeView As TreeView)
            CuttedNode = If(CuttedNode Is Me, Nothing, Me)
        End Sub
        Public Sub PasteCuttedNode(TreeView As TreeView)
            ' Repeats the self-or-descendant test of IsPasteable; the type and permission tests
            ' are left to IsPasteable.
            If CuttedNode Is Nothing OrElse CuttedNode.GetAllChildsNodesInclusiveThisNode(Nothing, Nothing).Contains(Me) Then Exit Sub
            Dim MovedNode As Node = CuttedNode
            ' The same node object moves, so its subtree goes with it and links that point to it
            ' by id still find it. It is appended as the last child.
            MovedNode.GetParentNode(False, Nothing).Nodes.Remove(MovedNode)
            Nodes.Add(MovedNode)
            ' A paste uses up the mark.
            CuttedNode = Nothing
            MovedNode.ShowInTreeView(TreeView)
        End Sub
        Public Sub Open()
            Dim Doc As Document = GetDocumentOrLinkedDocument()
            ' Open, Print and Export each act on the target document when the node is a link.
            If Doc IsNot Nothing AndAlso Doc.IsOpenable Then Doc.Open()
        End Sub
        Public Sub Print()
            Dim Doc As Document = GetDocumentOrLinkedDocument()
            ' Print and Export both use the version that GetJungestFileVersion returns.
            If Doc IsNot Nothing AndAlso Doc.IsPrintable Then Doc.File.GetJungestFileVersion.Print()
        End Sub
        Public Sub Export()
            Dim Doc As Document = GetDocumentOrLinkedDocument()
            If Doc IsNot Nothing AndAlso Doc.IsSaveable Then Doc.File.GetJungestFileVersion.Export()
        End Sub
#End Region

    End Class
End Namespace
