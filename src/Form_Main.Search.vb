' Refreshes the document tree after a search, restyles single tree nodes, sets the login toolbar
' icon and shows progress messages sent from other threads. RefreshSearch gathers the token nodes
' under TreeView_Documents and scores each one against the search text, the filter combo box text
' and the mode string held in the search filter button's Tag. It then sorts and normalizes the
' scores and detaches and re-adds the tree nodes in ranked order, with a grey level and font
' weight that follow each score. The scores and the last input string live in Static locals
' between calls, so a refresh with unchanged input and unchanged nodes only rebuilds the tree.
' RefreshTreeViewNode and RefreshApplication build image-list keys from node type, colouring and
' user levels, and ShowMessageStausBar runs its control updates on the UI thread through Invoke.
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Methods "

    ''' <summary>Aktualisiert die Darstellung eines Treenode</summary>
    Private Sub RefreshTreeViewNode(ByVal TreeViewNode As TreeNode)

        ' Each tree node carries its Database.Node in Tag; a node without one is left unchanged,
        ' and a Tag of another type makes DirectCast throw.
        Dim OriginNode As Database.Node = DirectCast(TreeViewNode.Tag, Database.Node)
        If OriginNode Is Nothing Then
            Exit Sub
        End If

        'ImageList
        Dim ImageKey As String
        ' The key is node type name, then "TreeViewItem", then a suffix, then ".png". For example,
        ' a link whose target document is hidden gives "LinkTreeViewItemGray.png". Every key built
        ' here must exist in the tree's ImageList.
        ImageKey = OriginNode.GetNodeType.ToString & "TreeViewItem"
        Select Case OriginNode.GetNodeType
            Case Database.Node.NodeTypeEnum.Link
                ' OrElse keeps Hidden from being read when there is no target document, which then
                ' also gets the grey image.
                If OriginNode.Link.GetTargetDocument Is Nothing OrElse OriginNode.Link.GetTargetDocument.Hidden = True Then
                    ImageKey &= "Gray"
                Else
                    ImageKey &= OriginNode.Link.GetTargetDocument.Coloring.ToString
                End If
            Case Database.Node.NodeTypeEnum.User
                ' View level comes before access level, so the image names must list the two
                ' levels in that order.
                ImageKey &= OriginNode.User.ViewLevel.ToString
                ImageKey &= OriginNode.User.AccessLevel.ToString
            Case Database.Node.NodeTypeEnum.Document
                If OriginNode.GetDocumentOrLinkedDocument.Hidden = False Then
                    ImageKey &= OriginNode.GetDocumentOrLinkedDocument.Coloring.ToString
                Else
                    ImageKey &= "Gray"
                End If
        End Select
        ImageKey &= ".png"
        TreeViewNode.ImageKey = ImageKey
        TreeViewNode.SelectedImageKey = ImageKey

        'Text
        TreeViewNode.Text = OriginNode.ToString

        'ForeColor
        TreeViewNode.ForeColor = If(OriginNode.IsCutted, ForeColorTreeViewCuttedNode, ForeColorTreeViewNode)
        ' Grey overrides the cut colour. The test is on the whole key, so any Coloring name that
        ' contains "Gray" greys the text too.
        If ImageKey.Contains("Gray") Then
            TreeViewNode.ForeColor = Color.Gray
        End If

        'Font
        Dim FontStyleItem As FontStyle = FontStyle.Regular
        ' Users are bold while logged in and documents while selected; links and any other node
        ' types stay regular.
        Select Case OriginNode.GetNodeType
            Case Database.Node.NodeTypeEnum.User

                If OriginNode.User.IsLoggedIn = True Then
                    FontStyleItem = FontStyle.Bold
                Else
                    FontStyleItem = FontStyle.Regular
                End If

            Case Database.Node.NodeTypeEnum.Document
                If TreeViewNode.IsSelected = True Then
                    FontStyleItem = FontStyle.Bold
                Else
                    FontStyleItem = FontStyle.Regular
                End If
        End Select

        ' Family and size come from TreeView_Users whatever tree the node is in, and a new Font is
        ' created on every call.
        TreeViewNode.NodeFont = New Font(TreeView_Users.Font.FontFamily, TreeView_Users.Font.Size, FontStyleItem)

    End Sub

    ''' <summary>Aktualisiert die Suche</summary>
    Private Sub RefreshSearch()

        'Form Search

        'SearchFilterItems
        Dim SearchFilterItems As List(Of String) = Database.FormItem.GetAllFormItemNames
        'SpecialValue 
        ToolStripComboBox_TreeViewDocumentsFilter.Items.Clear()
        ' The built-in entries are matched by their literal text further down, so renaming one
        ' here means renaming it in the filter branches too. User-defined form item names follow
        ' after them.
        ToolStripComboBox_TreeViewDocumentsFilter.Items.Add("")
        ToolStripComboBox_TreeViewDocumentsFilter.Items.Add("Name alphabetisch")
        ToolStripComboBox_TreeViewDocumentsFilter.Items.Add("Letzte Änderung")
        ToolStripComboBox_TreeViewDocumentsFilter.Items.Add("Letzte Versionsänderung")
        'UserDefined
        ToolStripComboBox_TreeViewDocumentsFilter.Items.AddRange(SearchFilterItems.ToArray)

        'Bakcolor
        ToolStripTextBox_TreeViewDocumentsSearch.BackColor = Color.FromArgb(255, 255, 255)
        ' Both boxes are reset to white before the early exit, so the colours of a previous search
        ' go away once searching stops.
        ToolStripComboBox_TreeViewDocumentsFilter.BackColor = Color.FromArgb(255, 255, 255)

        ' With no active search the method ends here, after refilling the filter list, and leaves
        ' the tree order as it is.
        If Not IsSearchingProcessIsActive() Then
            Exit Sub
        End If

        'Ziehe alle Token aus der TreeView
        Dim TokenNodes As New List(Of Database.Node)
        ' Only top-level nodes are walked here; each is passed to the helper with Nothing as its
        ' second argument.
        For Each Node As TreeNode In TreeView_Documents.Nodes
            TokenNodes.AddRange(GetListOfTokenNodeFromTreeViewNode(Node, Nothing))
        Next

        'Wiederverwendbare Zwischenlösung
        Static LastSearchResults As New List(Of SearchResultItem)

        Dim FilterText As String = ToolStripComboBox_TreeViewDocumentsFilter.Text

        ' For example, search "12" with the "Letzte Änderung" filter and mode "About" gives "12 -
        ' Letzte Änderung - About". A Tag of Nothing adds an empty part.
        Dim EvaluationString As String = ToolStripTextBox_TreeViewDocumentsSearch.Text & " - " & ToolStripComboBox_TreeViewDocumentsFilter.Text & " - " & ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Tag
        Static LastEvaluationString As String = ""
        ' Scores are only recomputed when the search text, the filter or the mode tag changes, or
        ' the tree holds other documents and links than the stored list. Otherwise the stored
        ' order is reused and only the tree is rebuilt.
        If LastEvaluationString <> EvaluationString OrElse Not New HashSet(Of Database.Node)(TokenNodes).SetEquals(LastSearchResults.Select(Function(x) x.Node)) Then

            ' The key is stored before scoring, so the next call compares against this input even
            ' if scoring adds nothing.
            LastEvaluationString = EvaluationString

            'Berechne Score neu
            LastSearchResults.Clear()

            'Hinzufügen nur, wenn Filter gesetzt
            For Each Node As Database.Node In TokenNodes
                ' Every token starts at zero credits. The list keeps tree order, which decides the
                ' tiny tie-break offsets given later.
                LastSearchResults.Add(New SearchResultItem With {.Node = Node, .Credits = 0})
            Next

            '#Start

            'Extrahieren sinnvoller Ausgangswerte
            Dim SearchText As String 'Suchtext
            ' Holds a Double, a Date, a String or Nothing, and its runtime type picks the scoring
            ' branch below.
            Dim SearchValue As Object 'gefilterter Suchwert
            Dim SearchInvariance As Double 'Unterschied zwischen nicht passenden IDs (z.B. Roemisch 1 - 2)

            '#Extract Values

            'Standart
            SearchText = ToolStripTextBox_TreeViewDocumentsSearch.Text
            ' The placeholder text counts as an empty search, as "Filter ..." does for the filter below.
            If SearchText = "Suche ..." Then
                SearchText = ""
            End If

            '#Reset
            SearchValue = Nothing

            'Extract
            SearchValue = Nothing

            '##Decimal
            SearchValue = Str.GetValueWithoutUnit(SearchText)
            ' A number found by GetValueWithoutUnit makes the search numeric. NaN moves on to date
            ' parsing.
            If Not Double.IsNaN(SearchValue) Then
                'Allow
            Else

                'Reset
                SearchValue = Nothing
                'Parse date
                Date.TryParse(SearchText, SearchValue)
                ' Only a parsed date other than the default Date value is kept. Otherwise the raw
                ' text becomes the search value.
                If Not SearchValue = Nothing Then
                    'Allow
                Else

                    SearchValue = Nothing

                    'Drop
                    SearchValue = SearchText
                    ' Empty text leaves SearchValue as Nothing, so none of the typed scoring
                    ' branches runs unless a filter sets a default.
                    If SearchText <> "" Then
                        'Allow
                    Else
                        'Drop
                        SearchValue = Nothing
                    End If
                End If
            End If

            '#Evaluaate

            Dim HigestScore As Double = 0.1
            ' The offset starts at 1e-12 and is multiplied by 0.9 per token. HigestScore starts at
            ' 0.1, so a run whose best score is 0.05 normalizes it to 0.5 rather than 1.
            SearchInvariance = 0.000000000001

            'Standart
            If FilterText = "Filter ..." Then
                FilterText = ""
            End If
            ' With no filter the combo box stays white.
            If FilterText = "" Then

                'ComboBox etwas gefärbt, wohler Filter?

            Else
                ' Light green marks a known filter name and light red an unknown one. An unknown
                ' name still goes to the form-item branch and simply finds no item.
                If ToolStripComboBox_TreeViewDocumentsFilter.Items.Contains(FilterText) Then
                    ToolStripComboBox_TreeViewDocumentsFilter.BackColor = Color.FromArgb(240, 255, 240)
                Else
                    ToolStripComboBox_TreeViewDocumentsFilter.BackColor = Color.FromArgb(255, 240, 240)
                End If
            End If

            'Durchgehe alle Tokens
            For Each SearchResult As SearchResultItem In LastSearchResults

                'Variabeln basierend auf der Evaluation
                Dim Document As Database.Document = SearchResult.Node.GetDocumentOrLinkedDocument

                ' Tokens without a document keep zero credits and get no tie-break offset.
                If Document Is Nothing Then Continue For

                Dim ValueString As String
                Dim ContentString As String

                ValueString = ""
                ContentString = ""

                'Suchtext
                Dim PossibleFormItem As Database.FormItem
                ' With no filter, the name and id are scored directly: +1 if the name contains the
                ' text, +1 if the id contains a text of at least 3 characters, +5 for an exact id,
                ' plus both TextComparator results clamped at zero. "Name alphabetisch" clears
                ' SearchValue, so no typed scoring runs and the order comes from the later sort.
                ' The two date filters turn dates into strings that the date branch reads back,
                ' and default the target to Now.
                If FilterText = "" Then
                    ValueString = Document.Name & " " & Document.Id
                    ' The document file's search content is read only in this no-filter branch.
                    ' With any filter it stays empty and the +9 content bonuses cannot apply.
                    ContentString = Document.File.GetSearchContent

                    'Einzeln ausrechnen...

                    'Name Bonus
                    SearchResult.Credits += If(SearchText <> "" And Document.Name.ToLower.Contains(SearchText.ToLower), 1, 0)

                    'Id Bonus
                    SearchResult.Credits += If(SearchText.Length >= 3 And Document.Id.Contains(SearchText), 1, 0)

                    'ID Bonus Exakt
                    SearchResult.Credits += If(Document.Id = SearchText, 5, 0)

                    'Gewicht Name
                    SearchResult.Credits += Math.Max(0, SearchEngine.TextComparator(SearchText, Document.Name))

                    'Gewicht Id
                    SearchResult.Credits += Math.Max(0, SearchEngine.TextComparator(SearchText, Document.Id))

                ElseIf FilterText = "Name alphabetisch" Then

                    'Wert
                    ValueString = Document.Name & " " & Document.Id

                    'Sort
                    SearchValue = Nothing

                ElseIf FilterText = "Letzte Änderung" Then

                    'Value
                    ValueString = Document.GetLastChangeDate.ToString("yyyy-MM-dd HH:mm:ss.ffff")

                    'Sort
                    If SearchValue Is Nothing Then SearchValue = Now

                ElseIf FilterText = "Letzte Versionsänderung" Then

                    'Value
                    ValueString = Document.File.GetLatestFileVersionChange.ToString("yyyy-MM-dd HH:mm:ss.ffff")

                    'Sort
                    If SearchValue Is Nothing Then SearchValue = Now

                Else

                    'Eigene Definitionen
                    PossibleFormItem = Document.Forms.FormItems.Find(Function(x) x.Name = FilterText)

                    ' The form item whose Name equals the filter name supplies the value. With no
                    ' search value, the target becomes 1000000, so in About mode larger numbers
                    ' score higher. The target then stays set for the remaining tokens of this
                    ' run.
                    If PossibleFormItem IsNot Nothing Then
                        ValueString = PossibleFormItem.Value
                    End If

                    'Hoch setzen um weiter Unten zu evaluieren
                    If SearchValue Is Nothing Then SearchValue = 1000000.0

                End If

                'Basiswert
                If ValueString Is Nothing Then
                    ' A form item with a Nothing value becomes empty, so the ToLower and Contains
                    ' calls below don't fail.
                    ValueString = ""
                End If

                ' Select Case True runs the first case whose test is true. A Nothing search value
                ' adds no type-specific credits.
                Select Case True
                    Case SearchValue Is Nothing

                    ' A typed number, or the 1000000 form-item default, lands here and tints the
                    ' search box light blue.
                    Case TypeOf SearchValue Is Double Or TypeOf SearchValue Is Integer

                        'Light Blue
                        ToolStripTextBox_TreeViewDocumentsSearch.BackColor = Color.FromArgb(240, 240, 255)

                        Dim SearchDecimal As Double = SearchValue

                        Dim ValueDecimal As Double
                        ' A value with no number yields NaN. Then the difference is NaN, the
                        ' closeness bonuses add 0 and every comparison is false.
                        ValueDecimal = Str.GetValueWithoutUnit(ValueString)

                        ' About adds 1/(|value−search|+1); for value 12 and search 10 that is 1/3.
                        ' Equal, LessThan and GreaterThan add 1 when their comparison holds, and
                        ' any other Tag adds nothing. The same closeness is then added again
                        ' divided by 1000, so nearer values win ties in every mode.
                        Select Case ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Tag

                            Case Is = "About"

                                'Bonus
                                SearchResult.Credits += If(Not Double.IsNaN(ValueDecimal - SearchDecimal), (1 / (Math.Abs(ValueDecimal - SearchDecimal) + 1)), 0)

                            Case Is = "Equal"

                                'Bonus
                                SearchResult.Credits += If(ValueDecimal = SearchDecimal, 1, 0)

                            Case Is = "LessThan"

                                'Bonus
                                SearchResult.Credits += If(ValueDecimal < SearchDecimal, 1, 0)

                            Case Is = "GreaterThan"

                                'Bonus
                                SearchResult.Credits += If(ValueDecimal > SearchDecimal, 1, 0)

                        End Select

                        'content
                        If ContentString.ToLower.Contains(SearchDecimal.ToString) Then
                            ' The number is matched in its current-culture ToString form. The +9
                            ' outweighs the mode bonus, which is at most 1 here.
                            SearchResult.Credits += 9
                        End If

                        'Minimaler Bonus
                        SearchResult.Credits += If(Not Double.IsNaN(ValueDecimal - SearchDecimal), (1 / (Math.Abs(ValueDecimal - SearchDecimal) + 1)), 0) / 1000

                    Case TypeOf SearchValue Is Date

                        'Light Green
                        ToolStripTextBox_TreeViewDocumentsSearch.BackColor = Color.FromArgb(240, 255, 240)

                        Dim SearchDate As Date = SearchValue
                        Dim ValueDate As Date
                        ' An unreadable value leaves the default Date, and every date bonus below
                        ' checks for that and adds 0.
                        Date.TryParse(ValueString, ValueDate)

                        Select Case ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Tag
                            ' The score decays as exp(−days/182.5). Identical times give 1, and
                            ' dates half a year apart give about 0.37.
                            Case Is = "About"

                                'Exponential Lastchange
                                SearchResult.Credits += If(ValueDate <> Nothing, Math.Exp(-TimeSpan.FromTicks(Math.Abs(ValueDate.Ticks - SearchDate.Ticks)).TotalDays / (365 * 0.5)), 0)

                            Case Is = "Equal"

                                'Bonus
                                SearchResult.Credits += If(ValueDate <> Nothing AndAlso ValueDate.ToString("yyyy-MM-dd") = SearchDate.ToString("yyyy-MM-dd"), 1, 0)
                                ' The same day adds 1 and the same minute adds 3 more, so an exact
                                ' minute match totals 4.
                                SearchResult.Credits += If(ValueDate <> Nothing AndAlso ValueDate.ToString("yyyy-MM-dd HH:mm") = SearchDate.ToString("yyyy-MM-dd HH:mm"), 3, 0)

                            Case Is = "LessThan"

                                'Bonus
                                SearchResult.Credits += If(ValueDate <> Nothing AndAlso ValueDate.Ticks < SearchDate.Ticks, 1, 0)

                            Case Is = "GreaterThan"

                                'Bonus
                                SearchResult.Credits += If(ValueDate <> Nothing AndAlso ValueDate.Ticks > SearchDate.Ticks, 1, 0)

                        End Select

                        'content
                        If ContentString.ToLower.Contains(SearchDate.ToString("yyyy-MM-dd")) Then
                            SearchResult.Credits += 9
                        End If
                        ' Each format found in the content adds 9, so content holding both forms
                        ' gains 18.
                        If ContentString.ToLower.Contains(SearchDate.ToString("dd.MM.yyyy")) Then
                            SearchResult.Credits += 9
                        End If

                        'Minimaler Bonus
                        SearchResult.Credits += If(ValueDate <> Nothing, Math.Exp(-TimeSpan.FromTicks(Math.Abs(ValueDate.Ticks - SearchDate.Ticks)).TotalDays / (365 * 0.5)), 0) / 1000


                    ' Any other non-empty text lands here and tints the search box light yellow.
                    Case TypeOf SearchValue Is String

                        'Light Yellow
                        ToolStripTextBox_TreeViewDocumentsSearch.BackColor = Color.FromArgb(255, 255, 240)

                        Dim SearchString As String = SearchValue

                        Select Case ToolStripDropDownButton_TreeViewDocumentsSearchFilter.Tag

                            Case Is = "About"

                                ' An empty search string adds nothing in About mode.
                                If SearchString <> "" Then

                                    'Bonus
                                    SearchResult.Credits += Math.Max(0, SearchEngine.TextComparator(ValueString, SearchString))
                                End If

                            Case Is = "Equal"

                                'Bonus
                                SearchResult.Credits += If(ValueString.ToLower.Contains(SearchString.ToLower), 10, 0)
                                ' A contained match adds 10 and an exact match a further 30, so an
                                ' exact match totals 40.
                                SearchResult.Credits += If(ValueString.ToLower = SearchString.ToLower, 20 + 10, 0) 'Nicht öfter werten lassen

                            Case Is = "LessThan"

                                'Bonus
                                SearchResult.Credits += If(ValueString <> "" And String.Compare(ValueString.ToLower, SearchString.ToLower) <= 0, 1, 0)

                            ' Both comparisons ignore case and use culture order through
                            ' String.Compare. Equal strings pass LessThan and GreaterThan alike,
                            ' and an empty value passes neither.
                            Case Is = "GreaterThan"

                                'Bonus
                                SearchResult.Credits += If(ValueString <> "" And String.Compare(ValueString.ToLower, SearchString.ToLower) >= 0, 1, 0)

                        End Select

                        'content
                        If ContentString.ToLower.Contains(SearchString.ToLower) Then
                            ' A match in the content adds 9 whatever the mode.
                            SearchResult.Credits += 9
                        End If

                        'Minimaler Bonus
                        SearchResult.Credits += Math.Max(0, SearchEngine.TextComparator(ValueString, SearchString)) / 1000

                End Select

                'Bonus Name Equal
                SearchResult.Credits += If(SearchText <> "" And ValueString.ToLower.Contains(SearchText.ToLower), 1 * 1 / 5, 0) 'Zu zutreffen soll nicht so stark gewichtetet werden

                'Bonus globale Variation
                SearchResult.Credits += SearchInvariance
                ' For example, the first token gets 1e-12 and the second 9e-13, so tokens with
                ' equal earned credits end up strictly ordered by tree position.
                SearchInvariance *= 0.9

                'Höchsten Wert extrahieren
                If SearchResult.Credits > HigestScore Then
                    ' Only the maximum above the 0.1 floor is kept; it is the divisor used when
                    ' normalizing.
                    HigestScore = SearchResult.Credits
                End If
            Next

            'Onfiy valid
            For Each Item As SearchResultItem In LastSearchResults
                ' NaN would break the comparer, since a NaN score is neither equal to nor greater
                ' than any other. Such scores and infinite ones are set to zero first.
                If Double.IsNaN(Item.Credits) Or Double.IsInfinity(Item.Credits) Then
                    Item.Credits = 0 'disable shuffle
                End If
            Next

            'Auswerten und formatieren der Ergebnisse
            'Soriteren
            LastSearchResults.Sort(Function(a, b)
                                       ' List.Sort is not stable, so equal scores could swap places;
                                       ' the tiny per-token offset (SearchInvariance) keeps scores apart,
                                       ' so ties keep their tree order.
                                       If a.Credits = b.Credits Then
                                           Return 0 'Bei gleichen Nominaterten Beiden scores immer gleich, Wird nicht geuapdatet
                                       ElseIf a.Credits > b.Credits Then
                                           ' Returning −1 for the larger score sorts the list from
                                           ' highest to lowest.
                                           Return -1
                                       Else
                                           Return 1
                                       End If
                                   End Function)

            'Normaliseren
            For Each Item As SearchResultItem In LastSearchResults

                'Normalisieren
                Item.Credits /= HigestScore

                'QS
                If Item.Credits >= 0 And Item.Credits <= 1 Then
                Else
                    ' After division by the highest score, anything outside 0..1 becomes 0. The
                    ' square root then lifts low scores, for example 0.25 to 0.5.
                    Item.Credits = 0
                End If

                'Gamma
                Item.Credits = Item.Credits ^ (1 / 2)
            Next

            'Sort special 
            If FilterText = "Name alphabetisch" Then

                'Durchgehen
                LastSearchResults.Sort(Function(a, b)
                                           'Treeviewnode identify
                                           Dim DocumentA As Database.Document = a.Node.GetDocumentOrLinkedDocument
                                           ' Tokens without a document sort after those with one.
                                           If DocumentA Is Nothing Then
                                               Return 1
                                           End If
                                           'Treeviewnode identify
                                           Dim DocumentB As Database.Document = b.Node.GetDocumentOrLinkedDocument
                                           If DocumentB Is Nothing Then
                                               Return -1
                                           End If
                                           'Sort
                                           Return String.Compare(DocumentA.Name & " " & DocumentA.Id, DocumentB.Name & " " & DocumentB.Id, True)
                                       End Function)

                For Each Item As SearchResultItem In LastSearchResults
                    ' Every entry gets full credit, so in alphabetical mode all nodes are drawn
                    ' black and bold.
                    Item.Credits = 1
                Next
            End If
        End If

        'hide selectionsi
        TreeView_Documents.BeginUpdate()
        ' The selection is cleared during the rebuild and set back after it.
        Dim SelectedTreeNode As TreeNode = TreeView_Documents.SelectedNode
        'Disable selection
        TreeView_Documents.SelectedNode = Nothing

        'Tröpflweiße löschen
        For Each Node As TreeNode In (From item In TokenNodes Select item.GetBindedTreeViewNode)
            ' Each token's tree node is detached wherever it sits, nested links included, and the
            ' same node objects are added back below.
            Node.Remove()
        Next

        For Each SearchResult As SearchResultItem In LastSearchResults

            Dim TreeNode As TreeNode = SearchResult.Node.GetBindedTreeViewNode

            'Show Text
            Dim GreyLevel As Integer = CInt((1 - SearchResult.Credits) * 210)

            'Change font according presence
            Dim BoldState As Boolean = (SearchResult.Credits) > 0.25
            ' Bold marks a normalized score above 0.25, which is a raw ratio above 0.0625 before
            ' the square root.
            TreeNode.NodeFont = New Font(TreeView_Documents.Font.FontFamily, TreeView_Documents.Font.Size, If(BoldState, FontStyle.Bold, FontStyle.Regular))

            ' A score of 1 gives black (0). A score of 0 gives light grey (210), and 0.5 gives
            ' 105.
            TreeNode.ForeColor = Color.FromArgb(GreyLevel, GreyLevel, GreyLevel)
            If FilterText = "Letzte Änderung" Then
                ' Uses Node.Document, not the linked document, so only document nodes created in
                ' the last seven days turn dark green.
                If SearchResult.Node.Document IsNot Nothing AndAlso Now.Subtract(SearchResult.Node.Document.DateOfCreation) < TimeSpan.FromDays(7) Then

                    'Treenode is probabli new, Give a other color
                    TreeNode.ForeColor = Color.DarkGreen
                End If
            End If


            'Append TreeNode
            If SearchResult.Node.GetNodeType = Database.Node.NodeTypeEnum.Link Then
                ' Links go back under the tree node of the document they point to, not at the top
                ' level; a link without a target document goes to the top level.
                Dim RelatedDocument As Database.Document = SearchResult.Node.GetDocumentOrLinkedDocument
                ' A TreeNode keeps its children when it is added to the tree, so a link can go
                ' under its document's node before or after that node is re-added.
                If RelatedDocument IsNot Nothing Then
                    'Hinzufügen 
                    RelatedDocument.GetRelatedNode.GetBindedTreeViewNode.Nodes.Add(TreeNode)
                Else
                    TreeView_Documents.Nodes.Add(TreeNode)
                End If
            Else
                TreeView_Documents.Nodes.Add(TreeNode)
            End If

        Next
        ' Restores the selection saved before the rebuild.
        TreeView_Documents.SelectedNode = SelectedTreeNode

        'Stay topo - scroll to top
        If TreeView_Documents.Nodes.Count > 0 AndAlso TreeView_Documents.Nodes(0) IsNot Nothing Then
            ' Scrolls so that the highest-ranked node is in view.
            TreeView_Documents.Nodes(0).EnsureVisible()
        End If

        ' Pairs with BeginUpdate, so the tree repaints once after the whole rebuild.
        TreeView_Documents.EndUpdate()

    End Sub

    ''' <summary>Aktualisiert die Anzeige des Toolbar-Icons je nach Level</summary>
    Public Sub RefreshApplication()

        '###Login
        Dim ImageKey As String = "LoginUser"
        ' The key is "LoginUser" plus view level and access level plus ".png", or
        ' "LoginUserHome.png" when no user is logged in.
        Dim CurrentUser As Database.User = Database.User.GetCurrentUser
        If CurrentUser IsNot Nothing Then
            ImageKey &= CurrentUser.ViewLevel.ToString
            ImageKey &= CurrentUser.AccessLevel.ToString
        Else

            'Login
            ImageKey &= "Home"
        End If
        ImageKey &= ".png"

        'Statisch speichern
        Static LastImageKey As String = ""
        ' The first call always sets the image, since the empty start value never equals a key
        ' ending in ".png". After that the image is replaced only when the key changes.
        If LastImageKey <> ImageKey Then
            LastImageKey = ImageKey
            'ListViewIcon
            ToolStripButton_ToolBarIconLogin.Image = ImageList_LoginUserToolBar.Images(ImageKey)
        End If

    End Sub

#End Region

#Region " Threaded "

    ''' <summary>Funktion, um von einem anderen Thread auf die Gui zu Zugreifen um dort das Statusprogress zu setzen</summary>
    ''' <param name="Progress">Fortschritt in Prozent (0-1)</param>
    ''' <param name="Message">Text der Fortschrittsleiste</param>
    Public Sub ShowMessageStausBar(ByVal Progress As Double, ByVal Message As String, Optional ByVal Delay As Double = 1)
        ' A Static local in an instance method belongs to this form instance, so calls on one form
        ' are serialized.
        Static LockObject As New Object
        SyncLock LockObject
            ' Invoke runs the updates on the UI thread and waits until they finish before the
            ' sleep starts.
            Me.Invoke(Sub()
                          ' The bar shows only for values strictly between 0 and 1, so 0 and 1
                          ' hide it and leave just the message.
                          Me.ToolStripProgressBar_DatabaseSourceProgress.Visible = (0 < Progress AndAlso Progress < 1)
                          Me.ToolStripStatusLabel_DatabaseSourceState.Text = Message
                          ' The progress is clamped to 0..1 and scaled to Maximum; with Maximum
                          ' 100, 0.42 gives 42 and 1.5 gives 100.
                          Me.ToolStripProgressBar_DatabaseSourceProgress.Value = CInt(Me.ToolStripProgressBar_DatabaseSourceProgress.Maximum * Math.Max(0, Math.Min(Progress, 1)))
                      End Sub)
            ' The sleep runs inside the lock, so each message stays up for at least Delay seconds
            ' (default 1) before another caller can replace it.
            Threading.Thread.Sleep(Delay * 1000)
        End SyncLock
    End Sub

#End Region

End Class
