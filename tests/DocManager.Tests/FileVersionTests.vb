Imports DocManager.Database

<Collection("Program")>
Public Class FileVersionTests
    ''' <summary>
    ''' The helper adds a top-level document, gives it one file version copied from SourcePath, and
    ''' returns the Document rather than its Node.
    ''' </summary>
    Private Shared Function AddWithVersion(Name As String, SourcePath As String) As Document
        Dim Doc As Document = Program.AddDocument(Name).Document
        Program.Ui(Sub() Doc.File.AddNewFileVersion(SourcePath))
        Return Doc
    End Function
    Private Shared Function PreviewText(Doc As Document) As String
        Return Program.Ui(Function() Doc.File.GetSearchContent)
    End Function

    <Fact>
    Public Sub EachKindOfVersionGetsPreviewAndSearchText()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Source As String = Program.NewFolder()
        Dim Word As Document = AddWithVersion("Bericht", TestFiles.Docx(Source & "Bericht.docx", "Wartung der Kreiselpumpe"))
        Dim Excel As Document = AddWithVersion("Liste", TestFiles.Xlsx(Source & "Liste.xlsx", "Schraubenliste"))
        Dim Slides As Document = AddWithVersion("Folien", TestFiles.Pptx(Source & "Folien.pptx", "Jahresplanung"))
        Dim Picture As Document = AddWithVersion("Foto", TestFiles.Png(Source & "Foto.png"))
        ' The search text of each Office file must come to contain the word written into it. The
        ' larger wait value of 120 is used here.
        Program.WaitFor(Function() Word.File.GetSearchContent.Contains("Kreiselpumpe") AndAlso Excel.File.GetSearchContent.Contains("Schraubenliste") AndAlso
                            Slides.File.GetSearchContent.Contains("Jahresplanung"), 120)
        ' Previews are PDF files. The PNG's preview must contain "/Image", and the Word preview
        ' must begin with the "%PDF" header.
        Program.WaitFor(Function() IO.File.ReadAllText(DatabaseSourceSync.CopyFileVersionPreviewFileToTempPathAndReturnPath(Picture.File.GetJungestFileVersion)).Contains("/Image"), 60)
        Assert.StartsWith("%PDF", IO.File.ReadAllText(Program.Ui(Function() DatabaseSourceSync.CopyFileVersionPreviewFileToTempPathAndReturnPath(Word.File.GetJungestFileVersion))))
    End Sub

    <Fact>
    Public Sub VersionsAreClonedReplacedNotedDeletedMadeLinkableAndExported()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Source As String = Program.NewFolder()
        Dim Doc As Document = AddWithVersion("Plan", TestFiles.Docx(Source & "Plan.docx", "Erster Plan"))
        Dim First As FileVersion = Program.Ui(Function() Doc.File.GetJungestFileVersion)
        ' Cloning the only version makes version 2 with its own file "Id.2.docx.dat". Versions are
        ' listed newest first, {2, 1}.
        Dim Clone As FileVersion = Program.Ui(Function() First.CloneFileVersion)
        Assert.Equal({2, 1}, Program.Ui(Function() Doc.File.FileVersions.Select(Function(x) x.VersionNumber).ToArray))
        Assert.True(IO.File.Exists(Folder & Doc.Id & ".2.docx.dat"))

        ' Replacing the clone's file with an XLSX keeps version number 2 but changes the
        ' extension. "Id.2.xlsx.dat" replaces "Id.2.docx.dat".
        Program.Ui(Sub() Clone.ReplaceFileVersion(TestFiles.Xlsx(Source & "Neu.xlsx", "Neuer Plan")))
        Assert.Equal("xlsx", Clone.FileExtension)
        Assert.True(IO.File.Exists(Folder & Doc.Id & ".2.xlsx.dat"))
        Assert.False(IO.File.Exists(Folder & Doc.Id & ".2.docx.dat"))
        Program.Ui(Sub() Clone.Note = "geprüft")

        ' Linkable keeps a plain copy named without ".dat", "Id.1.docx", which FileExist(True)
        ' accepts. Disabling it leaves the ".dat" file in place.
        Program.Ui(Sub() First.EnableLinkable())
        Assert.True(IO.File.Exists(Folder & Doc.Id & ".1.docx"))
        Assert.True(Program.Ui(Function() First.FileExist(True)))
        Program.Ui(Sub() First.DisableLinkable())
        Assert.True(IO.File.Exists(Folder & Doc.Id & ".1.docx.dat"))

        ' A single version exports under "name (Id_version).extension", here "Plan (Id_1).docx".
        Program.Ui(Sub() First.Export())
        Assert.True(IO.File.Exists(DatabaseSourceSync.GetCurrentExportPath & "Plan (" & Doc.Id & "_1).docx"))

        ' This call removes only the stored file. The version stays listed but can no longer be
        ' opened, while DeleteFileVersion below removes both the file and the entry.
        Program.Ui(Sub() First.DeleteFileVersionOnlyFile())
        Assert.False(IO.File.Exists(Folder & Doc.Id & ".1.docx.dat"))
        Assert.Contains(First, Program.Ui(Function() Doc.File.FileVersions))
        Assert.False(Program.Ui(Function() First.IsOpenable))
        Program.Ui(Sub() Clone.DeleteFileVersion())
        Assert.False(IO.File.Exists(Folder & Doc.Id & ".2.xlsx.dat"))
        Assert.Equal({First}, Program.Ui(Function() Doc.File.FileVersions.ToArray))
        Program.WaitSaved(Folder)
    End Sub

    <Fact>
    Public Sub FooterIsWrittenIntoWordAndExcelFilesAndRemovedAgain()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Source As String = Program.NewFolder()
        Dim Word As Document = AddWithVersion("Handbuch", TestFiles.Docx(Source & "Handbuch.docx", "Inhalt"))
        Dim Excel As Document = AddWithVersion("Tabelle", TestFiles.Xlsx(Source & "Tabelle.xlsx", "Inhalt"))
        Program.Ui(Sub()
                       Word.File.GetJungestFileVersion.FooterEnabled = True
                       Excel.File.GetJungestFileVersion.FooterEnabled = True
                   End Sub)
        ' The footer text includes the document name. It is expected in the DOCX footer part, and
        ' for the XLSX as "Tabelle (ID " plus the Id in a worksheet part.
        Dim WordFooter As String = Program.Ui(Function() Word.File.GetJungestFileVersion.GetFooterString)
        Assert.Contains("Handbuch", WordFooter)
        Program.WaitFor(Function() TestFiles.PartsText(Folder & Word.Id & ".1.docx.dat", "word/footer").Contains(WordFooter) AndAlso
                            TestFiles.PartsText(Folder & Excel.Id & ".1.xlsx.dat", "xl/worksheets/").Contains("Tabelle (ID " & Excel.Id), 120)
        ' Switching the footer off is expected to take the text back out of the stored DOCX.
        Program.Ui(Sub() Word.File.GetJungestFileVersion.FooterEnabled = False)
        Program.WaitFor(Function() Not TestFiles.PartsText(Folder & Word.Id & ".1.docx.dat", "word/footer").Contains(WordFooter), 120)
    End Sub

    <Fact>
    Public Sub ACopyBeingEditedInTheTemporaryFolderOutlastsTheSyncMakingPreviews()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Doc As Document = AddWithVersion("Plan", TestFiles.Docx(Program.NewFolder() & "Plan.docx", "Text"))
        Dim Preview As String = Folder & Doc.Id & ".1.docx.preview.dat"
        ' The first preview and a completed save come first, so that the later wait sees only the
        ' rebuilt preview.
        Program.WaitFor(Function() IO.File.Exists(Preview), 120)
        Program.WaitSaved(Folder)
        ' The copy that editing hands to the user's program; more than 10 s later the sync makes a preview again.
        Dim Copy As String = Program.Ui(Function() DatabaseSourceSync.CopyFileVersionToTempPathAndReturnPath(Doc.File.GetJungestFileVersion))
        ' Sleeps 11000 ms so that the copy is older than the 10 s before the sync makes a preview.
        Threading.Thread.Sleep(11000)
        ' Deleting the preview and renaming the document make the sync build the preview again.
        ' The copy handed out for editing must still exist afterwards.
        Program.Ui(Sub()
                       IO.File.Delete(Preview)
                       Doc.Name = "Plan geändert"
                   End Sub)
        Program.WaitFor(Function() IO.File.Exists(Preview), 120)
        Assert.True(IO.File.Exists(Copy))
    End Sub

    <Fact>
    Public Sub AVersionWhoseFileIsMissingCannotBeOpened()
        Dim Folder As String = Program.NewDatabaseLoggedIn()
        Dim Doc As Document = AddWithVersion("Notiz", TestFiles.Docx(Program.NewFolder() & "Notiz.docx", "Text"))
        Assert.True(Program.Ui(Function() Doc.File.GetJungestFileVersion.IsOpenable))
        ' The stored file is deleted behind the program's back. FileExist(True) then fails, and so
        ' does IsOpenable for the whole document.
        IO.File.Delete(Folder & Doc.Id & ".1.docx.dat")
        Assert.False(Program.Ui(Function() Doc.File.GetJungestFileVersion.FileExist(True)))
        Assert.False(Program.Ui(Function() Doc.IsOpenable))
    End Sub
End Class
