' Tests for the Open Folder import, which reads media files from a folder, splits their names into
' disc ID, artist and title, renames them and lists them in the grid. Each test creates files in a
' fresh folder, imports it through the main window and checks both the grid's columns and the
' files left on disk. Message boxes and the problem-files dialog are answered by handlers set up
' before Import, because the import is what shows them. The last test shows that an unlicensed
' import stops after ten files.
Imports GARRONO

''' <summary>Open Folder imports, parses, renames and lists media files.</summary>
Public Class ImportTests

    <Fact>
    Public Sub StandardImportParsesRenamesAndListsTheFiles()
        Dim dir As String = Folder("ImportStd")
        MakeSong(dir, "sc1234-05 - abba - waterloo")
        MakeSong(dir, "SC1-02 - Queen - Innuendo", withCdg:=False)
        ' notes.txt is not a media type and must not be listed. The two-byte .wav is listed as WAV
        ' Audio with a size of "0".
        File.WriteAllBytes(Path.Combine(dir, "notes.txt"), {1})
        File.WriteAllBytes(Path.Combine(dir, "SC9-01 - Blur - Song 2.wav"), {1, 2})
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        ' A song inside a subfolder is listed only when subFolders is asked for.
        MakeSong(Path.Combine(dir, "sub"), "SC7-07 - Sub - Folder")
        Dim f = StartMain()
        Try
            Import(f, dir)
            ' Sorting by disc ID puts "SC1-02" before "SC1234-05", because "-" sorts before "2" in
            ' the fourth character.
            f.cmSortD.PerformClick()
            Assert.Equal({"SC1-02", "SC1234-05", "SC9-01"}, Column(f, "DiscID"))
            Assert.Equal({"Queen", "Abba", "Blur"}, Column(f, "Artist"))
            Assert.Equal({"Innuendo", "Waterloo", "Song 2"}, Column(f, "Title"))
            Assert.Equal({"MP3 Audio", "MP3+G", "WAV Audio"}, Column(f, "FileType"))
            Assert.All(Column(f, "TitleFormat"), Sub(v) Assert.Equal("Standard", v))
            ' The third row after the sort is the two-byte WAV file.
            Assert.Equal("0", Column(f, "Size")(2))
            ' Renamed on disk, .cdg along with the .mp3.
            Assert.True(File.Exists(Path.Combine(dir, "SC1234-05 - Abba - Waterloo.mp3")))
            Assert.True(File.Exists(Path.Combine(dir, "SC1234-05 - Abba - Waterloo.cdg")))
            Assert.Equal("Total: 3", f.lblTotal.Text)

            ' Subfolders only when asked.
            Import(f, dir, subFolders:=True)
            Assert.Contains("SC7-07", Column(f, "DiscID"))
            ' Four rows means the three top-level files plus the one in sub, with nothing listed
            ' twice after importing the folder again.
            Assert.Equal(4, f.ugTitles.Rows.Count)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ArtistTitleSafeNameImportTicksCpAndRenamesNothing()
        Dim dir As String = Folder("ImportSafe")
        MakeSong(dir, "abba - waterloo", withCdg:=False)
        MakeSong(dir, "Queen - Innuendo", withCdg:=False)
        Dim f = StartMain()
        Try
            ' Artist - Title names carry no disc ID, so DiscID stays empty. With safeName the
            ' files on disk keep their names.
            Import(f, dir, format:=TitleFormats.MP3_AT, safeName:=True)
            Assert.Equal({"Abba", "Queen"}, Column(f, "Artist"))
            Assert.Equal({"Waterloo", "Innuendo"}, Column(f, "Title"))
            Assert.Equal({"", ""}, Column(f, "DiscID"))
            ' CP is ticked only for the lowercase name, whose parsed fields differ from the file
            ' name. The already capitalised name is left unticked.
            Assert.Equal({"True", "False"}, Column(f, "CP"))
            Assert.Equal({"abba - waterloo", "Queen - Innuendo"}, Column(f, "FileName"))
            Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden)
            Assert.True(File.Exists(Path.Combine(dir, "abba - waterloo.mp3")))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ABadZipIsListedInTheProblemFilesDialog()
        Dim dir As String = Folder("ImportZip")
        MakeZip(Path.Combine(dir, "SC5-05 - Good - Zip.zip"), "x.mp3", "x.cdg")
        ' The second zip holds an .mp3 but no .cdg, so it fails the import.
        MakeZip(Path.Combine(dir, "SC5-06 - Bad - Zip.zip"), "x.mp3")
        Dim f = StartMain()
        Try
            Dim listed As String = Nothing
            ' The "Yes" answers the question about failed files, which leads on to the frmBadFiles
            ' dialog whose text is captured.
            Dim question = AnswerMsgBox("Yes")
            Answer(Of frmBadFiles)(Sub(d)
                                       listed = d.txtFiles.Text
                                       d.cmdClose.PerformClick()
                                   End Sub)
            Import(f, dir)
            Assert.Contains("1 files failed processing", question())
            Assert.Contains("SC5-06 - Bad - Zip.zip", listed)
            Assert.Contains("does not contain a CDG file", listed)
            Assert.Equal({"SC5-05"}, Column(f, "DiscID"))
            ' The good zip's entries are renamed inside the archive to match the zip's own name,
            ' and are listed in sorted order.
            Assert.Equal({"SC5-05 - Good - Zip.cdg", "SC5-05 - Good - Zip.mp3"}, ZipEntries(Path.Combine(dir, "SC5-05 - Good - Zip.zip")))
            Assert.Equal("MP3+G Zip", Column(f, "FileType")(0))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub TheTrialEndsTheImportAtTheTenthFile()
        Dim dir As String = Folder("ImportTrial")
        ' Twelve songs are made, named SC1-01 to SC1-12, so the import runs past the tenth file.
        For i As Integer = 1 To 12
            MakeSong(dir, "SC1-" & i.ToString("00") & " - Artist - Title " & i)
        Next
        Dim f = StartMain()
        Try
            Dim message = AnswerMsgBox("OK")
            Import(f, dir)
            Assert.Contains("10 file trial mode limit", message())
            ' Exactly ten rows remain, so files after the tenth are not added.
            Assert.Equal(10, f.ugTitles.Rows.Count)
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
