' Drives the main window through each field-editing command on songs imported into a folder named
' Fields, then checks the renamed .mp3/.cdg files on disk and the grid columns. Each test starts
' the window with Start and selects rows by disc ID. Answers to any input box, message box or
' dialog are arranged before RunCommand, because the command opens them itself and waits on them.
' A finished command leaves nothing selected (see the Selected: 0 check), so every command is
' preceded by a fresh SelectRows. The window is closed in Finally so a failed assertion does not
' leave it open. Expected name lists are written in alphabetical order.
Imports GARRONO

''' <summary>The field commands and F4 rename every selected file and update the grid.</summary>
Public Class FieldCommandTests

    ''' <summary>
    ''' Returns the started window and hands back, through dir, the folder the songs were imported
    ''' into. That folder is named Fields, which the folder-name test relies on.
    ''' </summary>
    Private Shared Function Start(ByRef dir As String, ParamArray songs() As String) As frmMAIN
        Dim f = StartMain()
        dir = ImportSongs(f, "Fields", songs)
        Return f
    End Function

    ''' <summary>Every .mp3 keeps its .cdg beside it.</summary>
    Private Shared Sub AssertPairs(ByVal dir As String)
        ' Songs yields the .mp3 base names, so a song whose .mp3 is gone is not checked here. The
        ' song name is passed as the assertion message so a failure names the broken pair.
        For Each song In Songs(dir)
            Assert.True(File.Exists(Path.Combine(dir, song & ".cdg")), song)
        Next
    End Sub

    <Fact>
    Public Sub EditRenamesTheFileAndRefusesAnEmptyField()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo")
        Try
            SelectRows(f, "SC1-01")
            ' The refusal text is read back after the command through the returned function, so
            ' the box has to be arranged before the edit dialog's first OK.
            Dim refusal = AnswerMsgBox("OK")
            ' The first OK with an empty title raises the refusal. The nested answer clicks OK
            ' when the edit box is shown again. The final name shows that the Sos and ABBA typed
            ' into the first box were kept, with ABBA left in the capitals typed.
            Answer(Of frmEditFile)(Sub(d)
                                       d.txtTitle.Text = ""
                                       d.cmdOK.PerformClick()
                                       d.txtTitle.Text = "Sos"
                                       d.txtArtist.Text = "ABBA"
                                       Answer(Of frmEditFile)(Sub(again) again.cmdOK.PerformClick())
                                   End Sub)
            RunCommand(f, f.cmEdit)
            Assert.Contains("must enter a value for every field", refusal())
            Assert.Equal({"SC1-01 - ABBA - Sos"}, Songs(dir))
            AssertPairs(dir)
            ' The grid's FileName column follows the rename on disk.
            Assert.Equal({"SC1-01 - ABBA - Sos"}, Column(f, "FileName"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ChangeArtistAndTitleRenameEverySelectedFile()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "SC2-02 - Zz Top - Legs", "SC3-03 - Blur - Song 2")
        Try
            SelectRows(f, "SC1-01", "SC2-02")
            ' The input box is matched by its caption, Change Field, and given Queen as the new
            ' artist.
            AnswerInput("Change Field", "Queen")
            RunCommand(f, f.cmChangeArtist)
            ' The first command cleared the selection, so both rows are picked again before the
            ' title change.
            SelectRows(f, "SC1-01", "SC2-02")
            AnswerInput("Change Field", "Innuendo")
            RunCommand(f, f.cmChangeTitle)
            ' SC3-03 was not selected and keeps its name; the two selected songs now share artist
            ' and title.
            Assert.Equal({"SC1-01 - Queen - Innuendo", "SC2-02 - Queen - Innuendo", "SC3-03 - Blur - Song 2"}, Songs(dir))
            AssertPairs(dir)
            ' The Artist column is compared in alphabetical order.
            Assert.Equal({"Blur", "Queen", "Queen"}, Column(f, "Artist"))
            Assert.Equal("Selected: 0", f.lblSelected.Text)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ChangeDiscIDEntireOrUpToADashAndReportRowsWithTooFewDashes()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "AB-12-07 - Blur - Song 2", "SC3-03 - Zz Top - Legs")
        Try
            SelectRows(f, "SC1-01")
            AnswerInput("Change Field", "NEW-09")
            ' Entire replaces the whole disc ID: SC1-01 becomes NEW-09.
            RunCommand(f, f.cmChangeDiscIDEntire)
            SelectRows(f, "AB-12-07")
            AnswerInput("Change DiscID", "XY")
            ' This command's input box has its own caption, Change DiscID. Replacing up to the
            ' first dash turns AB-12-07 with XY into XY-12-07.
            RunCommand(f, f.cmChangeDiscIDLeft1)
            Assert.Equal({"NEW-09 - Abba - Waterloo", "SC3-03 - Zz Top - Legs", "XY-12-07 - Blur - Song 2"}, Songs(dir))

            ' Replacing up to the second dash turns XY-12-07 with QQ into QQ-07. SC3-03 has only
            ' one dash, so it is reported instead of renamed.
            SelectRows(f, "XY-12-07", "SC3-03")
            AnswerInput("Change DiscID", "QQ")
            ' Answering Yes to the problem question opens the problem list, whose text is captured
            ' before it is closed.
            Dim question = AnswerMsgBox("Yes")
            Dim listed As String = Nothing
            Answer(Of frmBadFiles)(Sub(d)
                                       listed = d.txtFiles.Text
                                       d.cmdClose.PerformClick()
                                   End Sub)
            RunCommand(f, f.cmChangeDiscIDLeft2)
            Assert.Contains("problems encountered with 2 file(s)", question())
            ' Each listed line is the .mp3 name, three spaces, then ERROR( and the reason.
            Assert.Contains("SC3-03 - Zz Top - Legs.mp3   ERROR(DiscID doesn't contain 2 dashes", listed)
            Assert.Contains("QQ-07 - Blur - Song 2", Songs(dir))
            AssertPairs(dir)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub AFileDeletedBehindTheProgramsBackIsReportedWhileTheOthersGoOn()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "SC2-02 - Blur - Song 2", "SC3-03 - Zz Top - Legs")
        Try
            ' The files are removed after import, so the grid rows still point at a .mp3 and a
            ' .cdg that no longer exist.
            File.Delete(Path.Combine(dir, "SC1-01 - Abba - Waterloo.mp3"))
            File.Delete(Path.Combine(dir, "SC3-03 - Zz Top - Legs.cdg"))
            SelectRows(f, "SC1-01", "SC2-02", "SC3-03")
            AnswerInput("Change Field", "Queen")
            Dim listed As String = Nothing
            ' Yes to the problem question opens the list captured below.
            AnswerMsgBox("Yes")
            Answer(Of frmBadFiles)(Sub(d)
                                       listed = d.txtFiles.Text
                                       d.cmdClose.PerformClick()
                                   End Sub)
            RunCommand(f, f.cmChangeArtist)
            Assert.Contains("SC1-01 - Abba - Waterloo.mp3   ERROR(File does not exist)", listed)
            ' A song whose .cdg is gone keeps its .mp3 name, as its row does.
            Assert.Contains("SC3-03 - Zz Top - Legs.mp3   ERROR(", listed)
            ' SC1-01 has no .mp3 left, so Songs omits it; only SC2-02 takes the new artist Queen.
            Assert.Equal({"SC2-02 - Queen - Song 2", "SC3-03 - Zz Top - Legs"}, Songs(dir))
            Assert.Contains("SC3-03 - Zz Top - Legs", Column(f, "FileName"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SwapsExchangeTwoFields()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "SC2-02 - Blur - Song 2", "SC3-03 - Queen - Innuendo")
        Try
            SelectRows(f, "SC1-01")
            ' Swapping artist and title turns SC1-01 - Abba - Waterloo into SC1-01 - Waterloo -
            ' Abba.
            RunCommand(f, f.cmSwapAT)
            SelectRows(f, "SC2-02")
            ' Swapping disc ID and artist on SC2-02 - Blur - Song 2 gives BLUR - Sc2-02 - Song 2.
            ' The text moved into the first position is put in capitals, and the disc ID moved out
            ' gets first-letter case.
            RunCommand(f, f.cmSwapDA)
            SelectRows(f, "SC3-03")
            ' The disc ID and title swap follows the same casing: SC3-03 - Queen - Innuendo
            ' becomes INNUENDO - Queen - Sc3-03.
            RunCommand(f, f.cmSwapDT)
            Assert.Equal({"BLUR - Sc2-02 - Song 2", "INNUENDO - Queen - Sc3-03", "SC1-01 - Waterloo - Abba"}, Songs(dir))
            AssertPairs(dir)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ShiftMovesEachFieldOneToTheLeftOrRight()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "SC2-02 - Blur - Song 2")
        Try
            SelectRows(f, "SC1-01")
            ' Shifting left moves each field one place left and the first to the end. SC1-01 -
            ' Abba - Waterloo becomes ABBA - Waterloo - Sc1-01.
            RunCommand(f, f.cmShiftLeft)
            SelectRows(f, "SC2-02")
            ' Shifting right moves the last field to the front. SC2-02 - Blur - Song 2 becomes
            ' SONG 2 - Sc2-02 - Blur, with the same casing as the swaps.
            RunCommand(f, f.cmShiftRight)
            Assert.Equal({"ABBA - Waterloo - Sc1-01", "SONG 2 - Sc2-02 - Blur"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SplitMovesPartOfAFieldIntoAnother()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo Live")
        Try
            SelectRows(f, "SC1-01")
            ' With these picks, the last word of the title Waterloo Live moves to the end of the
            ' artist after a space, giving Abba Live and Waterloo.
            Answer(Of frmFieldSplitter)(Sub(d)
                                            d.ddlSplitField.SelectedIndex = 1
                                            d.ddlSplitCharacterNum.SelectedIndex = 0
                                            d.ddlSplitCharacter.SelectedIndex = 0
                                            d.ddlFromTheLeftRight.SelectedIndex = 0
                                            d.ddlCutContentsFrom.SelectedIndex = 1
                                            d.ddlDestinationField.SelectedIndex = 0
                                            d.ddlAppendInsert.SelectedIndex = 2
                                            d.cmdOK.PerformClick()
                                        End Sub)
            RunCommand(f, f.cmSplit)
            Assert.Equal({"SC1-01 - Abba Live - Waterloo"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SplitByCharacterCountCutsTheLeftPartAndSkipsShortFields()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - 01Waterloo", "SC2-02 - Blur - 2")
        Try
            SelectRows(f, "SC1-01", "SC2-02")
            ' With these picks, the first two characters of 01Waterloo replace the artist, giving
            ' 01 and Waterloo. The one-character title 2 is too short to cut, so SC2-02 keeps its
            ' name.
            Answer(Of frmFieldSplitter)(Sub(d)
                                            d.ddlSplitField.SelectedIndex = 1
                                            d.ddlSplitCharacterNum.SelectedIndex = 2
                                            d.ddlSplitCharacter.SelectedIndex = 2
                                            d.ddlFromTheLeftRight.SelectedIndex = 0
                                            d.ddlCutContentsFrom.SelectedIndex = 0
                                            d.ddlDestinationField.SelectedIndex = 0
                                            d.ddlAppendInsert.SelectedIndex = 0
                                            d.cmdOK.PerformClick()
                                        End Sub)
            RunCommand(f, f.cmSplit)
            Assert.Equal({"SC1-01 - 01 - Waterloo", "SC2-02 - Blur - 2"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub MoveFieldPutsOneFieldIntoAnotherAndASameFieldPickCancels()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo")
        Try
            SelectRows(f, "SC1-01")
            Dim refusal = AnswerMsgBox("OK")
            ' Choosing the same field as source and destination raises the must be different box
            ' and leaves the file untouched.
            Answer(Of frmFieldMover)(Sub(d)
                                         d.ddlMoveField.SelectedIndex = 2
                                         d.ddlDestinationField.SelectedIndex = 2
                                         d.cmdOK.PerformClick()
                                     End Sub)
            RunCommand(f, f.cmMoveField)
            Assert.Contains("must be different", refusal())
            Assert.Equal({"SC1-01 - Abba - Waterloo"}, Songs(dir))

            SelectRows(f, "SC1-01")
            ' The disc ID is emptied and placed before the title with a space. The name therefore
            ' starts with an empty field: " - Abba - SC1-01 Waterloo".
            Answer(Of frmFieldMover)(Sub(d)
                                         d.ddlMoveField.SelectedIndex = 2
                                         d.ddlDestinationField.SelectedIndex = 1
                                         d.ddlAppendInsert.SelectedIndex = 4
                                         d.cmdOK.PerformClick()
                                     End Sub)
            RunCommand(f, f.cmMoveField)
            Assert.Equal({" - Abba - SC1-01 Waterloo"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceAndAppendChangeTheChosenField()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo")
        Try
            SelectRows(f, "SC1-01")
            ' Replace works only inside the chosen field and is case-sensitive on the found text:
            ' Waterloo becomes WaterLOO.
            Answer(Of frmReplace)(Sub(d)
                                      d.ddlField.SelectedIndex = 1
                                      d.txtFind.Text = "loo"
                                      d.txtReplace.Text = "LOO"
                                      d.cmdOK.PerformClick()
                                  End Sub)
            RunCommand(f, f.cmReplace)
            SelectRows(f, "SC1-01")
            ' The append dialog's field is left as it opens, and the result shows that is the
            ' artist: Abba becomes Abba & Friends.
            Answer(Of frmAppend)(Sub(d)
                                     d.txtAppend.Text = " & Friends"
                                     d.rbEnd.Checked = True
                                     d.cmdOK.PerformClick()
                                 End Sub)
            RunCommand(f, f.cmAppend)
            Assert.Equal({"SC1-01 - Abba & Friends - WaterLOO"}, Songs(dir))
            ' A key typed in the field box picks the field; it types no text of its own.
            SelectRows(f, "SC1-01")
            Answer(Of frmAppend)(Sub(d)
                                     d.txtAppend.Text = "!"
                                     ' Pressing T moves the field choice to the title, so the !
                                     ' lands after WaterLOO and the artist stays as it was.
                                     Press(d.ddlField, Keys.T, "T"c)
                                     d.cmdOK.PerformClick()
                                 End Sub)
            RunCommand(f, f.cmAppend)
            Assert.Equal({"SC1-01 - Abba & Friends - WaterLOO!"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CommaCommandsFlipAndAddOrRemoveArticles()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Doe, Jane - Day", "SC2-02 - Jane Doe Band - Night", "SC3-03 - Beatles - Help")
        Try
            SelectRows(f, "SC1-01")
            ' Flip to straight turns Doe, Jane into Jane Doe.
            RunCommand(f, f.cmCommaFlipArtistToStraight)
            SelectRows(f, "SC2-02")
            ' The reverse flip moves only the first word behind a comma: Jane Doe Band becomes
            ' Doe, Jane Band.
            RunCommand(f, f.cmCommaFlipArtistReverse)
            SelectRows(f, "SC3-03")
            ' Adding an article appends it after a comma to the named field only: Beatles, The and
            ' Help, A.
            RunCommand(f, f.cmCommaTheAddToArtist)
            SelectRows(f, "SC3-03")
            RunCommand(f, f.cmCommaAAddToTitle)
            Assert.Equal({"SC1-01 - Jane Doe - Day", "SC2-02 - Doe, Jane Band - Night", "SC3-03 - Beatles, The - Help, A"}, Songs(dir))
            SelectRows(f, "SC3-03")
            ' After removing both articles, each add command is run on the other field. The result
            ' Beatles, A - Help, The shows each command touches only its own field.
            RunCommand(f, f.cmCommaTheRemoveFromArtist)
            SelectRows(f, "SC3-03")
            RunCommand(f, f.cmCommaARemoveFromTitle)
            SelectRows(f, "SC3-03")
            RunCommand(f, f.cmCommaTheAddToTitle)
            SelectRows(f, "SC3-03")
            RunCommand(f, f.cmCommaAAddToArtist)
            Assert.Contains("SC3-03 - Beatles, A - Help, The", Songs(dir))
            SelectRows(f, "SC3-03")
            ' Removing them again brings the name back to SC3-03 - Beatles - Help.
            RunCommand(f, f.cmCommaTheRemoveFromTitle)
            SelectRows(f, "SC3-03")
            RunCommand(f, f.cmCommaARemoveFromArtist)
            Assert.Contains("SC3-03 - Beatles - Help", Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CorrectSingleDigitTracksPadsTheTrack()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-5 - Abba - Waterloo", "SC2-12 - Blur - Song 2")
        Try
            SelectRows(f, "SC1-5", "SC2-12")
            ' A one-digit track after the dash is padded to two digits: SC1-5 becomes SC1-05.
            ' SC2-12 already has two digits and is left as it was.
            RunCommand(f, f.cmCorrectSingleDigitTracks)
            Assert.Equal({"SC1-05 - Abba - Waterloo", "SC2-12 - Blur - Song 2"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub FolderNameExtractTakesTheFoldersName()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - ! - Waterloo")
        Try
            SelectRows(f, "SC1-01")
            ' With the first folder entry chosen and artist replacement on, the folder name Fields
            ' given by Start replaces the artist !.
            Answer(Of frmFolderNameExtract)(Sub(d)
                                                d.cbFolder.SelectedIndex = 0
                                                d.rbReplaceArtist.Checked = True
                                                d.cmdOK.PerformClick()
                                            End Sub)
            RunCommand(f, f.cmFolderNameExtract)
            Assert.Equal({"SC1-01 - Fields - Waterloo"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CapsCommandsSetTheCase()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - mcdonald band - old farm", "SC2-02 - Blur - Song 2")
        Try
            SelectRows(f, "SC1-01")
            ' Caps on both fields capitalises each word and keeps an inner capital after Mc:
            ' mcdonald band - old farm becomes McDonald Band - Old Farm.
            RunCommand(f, f.cmForceCapsBoth)
            Assert.Contains("SC1-01 - McDonald Band - Old Farm", Songs(dir))
            SelectRows(f, "SC2-02")
            ' ALL CAPS on the title and lower case on the artist give blur - SONG 2. The row is
            ' reselected between the two commands.
            RunCommand(f, f.cmForceALLCAPSTitle)
            SelectRows(f, "SC2-02")
            RunCommand(f, f.cmForceLowerCaseArtist)
            Assert.Contains("SC2-02 - blur - SONG 2", Songs(dir))
            SelectRows(f, "SC2-02")
            ' The next four commands each undo one earlier change. The last ones set ALL CAPS on
            ' the artist and lower case on the title, ending at BLUR - song 2.
            RunCommand(f, f.cmForceCapsArtist)
            SelectRows(f, "SC2-02")
            RunCommand(f, f.cmForceCapsTitle)
            SelectRows(f, "SC2-02")
            RunCommand(f, f.cmForceALLCAPSArtist)
            SelectRows(f, "SC2-02")
            RunCommand(f, f.cmForceLowerCaseTitle)
            Assert.Contains("SC2-02 - BLUR - song 2", Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub TrimCutsCharactersFromTheChosenEnd()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - 01 Waterloo")
        Try
            SelectRows(f, "SC1-01")
            ' Three characters cut from the end the dialog opens on remove the leading 01 and its
            ' space, leaving Waterloo.
            Answer(Of frmTrim)(Sub(d)
                                   d.ddlField.SelectedIndex = 1
                                   d.nudNumCharacters.Value = 3
                                   d.cmdOK.PerformClick()
                               End Sub)
            RunCommand(f, f.cmTrim)
            Assert.Equal({"SC1-01 - Abba - Waterloo"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub TrimOfMoreCharactersThanAFieldHoldsEmptiesIt()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Mam", "SC2-02 - Abba - Waterloo")
        Try
            SelectRows(f, "SC1-01", "SC2-02")
            Answer(Of frmTrim)(Sub(d)
                                   ' The other end is chosen here. Asking for 6 characters empties
                                   ' the 3-letter Mam rather than failing, and cuts the 8-letter
                                   ' Waterloo down to Wa.
                                   d.ddlFirstLast.SelectedIndex = 1
                                   d.ddlField.SelectedIndex = 1
                                   d.nudNumCharacters.Value = 6
                                   d.cmdOK.PerformClick()
                               End Sub)
            RunCommand(f, f.cmTrim)
            Assert.Equal({"SC1-01 - Abba - ", "SC2-02 - Abba - Wa"}, Songs(dir))
            ' The progress panel is hidden again once the run ends.
            Assert.False(f.panelProgress.Visible)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CommitCPRenamesTheSafeNamedFilesAndClearsCP()
        ' The song is built and imported by hand, not through Start, because the import needs
        ' safeName:=True.
        Dim dir As String = Folder("CommitCP")
        MakeSong(dir, "sc1-01 - abba - waterloo")
        Dim f = StartMain()
        Try
            Import(f, dir, safeName:=True)
            ' Importing a lowercase name with safeName on marks its row with CP set to True.
            Assert.Equal({"True"}, Column(f, "CP"))
            ' Ctrl+A on the grid selects every row before the commit.
            Press(f.ugTitles, Keys.A Or Keys.Control)
            ' Committing renames both files to the recased name and sets CP back to False.
            RunCommand(f, f.cmCommitCP)
            Assert.Equal({"SC1-01 - Abba - Waterloo"}, Songs(dir))
            AssertPairs(dir)
            Assert.Equal({"False"}, Column(f, "CP"))
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SelectAllThenF4RepeatsTheLastCommandOnTheSelection()
        Dim dir As String = Nothing
        Dim f = Start(dir, "SC1-01 - Abba - Waterloo", "SC2-02 - Blur - Song 2")
        Try
            ' Select All picks both rows, which the row count confirms before the first change.
            RunCommand(f, f.cmSelectAll)
            Assert.Equal(2, f.ugTitles.Selected.Rows.Count)
            AnswerInput("Change Field", "Queen")
            RunCommand(f, f.cmChangeArtist)
            RunCommand(f, f.cmSelectAll)
            ' F4 repeats the last command, Change Artist, which asks for its value again. A new
            ' answer, Muse, is therefore arranged before the key press.
            AnswerInput("Change Field", "Muse")
            Press(f.ugTitles, Keys.F4)
            Assert.Equal({"SC1-01 - Muse - Waterloo", "SC2-02 - Muse - Song 2"}, Songs(dir))
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
