' Applies one batch command, picked by the FPTs value, to every row selected in the ugTitles grid,
' working through the selection from the front until it is used up. A first Select Case gathers
' the command's input from a prompt, folder browser or option dialog, and these exit early on
' cancel. A second Select Case edits the row's shared field variables (sArtist, sTitle, sDiscID,
' sFilePath and others) or acts on the file itself. A third one then renames the file and saves
' the row, or removes the row. Failures are gathered in colBadFiles and offered to the user at the
' end, with the option to move those files.
Option Strict On
Option Explicit On
Imports System.IO

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    Private Sub ProcessFiles(ByVal ProgressMessage As String, ByVal PT As FPTs)
        Dim ff As New frmFieldSplitter
        Dim fm As New frmFieldMover
        Dim SpaceCharacter As String = ""

        ' LastCommand keeps the command that ran. colBadFiles is cleared so the closing summary
        ' counts only this run. S is shared: it holds the new text for the Change commands, the
        ' target folder for Copy and Move, and scratch text for AppendText, Replace and Trim.
        LastCommand = PT
        colBadFiles.Clear()
        Cancelled = False
        S = ""
        Select Case PT
            Case FPTs.AppendText
                Dim f As New frmAppend

                ' The dialog result is not checked here; the shared Cancelled flag alone decides
                ' whether the batch stops.
                f.ShowDialog(Me)
                If Cancelled = True Then Exit Sub
            Case FPTs.ChangeArtist
                S = Trim(InputBox("Change Artist Field in selected file(s) to what?", "Change Field"))
                ' Trim runs before this test, so a blank or all-space answer (and a cancelled
                ' InputBox) ends the command with no change.
                If S = "" Then Exit Sub
            Case FPTs.ChangeDiscID_1Dash
                ' The text given here replaces everything before the first dash of the DiscID. The
                ' dash itself and what follows it are kept.
                S = Trim(InputBox("Change DiscID up to dash #1 in selected file(s) to what?", "Change DiscID"))
                If S = "" Then Exit Sub
            Case FPTs.ChangeDiscID_2Dash
                S = Trim(InputBox("Change DiscID up to dash #2 in selected file(s) to what?", "Change DiscID"))
                If S = "" Then Exit Sub
            Case FPTs.ChangeDiscID_Entire
                S = Trim(InputBox("Change DiscID Field in selected file(s) to what?", "Change Field"))
                If S = "" Then Exit Sub
            Case FPTs.ChangeTitle
                S = Trim(InputBox("Change Title Field in selected file(s) to what?", "Change Field"))
                If S = "" Then Exit Sub
            Case FPTs.Copy, FPTs.Move
                Dim DR As DialogResult

                Do While True
                    DR = Me.FolderBrowserDialog1.ShowDialog
                    If DR = DialogResult.Cancel Then Exit Sub
                    S = Me.FolderBrowserDialog1.SelectedPath
                    ' A drive root such as "C:\" is three characters long, so any path of four or
                    ' more characters is taken as a folder and the loop ends; shorter paths prompt
                    ' again until the user picks a folder or cancels.
                    If Len(S) >= 4 Then Exit Do
                    MsgBox("Can not copy to the root of a drive.  Please select a folder.", MsgBoxStyle.Exclamation, "File System Limitation")
                Loop

                ' The chosen folder is remembered in a separate setting for each command, so Copy
                ' and Move each keep their own last target.
                If PT = FPTs.Copy Then
                    My.Settings.CopyPath = Me.FolderBrowserDialog1.SelectedPath
                Else
                    My.Settings.MovePath = Me.FolderBrowserDialog1.SelectedPath
                End If

            Case FPTs.FolderNameExtract
                Dim fne As New frmFolderNameExtract

                fne.ShowDialog(Me)
                If Cancelled = True Then Exit Sub
            Case FPTs.MoveField
                Dim DR As DialogResult

                ' Both the OK result and the Cancelled flag must pass before MoveField goes ahead.
                DR = fm.ShowDialog(Me)
                If DR <> Windows.Forms.DialogResult.OK Then Exit Sub
                If Cancelled = True Then Exit Sub
            Case FPTs.Replace
                Dim f As New frmReplace

                f.ShowDialog(Me)
                If Cancelled = True Then Exit Sub
            Case FPTs.SplitField
                Dim DR As DialogResult

                DR = ff.ShowDialog(Me)
                If DR <> Windows.Forms.DialogResult.OK Then Exit Sub
                ' SplitCharacter picks what the split looks for: 0 a space, 1 a dash, 2 a fixed
                ' number of characters. In case 2 SpaceCharacter stays empty, so it adds no length
                ' in the cut arithmetic further down.
                Select Case SplitCharacter
                    Case 0
                        SpaceCharacter = " "
                    Case 1
                        SpaceCharacter = "-"
                    Case 2
                        SpaceCharacter = ""
                End Select
            Case FPTs.Trim
                Dim f As New frmTrim

                f.ShowDialog(Me)
                If Cancelled = True Then Exit Sub
        End Select

        ' Maximum is set to count minus one to match the 0-based X loop, so the bar is full when
        ' the last file is handled.
        ProgressBar1.Maximum = Me.ugTitles.Selected.Rows.Count - 1
        lblMessage.Text = ProgressMessage
        lbl2.Text = ""
        ProgressBar1.Value = 0
        panelProgress.Show()
        ' Lets the progress panel and labels paint before the loop starts.
        System.Windows.Forms.Application.DoEvents()

        ' The count is taken once, up front, because the selection shrinks as rows are handled;
        ' each pass works only on Selected.Rows(0).
        Dim MaxFiles As Integer = Me.ugTitles.Selected.Rows.Count - 1
        Dim RowCount As Integer

        For X = 0 To MaxFiles
            ' The selected count from before the command runs is compared at SkipFile to see
            ' whether this row already left the selection.
            RowCount = Me.ugTitles.Selected.Rows.Count
            ' Everything below reads the shared fields, such as sFilePath, sArtist, sTitle,
            ' sDiscID, FileType and TitleFormat, after this call for row 0, so it must come first.
            GetRowValues(0, True)
            ' Several failure paths report sError after helpers return False. Clearing it here
            ' keeps a message from the previous file out of this file's entry.
            sError = ""

            'check to make sure file exists
            If File.Exists(sFilePath) = False Then
                ' A missing file is recorded against sOFilePath and skipped. Skipping still goes
                ' through SkipFile, so the row is deselected and the loop moves on.
                sError = "File does not exist"
                AddBadFile(sError, sOFilePath)
                GoTo SkipFile
            End If

            Select Case PT
                Case FPTs.AppendText
                    ' S is read from the field named by sAppendField, then the text is added at
                    ' the end or the start, then S is written back to the same field. For example,
                    ' Title "Yesterday" with " (Live)" added at the end becomes "Yesterday
                    ' (Live)".
                    Select Case sAppendField
                        Case "Artist"
                            S = sArtist
                        Case "Title"
                            S = sTitle
                        Case "DiscID"
                            S = sDiscID
                    End Select
                    If bAppendEnd = True Then
                        S = S & sAppendText
                    Else
                        S = sAppendText & S
                    End If
                    Select Case sAppendField
                        Case "Artist"
                            sArtist = S
                        Case "Title"
                            sTitle = S
                        Case "DiscID"
                            sDiscID = S
                    End Select
                Case FPTs.ChangeArtist
                    sArtist = S
                Case FPTs.ChangeDiscID_1Dash, FPTs.ChangeDiscID_2Dash
                    Dim NumDashesNeeded As Integer
                    Dim FoundDashes As Integer = 0
                    Dim D As Integer

                    ' The scan below stops on the Nth dash, leaving D on that dash's 1-based
                    ' position. The new DiscID is S followed by the rest of the old one from that
                    ' dash on, with the dash kept. For "ABC-123-05" and S = "XYZ", one dash gives
                    ' "XYZ-123-05" and two dashes give "XYZ-05".
                    If PT = FPTs.ChangeDiscID_1Dash Then
                        NumDashesNeeded = 1
                    Else
                        NumDashesNeeded = 2
                    End If

                    'find the correct dash
                    For D = 1 To sDiscID.Length
                        If Mid(sDiscID, D, 1) = "-" Then
                            FoundDashes = FoundDashes + 1
                            If FoundDashes = NumDashesNeeded Then Exit For
                        End If
                    Next

                    ' Too few dashes means D ran past the end of the string, so the file is
                    ' reported and left unchanged.
                    If FoundDashes < NumDashesNeeded Then
                        sError = ("DiscID doesn't contain " & NumDashesNeeded.ToString & " dashes.  DiscID Not Changed.")
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End If

                    'assemble the new DiscID
                    sDiscID = S & Mid(sDiscID, D, sDiscID.Length - (D - 1))
                Case FPTs.ChangeDiscID_Entire
                    sDiscID = S
                Case FPTs.ChangeTitle
                    sTitle = S

                    'change comma flip format from reverse to straight
                Case FPTs.CommaFlipArtistReverse
                    ' Only the artist field is changed by both comma-flip commands.
                    sArtist = CommaFlipReverseFirstTwoWords(sArtist)

                    'change comma flip format from straight to reverse
                Case FPTs.CommaFlipArtistStraight
                    sArtist = CommaFlipEntireArtist(sArtist)

                    'add/delete the word "The" from the end of the field
                Case FPTs.CommaTheAddToArtist
                    sArtist = sArtist & ", The"
                Case FPTs.CommaTheAddToTitle
                    sTitle = sTitle & ", The"
                Case FPTs.CommaTheDeleteFromArtist
                    ' The length test keeps the Mid start at 1 or more. For "Beatles, The" (12
                    ' characters), Mid(s, 8, 5) is ", The". It matches without regard to case, and
                    ' the first 7 characters "Beatles" are kept.
                    If sArtist.Length >= 5 Then
                        If LCase(Mid(sArtist, sArtist.Length - 4, 5)) = ", the" Then
                            sArtist = Mid(sArtist, 1, sArtist.Length - 5)
                        End If
                    End If
                Case FPTs.CommaTheDeleteFromTitle
                    If sTitle.Length >= 5 Then
                        If LCase(Mid(sTitle, sTitle.Length - 4, 5)) = ", the" Then
                            sTitle = Mid(sTitle, 1, sTitle.Length - 5)
                        End If
                    End If

                    'add/delete the word "A" from the end of the field
                Case FPTs.CommaAAddToArtist
                    sArtist = sArtist & ", A"
                Case FPTs.CommaAAddToTitle
                    sTitle = sTitle & ", A"
                Case FPTs.CommaADeleteFromArtist
                    ' Same as the ", The" case with a three-character suffix. For "Day in the
                    ' Life, A", the last 3 characters ", A" are removed.
                    If sArtist.Length >= 3 Then
                        If LCase(Mid(sArtist, sArtist.Length - 2, 3)) = ", a" Then
                            sArtist = Mid(sArtist, 1, sArtist.Length - 3)
                        End If
                    End If
                Case FPTs.CommaADeleteFromTitle
                    If sTitle.Length >= 3 Then
                        If LCase(Mid(sTitle, sTitle.Length - 2, 3)) = ", a" Then
                            sTitle = Mid(sTitle, 1, sTitle.Length - 3)
                        End If
                    End If

                Case FPTs.Convert
                    ' When the setting is on, the artist and title are cleaned before the target
                    ' name is built, so the new name reflects the cleaned text.
                    If My.Settings.ExportCommaFlip = True Then
                        sArtist = GBCleanArtist(sArtist)
                        sTitle = GBCleanTitle(sTitle)
                    End If

                    ' The file is renamed only when its format differs from the export format, or
                    ' its name no longer matches the one built from the current fields. On success
                    ' the new format is stored and the row saved; on failure the helper's sError
                    ' is reported.
                    If TitleFormat <> My.Settings.ExportTitleFormat Or _
                    sFileName <> AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID) Then
                        If RenameCurrentFile(AssembleFileName(CType(My.Settings.ExportTitleFormat, TitleFormats), sArtist, sTitle, sDiscID)) = True Then
                            TitleFormat = CType(My.Settings.ExportTitleFormat, TitleFormats)
                            SaveRowValues(0, True)
                        Else
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End If

                        ' The row's CP cell is cleared once the rename has been attempted and has
                        ' not failed.
                        Me.ugTitles.Selected.Rows(0).Cells("CP").Value = False
                    End If

                    ' Only MP3G and MP3GZIP files are converted to the export file type, and only
                    ' when they differ from it. The row is saved again after a successful change.
                    If FileType = FileTypes.MP3G Or FileType = FileTypes.MP3GZIP Then
                        If FileType <> CType(My.Settings.ExportFileType, FileTypes) Then
                            If ChangeCurrentFileType(CType(My.Settings.ExportFileType, FileTypes), True) = True Then
                                SaveRowValues(0, True)
                            Else
                                AddBadFile(sError, sOFilePath)
                                GoTo SkipFile
                            End If
                        End If
                    End If
                Case FPTs.Copy
                    Try
                        ' The empty second argument is passed with the folder chosen earlier in S.
                        ' Any exception from the copy marks the file as bad.
                        CopyCurrentFile(S, "")
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try
                Case FPTs.CorrectSingleDigitTracks
                    ' Pads a one-digit track number at the end of the DiscID. "SC8001-5" has "-"
                    ' in the second-to-last position, so it becomes "SC8001-05". Values of two
                    ' characters or fewer are left alone.
                    If sDiscID.Length > 2 Then
                        If Mid(sDiscID, sDiscID.Length - 1, 1) = "-" Then
                            sDiscID = Mid(sDiscID, 1, sDiscID.Length - 2) & "-0" & Mid(sDiscID, sDiscID.Length, 1)
                        End If
                    End If
                Case FPTs.Delete
                    Dim TempPath As String

                    Try
                        ' For MP3G files the companion file is removed too. Its path is the same
                        ' path with the last three characters overwritten by "cdg" using the Mid
                        ' statement, so "song.mp3" becomes "song.cdg". If either delete throws,
                        ' the file is reported.
                        File.Delete(sFilePath)
                        If FileType = FileTypes.MP3G Then
                            TempPath = sFilePath
                            Mid(TempPath, Len(TempPath) - 2, 3) = "cdg"
                            File.Delete(TempPath)
                        End If
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try
                Case FPTs.Export
                    If My.Settings.ExportCommaFlip = True Then
                        sArtist = GBCleanArtist(sArtist)
                        sTitle = GBCleanTitle(sTitle)
                    End If

                    'copy original to new path/filename
                    sNewFileName = AssembleFileName(CType(My.Settings.ExportTitleFormat, TitleFormats), sArtist, sTitle, sDiscID)
                    Try
                        ' The copy goes to the export folder under a name built in the export
                        ' title format, and sFilePath takes the path the copy returns. The name
                        ' fields are then updated so the type change below acts on the new copy.
                        sFilePath = CopyCurrentFile(My.Settings.ExportPath, sNewFileName)
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try

                    TitleFormat = CType(My.Settings.ExportTitleFormat, TitleFormats)
                    sOldFileName = sFileName
                    sFileName = sNewFileName
                    If FileType = FileTypes.MP3G Or FileType = FileTypes.MP3GZIP Then
                        If FileType <> CType(My.Settings.ExportFileType, FileTypes) Then
                            ' Export is not in the rename list after the main switch, so its row
                            ' is only deselected; only a failed type change is reported here.
                            If ChangeCurrentFileType(CType(My.Settings.ExportFileType, FileTypes), True) = False Then
                                AddBadFile(sError, sOFilePath)
                                GoTo SkipFile
                            End If
                        End If
                    End If
                Case FPTs.FolderNameExtract
                    Dim S2 As String = ""
                    Dim myFileInfo As New System.IO.FileInfo(sFilePath)

                    Try
                        ' 0 takes the file's own folder name, 1 its parent and 2 its grandparent.
                        ' For a file too close to the drive root, Parent is Nothing and the
                        ' exception that follows records the file as bad.
                        Select Case iFolderExtractFolder
                            Case 0
                                S2 = myFileInfo.Directory.Name
                            Case 1
                                S2 = myFileInfo.Directory.Parent.Name
                            Case 2
                                S2 = myFileInfo.Directory.Parent.Parent.Name
                        End Select
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try

                    ' AppendDiscID puts the folder name and a dash in front of the current DiscID;
                    ' the other choices overwrite the field.
                    Select Case sFolderExtractField
                        Case "Artist"
                            sArtist = S2
                        Case "DiscID"
                            sDiscID = S2
                        Case "AppendDiscID"
                            sDiscID = S2 & "-" & sDiscID
                    End Select
                Case FPTs.ForceALLCAPSArtist
                    sArtist = UCase(sArtist)
                Case FPTs.ForceALLCAPSTitle
                    sTitle = UCase(sTitle)
                Case FPTs.ForceCapsArtist
                    ForcedAutoCapitalize(sArtist)
                Case FPTs.ForceCapsBoth
                    ForcedAutoCapitalize(sArtist)
                    ForcedAutoCapitalize(sTitle)
                Case FPTs.ForceCapsTitle
                    ForcedAutoCapitalize(sTitle)
                Case FPTs.ForceLowerCaseArtist
                    sArtist = LCase(sArtist)
                Case FPTs.ForceLowerCaseTitle
                    sTitle = LCase(sTitle)
                Case FPTs.MP3IDTagsRead
                    Try
                        ' Tags are read only from MP3G and MP3 files. Zipped and other types skip
                        ' straight to SkipFile without being reported, so they are neither renamed
                        ' nor counted as bad.
                        Select Case FileType
                            Case FileTypes.MP3G, FileTypes.MP3
                                ReadMP3IDTag(sFilePath)
                            Case FileTypes.MP3GZIP
                                GoTo SkipFile
                            Case Else
                                GoTo SkipFile
                        End Select
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try
                Case FPTs.MP3IDTagsWrite
                    Try
                        Select Case FileType
                            Case FileTypes.MP3G, FileTypes.MP3
                                WriteMP3IDTag(sFilePath)
                            Case FileTypes.MP3GZIP
                                'write to the ID Tag, then create the new zip file
                                RenameCurrentFile(sFileName)
                                ' A zipped file is handled through a temporary copy: after the
                                ' rename call with the current name, it is unzipped, the tag is
                                ' written into the extracted mp3, and both the mp3 and cdg from
                                ' UnZipPath are zipped back to sFilePath. Each failing step throws
                                ' an IOException, which is caught below and records the file.
                                If Not UnZipFile(sFilePath) Then Throw New IOException("Problem unzipping file")
                                WriteMP3IDTag(GetMP3FileInUnzipPath)
                                Dim FilestoZip(1) As String
                                FilestoZip(0) = UnZipPath & "\" & sFileName & ".mp3"
                                FilestoZip(1) = UnZipPath & "\" & sFileName & ".cdg"
                                If Not CreateZipFile(sFilePath, True, FilestoZip) Then Throw New IOException("Error creating zip file")
                            Case Else
                                GoTo SkipFile
                        End Select
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try
                Case FPTs.Move
                    Try
                        ' S holds the target folder chosen before the loop. On success the grid
                        ' row is removed after the main switch.
                        MoveCurrentFile(S)
                    Catch myException As Exception
                        sError = myException.Message
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End Try
                Case FPTs.MoveField
                    Dim ts As String
                    Dim DestText As String

                    'get From field
                    Select Case FM_ddlMoveField
                        ' The source field is cleared as it is read. If the destination is the
                        ' same field, DestText below is then empty, and the moved text ends up
                        ' alone in that field.
                        Case 0
                            ts = sArtist
                            sArtist = ""
                        Case 1
                            ts = sTitle
                            sTitle = ""
                        Case 2
                            ts = sDiscID
                            sDiscID = ""
                        Case Else
                            ' An out-of-range option ends the whole batch at once, without going
                            ' through SkipFile or the summary.
                            Exit Sub
                    End Select
                    ts = Trim(ts)

                    'get To field and see if we need to append or insert before
                    Select Case FM_ddlDestinationField
                        Case 0
                            DestText = sArtist
                        Case 1
                            DestText = sTitle
                        Case 2
                            DestText = sDiscID
                        Case Else
                            Exit Sub
                    End Select

                    ' AppendInsert choices: 0 overwrite, 1 append, 2 append with a space, 3 insert
                    ' before, 4 insert before with a space.
                    Select Case FM_ddlAppendInsert
                        Case 0
                            DestText = ts
                        Case 1
                            DestText = DestText & ts
                        Case 2
                            DestText = DestText & " " & ts
                        Case 3
                            DestText = ts & DestText
                        Case 4
                            DestText = ts & " " & DestText
                        Case Else
                            Exit Sub
                    End Select

                    Select Case FM_ddlDestinationField
                        Case 0
                            sArtist = DestText
                        Case 1
                            sTitle = DestText
                        Case 2
                            sDiscID = DestText
                        Case Else
                            Exit Sub
                    End Select
                    ' The DiscID is upper-cased after every move, whichever fields took part.
                    sDiscID = UCase(sDiscID)
                Case FPTs.Replace
                    Select Case iReplaceField
                        Case 0
                            S = sArtist
                        Case 1
                            S = sTitle
                        Case 2
                            S = sDiscID
                    End Select
                    ' String.Replace matches case exactly and replaces every match. The result is
                    ' trimmed before it goes back to the field chosen by iReplaceField.
                    S = S.Replace(sReplaceText, sReplaceWith)
                    S = Trim(S)
                    Select Case iReplaceField
                        Case 0
                            sArtist = S
                        Case 1
                            sTitle = S
                        Case 2
                            sDiscID = S
                    End Select
                Case FPTs.ShiftLeft
                    ' All three fields are read from the grid cells rather than from the
                    ' variables, so no value is lost while the others are overwritten. ShiftLeft
                    ' moves Artist to DiscID, Title to Artist and DiscID to Title, then sets the
                    ' new title to proper case and upper-cases the DiscID.
                    sDiscID = CStr(Me.ugTitles.Selected.Rows(0).Cells("Artist").Value)
                    sArtist = CStr(Me.ugTitles.Selected.Rows(0).Cells("Title").Value)
                    sTitle = CStr(Me.ugTitles.Selected.Rows(0).Cells("DiscID").Value)
                    sTitle = StrConv(sTitle, VbStrConv.ProperCase, 0)
                    ForcedAutoCapitalize(sTitle)
                    sDiscID = UCase(sDiscID)
                Case FPTs.ShiftRight
                    ' This is the mirror of ShiftLeft: Title goes to DiscID, DiscID to Artist and
                    ' Artist to Title, and the new artist gets the capitalization.
                    sDiscID = CStr(Me.ugTitles.Selected.Rows(0).Cells("Title").Value)
                    sArtist = CStr(Me.ugTitles.Selected.Rows(0).Cells("DiscID").Value)
                    sTitle = CStr(Me.ugTitles.Selected.Rows(0).Cells("Artist").Value)
                    sArtist = StrConv(sArtist, VbStrConv.ProperCase, 0)
                    ForcedAutoCapitalize(sArtist)
                    sDiscID = UCase(sDiscID)
                Case FPTs.SplitField
                    Dim FirstChar As Integer
                    Dim FromTheLeft As String
                    Dim ToBeAppended As String
                    Dim DestText As String

                    'get the source field
                    Select Case SplitField
                        Case 0
                            FromTheLeft = sArtist
                        Case 1
                            FromTheLeft = sTitle
                        Case 2
                            FromTheLeft = sDiscID
                        Case Else
                            Exit Sub
                    End Select

                    ' In character-count mode, a field no longer than SplitCharacterNum + 1 is
                    ' skipped without being reported.
                    If SplitCharacter = 2 Then
                        If FromTheLeft.Length <= SplitCharacterNum + 1 Then
                            GoTo SkipFile
                        End If

                        'set the cut point if we are splitting on character
                        If FromTheLeftRight = 0 Then
                            ' From the left the cut point is one past the count. From the right it
                            ' is counted back from the length. For "ABCDEF" with a count of 2,
                            ' left gives 3 and right gives 4.
                            FirstChar = SplitCharacterNum + 1
                        Else
                            FirstChar = FromTheLeft.Length - SplitCharacterNum
                        End If
                    Else
                        'see if we can find the correct occurence of the split character
                        Dim NumEncounters As Integer = 0
                        ' Y walks the text from the left, or from the right using position Length
                        ' + 1 - Y, and counts matches of the split character. The cut point is the
                        ' (SplitCharacterNum + 1)th match. For "John Smith Band" with count 0, the
                        ' left scan stops at 5 and the right scan at 11.
                        For Y = 1 To FromTheLeft.Length
                            If FromTheLeftRight = 0 Then
                                If Mid(FromTheLeft, CInt(Y), SpaceCharacter.Length) = SpaceCharacter Then NumEncounters = NumEncounters + 1
                            Else
                                If Mid(FromTheLeft, CInt(FromTheLeft.Length + 1 - Y), SpaceCharacter.Length) = SpaceCharacter Then NumEncounters = NumEncounters + 1
                            End If

                            If NumEncounters = SplitCharacterNum + 1 Then
                                If FromTheLeftRight = 0 Then
                                    FirstChar = CInt(Y)
                                Else
                                    FirstChar = CInt(FromTheLeft.Length + 1 - Y)
                                End If
                                Exit For
                            End If

                        Next

                        'drop out if we can't split field as instructed
                        If NumEncounters < SplitCharacterNum + 1 Then
                            ' A field with too few split characters is skipped without being
                            ' reported.
                            GoTo SkipFile
                        End If
                    End If

                    If CutContentsFrom = 0 Then  'left
                        ' Cutting the left part: with the space split at 5, ToBeAppended is Mid(s,
                        ' 1, 4) = "John" and the source keeps "Smith Band". In character mode
                        ' FirstChar is moved down and back so the split falls after the counted
                        ' characters: "ABCDEF" with count 2 moves "AB" out.
                        If SplitCharacter = 2 Then FirstChar = FirstChar - 1
                        ToBeAppended = Mid(FromTheLeft, 1, FirstChar - SpaceCharacter.Length)
                        If SplitCharacter = 2 Then FirstChar = FirstChar + 1
                        FromTheLeft = Mid(FromTheLeft, FirstChar + SpaceCharacter.Length, FromTheLeft.Length - (FirstChar + SpaceCharacter.Length) + 1)
                    Else
                        ' Cutting the right part works the other way round. With the space at 11
                        ' in "John Smith Band", "Band" is moved out and "John Smith" stays.
                        If SplitCharacter = 2 Then FirstChar = FirstChar + 1
                        ToBeAppended = Mid(FromTheLeft, FirstChar + SpaceCharacter.Length, FromTheLeft.Length - (FirstChar + SpaceCharacter.Length) + 1)
                        If SplitCharacter = 2 Then FirstChar = FirstChar - 1
                        FromTheLeft = Mid(FromTheLeft, 1, FirstChar - SpaceCharacter.Length)
                    End If
                    ToBeAppended = Trim(ToBeAppended)
                    FromTheLeft = Trim(FromTheLeft)

                    'assign the values as needed and determine next field
                    Select Case SplitField
                        ' The trimmed remainder is written to the source field first. A
                        ' destination equal to the source therefore sees the shortened text.
                        Case 0
                            sArtist = FromTheLeft
                        Case 1
                            sTitle = FromTheLeft
                        Case 2
                            sDiscID = FromTheLeft
                        Case Else
                            Exit Sub
                    End Select

                    Select Case DestinationField
                        Case 0
                            DestText = sArtist
                        Case 1
                            DestText = sTitle
                        Case 2
                            DestText = sDiscID
                        Case Else
                            Exit Sub
                    End Select

                    ' The choices match MoveField, plus 5, which leaves the destination field as
                    ' it was. The cut text is then dropped, and only the source field is
                    ' shortened.
                    Select Case AppendInsert
                        Case 0
                            DestText = ToBeAppended
                        Case 1
                            DestText = DestText & ToBeAppended
                        Case 2
                            DestText = DestText & " " & ToBeAppended
                        Case 3
                            DestText = ToBeAppended & DestText
                        Case 4
                            DestText = ToBeAppended & " " & DestText
                        Case 5
                            'don't overwrite field
                        Case Else
                            Exit Sub
                    End Select

                    If AppendInsert <> 5 Then
                        Select Case DestinationField
                            Case 0
                                sArtist = DestText
                            Case 1
                                sTitle = DestText
                            Case 2
                                sDiscID = DestText
                            Case Else
                                Exit Sub
                        End Select
                    End If
                    ' The DiscID is upper-cased after every split, whichever fields were used.
                    sDiscID = UCase(sDiscID)
                Case FPTs.SwapAD
                    ' Swaps read the grid cells, as the shifts do. SwapAD and SwapTD use
                    ' AutoCapitalize on the text moved out of the DiscID. SwapAT moves text
                    ' without any case change.
                    sDiscID = CStr(Me.ugTitles.Selected.Rows(0).Cells("Artist").Value)
                    sArtist = CStr(Me.ugTitles.Selected.Rows(0).Cells("DiscID").Value)
                    sArtist = StrConv(sArtist, VbStrConv.ProperCase, 0)
                    AutoCapitalize(sArtist)
                    sDiscID = UCase(sDiscID)
                Case FPTs.SwapAT
                    sArtist = CStr(Me.ugTitles.Selected.Rows(0).Cells("Title").Value)
                    sTitle = CStr(Me.ugTitles.Selected.Rows(0).Cells("Artist").Value)
                Case FPTs.SwapTD
                    sDiscID = CStr(Me.ugTitles.Selected.Rows(0).Cells("Title").Value)
                    sTitle = CStr(Me.ugTitles.Selected.Rows(0).Cells("DiscID").Value)
                    sTitle = StrConv(sTitle, VbStrConv.ProperCase, 0)
                    AutoCapitalize(sTitle)
                    sDiscID = UCase(sDiscID)
                Case FPTs.Trim
                    Select Case iTrimField
                        Case 0
                            S = sArtist
                        Case 1
                            S = sTitle
                        Case 2
                            S = sDiscID
                    End Select
                    If bTrimFirst = True Then
                        ' With bTrimFirst, iTrimNumCharacters are removed from the front,
                        ' otherwise from the end. "Hello" with 2 gives "llo" or "Hel". Math.Max
                        ' keeps the length at zero or more, so trimming more than the length
                        ' leaves an empty field.
                        S = Mid(S, 1 + iTrimNumCharacters, Math.Max(0, Len(S) - iTrimNumCharacters))
                    Else
                        S = Mid(S, 1, Math.Max(0, Len(S) - iTrimNumCharacters))
                    End If
                    S = Trim(S)
                    Select Case iTrimField
                        Case 0
                            sArtist = S
                        Case 1
                            sTitle = S
                        Case 2
                            sDiscID = S
                    End Select
            End Select

            ' The bar is set to X, the file's place in the batch, and DoEvents lets a Cancel click
            ' be handled. Cancelled is checked right after it, so a cancel stops before this file
            ' is renamed, and the files already handled keep their changes.
            Me.lbl2.Text = sFileName
            Me.ProgressBar1.Value = CInt(X)
            System.Windows.Forms.Application.DoEvents()

            If Cancelled = True Then
                Me.panelProgress.Hide()
                Exit Sub
            End If

            Select Case PT
                ' Every field-editing command ends the same way: the file is renamed to match its
                ' edited fields in its current TitleFormat, the row is saved, and when the setting
                ' is on, the tag is written again for MP3 and MP3G files. CommitCPChanges has no
                ' case in the first switch, so it only does this rename and save.
                Case FPTs.AppendText, _
                     FPTs.ChangeArtist, FPTs.ChangeDiscID_Entire, FPTs.ChangeDiscID_2Dash, FPTs.ChangeDiscID_1Dash, FPTs.ChangeTitle, _
                     FPTs.CommaAAddToArtist, FPTs.CommaAAddToTitle, _
                     FPTs.CommaADeleteFromArtist, FPTs.CommaADeleteFromTitle, _
                     FPTs.CommaFlipArtistStraight, FPTs.CommaFlipArtistReverse, _
                     FPTs.CommaTheAddToArtist, FPTs.CommaTheAddToTitle, _
                     FPTs.CommaTheDeleteFromArtist, FPTs.CommaTheDeleteFromTitle, _
                     FPTs.CommitCPChanges, _
                     FPTs.CorrectSingleDigitTracks, _
                     FPTs.FolderNameExtract, _
                     FPTs.ForceCapsArtist, _
                     FPTs.ForceCapsBoth, _
                     FPTs.ForceCapsTitle, _
                     FPTs.ForceALLCAPSArtist, FPTs.ForceALLCAPSTitle, _
                     FPTs.ForceLowerCaseArtist, FPTs.ForceLowerCaseTitle, _
                     FPTs.MoveField, FPTs.MP3IDTagsRead, FPTs.Replace, _
                     FPTs.ShiftLeft, _
                     FPTs.ShiftRight, FPTs.SplitField, _
                     FPTs.SwapAT, FPTs.SwapAD, FPTs.SwapTD, FPTs.Trim
                    If RenameCurrentFile(AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID)) = True Then
                        SaveRowValues(0, True)
                        If My.Settings.AutoWriteMP3IDTags AndAlso (FileType = FileTypes.MP3 OrElse FileType = FileTypes.MP3G) Then WriteMP3IDTag(sFilePath)
                    Else
                        AddBadFile(sError, sOFilePath)
                        GoTo SkipFile
                    End If
                Case FPTs.Move, FPTs.Delete
                    ' Removing the row also takes it out of the selection, so the count check at
                    ' SkipFile sees a change and does not deselect the next row.
                    Me.ugTitles.Selected.Rows(0).Delete(False)
                Case Else
                    ' Copy, Convert, Export and MP3IDTagsWrite need no rename here.
                    GoTo SkipFile
            End Select

SkipFile:
            ' When the row is still selected, whether handled or skipped, it is deselected so the
            ' next pass finds the next row at index 0. Without this, the loop would handle the
            ' same row again on every pass.
            If RowCount = Me.ugTitles.Selected.Rows.Count Then Me.ugTitles.Selected.Rows(0).Selected = False
            DisplayTotals()
        Next

        Me.panelProgress.Hide()

        ' The list dialog opens only when the user answers Yes. bMoveBadFiles is checked after
        ' that dialog closes to decide whether MoveBadFiles runs.
        If colBadFiles.Count > 0 Then
            Dim DR As DialogResult

            DR = CType(MsgBox("There were problems encountered with " & colBadFiles.Count.ToString & " file(s)." & vbLf & vbLf & _
                "Would you like to see the list of problem file(s) and the associated error(s)?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle), "Error(s) Encountered"), DialogResult)

            If DR = Windows.Forms.DialogResult.No Then Exit Sub

            Dim frm As New frmBadFiles

            frm.ShowDialog(Me)
            If bMoveBadFiles = True Then MoveBadFiles()
        End If
    End Sub

End Class
