Imports DocManager.Database

''' <summary>
''' Shares the "Program" collection, whose runs are not parallel, so only one test at a time drives
''' the single shared window.
''' </summary>
<Collection("Program")>
Public Class SearchTests
    ''' <summary>Types into the search box (and filter) as a user would, in a comparison mode, and gives the top document.</summary>
    Private Shared Function TopAfterSearch(Text As String, Optional Filter As String = "", Optional Mode As String = "About") As String
        ' The text is set last, after the filter and the mode, so whatever reacts to the text
        ' already sees both.
        Program.Ui(Sub()
                       Program.MainForm.ToolStripComboBox_TreeViewDocumentsFilter.Text = Filter
                       Program.MainForm.ToolStripDropDownButtonLoadValue(Program.MainForm.ToolStripDropDownButton_TreeViewDocumentsSearchFilter, Mode)
                       Program.MainForm.ToolStripTextBox_TreeViewDocumentsSearch.Text = Text
                   End Sub)
        ' A fixed 2.5 seconds, not a polled condition, gives the window time to search and rebuild
        ' its tree.
        Threading.Thread.Sleep(2500)
        ' The first top-level tree node holds the best match; its Tag is the Node, whose ToString
        ' gives the name that is compared.
        Return Program.Ui(Function() CType(Program.MainForm.TreeView_Documents.Nodes(0).Tag, Node).ToString)
    End Function
    ''' <summary>
    ''' FormItems(0) is taken to be the field "Gewicht" just added to the new document.
    ''' </summary>
    Private Shared Sub AddWithWeight(Name As String, Id As String, Weight As String)
        Dim Doc As Document = Program.AddDocument(Name).Document
        Program.Ui(Sub()
                       Doc.Id = Id
                       Doc.Forms.AddNewFormItem(-1)
                       Doc.Forms.FormItems(0).RenameFormItem("Gewicht")
                       Doc.Forms.FormItems(0).Value = Weight
                   End Sub)
    End Sub

    <Fact>
    Public Sub NameWithATypoIdAndFormFieldBringTheDocumentToTheTopAndClearingRestoresTheTree()
        Program.NewDatabaseLoggedIn()
        AddWithWeight("Kreiselpumpe", "PU-100", "30 kg")
        AddWithWeight("Absperrventil", "VE-200", "12,5 kg")
        AddWithWeight("Getriebe", "GE-300", "80 kg")
        ' A wrong last letter still finds the pump, and "GE-300" finds Getriebe through its Id.
        Assert.Equal("Kreiselpumpe", TopAfterSearch("Kreiselpumpo"))
        Assert.Equal("Getriebe", TopAfterSearch("GE-300"))
        ' In "About" mode, 12 kg is nearest to 12,5 among 30, 12,5 and 80 kg. "Equal" needs the
        ' exact text, below 20 leaves only 12,5, and above 50 leaves only 80.
        Assert.Equal("Absperrventil", TopAfterSearch("12 kg", "Gewicht"))
        Assert.Equal("Absperrventil", TopAfterSearch("12,5 kg", "Gewicht", "Equal"))
        Assert.Equal("Absperrventil", TopAfterSearch("20", "Gewicht", "LessThan"))
        Assert.Equal("Getriebe", TopAfterSearch("50", "Gewicht", "GreaterThan"))
        ' With no text, "Name alphabetisch" sorts by name, so Absperrventil comes first.
        Assert.Equal("Absperrventil", TopAfterSearch("", "Name alphabetisch"))
        Program.Ui(Sub() Program.MainForm.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.PerformClick())
        Assert.Equal({"Dokumente"}, Program.Ui(Function() Program.MainForm.TreeView_Documents.Nodes.Cast(Of TreeNode).Select(Function(x) x.Text).ToArray))
        Assert.Equal(3, Program.Ui(Function() Program.MainForm.TreeView_Documents.Nodes(0).Nodes.Count))
    End Sub

    <Fact>
    Public Sub LastChangeFilterPutsTheNewestChangeFirst()
        Program.NewDatabaseLoggedIn()
        Dim Old As Document = Program.AddDocument("Alt").Document
        Program.AddDocument("Neu")
        ' Old gets a date first. After 1.1 seconds its second date falls in a later second than
        ' Neu's, since the searched time carries only seconds.
        Program.Ui(Sub() Old.GetLastChangeDate())
        Threading.Thread.Sleep(1100)
        Program.Ui(Sub()
                       Old.Name = "Alt geändert"
                       Old.GetLastChangeDate()
                   End Sub)
        Program.Ui(Sub() Program.MainForm.ToolStripComboBox_TreeViewDocumentsFilter.Text = "Letzte Änderung")
        Threading.Thread.Sleep(1500)
        ' With the filter in place, "About" mode makes the current time nearest to the newest
        ' change, which is that of the renamed document.
        Program.Ui(Sub() Program.MainForm.ToolStripDropDownButtonLoadValue(Program.MainForm.ToolStripDropDownButton_TreeViewDocumentsSearchFilter, "About"))
        Assert.Equal("Alt geändert", TopAfterSearch(Now.ToString("dd.MM.yyyy HH:mm:ss"), "Letzte Änderung"))
        Program.Ui(Sub() Program.MainForm.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.PerformClick())
    End Sub

    <Fact>
    Public Sub ADateInTheFileTextCountsAndADocumentAddedDuringTheSearchIsShown()
        Program.NewDatabaseLoggedIn()
        Dim Source As String = Program.NewFolder()
        Dim Report As Document = Program.AddDocument("Bericht").Document
        Dim Plan As Document = Program.AddDocument("Plan 2026").Document
        Program.Ui(Sub()
                       Report.File.AddNewFileVersion(TestFiles.Docx(Source & "Bericht.docx", "Prüfung am 15.12.2026"))
                       Plan.File.AddNewFileVersion(TestFiles.Docx(Source & "Plan.docx", "Entwurf"))
                   End Sub)
        ' File text becomes searchable only after some time, so the test polls it and allows 120
        ' seconds.
        Program.WaitFor(Function() Report.File.GetSearchContent.Contains("15.12.2026") AndAlso Plan.File.GetSearchContent.Contains("Entwurf"), 120)
        Assert.Equal("Bericht", TopAfterSearch("15.12.2026"))
        Program.AddDocument("Neu")
        ' A document added while the search is active shows among the results once the view is
        ' refreshed.
        Program.Ui(Sub() Program.MainForm.RefreshView(True))
        Assert.Contains("Neu", Program.Ui(Function() Program.MainForm.TreeView_Documents.Nodes.Cast(Of TreeNode).Select(Function(x) x.Tag.ToString).ToArray))
        ' Clearing ends the search, so later tests on the shared window see the full tree.
        Program.Ui(Sub() Program.MainForm.ToolStripButton_TreeViewDocumentsSearchAndFilterClear.PerformClick())
    End Sub

    <Fact>
    Public Sub TypingErrorsLowerTheSimilarityStepByStep()
        ' The same text in another case gives 1.0, one wrong letter of five gives 0.8 (to six
        ' decimals), and an empty text gives 0.
        Assert.Equal(1.0, SearchEngine.TextComparator("Pumpe", "pumpe"))
        Assert.Equal(0.8, SearchEngine.TextComparator("Pumpe", "Pumpo"), 6)
        Assert.True(SearchEngine.TextComparator("Pumpe", "Pumpo") > SearchEngine.TextComparator("Pumpe", "Ventil"))
        Assert.Equal(0.0, SearchEngine.TextComparator("", "Pumpe"))
    End Sub

    <Fact>
    Public Sub NumbersAreReadWithoutTheirUnitAndTextWithoutANumberIsNaN()
        ' A decimal comma and a minus sign are read; text with no number, or a date with a time,
        ' gives NaN.
        Assert.Equal(12.5, Str.GetValueWithoutUnit("12,5 kg"))
        Assert.Equal(-3.0, Str.GetValueWithoutUnit("-3 °C"))
        Assert.True(Double.IsNaN(Str.GetValueWithoutUnit("kein Wert")))
        Assert.True(Double.IsNaN(Str.GetValueWithoutUnit("15.12.2026 10:30")))
    End Sub
End Class
