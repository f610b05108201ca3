Imports UltraID3Lib
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Xceed.Zip
Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Duplicate-search modes take priority over MediaSearchString: while either flag is set, only
    ''' rows with VisFlag = 1 are shown and any text filter is ignored.
    ''' </summary>
    Private Sub ShowData()
        If bDupSearch Or bDDupSearch Then
            dvSongs = New DataView(dtFiles, "VisFlag = 1", "", DataViewRowState.CurrentRows)
           
            ugTitles.DataSource = dvSongs
            ugTitles.DataBind()
        Else
            If Not MediaSearchString = "" Then
                dvSongs = New DataView(dtFiles, MediaSearchString, "", DataViewRowState.CurrentRows)
                ugTitles.DataSource = dvSongs
                ugTitles.DataBind()
            Else
                ugTitles.DataSource = dtFiles
                ugTitles.DataBind()
            End If
        End If


        ' Column settings are reapplied after every bind because rebinding rebuilds the band
        ' layout; the hidden columns hold internal codes, while FileType and TitleFormat show
        ' their readable names.
        ugTitles.DisplayLayout.Bands(0).Columns("iFileType").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("iTitleFormat").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("FilesID").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("VisFlag").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Style = ColumnStyle.CheckBox
        SetContextMenu()
        DisplayTotals()
        ' The stop button only appears while a duplicate search is driving the view.
        menuStopSearch.Visible = bDupSearch Or bDDupSearch


    End Sub
    Private Sub DisplayTotals()
        ' Total counts every row in the table, while Visible counts grid rows after any view
        ' filter, so the two differ whenever a filter or duplicate search is active.
        lblTotal.Text = "Total: " & dtFiles.Count.ToString
        lblSelected.Text = "Selected: " & ugTitles.Selected.Rows.Count
        lblVisible.Text = "Visible: " & ugTitles.Rows.Count
    End Sub

    ''' <summary>
    ''' Imports files from My.Settings.ImportPath into dtFiles, classifying each by extension,
    ''' parsing its name with ParseSong, optionally renaming it on disk, and recording failures in
    ''' colBadFiles for the report at the end.
    ''' </summary>
    Private Sub ImportTitles()
        Dim frmImpT As New frmImportTitles
        ' Cancelled is cleared before the dialog and read both after it and once per file during
        ' the scan, so stale state from an earlier run cannot abort this one.
        Cancelled = False
        frmImpT.ShowDialog(Me)

        If Cancelled Then Exit Sub


        ' Used as a first-in, first-out queue of folders: item 1 is scanned and then removed, and
        ' subfolders are appended to the end, so the walk is breadth-first.
        Dim colDirs As New Collection


        Dim dirInfo As DirectoryInfo

        Dim fileCounter As Long = 0
        Dim countB As Long = 0
        Dim NumImported As Long = 0
        Dim sFileExt As String = ""
        Dim sFileNameNoExt As String = ""
        Dim sNewFileName As String = ""
        ' Becomes True once any row's parsed name differs from its name on disk; it decides at the
        ' end whether the CP column is shown.
        Dim cp As Boolean = False
        Dim sBadFN As String = ""

        bSearchOn = False
        colBadFiles.Clear()
        lblMessage.Text = "Reading Files..."
        lbl2.Text = ""
        ProgressBar1.Value = 0
        panelProgress.BringToFront()
        panelProgress.Show()
        Application.DoEvents()


        ' The grid is pointed at an empty table while rows are loaded so it does not react to each
        ' row added to dtFiles.
        ugTitles.BeginUpdate()

        ugTitles.DataSource = dtBlankTable

        ugTitles.EndUpdate()
        Application.DoEvents()


        ' When appending, existing rows stay and new rows are added after them.
        If Not AppendToExisting Then
            dtFiles.Clear()

        End If
        Application.DoEvents()

        ' BeginLoadData turns off notifications, index maintenance and constraints until the
        ' matching EndLoadData after ExitForm, which every exit path reaches.
        dtFiles.BeginLoadData()
        Application.DoEvents()

        colDirs.Add(New System.IO.DirectoryInfo(My.Settings.ImportPath))


        ' Do...Loop While runs the root folder once before testing the queue.
        Do
            dirInfo = colDirs.Item(1)


            lblMessage.Text = "Reading Files..."
            lbl2.Text = dirInfo.FullName
            lbl2.Refresh()
            ProgressBar1.Value = 0
            ' The maximum counts folders as well as files, but the bar only advances on files, so
            ' in folders with subfolders it stops short of full.
            Try
                ProgressBar1.Maximum = dirInfo.GetFileSystemInfos.Length
            Catch ex As Exception
                ' A folder that cannot be read is reported and skipped.
                AddBadFile("Error reading folder", dirInfo.FullName)
                colDirs.Remove(1)
                Continue Do
            End Try
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            countB = 0


            For Each fsi As FileSystemInfo In dirInfo.GetFileSystemInfos

                ' Subfolders are queued only when ImportSubFolders is on; otherwise only the top
                ' folder is scanned.
                If TypeOf fsi Is DirectoryInfo And My.Settings.ImportSubFolders = True Then

                    colDirs.Add(fsi)
                End If

                If TypeOf fsi Is FileInfo Then

                    countB = countB + 1

                    fileCounter = fileCounter + 1


                    ProgressBar1.Value = countB

                    Application.DoEvents()

                    ' Jumping to ExitForm keeps the rows already added and still runs the cleanup
                    ' and grid reload.
                    If Cancelled Then GoTo ExitForm

                    ' Lower-casing makes the match case-insensitive; the lower-case extension is
                    ' also what the row's FullPath is built with.
                    sFileExt = LCase(fsi.Extension)


                    Select Case sFileExt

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
                        Case ".mdi", ".mid"
                            FileType = FileTypes.MID
                        Case ".mp3"
                            ' An MP3 counts as MP3G when a CDG file with the same base name sits
                            ' beside it: the Mid statement overwrites the last three characters,
                            ' so "song.mp3" is probed as "song.cdg".
                            Dim sCDGFN As String = fsi.FullName
                            Mid(sCDGFN, Len(sCDGFN) - 2, 3) = "cdg"
                            If File.Exists(sCDGFN) Then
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
                            ' With TestZips off a zip is neither tested nor renamed inside and
                            ' goes straight to MP3GZIP; with it on, a non-empty ZipTest result is
                            ' the failure reason recorded for that file.
                            If My.Settings.TestZips Then

                                sBadFN = ZipTest(fsi.FullName)
                                If Not sBadFN = "" Then
                                    AddBadFile(sBadFN, fsi.FullName)
                                    Continue For
                                Else
                                    ''rename the contents of the zip file
                                    Try
                                        ' The entries inside the archive are renamed after the
                                        ' zip's own base name, which is its name with the
                                        ' extension length cut off.
                                        RenameZipFileContents(fsi.FullName, Mid(fsi.Name, 1, fsi.Name.Length - fsi.Extension.Length))
                                    Catch ex As Exception
                                        AddBadFile("Error renaming files within zip file", fsi.FullName)
                                        Continue For

                                    End Try

                                End If

                            End If

                            FileType = FileTypes.MP3GZIP


                        ' Files with any other extension are skipped silently: they are neither
                        ' imported nor reported as bad, though they have already been counted for
                        ' progress.
                        Case Else
                            Continue For

                    End Select


                    Try
                        ' The read-only bit is cleared before any rename; if the attributes cannot
                        ' be read or written, the file is reported and skipped.
                        If (GetAttr(fsi.FullName) And FileAttribute.ReadOnly) <> 0 Then SetAttr(fsi.FullName, GetAttr(fsi.FullName) And Not FileAttribute.ReadOnly)

                    Catch ex As Exception

                        AddBadFile("Error accessing file attributes", fsi.FullName)

                        Continue For
                    End Try

                    sFileNameNoExt = Mid(fsi.Name, 1, fsi.Name.Length - fsi.Extension.Length)
                    ' sNewFileName keeps the untouched original base name, while sFileNameNoExt
                    ' becomes the parsed, reassembled name.
                    sNewFileName = sFileNameNoExt
                    sFileNameNoExt = RemoveExtraSpaces(sFileNameNoExt)
                    ' ParseSong also leaves the parsed parts in the shared sDiscID, sArtist and
                    ' sTitle fields, which the new row reads further down.
                    sFileNameNoExt = ParseSong(My.Settings.TitleFormat, sFileNameNoExt)
                    If Not My.Settings.SafeNameOn Then
                        ' RenameCurrentFile works on the shared sFilePath, so this must be set
                        ' before the call.
                        sFilePath = fsi.FullName
                        If Not RenameCurrentFile(sFileNameNoExt) Then
                            AddBadFile("Error Renaming File", fsi.FullName)

                            Continue For
                        End If
                    End If

                    Dim NewRow As dsFiles.FilesRow = dtFiles.NewFilesRow

                    ' In safe-name mode nothing is renamed on disk: the row keeps the original
                    ' name and path, and CP marks rows whose proposed name differs.
                    If My.Settings.SafeNameOn Then

                        If Not sFileNameNoExt = sNewFileName Then
                            NewRow.CP = True
                            cp = True

                        Else
                            NewRow.CP = False
                        End If

                        NewRow.FileName = sNewFileName
                        NewRow.FullPath = dirInfo.FullName & "\" & sNewFileName & sFileExt
                    Else

                        NewRow.CP = False
                        NewRow.FileName = sFileNameNoExt
                        NewRow.FullPath = dirInfo.FullName & "\" & sFileNameNoExt & sFileExt
                    End If

                    NewRow.DiscID = sDiscID
                    NewRow.Artist = sArtist
                    NewRow.Title = sTitle
                    NewRow.FileType = FileTypeName(FileType)
                    NewRow.TitleFormat = TitleFormatName(My.Settings.TitleFormat)
                    ' Size is stored in whole kilobytes, truncated: 2,500,000 bytes / 1024 =
                    ' 2441.4, stored as 2441.
                    NewRow.Size = Int(FileLen(NewRow.FullPath) / 1024)
                    NewRow.iFileType = FileType
                    NewRow.iTitleFormat = My.Settings.TitleFormat

                    dtFiles.AddFilesRow(NewRow)

                    NumImported = NumImported + 1


                    ' Only rows actually added count toward the trial limit, so skipped and failed
                    ' files do not use it up; the tenth added row ends the import.
                    If Not Licensed And NumImported >= 10 Then
                        MsgBox(10.ToString & " file trial mode limit." & vbNewLine _
                               & vbNewLine & "Please activate the program" & vbNewLine & _
                               " to unlock this limit.", MsgBoxStyle.Information, "Trial Mode Limitation")

                        GoTo ExitForm
                    End If
                End If
            Next
            colDirs.Remove(1)
        Loop While colDirs.Count > 0

ExitForm:
        panelProgress.Show()
        lblMessage.Text = "Cleaning Up..."
        lbl2.Text = ""
        panelProgress.Refresh()
        dtFiles.EndLoadData()

        Application.DoEvents()

        lblMessage.Text = "Loading Data into Grid..."
        panelProgress.Refresh()
        ' Clearing the search flags makes ShowData bind the full table, or the MediaSearchString
        ' filter if one is set, rather than a duplicate view.
        bSearchOn = False      
        bDupSearch = False
        bDDupSearch = False
        ShowData()

      
        ' The CP column is shown only when at least one imported row has a proposed rename, and
        ' that choice is saved with the form settings.
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not cp
        My.Settings.cvCP = cp
        SaveFormSettings()

        panelProgress.Hide()

        If colBadFiles.Count > 0 Then

            Dim dr As DialogResult = MsgBox("Import Process Complete" & vbLf & vbLf & _
                                                colBadFiles.Count & " files failed processing and were not imported.  Would you like to see a list of them?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
            If dr = DialogResult.Yes Then
                Dim frmBF As New frmBadFiles
                frmBF.ShowDialog(Me)

                ' bMoveBadFiles is read only after the bad-files dialog closes.
                If bMoveBadFiles Then MoveBadFiles()
            End If


        End If

       
    End Sub

    ''' <summary>
    ''' Counts separators in a name and records their 1-based start positions in iSP(1..count),
    ''' setting sSeparator for ParseSong. " - " wins if it occurs at all; " -- " is used only when
    ''' it occurs exactly twice; otherwise single dashes are counted. Example: "AB12-03 - Artist -
    ''' Song" gives 2, with iSP(1) = 8 and iSP(2) = 17.
    ''' </summary>
    Private Function FormatCheck(ByVal FileName As String) As Integer
        ' A name with no dash returns 0 without touching sSeparator or iSP.
        If InStr(FileName, "-") = 0 Then
            Return 0
        End If

        Dim iCount As Integer = 0
        Dim i As Integer

        For i = 1 To Len(FileName) - 3
            If Mid(FileName, i, 3) = " - " Then
                iCount = iCount + 1
                iSP(iCount) = i
            End If
        Next
        If iCount > 0 Then
            sSeparator = " - "
            Return iCount
        End If

        iCount = 0
        For i = 1 To Len(FileName) - 4
            If Mid(FileName, i, 4) = " -- " Then
                iCount = iCount + 1
                iSP(iCount) = i
            End If
        Next
        ' Any count of " -- " other than exactly two falls through to counting single dashes.
        If iCount = 2 Then
            sSeparator = " -- "
            Return iCount
        End If

        iCount = 0
        For i = 1 To Len(FileName) - 1
            If Mid(FileName, i, 1) = "-" Then
                iCount = iCount + 1
                iSP(iCount) = i
            End If
        Next
        sSeparator = "-"
        Return iCount
    End Function

    ''' <summary>
    ''' Splits a base name into disc ID, artist and title according to the title format, stores them
    ''' in the shared sDiscID, sArtist and sTitle fields, and returns the name rebuilt by
    ''' AssembleFileName. A field that cannot be found is set to "!".
    ''' </summary>
    Private Function ParseSong(ByVal TF As TitleFormats, ByVal FileNameMinusExt As String) As String
        Dim sName As String = FileNameMinusExt
        ' Underscores count as spaces, so separator positions in iSP refer to this converted name.
        sName = Replace(sName, "_", " ")

        Dim iSepCount As Integer = FormatCheck(sName)

        If iSepCount = 0 Then
            sTitle = sName
            sArtist = "!"
            sDiscID = "!"
        Else
            iSL = sSeparator.Length
            Dim iFound1 As Integer
            Dim iFound2 As Integer
            Dim iFound3 As Integer
            Try
                Select Case TF
                    Case TitleFormats.MP3G_Standard
                        ' With one separator, the first space decides the layout. "AB12 - Song"
                        ' gives disc "AB12" and title "Song". "AB12 Artist - Song" gives disc
                        ' "AB12"; X = iSP(1) - X = 12 - 5 = 7 re-bases the separator into the
                        ' shortened "Artist - Song", so the artist is "Artist" and the title
                        ' starts at 10.
                        If iSepCount = 1 Then
                            X = InStr(sName, " ", CompareMethod.Text)
                            If X = 0 Then
                                sTitle = sName
                                sArtist = "!"
                                sDiscID = "!"
                            ElseIf Mid(sName, X, iSL) = sSeparator Then
                                sDiscID = Mid(sName, 1, X - 1)
                                sTitle = Mid(sName, X + iSL, Len(sName) - (X + iSL - 1))
                                sArtist = "!"
                            Else
                                sDiscID = Mid(sName, 1, X - 1)
                                sName = Mid(sName, X + 1, Len(sName) - X)
                                X = iSP(1) - X
                                sArtist = Mid(sName, 1, X - 1)
                                sTitle = Mid(sName, X + iSL)
                            End If
                        ElseIf iSL > 1 Then
                            sDiscID = Mid(sName, 1, iSP(1) - 1)
                            sArtist = Mid(sName, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sTitle = Mid(sName, iSP(2) + iSL)
                        Else
                            ' Single dashes with two separators: the disc ID runs up to the second
                            ' dash and the rest is the title, so "AB-12-Song" gives disc "AB-12"
                            ' and title "Song".
                            If iSepCount = 2 Then
                                iFound1 = 0
                                For X = 1 To Len(sName)
                                    If Mid(sName, X, iSL) = sSeparator Then
                                        iFound1 = iFound1 + 1
                                        If iFound1 = 2 Then Exit For
                                    End If
                                Next
                                sDiscID = Mid(sName, 1, X - 1)
                                sName = Mid(sName, X + iSL, Len(sName) - (X + iSL - 1))
                                sTitle = sName
                                sArtist = "!"
                            End If

                            ' With three or four dashes, the disc ID runs to the second-to-last
                            ' dash and the artist to the next one: "AB-12-Artist-Song" gives
                            ' "AB-12", "Artist" and "Song".
                            If iSepCount = 3 Or iSepCount = 4 Then
                                iFound2 = 0
                                For X = 1 To Len(sName)
                                    If Mid(sName, X, iSL) = sSeparator Then
                                        iFound2 = iFound2 + 1
                                        If iFound2 = iSepCount - 1 Then Exit For
                                    End If
                                Next
                                sDiscID = Mid(sName, 1, X - 1)
                                sName = Mid(sName, X + iSL, Len(sName) - (X + iSL - 1))
                                For X = 2 To Len(sName) - iSL
                                    If Mid(sName, X, iSL) = sSeparator Then Exit For
                                Next
                                sArtist = Mid(sName, 1, X - 1)
                                sTitle = Mid(sName, X + 1)
                            End If

                            ' With more than four dashes, the disc ID takes the first two
                            ' dash-separated pieces, the artist the next piece, and the title
                            ' keeps all the remaining dashes.
                            If iSepCount > 4 Then
                                iFound3 = 0
                                For X = 1 To Len(sName)
                                    If Mid(sName, X, iSL) = sSeparator Then
                                        iFound3 = iFound3 + 1
                                        If iFound3 = 2 Then Exit For
                                    End If
                                Next
                                sDiscID = Mid(sName, 1, X - 1)
                                sName = Mid(sName, X + iSL, Len(sName) - (X + iSL - 1))
                                For X = 2 To Len(sName) - iSL
                                    If Mid(sName, X, iSL) = sSeparator Then Exit For
                                Next
                                sArtist = Mid(sName, 1, X - 1)
                                sTitle = Mid(sName, X + 1)
                            End If
                        End If

                    ' Title - Artist followed by a space and a disc ID: the last space gives the
                    ' disc ID. Because only the end of the name is cut off, iSP(1) still points at
                    ' the separator in the shortened name.
                    Case TitleFormats.MP3G_Baltimore
                        If iSepCount <> 1 Then
                            sTitle = sName
                            sArtist = "!"
                            sDiscID = "!"
                        Else
                            For X = sName.Length - 1 To 2 Step -1
                                If Mid(sName, X, 1) = " " Then Exit For
                            Next
                            sDiscID = Mid(sName, X + 1, sName.Length - X)
                            sName = Mid(sName, 1, X - 1)
                            X = iSP(1)
                            sTitle = Mid(sName, 1, X - 1)
                            sArtist = Mid(sName, X + iSL)
                        End If

                    ' The DTA, ATD and TAD formats need exactly two separators and take the three
                    ' fields in the order their names spell.
                    Case TitleFormats.MP3G_DTA
                        If iSepCount <> 2 Then
                            sTitle = sName
                            sArtist = "!"
                            sDiscID = "!"
                        Else
                            sDiscID = Mid(sName, 1, iSP(1) - 1)
                            sTitle = Mid(sName, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sArtist = Mid(sName, iSP(2) + iSL)
                        End If

                    Case TitleFormats.MP3G_ATD
                        If iSepCount <> 2 Then
                            sTitle = sName
                            sArtist = "!"
                            sDiscID = "!"
                        Else
                            sArtist = Mid(sName, 1, iSP(1) - 1)
                            sTitle = Mid(sName, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sDiscID = Mid(sName, iSP(2) + iSL)
                        End If

                    Case TitleFormats.MP3G_TAD
                        If iSepCount <> 2 Then
                            sTitle = sName
                            sArtist = "!"
                            sDiscID = "!"
                        Else
                            sTitle = Mid(sName, 1, iSP(1) - 1)
                            sArtist = Mid(sName, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sDiscID = Mid(sName, iSP(2) + iSL)
                        End If

                    ' The plain MP3 formats carry no disc ID, so it is set empty rather than "!"
                    ' and only the first separator is used; any later separators stay in the
                    ' second field.
                    Case TitleFormats.MP3_AT
                        sDiscID = ""
                        If iSepCount < 1 Then
                            sTitle = sName
                            sArtist = "!"
                        Else
                            sArtist = Mid(sName, 1, iSP(1) - 1)
                            sTitle = Mid(sName, iSP(1) + iSL)
                        End If

                    Case TitleFormats.MP3_TA
                        sDiscID = ""
                        If iSepCount < 1 Then
                            sTitle = sName
                            sArtist = "!"
                        Else
                            sTitle = Mid(sName, 1, iSP(1) - 1)
                            sArtist = Mid(sName, iSP(1) + iSL)
                        End If

                    ' Disc ID and artist share the part before the single separator and are split
                    ' at the first space after the first character; the title starts just past
                    ' the separator.
                    Case TitleFormats.MP3G_D_AT
                        If iSepCount <> 1 Then
                            sTitle = sName
                            sArtist = "!"
                            sDiscID = "!"
                        Else
                            X = iSP(1)
                            sArtist = Mid(sName, 1, X - 1)
                            sTitle = Mid(sName, X + iSL)
                            For X = 2 To sArtist.Length - 1
                                If Mid(sArtist, X, 1) = " " Then Exit For
                            Next
                            sDiscID = Mid(sArtist, 1, X - 1)
                            sArtist = Mid(sArtist, X + 1)
                        End If

                End Select
            Catch ex As Exception
                sDiscID = "!"
                sArtist = "!"
                sTitle = sName
            End Try
        End If

        ' The disc ID is always upper-cased; the artist and title are case-adjusted only when
        ' AutoCaps is on.
        sDiscID = UCase(Trim(sDiscID))
        sArtist = Trim(sArtist)
        sTitle = Trim(sTitle)

        If My.Settings.AutoCaps Then
            AutoCapitalize(sArtist)
            AutoCapitalize(sTitle)
        End If

        ' The returned name is what ImportTitles compares with the original to set CP, and what it
        ' renames the file to when safe-name mode is off.
        Return AssembleFileName(TF, sArtist, sTitle, sDiscID)
    End Function

End Class
