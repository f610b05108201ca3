Imports System.IO

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    Private Sub DisplayTotals()
        lblTotal.Text = "Total: " & dtFiles.Count.ToString
        lblSelected.Text = "Selected: " & ugTitles.Selected.Rows.Count
        lblVisible.Text = "Visible: " & ugTitles.Rows.Count
    End Sub

    ''' <summary>
    ''' Scans My.Settings.ImportPath, adds one row per recognised media file to dtFiles, and records
    ''' skipped files in colBadFiles. Every exit after BeginLoadData passes through CleanUp, so
    ''' EndLoadData always runs.
    ''' </summary>
    Private Sub ImportTitles()
        Dim dirTemp As DirectoryInfo
        Dim dirStack As Collection
        Dim fsItem As FileSystemInfo
        Dim dr As dsFiles.FilesRow
        Dim AddSuccess As Boolean
        Dim sExt As String
        Dim countPass As Long
        Dim ImportCount As Long
        Dim FileCount As Long
        Dim sCleanName As String
        Dim sOrigName As String
        Dim sSearchTerm As String
        Dim sZipTestResults As String

        Dim frmIT As New frmImportTitles
        ' Reset before the dialog. It is checked again inside the file loop, where
        ' Application.DoEvents lets a handler set it.
        Cancelled = False
        frmIT.ShowDialog(Me)

        'First check to see if it was cancelled...
        If Cancelled Then
            Exit Sub
        End If

        dirStack = New Microsoft.VisualBasic.Collection

        countPass = 0
        ImportCount = 0
        FileCount = 0
        sCleanName = ""
        sOrigName = ""
        sExt = ""
        AddSuccess = False
        sZipTestResults = ""
        bSearchOn = False
        colBadFiles.Clear()

        lblMessage.Text = "Reading Files..."
        lbl2.Text = ""

        ProgressBar1.Value = 0
        panelProgress.BringToFront()
        panelProgress.Show()
        Application.DoEvents()

        'disable UI setup for first time load
        ugTitles.BeginUpdate()
        ' The grid is bound to an empty table while dtFiles is being loaded, so it does not redraw
        ' for each added row.
        ugTitles.DataSource = dtBlankTable
        ugTitles.EndUpdate()
        Application.DoEvents()

        If AppendToExisting = False Then
            dtFiles.Clear()
        End If
        Application.DoEvents()

        dtFiles.BeginLoadData()
        Application.DoEvents()

        ' Folders are worked front to back. Subfolders found during a scan are appended at the
        ' end, and the current folder is removed only after its files, so folders are visited
        ' breadth first.
        dirStack.Add(New DirectoryInfo(My.Settings.ImportPath))
        Do
            dirTemp = dirStack.Item(1)
            lblMessage.Text = "Reading Files..."
            lbl2.Text = dirTemp.FullName
            lbl2.Refresh()
            ProgressBar1.Value = 0
            ' Maximum counts folders as well as files, while the bar advances only for files, so
            ' the value never exceeds it. An empty folder sets it to 0.
            ProgressBar1.Maximum = dirTemp.GetFileSystemInfos.Length
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()
            countPass = 0
            For Each fsItem In dirTemp.GetFileSystemInfos
                If TypeOf fsItem Is DirectoryInfo And My.Settings.ImportSubFolders = True Then
                    dirStack.Add(fsItem)
                End If
                If TypeOf fsItem Is FileInfo Then
                    countPass += 1
                    FileCount += 1
                    ProgressBar1.Value = countPass
                    Application.DoEvents()

                    If Cancelled Then
                        Exit Do
                    End If

                    sExt = LCase(fsItem.Extension)
                    'Set FileType 

                    Select Case sExt
                        Case ".avi"
                            FileType = FileTypes.AVI
                        Case ".bin"
                            FileType = FileTypes.BIN
                        Case ".dat"
                            FileType = FileTypes.DAT
                        Case ".divx"
                            FileType = FileTypes.DIVX
                        Case ".flac", ".ogg"
                            FileType = FileTypes.FLAC
                        Case ".flv"
                            FileType = FileTypes.FLV
                        Case ".gvi"
                            FileType = FileTypes.GVI
                        Case ".kar"
                            FileType = FileTypes.KAR
                        Case ".kfn"
                            FileType = FileTypes.KFN
                        Case ".kmf"
                            FileType = FileTypes.KMF
                        Case ".kok"
                            FileType = FileTypes.KOK
                        Case ".mid"
                            FileType = FileTypes.MID
                        Case ".mp3"
                            'test for cdg file
                            sSearchTerm = fsItem.FullName
                            ' Overwrites the last three characters of the path, so "C:\K\Song.mp3"
                            ' becomes "C:\K\Song.cdg". A matching .cdg beside the .mp3 marks it
                            ' MP3G.
                            Mid(sSearchTerm, Len(sSearchTerm) - 2, 3) = "cdg"
                            If File.Exists(sSearchTerm) Then
                                FileType = FileTypes.MP3G
                            Else
                                FileType = FileTypes.MP3
                            End If
                        Case ".m4a"
                            FileType = FileTypes.MP4
                        Case ".mpg", ".mpeg", ".mp4"
                            FileType = FileTypes.MPEG
                        Case ".ots"
                            FileType = FileTypes.OTS
                        Case ".ra", ".ram"
                            FileType = FileTypes.RA
                        Case ".vob"
                            FileType = FileTypes.VOB
                        Case ".wav"
                            FileType = FileTypes.WAV
                        Case ".wma"
                            FileType = FileTypes.WMA
                        Case ".wmv"
                            FileType = FileTypes.WMV
                        Case ".zip"
                            'Test only if we're supposed to...
                            If My.Settings.TestZips Then
                                ' An empty result means the archive passed; any other text is the
                                ' reason listed for the bad file.
                                sZipTestResults = modZip.ZipTest(fsItem.FullName)

                                If sZipTestResults <> "" Then
                                    AddBadFile(sZipTestResults, fsItem.FullName)

                                    Continue For
                                Else
                                    Try
                                        modZip.RenameZipFileContents(fsItem.FullName, Mid(fsItem.Name, 1, fsItem.Name.Length - fsItem.Extension.Length))

                                    Catch ex As Exception
                                        AddBadFile("Error renaming files within zip file", fsItem.FullName)

                                        Continue For
                                    End Try
                                End If
                            End If

                            ' This is also reached when TestZips is off, so unchecked archives are
                            ' still typed as MP3GZIP.
                            FileType = FileTypes.MP3GZIP
                        Case Else
                            ' Files with any other extension are skipped without being listed as
                            ' bad.
                            GoTo NextLoop
                    End Select

                    'Now the file is on our limited list, gather info...
                    Try
                        ' The ReadOnly bit is cleared only when it is set. A failure here lists
                        ' the file and skips it.
                        If (GetAttr(fsItem.FullName) And FileAttribute.ReadOnly) <> 0 Then SetAttr(fsItem.FullName, GetAttr(fsItem.FullName) And (Not FileAttribute.ReadOnly))
                    Catch ex As Exception
                        AddBadFile("Error accessing file attributes", fsItem.FullName)

                        Continue For
                    End Try
                    ' Only the last extension is removed: "A.B.mp3" becomes "A.B".
                    sCleanName = Mid(fsItem.Name, 1, fsItem.Name.Length - fsItem.Extension.Length)
                    sOrigName = sCleanName
                    sCleanName = RemoveExtraSpaces(sCleanName)

                    'Send filename in for translation...
                    sCleanName = ParseSong(My.Settings.TitleFormat, sCleanName)

                    'If they're not saving the new filename, rename now...
                    If My.Settings.SafeNameOn = False Then
                        sFilePath = fsItem.FullName
                        ' With SafeNameOn off, the file is renamed on disk before its row is
                        ' built. A failed rename skips the row.
                        If Not RenameCurrentFile(sCleanName) Then
                            AddBadFile("Error Renaming File", fsItem.FullName)

                            Continue For
                        End If
                    End If

                    'Add new Row into the table
                    dr = dtFiles.NewFilesRow

                    'Test if options requires Storing original filename
                    If My.Settings.SafeNameOn = True Then
                        ' CP marks rows whose parsed name differs from the name on disk.
                        ' AddSuccess is never reset inside the loop, so one such row is enough to
                        ' show the CP column.
                        If sCleanName <> sOrigName Then
                            dr.CP = True
                            AddSuccess = True
                        Else
                            dr.CP = False
                        End If
                        dr.FileName = sOrigName
                        dr.FullPath = dirTemp.FullName & "\" & sOrigName & sExt

                    Else
                        dr.CP = False
                        dr.FileName = sCleanName
                        ' The path uses the new name because the file was already renamed above.
                        dr.FullPath = dirTemp.FullName & "\" & sCleanName & sExt
                    End If

                    dr.DiscID = sDiscID
                    dr.Artist = sArtist
                    dr.Title = sTitle
                    dr.FileType = FileTypeName(FileType)
                    dr.TitleFormat = TitleFormatName(My.Settings.TitleFormat)
                    ' Size is in whole kilobytes, rounded down, so 1536 bytes gives 1. FileLen
                    ' reads the path just stored, so that path must match the file as it now
                    ' exists.
                    dr.Size = Int(FileLen(dr.FullPath) / 1024)
                    dr.iFileType = FileType
                    dr.iTitleFormat = My.Settings.TitleFormat
                    dtFiles.AddFilesRow(dr)
                    ImportCount += 1

                    ' The tenth added row ends the whole import, across all folders. Jumping to
                    ' CleanUp still closes the data load.
                    If Licensed = False And ImportCount >= 10 Then
                        MsgBox(10.ToString + " file trial mode limit." + _
                            vbCrLf + vbCrLf + "Please activate the program" + _
                            vbCrLf + " to unlock this limit.", MsgBoxStyle.Information, "Trial Mode Limitation")
                        GoTo CleanUp
                    End If  'end trial mode opening
                End If

NextLoop:

            Next      'This goes with for each FILE loop

            dirStack.Remove(1)

        Loop While dirStack.Count > 0

CleanUp:
        panelProgress.Show()
        lblMessage.Text = "Cleaning Up..."
        lbl2.Text = ""
        panelProgress.Refresh()

        dtFiles.EndLoadData()
        Application.DoEvents()

        lblMessage.Text = "Loading Data into Grid..."
        panelProgress.Refresh()

        ' Search modes are cleared because the grid is reloaded from the new data.
        bSearchOn = False
        bDupSearch = False
        bDDupSearch = False

        ShowData()
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not AddSuccess
        My.Settings.cvCP = AddSuccess
        'This will fail with more than one band, but since it's
        'a one table app this should be a non-issue...
        SaveFormSettings()
        panelProgress.Hide()

        If colBadFiles.Count > 0 Then
            Dim iAnswer As DialogResult
            Dim frmBF As frmBadFiles

            iAnswer = MsgBox("Import Process Complete" & vbLf & vbLf & _
                      colBadFiles.Count & " files failed processing and were not imported.  Would you like to see a list of them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)

            If iAnswer = DialogResult.Yes Then
                frmBF = New frmBadFiles

                frmBF.ShowDialog(Me)

                If bMoveBadFiles Then
                    MoveBadFiles()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns how many separators were found. It leaves their 1-based start positions in iSP(1..n)
    ''' and the matched text in sSeparator, and ParseSong relies on all three. " - " wins at any
    ''' count. " -- " counts only when it occurs exactly twice. Otherwise every single dash counts.
    ''' Example: "SC1234 - Artist - Title" returns 2, with iSP(1)=7 and iSP(2)=16.
    ''' </summary>
    Private Function FormatCheck(ByVal FileName As String) As Integer
        'Checks to see which file naming format we are using
        'defaults to "-" if none other found.
        Dim nCTR As Integer
        Dim x1 As Integer

        ' With no dash at all, sSeparator and iSP keep what the previous call left, so callers
        ' must test for 0 before using them.
        If InStr(FileName, "-") = 0 Then
            'no separators use...
            Return 0
        End If

        'first test for " - "...
        nCTR = 0

        For x1 = 1 To Len(FileName) - 3
            If Mid(FileName, x1, 3) = " - " Then
                nCTR += 1
                iSP(nCTR) = x1
            End If
        Next

        If nCTR > 0 Then
            sSeparator = " - "
            Return nCTR
        Else
            nCTR = 0
            'Test for " -- "
            For x1 = 1 To Len(FileName) - 4
                If Mid(FileName, x1, 4) = " -- " Then
                    nCTR += 1
                    iSP(nCTR) = x1
                End If
            Next
            If nCTR = 2 Then
                sSeparator = " -- "
                Return nCTR
            Else
                ' When " -- " occurs any number of times other than two, the single-dash scan
                ' below counts each of its dashes separately.
                nCTR = 0

                'now test for "-"
                For x1 = 1 To Len(FileName) - 1
                    If Mid(FileName, x1, 1) = "-" Then
                        nCTR += 1
                        iSP(nCTR) = x1
                    End If
                Next

                sSeparator = "-"
                Return nCTR
            End If
        End If
    End Function

    ''' <summary>
    ''' Besides returning the assembled name, this sets sDiscID, sArtist and sTitle, which
    ''' ImportTitles copies into the new row. "!" marks a field that could not be found.
    ''' </summary>
    Private Function ParseSong(ByVal TF As TitleFormats, ByVal FileNameMinusExt As String) As String
        ' ON ENTRY the FileName has NO EXTENSION

        Dim S As String
        Dim x1 As Integer
        Dim x2 As Integer
        Dim nFormatCheckResult As Integer

        S = FileNameMinusExt

        'replace underscores with spaces...
        S = Replace(S, "_", " ")
        nFormatCheckResult = FormatCheck(S)

        If nFormatCheckResult = 0 Then
            'Just put the entire file name in.
            sTitle = S
            sArtist = "!"
            sDiscID = "!"

            GoTo NoParse
        End If

        ' This is set only after the zero check, because sSeparator is not refreshed when the name
        ' has no dash.
        iSL = sSeparator.Length

        ' A Mid call with a negative length or a start below 1 throws and lands in the Catch,
        ' which keeps the whole name as the title.
        Try
            '***Remember - DiscID, Artist, then Title...
            Select Case TF
                Case TitleFormats.MP3G_Standard
                    ' standard
                    Select Case nFormatCheckResult

                        Case 1
                            X = InStr(S, " ", CompareMethod.Text)

                            If X = 0 Then
                                'There are no spaces in this entire filename
                                sTitle = S
                                sArtist = "!"
                                sDiscID = "!"
                                GoTo NoParse              '---------------------------
                            End If


                            'now we have at least one space in front of our dash...
                            If Mid(S, X, iSL) = sSeparator Then
                                ' "Title  -  Artist" format
                                sDiscID = Mid(S, 1, X - 1)
                                ' Example "SC1234 - Title": X=7 and iSL=3, so the title starts at
                                ' 10 with length 14-9=5, and "SC1234" becomes the DiscID.
                                sTitle = Mid(S, X + (iSL), Len(S) - (X + iSL - 1))
                                sArtist = "!"
                            Else
                                'there is at least one space in front of our dash...
                                sDiscID = Mid(S, 1, X - 1)
                                S = Mid(S, X + 1, Len(S) - X)
                                X = iSP(1)
                                sArtist = Mid(S, 1, X - 1)
                                sTitle = Mid(S, X + (iSL))
                            End If


                        Case Else
                            If iSL > 1 Then
                                ' separator length > 1 means space(s) and dash(es)
                                ' exist... 
                                'Copy characters up to first dash...
                                sDiscID = Mid(S, 1, iSP(1) - 1)
                                ' Only the first two separators are used; any later ones stay
                                ' inside the title. Example "SC1234 - Artist - Title": iSP 7 and
                                ' 16 give Mid(S,10,6)="Artist", and the title starts at 19.
                                sArtist = Mid(S, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                                sTitle = Mid(S, iSP(2) + iSL)

                                GoTo NoParse
                            Else
                                ' separator length = 1 means dash(es) exist but no spaces exist...
                                If nFormatCheckResult = 2 Then
                                    ' With exactly two single dashes, the DiscID keeps everything
                                    ' before the second one, so a dash inside it survives.
                                    ' "SC-1234-Title" gives DiscID "SC-1234", title "Title" and no
                                    ' artist.
                                    x1 = 0
                                    For X = 1 To Len(S)
                                        If Mid(S, X, iSL) = sSeparator Then
                                            x1 += 1
                                            If x1 = 2 Then Exit For
                                        End If
                                    Next

                                    sDiscID = Mid(S, 1, X - 1)
                                    S = Mid(S, X + (iSL), Len(S) - (X + iSL - 1))
                                    sTitle = S
                                    sArtist = "!"

                                    GoTo NoParse                  '-----------------------------
                                End If

                                If nFormatCheckResult = 3 Or nFormatCheckResult = 4 Then
                                    ' This stops at dash number count-1, so exactly one dash
                                    ' remains between artist and title. "SC-1234-Artist-Title" (3
                                    ' dashes) gives "SC-1234", "Artist" and "Title".
                                    x1 = 0
                                    For X = 1 To Len(S)
                                        If Mid(S, X, iSL) = sSeparator Then
                                            x1 += 1
                                            If x1 = nFormatCheckResult - 1 Then Exit For
                                        End If
                                    Next
                                    'copy to first dash position found...
                                    sDiscID = Mid(S, 1, X - 1)
                                    S = Mid(S, X + (iSL), Len(S) - (X + iSL - 1))
                                    'S now contains the first two fields
                                    For X = 2 To Len(S) - iSL
                                        If Mid(S, X, iSL) = sSeparator Then Exit For
                                    Next
                                    sArtist = Mid(S, 1, X - 1)
                                    ' X + 1 skips the one-character separator.
                                    sTitle = Mid(S, X + 1)

                                    GoTo NoParse
                                End If

                                If nFormatCheckResult > 4 Then
                                    ' With more than four dashes, the DiscID ends at the second
                                    ' dash, and every dash after the artist stays in the title.
                                    x2 = 0
                                    For X = 1 To Len(S)
                                        If Mid(S, X, iSL) = sSeparator Then
                                            x2 += 1
                                            If x2 = 2 Then Exit For
                                        End If
                                    Next

                                    sDiscID = Mid(S, 1, X - 1)
                                    S = Mid(S, X + (iSL), Len(S) - (X + iSL - 1))
                                    For X = 2 To Len(S) - iSL
                                        If Mid(S, X, iSL) = sSeparator Then Exit For
                                    Next
                                    sArtist = Mid(S, 1, X - 1)
                                    sTitle = Mid(S, X + 1)

                                    GoTo NoParse
                                End If
                            End If

                            GoTo NoParse

                    End Select

                    'Format being only one space separated
                Case TitleFormats.MP3G_Baltimore
                    'Title  Disk ID
                    If nFormatCheckResult <> 1 Then
                        'No separators OR separators are correct...
                        sTitle = S
                        sArtist = "!"
                        sDiscID = "!"
                        GoTo NoParse                    '-----------------------------------
                    End If

                    ' This searches backwards from the second-to-last character for the last
                    ' space; the text after it becomes the DiscID.
                    X = S.Length - 1
                    Do While X >= 2
                        If Mid(S, X, 1) = " " Then Exit Do
                        X -= 1
                    Loop

                    sDiscID = Mid(S, X + 1, S.Length - X)
                    S = Mid(S, 1, X - 1)
                    ' iSP(1) is still valid after S was shortened, because only text after the
                    ' separator was cut. Example "Title - Artist SC1234" gives DiscID "SC1234",
                    ' title "Title" and artist "Artist".
                    X = iSP(1)
                    sTitle = Mid(S, 1, X - 1)
                    sArtist = Mid(S, X + (iSL))

                    GoTo NoParse

                Case TitleFormats.MP3G_DTA
                    'recommended for safe-name use...

                    'DiscID - Title - Artist
                    If nFormatCheckResult <> 2 Then
                        sTitle = S
                        sArtist = "!"
                        sDiscID = "!"
                        GoTo NoParse                            '--------------------------------------
                    End If

                    sDiscID = Mid(S, 1, iSP(1) - 1)
                    ' With " - " or " -- ", this length takes one extra character, the space
                    ' before the next separator, which Trim removes at NoParse.
                    sTitle = Mid(S, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL - 1))
                    sArtist = Mid(S, iSP(2) + iSL)

                    GoTo NoParse

                Case TitleFormats.MP3G_ATD                        'Artist - Title - DiscID
                    If nFormatCheckResult <> 2 Then
                        sTitle = S
                        sArtist = "!"
                        sDiscID = "!"
                        GoTo NoParse                            '----------------------------------
                    End If

                    sArtist = Mid(S, 1, iSP(1) - 1)
                    sTitle = Mid(S, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL - 1))
                    sDiscID = Mid(S, iSP(2) + iSL)

                    GoTo NoParse

                Case TitleFormats.MP3G_TAD
                    ' second most recommended for safe-name version *

                    'Title - Artist - DiscID
                    If nFormatCheckResult <> 2 Then
                        sTitle = S
                        sArtist = "!"
                        sDiscID = "!"
                        GoTo NoParse                        '----------------------------
                    End If

                    sTitle = Mid(S, 1, iSP(1) - 1)
                    sArtist = Mid(S, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL - 1))
                    sDiscID = Mid(S, iSP(2) + iSL)

                    GoTo NoParse

                Case TitleFormats.MP3_AT
                    ' *  Artist - Title  

                    sDiscID = ""
                    If nFormatCheckResult < 1 Then
                        sTitle = S
                        sArtist = "!"
                        GoTo NoParse                        '------------------
                    End If

                    ' One separator is enough here. The text after the first one, further
                    ' separators included, goes to the second field.
                    sArtist = Mid(S, 1, iSP(1) - 1)
                    sTitle = Mid(S, iSP(1) + iSL)

                    GoTo NoParse

                Case TitleFormats.MP3_TA
                    ' * Title - Artist 

                    sDiscID = ""
                    If nFormatCheckResult < 1 Then
                        sTitle = S
                        sArtist = "!"
                        GoTo NoParse                     '------------------
                    End If

                    ' This is the same split as MP3_AT with the two fields swapped.
                    sTitle = Mid(S, 1, iSP(1) - 1)
                    sArtist = Mid(S, iSP(1) + iSL)

                    GoTo NoParse

                Case TitleFormats.MP3G_D_AT
                    ' DiscID_ArtistTitle
                    If nFormatCheckResult <> 1 Then
                        sTitle = S
                        sArtist = "!"
                        sDiscID = "!"
                        GoTo NoParse                 '-----------------------
                    End If

                    X = iSP(1)
                    sArtist = Mid(S, 1, X - 1)
                    ' This skips three characters, the length of " - ". Example "SC1234 Artist -
                    ' Title": the part before the separator, "SC1234 Artist", is then split at its
                    ' first space into DiscID "SC1234" and artist "Artist".
                    sTitle = Mid(S, X + 3)

                    'find first "space" in Artist and backup...
                    For X = 2 To sArtist.Length - 1
                        If Mid(sArtist, X, 1) = " " Then Exit For
                    Next
                    sDiscID = Mid(sArtist, 1, X - 1)
                    sArtist = Mid(sArtist, X + 1)

                    GoTo NoParse

            End Select

        Catch ex As Exception
            sDiscID = "!"
            sArtist = "!"
            sTitle = S
        End Try

NoParse:

        ' The DiscID is upper-cased; "!" placeholders pass through unchanged.
        sDiscID = UCase(Trim(sDiscID))
        sArtist = Trim(sArtist)
        sTitle = Trim(sTitle)
        If My.Settings.AutoCaps Then
            AutoCapitalize(sArtist)
            AutoCapitalize(sTitle)
        End If

        ParseSong = AssembleFileName(TF, sArtist, sTitle, sDiscID)

    End Function

End Class
