' Runs the main window's file commands against songs made on disk: play, KJ play and drag, ID3 tag
' read and write, copy, move, delete, export/convert and the problem-file list. Each test then
' checks the files left behind, their ID3 tags and the grid. Dialogs, message boxes and folder
' pickers are answered before the command that opens them. Commands that end by launching a
' program through Process.Start run until that call throws, and the copies they made before it are
' checked afterwards. Each test closes the window in Finally.
Imports GARRONO
Imports HundredMilesSoftware.UltraID3Lib

''' <summary>Play, tags, copy, move, delete, export/convert and problem files.</summary>
Public Class FileCommandTests

    ''' <summary>A command that ends in the desktop hand-off (Process.Start), which this machine cannot do.</summary>
    Private Shared Sub RunUpToHandOff(ByVal f As frmMAIN, ByVal item As ToolStripMenuItem)
        ' An exception raised from the Process.Start launch is expected and swallowed. One from
        ' any other place fails the stack-trace assertion.
        Try
            RunCommand(f, item)
        Catch ex As Exception
            Assert.Contains("Process.Start", ex.StackTrace)
        End Try
    End Sub

    Private Shared Function Tags(ByVal mp3 As String) As UltraID3
        ' Reads both the ID3v1 and ID3v2.3 tags of the file so tests can compare either version.
        Dim t As New UltraID3
        t.Read(mp3)
        Return t
    End Function

    ''' <summary>Answers the next folder dialog with OK, the folder already chosen in it.</summary>
    Private Shared Sub AnswerFolder(ByVal dialog As FolderBrowserDialog, ByVal folder As String)
        ' The path is set on the dialog before it opens so it starts there. The answer finds the
        ' window by its title and clicks OK, matching the button text with & removed in case it
        ' carries an access-key marker.
        dialog.SelectedPath = folder
        Answer(Function(x) x.Text = "Browse For Folder",
               Sub(x) AllControls(x).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick())
    End Sub

    <Fact>
    Public Sub PlayCopiesTheSongIntoTempPlayForThePlayer()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "Play", "SC1-01 - Abba - Waterloo")
            ' A zip holding x.mp3 and x.cdg is added and imported too, to show play copies it out
            ' under the song's name rather than x.
            MakeZip(Path.Combine(dir, "SC2-02 - Blur - Song 2.zip"), "x.mp3", "x.cdg")
            Import(f, dir)
            SelectRows(f, "SC1-01")
            RunUpToHandOff(f, f.cmPlay)
            ' Play puts both the .mp3 and the .cdg into PlayPath before the hand-off.
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.mp3")))
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.cdg")))
            SelectRows(f, "SC2-02")
            RunUpToHandOff(f, f.cmPlay)
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC2-02 - Blur - Song 2.mp3")))
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC2-02 - Blur - Song 2.cdg")))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub DraggingARowOutInKJModeOffersThePlayCopy()
        Dim f = StartMain()
        Try
            ImportSongs(f, "Drag", "SC1-01 - Abba - Waterloo")
            ' The drag is done in KJ mode, where dragging a row out makes the play copy checked
            ' below.
            f.menuKJMode.PerformClick()
            Dim dragged As Boolean
            AddHandler f.ugTitles.SelectionDrag, Sub() dragged = True
            ' Column 1 of row 0 gives the grid coordinates for the simulated mouse events.
            Dim cell As Drawing.Rectangle = f.ugTitles.GetCellDisplayRectangle(1, 0, False)
            ' Calls the grid's protected mouse handlers through reflection with a left-button
            ' event, 3 pixels below the cell's top edge.
            Dim mouse = Sub(name As String, x As Integer)
                            GetType(DataGridView).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(MouseEventArgs)}, Nothing).
                                Invoke(f.ugTitles, {New MouseEventArgs(MouseButtons.Left, 1, x, cell.Y + 3, 0)})
                        End Sub
            ' The drag runs until the mouse button is let go: a real click on the display ends it.
            Dim release As New Threading.Thread(Sub()
                                                    ' A one-second wait lets the drag begin before the
                                                    ' real click is sent.
                                                    Threading.Thread.Sleep(1000)
                                                    Process.Start("xdotool", "mousedown 1 mouseup 1").WaitForExit()
                                                End Sub)
            release.Start()
            ' Pressing in the cell and then moving 55 pixels along the row starts the drag.
            mouse("OnMouseDown", cell.X + 5)
            mouse("OnMouseMove", cell.X + 60)
            ' Messages are pumped so the drag events are handled before the checks.
            Pump()
            Assert.True(dragged)
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.mp3")))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub KJPlayNamesTheCopyForTheSingerAndBlanksItsTags()
        Dim f = StartMain()
        Try
            ImportSongs(f, "KJPlay", "SC1234-05 - Abba - Waterloo")
            SelectRows(f, "SC1234-05")
            ' Tags are written first, so the KJ copy starts with a title and artist that it must
            ' then blank.
            RunCommand(f, f.cmMP3IDTagsWrite)
            SelectRows(f, "SC1234-05")
            AnswerInput("KJ Play", "Jane")
            Try
                ' K runs KJ Play. The launch failure arrives wrapped in a
                ' TargetInvocationException, so its inner exception's stack is checked.
                Press(f.ugTitles, Keys.K)
            Catch ex As Reflection.TargetInvocationException
                Assert.Contains("Process.Start", ex.InnerException.StackTrace)
            End Try
            ' The copy is named singer ~ title - artist [letters of the disc ID]: Jane, Waterloo,
            ' Abba and SC taken from SC1234.
            Dim copy As String = Path.Combine(modMain.PlayPath, "Jane ~ Waterloo - Abba [SC].mp3")
            Assert.True(File.Exists(copy))
            Assert.True(File.Exists(Path.ChangeExtension(copy, ".cdg")))
            Dim t = Tags(copy)
            ' Title and artist are blanked in both tag versions, while the album still holds the
            ' full disc ID SC1234.
            Assert.Equal({"", "", "", ""}, {t.ID3v1Tag.Title, t.ID3v1Tag.Artist, t.ID3v23Tag.Title, t.ID3v23Tag.Artist})
            Assert.Equal("SC1234", t.ID3v23Tag.Album)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub TagsAreWrittenForMp3Mp3GAndZipsAndReadBackIntoTheFields()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "Tags", "SC1234-05 - Abba - Waterloo")
            ' A two-field name without a .cdg checks the tag write on a plain .mp3.
            MakeSong(dir, "Blur - Song 2", withCdg:=False)
            MakeZip(Path.Combine(dir, "SC7-03 - Queen - Innuendo.zip"), "x.mp3", "x.cdg")
            File.Copy(Path.Combine(dir, "SC1234-05 - Abba - Waterloo.mp3"), Path.Combine(Folder("TagsZip"), "x.mp3"))
            Import(f, dir)
            f.cmSelectAll.PerformClick()
            RunCommand(f, f.cmMP3IDTagsWrite)
            Dim t = Tags(Path.Combine(dir, "SC1234-05 - Abba - Waterloo.mp3"))
            ' From SC1234-05, the album gets the part before the dash and the track becomes 5
            ' without its leading zero. Both tag versions receive the same values.
            Assert.Equal({"Waterloo", "Abba", "SC1234", "5"}, {t.ID3v23Tag.Title, t.ID3v23Tag.Artist, t.ID3v23Tag.Album, t.ID3v23Tag.TrackNum})
            Assert.Equal({"Waterloo", "Abba", "SC1234", "5"}, {t.ID3v1Tag.Title, t.ID3v1Tag.Artist, t.ID3v1Tag.Album, t.ID3v1Tag.TrackNum})
            ' The two-field song now sits under the name BLUR - ! - Song 2. Its tags take ! as
            ' artist and an empty album.
            t = Tags(Path.Combine(dir, "BLUR - ! - Song 2.mp3"))
            Assert.Equal({"Song 2", "!", ""}, {t.ID3v23Tag.Title, t.ID3v23Tag.Artist, t.ID3v23Tag.Album})
            Dim unzipped As String = Folder("TagsUnzipped")
            ' The zip is unpacked so the tags written into the .mp3 inside it can be read. That
            ' .mp3 comes out named after the zip.
            modZip.UnZipMP3GToPath(Path.Combine(dir, "SC7-03 - Queen - Innuendo.zip"), unzipped)
            t = Tags(Path.Combine(unzipped, "SC7-03 - Queen - Innuendo.mp3"))
            Assert.Equal({"Innuendo", "Queen", "SC7"}, {t.ID3v23Tag.Title, t.ID3v23Tag.Artist, t.ID3v23Tag.Album})

            ' Read: the fields come from the tags and the file is renamed.
            t = Tags(Path.Combine(dir, "SC1234-05 - Abba - Waterloo.mp3"))
            ' The v2.3 title is changed to Sos and written back, so the read command has a new
            ' value to pick up.
            t.ID3v23Tag.Title = "Sos"
            t.ID3v23Tag.WriteFlag = True
            t.Write()
            SelectRows(f, "SC1234-05")
            ' Reading takes the fields from the tags and renames both the .mp3 and its .cdg to
            ' match.
            RunCommand(f, f.cmMP3IDTagsRead)
            Assert.True(File.Exists(Path.Combine(dir, "SC1234-05 - Abba - Sos.mp3")))
            Assert.True(File.Exists(Path.Combine(dir, "SC1234-05 - Abba - Sos.cdg")))
            Assert.Contains("Sos", Column(f, "Title"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub WithTheAutoWriteOptionChangeArtistAndEditWriteTheTags()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "AutoTags", "SC1-01 - Abba - Waterloo")
            SelectRows(f, "SC1-01")
            RunCommand(f, f.cmMP3IDTagsWrite)
            SelectRows(f, "SC1-01")
            AnswerInput("Change Field", "Queen")
            RunCommand(f, f.cmChangeArtist)
            ' Without the auto-write option, the rename leaves the old artist Abba in the tag.
            Assert.Equal("Abba", Tags(Path.Combine(dir, "SC1-01 - Queen - Waterloo.mp3")).ID3v23Tag.Artist)

            ' The options dialog is answered before the menu opens it, turning on automatic tag
            ' writing.
            Answer(Of frmOptions)(Sub(d)
                                      d.cbAutoWriteMP3IDTags.Checked = True
                                      d.cmdOK.PerformClick()
                                  End Sub)
            f.menuOptions.PerformClick()
            SelectRows(f, "SC1-01")
            AnswerInput("Change Field", "Muse")
            RunCommand(f, f.cmChangeArtist)
            ' With the option on, Change Artist writes Muse into the tag of the renamed file.
            Assert.Equal("Muse", Tags(Path.Combine(dir, "SC1-01 - Muse - Waterloo.mp3")).ID3v23Tag.Artist)
            SelectRows(f, "SC1-01")
            ' Only the title is changed in the edit box, so the artist stays Muse while Sos is
            ' written to the tag.
            Answer(Of frmEditFile)(Sub(d)
                                       d.txtTitle.Text = "Sos"
                                       d.cmdOK.PerformClick()
                                   End Sub)
            RunCommand(f, f.cmEdit)
            Assert.Equal("Sos", Tags(Path.Combine(dir, "SC1-01 - Muse - Sos.mp3")).ID3v23Tag.Title)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CopyAndMoveTakeTheCdgAlongAndRefuseARootFolder()
        Dim f = StartMain()
        Try
            Dim dir As String = Folder("CopyMove")
            MakeSong(dir, "SC1-01 - Abba - Waterloo")
            MakeSong(dir, "SC2-02 - Blur - Song 2")
            ' A .flac song with no .cdg checks that copy and move carry other file types as well.
            File.WriteAllBytes(Path.Combine(dir, "SC3-03 - Abba - Sos.flac"), {1})
            Import(f, dir)
            Dim copyTo As String = Folder("CopyTo"), moveTo As String = Folder("MoveTo")
            SelectRows(f, "SC1-01", "SC3-03")
            ' The first folder answer picks / and draws the root-of-drive refusal. The second
            ' answer fires only once that refusal has text, so it serves the folder dialog shown
            ' again and picks copyTo.
            Dim refusal = AnswerMsgBox("OK")
            AnswerFolder(f.FolderBrowserDialog1, "/")
            Answer(Function(x) x.Text = "Browse For Folder" AndAlso refusal() IsNot Nothing,
                   Sub(x)
                       f.FolderBrowserDialog1.SelectedPath = copyTo
                       AllControls(x).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                   End Sub)
            RunCommand(f, f.cmCopyFiles)
            Assert.Contains("root of a drive", refusal())
            Assert.Equal({"SC1-01 - Abba - Waterloo"}, Songs(copyTo))
            Assert.True(File.Exists(Path.Combine(copyTo, "SC1-01 - Abba - Waterloo.cdg")))
            Assert.True(File.Exists(Path.Combine(copyTo, "SC3-03 - Abba - Sos.flac")))
            ' Copying leaves all three rows in the grid.
            Assert.Equal(3, f.ugTitles.Rows.Count)

            SelectRows(f, "SC2-02", "SC3-03")
            AnswerFolder(f.FolderBrowserDialog1, moveTo)
            ' Moving takes the .mp3 and its .cdg out of dir along with the .flac. It drops the
            ' moved rows, leaving only SC1-01 and a total of 1.
            RunCommand(f, f.cmMoveFiles)
            Assert.Equal({"SC2-02 - Blur - Song 2"}, Songs(moveTo))
            Assert.True(File.Exists(Path.Combine(moveTo, "SC2-02 - Blur - Song 2.cdg")))
            Assert.Equal({"SC1-01 - Abba - Waterloo"}, Songs(dir))
            Assert.False(File.Exists(Path.Combine(dir, "SC2-02 - Blur - Song 2.cdg")))
            Assert.True(File.Exists(Path.Combine(moveTo, "SC3-03 - Abba - Sos.flac")))
            Assert.Equal({"SC1-01"}, Column(f, "DiscID"))
            Assert.Equal("Total: 1", f.lblTotal.Text)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndDeletesTheFilesAndRows()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "Delete", "SC1-01 - Abba - Waterloo", "SC2-02 - Blur - Song 2")
            SelectRows(f, "SC1-01")
            ' Answering No keeps both files; the row is selected again before the Yes run.
            AnswerMsgBox("No")
            RunCommand(f, f.cmDelete)
            Assert.Equal(2, Songs(dir).Length)
            SelectRows(f, "SC1-01")
            AnswerMsgBox("Yes")
            RunCommand(f, f.cmDelete)
            ' Yes deletes the .mp3, its .cdg and the grid row.
            Assert.Equal({"SC2-02 - Blur - Song 2"}, Songs(dir))
            Assert.False(File.Exists(Path.Combine(dir, "SC1-01 - Abba - Waterloo.cdg")))
            Assert.Equal({"SC2-02"}, Column(f, "DiscID"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ExportCopiesInAnotherFormatAndTypeWithTheCommaFlipCleanUp()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "Export", "SC1-01 - Doe, Jane - Waterloo, The")
            MakeZip(Path.Combine(dir, "SC2-02 - Blur - Song 2.zip"), "x.mp3", "x.cdg")
            Import(f, dir)
            Dim target As String = Folder("ExportTo")
            f.cmSelectAll.PerformClick()
            ' With these settings the export writes zips in artist - title - disc order with the
            ' comma flip on. Doe, Jane becomes Jane Doe and Waterloo, The loses its trailing
            ' article, giving Jane Doe - Waterloo - SC1-01.zip.
            Answer(Of frmExport)(Sub(d)
                                     d.rbExport.Checked = True
                                     d.lblPath.Text = target
                                     d.ddlTitleFormat.SelectedIndex = TitleFormats.MP3G_ATD
                                     d.ddlFileType.SelectedIndex = 1
                                     d.cbCommaFlip.Checked = True
                                     d.cmdOK.PerformClick()
                                 End Sub)
            RunCommand(f, f.cmExportConvert)
            ' Only files starting with Jane are listed, which keeps the Blur export out of this
            ' comparison.
            Assert.Equal({"Jane Doe - Waterloo - SC1-01.zip"}, Directory.GetFiles(target, "Jane*").Select(Function(p) Path.GetFileName(p)).ToArray())
            ' The entries inside the zip carry the new name, not the original one.
            Assert.Equal({"Jane Doe - Waterloo - SC1-01.cdg", "Jane Doe - Waterloo - SC1-01.mp3"}, ZipEntries(Path.Combine(target, "Jane Doe - Waterloo - SC1-01.zip")))
            ' The zip comes out as the .mp3 and .cdg pair when unzipped is chosen... here both are zips.
            Assert.True(File.Exists(Path.Combine(target, "Blur - Song 2 - SC2-02.zip")))
            ' The originals stay as they were.
            Assert.Equal({"SC1-01 - Doe, Jane - Waterloo, The"}, Songs(dir))
            Assert.Contains("Doe, Jane", Column(f, "Artist"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ConvertRenamesAndRepacksInPlaceAndTheDialogRefusesBadChoices()
        Dim f = StartMain()
        Try
            Dim dir As String = ImportSongs(f, "Convert", "SC1-01 - Abba - Waterloo")
            MakeZip(Path.Combine(dir, "SC2-02 - Blur - Song 2.zip"), "x.mp3", "x.cdg")
            Import(f, dir)
            Dim messages As New List(Of Func(Of String))
            f.cmSelectAll.PerformClick()
            ' Each message answer is arranged right before a step that may raise a box: an empty
            ' folder, the folder /a, the switch to convert and a single-file title format. The
            ' accepted settings come last.
            Answer(Of frmExport)(Sub(d)
                                     d.rbExport.Checked = True
                                     d.lblPath.Text = ""
                                     messages.Add(AnswerMsgBox("OK"))
                                     d.cmdOK.PerformClick()
                                     d.lblPath.Text = "/a"
                                     messages.Add(AnswerMsgBox("OK"))
                                     d.cmdOK.PerformClick()
                                     d.rbConvert.Checked = True
                                     messages.Add(AnswerMsgBox("OK"))
                                     d.ddlTitleFormat.SelectedIndex = TitleFormats.MP3_AT
                                     messages.Add(AnswerMsgBox("OK"))
                                     d.cmdOK.PerformClick()
                                     d.ddlTitleFormat.SelectedIndex = TitleFormats.MP3G_TAD
                                     ' The accepted settings convert in place to title - artist -
                                     ' disc.
                                     d.ddlFileType.SelectedIndex = 0
                                     d.cmdOK.PerformClick()
                                 End Sub)
            RunCommand(f, f.cmExportConvert)
            ' The box texts are joined so each refusal can be found whichever box showed it.
            Dim said As String = String.Join("|", messages.Select(Function(m) m()))
            Assert.Contains("must first select a folder", said)
            Assert.Contains("root of a drive", said)
            Assert.Contains("In place conversion not allowed", said)
            ' Both songs are renamed in place, and the zip is replaced by an unpacked .mp3 and
            ' .cdg pair.
            Assert.Equal({"Song 2 - Blur - SC2-02", "Waterloo - Abba - SC1-01"}, Songs(dir))
            Assert.True(File.Exists(Path.Combine(dir, "Song 2 - Blur - SC2-02.cdg")))
            Assert.False(File.Exists(Path.Combine(dir, "SC2-02 - Blur - Song 2.zip")))
            Assert.Equal({"T - A - D", "T - A - D"}, Column(f, "TitleFormat"))
            Assert.Equal({"MP3+G", "MP3+G"}, Column(f, "FileType"))

            ' Zipping a song whose .cdg is gone is reported; its row stays MP3+G.
            File.Delete(Path.Combine(dir, "Song 2 - Blur - SC2-02.cdg"))
            SelectRows(f, "SC2-02")
            Answer(Of frmExport)(Sub(d)
                                     ' Only the file type is changed, picking the zip type for the
                                     ' song whose .cdg was just deleted.
                                     d.ddlFileType.SelectedIndex = 1
                                     d.cmdOK.PerformClick()
                                 End Sub)
            AnswerMsgBox("Yes")
            Dim listed As String = Nothing
            Answer(Of frmBadFiles)(Sub(d)
                                       listed = d.txtFiles.Text
                                       d.cmdClose.PerformClick()
                                   End Sub)
            RunCommand(f, f.cmExportConvert)
            ' The failure is listed under the .mp3 name, and no zip is made.
            Assert.Contains("Song 2 - Blur - SC2-02.mp3   ERROR(", listed)
            Assert.False(File.Exists(Path.Combine(dir, "Song 2 - Blur - SC2-02.zip")))
            Assert.Equal({"MP3+G", "MP3+G"}, Column(f, "FileType"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ProblemFilesAreSavedToATextFileAndMovedOutOfTheList()
        Dim f = StartMain()
        Try
            Dim dir As String = Folder("Problems")
            MakeSong(dir, "SC1-01 - Abba - Waterloo")
            ' A zip holding only an .mp3 is the problem the import finds.
            MakeZip(Path.Combine(dir, "SC5-06 - Bad - Zip.zip"), "x.mp3")
            Dim saved As String = Path.Combine(Folder("ProblemList"), "problems.txt")
            Dim moveTo As String = Folder("ProblemsTo")
            ' Answering Yes opens the problem list when the import reports the bad zip.
            AnswerMsgBox("Yes")
            Answer(Of frmBadFiles)(Sub(d)
                                       ' The save path is given first, then the file dialog is
                                       ' found by its window type name and its Save button
                                       ' clicked.
                                       d.SaveFileDialog1.FileName = saved
                                       Answer(Function(x) x.GetType().Name = "DialogForm",
                                              Sub(x) AllControls(x).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick())
                                       d.cmdSave.PerformClick()
                                       ' Moving the listed files to moveTo raises the count box
                                       ' answered next.
                                       AnswerFolder(d.FolderBrowserDialog1, moveTo)
                                       d.cmdMoveFiles.PerformClick()
                                   End Sub)
            Dim moved = AnswerMsgBox("OK")
            ' The import finds the bad zip and opens each box arranged above, in that order.
            Import(f, dir)
            ' The saved text holds the zip's name and the reason it was rejected.
            Assert.Contains("SC5-06 - Bad - Zip.zip   ERROR(Error #1 - Zip does not contain a CDG file.", File.ReadAllText(saved))
            Assert.Contains("1 files moved", moved())
            Assert.True(File.Exists(Path.Combine(moveTo, "SC5-06 - Bad - Zip.zip")))
            ' The moved zip no longer shows in the grid, leaving only SC1-01.
            Assert.Equal({"SC1-01"}, Column(f, "DiscID"))
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
