Option Explicit On

Imports System.IO
Imports HundredMilesSoftware.UltraID3Lib
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Custom Textbox Methods"
    ''' <summary>
    ''' Works in place on the caller's string through ByRef and Mid$ assignment, so the length never
    ''' changes. It uppercases the first character, any character after a space, period, underscore,
    ''' hyphen or open parenthesis, and any character right after a case-sensitive "Mc". For example
    ''' "mcdonald's band" becomes "McDonald's Band": the first m is raised at i=1, which makes the
    ''' "Mc" that raises the d at i=3. An empty string skips the loop.
    ''' </summary>
    Private Sub AutoCapitalize(ByRef sC As String)
        Dim i As Integer

        ' Each pass reads the already-modified string, so a capital made at position i can satisfy
        ' the "Mc" test two characters later.
        For i = 1 To Len(sC)
            If i = 1 Then
                Mid$(sC, 1, 1) = UCase(Mid$(sC, 1, 1))
            Else
                If Mid$(sC, i - 1, 1) = " " Or Mid$(sC, i - 1, 1) = "." Or Mid$(sC, i - 1, 1) = "_" Or Mid$(sC, i - 1, 1) = "-" Or Mid$(sC, i - 1, 1) = "(" Then
                    Mid$(sC, i, 1) = UCase(Mid$(sC, i, 1))
                End If

                'Account for Mac expression - i.e. McDonald, McCracken
                If i > 2 Then
                    ' Matches "Mc" anywhere in the text, not only at the start of a word.
                    If Mid$(sC, i - 2, 2) = "Mc" Then
                        Mid$(sC, i, 1) = UCase(Mid$(sC, i, 1))
                    End If
                End If
            End If
        Next i
    End Sub

    Private Sub ForcedAutoCapitalize(ByRef sC As String)
        'Converts each word in a string to Proper Case, then Auto-Capitals
        'Ensures that captitals follow a period, space, underscore or hyphen
        'Useful for converting All CAPS to an expression with initial caps

        sC = StrConv(sC, VbStrConv.ProperCase)
        ' ProperCase first lowers the rest of each word, then AutoCapitalize raises letters again
        ' after punctuation and "Mc". For example "JOHN MCCRACKEN-SMITH" ends as "John
        ' McCracken-Smith".
        AutoCapitalize(sC)
    End Sub
#End Region

#Region "Get Rows and Set variables"
    ''' <summary>
    ''' Loads the module-level track fields that the rename, tag, copy and play methods use. With
    ''' isSelectedRowIndex, RowNum counts only selected rows, so 0 is the first selected row;
    ''' otherwise it counts all grid rows. sEXT is always taken as the extension of
    ''' FullPath without its dot, lowercased. For example "D:\K\Song.MP3" gives "mp3".
    ''' </summary>
    Private Sub GetRowValues(ByVal RowNum As Int32, ByVal isSelectedRowIndex As Boolean)
        If isSelectedRowIndex Then
            sArtist = CStr(ugTitles.Selected.Rows(RowNum).Cells("Artist").Value)
            sTitle = CStr(ugTitles.Selected.Rows(RowNum).Cells("Title").Value)
            sDiscID = CStr(ugTitles.Selected.Rows(RowNum).Cells("DiscID").Value)
            sFileName = CStr(ugTitles.Selected.Rows(RowNum).Cells("FileName").Value)
            sFilePath = CStr(ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value)
            sOFilePath = CStr(ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value) 'Keep track of name as it was pulled from the database
            bCP = CBool(ugTitles.Selected.Rows(RowNum).Cells("CP").Value)
            ' The grid holds the formats and types as integers, which are cast back to the enums
            ' here.
            TitleFormat = CType(ugTitles.Selected.Rows(RowNum).Cells("iTitleFormat").Value, TitleFormats)
            FileType = CType(ugTitles.Selected.Rows(RowNum).Cells("iFileType").Value, FileTypes)
        Else
            sArtist = CStr(ugTitles.Rows(RowNum).Cells("Artist").Value)
            sTitle = CStr(ugTitles.Rows(RowNum).Cells("Title").Value)
            sDiscID = CStr(ugTitles.Rows(RowNum).Cells("DiscID").Value)
            sFileName = CStr(ugTitles.Rows(RowNum).Cells("FileName").Value)
            sFilePath = CStr(ugTitles.Rows(RowNum).Cells("FullPath").Value)
            sOFilePath = CStr(ugTitles.Rows(RowNum).Cells("FullPath").Value) 'Keep track of name as it was pulled from the database
            bCP = CBool(ugTitles.Rows(RowNum).Cells("CP").Value)
            TitleFormat = CType(ugTitles.Rows(RowNum).Cells("iTitleFormat").Value, TitleFormats)
            FileType = CType(ugTitles.Rows(RowNum).Cells("iFileType").Value, FileTypes)
        End If
        'Always set these
        sEXT = LCase(Mid(Path.GetExtension(sFilePath), 2))
    End Sub

    ''' <summary>
    ''' Writes the current fields back to the dtFiles row whose primary key matches the grid row's
    ''' FilesID. Call it with the same RowNum and isSelectedRowIndex that GetRowValues used, or the
    ''' values land on another record. Rows.Find needs a primary key on dtFiles and returns Nothing
    ''' when no row matches, so the Item assignments then throw.
    ''' </summary>
    Private Sub SaveRowValues(ByVal RowNum As Int32, ByVal isSelectedRowIndex As Boolean)
        Dim lngFilesID As Integer

        If isSelectedRowIndex Then
            lngFilesID = ugTitles.Selected.Rows(RowNum).Cells("FilesID").Value
        Else
            lngFilesID = ugTitles.Rows(RowNum).Cells("FilesID").Value
        End If


        dtFiles.Rows.Find(lngFilesID).Item("Artist") = sArtist
        dtFiles.Rows.Find(lngFilesID).Item("Title") = sTitle
        dtFiles.Rows.Find(lngFilesID).Item("DiscID") = sDiscID
        dtFiles.Rows.Find(lngFilesID).Item("FileName") = sFileName
        dtFiles.Rows.Find(lngFilesID).Item("FullPath") = sFilePath
        dtFiles.Rows.Find(lngFilesID).Item("CP") = bCP
        ' Both the display names and the raw enum values are stored, keeping the text columns and
        ' the integer columns in step.
        dtFiles.Rows.Find(lngFilesID).Item("TitleFormat") = TitleFormatName(TitleFormat)
        dtFiles.Rows.Find(lngFilesID).Item("FileType") = FileTypeName(FileType)
        dtFiles.Rows.Find(lngFilesID).Item("iFileType") = FileType
        dtFiles.Rows.Find(lngFilesID).Item("iTitleFormat") = TitleFormat

    End Sub

#End Region

#Region "File Name Assembly"
    ''' <summary>
    ''' Builds the base file name, without extension, in the order the format names. For example,
    ''' with DiscID "SC8123-05", Artist "Queen" and Title "Bohemian Rhapsody", Standard gives
    ''' "SC8123-05 - Queen - Bohemian Rhapsody" and Baltimore gives "Bohemian Rhapsody - Queen
    ''' SC8123-05".
    ''' </summary>
    Private Function AssembleFileName(ByVal Format As TitleFormats, ByVal Artist As String, ByVal Title As String, ByVal DiscID As String) As String

        Select Case Format
            Case TitleFormats.MP3G_Standard
                Return DiscID & " - " & Artist & " - " & Title
            Case TitleFormats.MP3G_DTA
                Return DiscID & " - " & Title & " - " & Artist
            Case TitleFormats.MP3G_Baltimore
                Return Title & " - " & Artist & " " & DiscID
            Case TitleFormats.MP3G_ATD
                Return Artist & " - " & Title & " - " & DiscID
            Case TitleFormats.MP3_AT
                Return Artist & " - " & Title
            Case TitleFormats.MP3_TA
                Return Title & " - " & Artist
            Case TitleFormats.MP3G_D_AT
                Return DiscID & " " & Artist & " - " & Title
            Case TitleFormats.MP3G_TAD
                Return Title & " - " & Artist & " - " & DiscID
        End Select

        ' Reached for any format not listed above.
        Return ""
    End Function

    ''' <summary>
    ''' Renames the current track in its own folder, keeping its extension lowercased. NewName
    ''' carries no extension. Returns False and sets sError on an exception. For example
    ''' "D:\K\old.MP3" with NewName "SC01 - A - T" becomes "D:\K\SC01 - A - T.mp3".
    ''' </summary>
    Private Function RenameCurrentFile(ByVal NewName As String) As Boolean
        Dim fieCurrentFile As FileInfo
        Dim sNewName As String, sNewFullPath As String, sCDGFullPath As String, sCDGNewPath As String

        sError = ""

        fieCurrentFile = New FileInfo(sFilePath)
        ' The extension comes from the file itself, so a zip keeps ".zip" and the fields below
        ' point at the renamed zip.
        sNewName = NewName & LCase(fieCurrentFile.Extension)
        sNewFullPath = fieCurrentFile.DirectoryName & "\" & sNewName

        Try
            'Change the file name
            Select Case FileType
                Case FileTypes.MP3G
                    Rename(sFilePath, sNewFullPath)

                    ' MP3+G keeps its graphics in a sibling .cdg with the same base name. Both
                    ' paths are made by replacing the last three characters, so "D:\K\old.cdg"
                    ' goes to "D:\K\SC01 - A - T.cdg".
                    sCDGFullPath = sFilePath
                    Mid$(sCDGFullPath, Len(sCDGFullPath) - 2, 3) = "cdg"

                    sCDGNewPath = sNewFullPath
                    Mid$(sCDGNewPath, Len(sCDGNewPath) - 2, 3) = "cdg"

                    Try
                        Rename(sCDGFullPath, sCDGNewPath)
                    Catch ex As Exception
                        ' The .mp3 goes back to its old name, so the fields still fit both files.
                        Rename(sNewFullPath, sFilePath)
                        Throw
                    End Try

                Case FileTypes.MP3GZIP
                    ' The zip route leaves the fields untouched when RenameZipFile reports
                    ' failure.
                    If Not RenameZipFile(sFilePath, NewName) Then
                        Return False
                    End If

                Case Else
                    Rename(sFilePath, sNewFullPath)
            End Select

            'Save the change 
            sFileName = NewName
            ' The fields change only after every rename has succeeded. An exception skips this
            ' block, so they keep the old names.
            sFilePath = sNewFullPath
            ' A successful rename clears bCP.
            bCP = False
            Return True
        Catch ex As Exception
            sError = ex.Message
            Return False
        End Try

    End Function
#End Region

#Region "Tag Methods"
    ''' <summary>
    ''' Rewrites the tags of the given file from sTitle, sArtist and sDiscID, keeping whatever else
    ''' UltraID3 read from it. Both the ID3v1 and ID3v2.3 tags are flagged for writing, and both
    ''' comment fields are emptied.
    ''' </summary>
    Private Sub WriteMP3IDTag(ByVal FileToTag As String)
        Dim t As UltraID3

        t = New UltraID3

        t.Read(FileToTag)

        t.ID3v1Tag.WriteFlag = True
        t.ID3v23Tag.WriteFlag = True

        'Assign Tags for Both Versions
        t.ID3v1Tag.Title = TrimTo30(sTitle)
        ' ID3v1 text fields are fixed at 30 characters, so only the v1 title and artist are cut
        ' down. The v2.3 tag keeps the full text.
        t.ID3v1Tag.Artist = TrimTo30(sArtist)
        t.ID3v23Tag.Title = sTitle
        t.ID3v23Tag.Artist = sArtist

        t.ID3v1Tag.Comments = ""
        t.ID3v23Tag.Comments = ""

        'Assign version 2, album and track number
        If FileType <> FileTypes.MP3 Then
            ' For types other than plain MP3, a DiscID of more than three characters whose
            ' third-last character is "-" is split into album and a two-character track. For
            ' example "SC8123-05" gives track "05" and album "SC8123". Any other DiscID becomes
            ' the album whole.
            If sDiscID.Length > 3 Then
                If Mid(sDiscID, sDiscID.Length - 2, 1) = "-" Then
                    t.ID3v1Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))
                    t.ID3v23Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))
                    t.ID3v23Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                    t.ID3v1Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                Else
                    t.ID3v23Tag.Album = sDiscID
                    t.ID3v1Tag.Album = sDiscID
                End If
            Else
                t.ID3v23Tag.Album = sDiscID
                t.ID3v1Tag.Album = sDiscID
            End If
        End If

        ' Saves to the file that was read above.
        t.Write()

    End Sub

    ''' <summary>
    ''' Fills sArtist, sTitle and sDiscID from the file's tags for MP3G and MP3. Each field prefers
    ''' the ID3v2.3 value and falls back to ID3v1. If both are blank, the field keeps whatever
    ''' GetRowValues or earlier code left in it.
    ''' </summary>
    Private Sub ReadMP3IDTag(ByVal FileToRead As String)
        Dim t As UltraID3

        t = New UltraID3

        t.Read(FileToRead)

        If FileType = FileTypes.MP3G Or FileType = FileTypes.MP3 Then
            'Grab Artist
            If Trim(t.ID3v23Tag.Artist).Length > 0 Then
                sArtist = t.ID3v23Tag.Artist
            Else
                If Trim(t.ID3v1Tag.Artist).Length > 0 Then
                    sArtist = t.ID3v1Tag.Artist
                End If
            End If

            'Grab Title
            If Trim(t.ID3v23Tag.Title).Length > 0 Then
                sTitle = t.ID3v23Tag.Title
            Else
                If Trim(t.ID3v1Tag.Title).Length > 0 Then
                    sTitle = t.ID3v1Tag.Title
                End If
            End If

            'Grab Album
            If Trim(t.ID3v23Tag.Album).Length > 0 Then
                sDiscID = t.ID3v23Tag.Album
            Else
                If Trim(t.ID3v1Tag.Album).Length > 0 Then
                    sDiscID = t.ID3v1Tag.Album
                End If
            End If
        End If

        'Add track number to album
        If FileType = FileTypes.MP3G And sDiscID.Length > 0 And (Trim(t.ID3v23Tag.Album).Length > 0 Or Trim(t.ID3v1Tag.Album).Length > 0) Then
            ' This reverses WriteMP3IDTag's split: album "SC8123" with track 5 becomes
            ' "SC8123-05", a one-digit track being zero-padded. It applies only when sDiscID
            ' holds an album read from the tags.
            If Trim(CType(t.ID3v23Tag.TrackNum, String)).Length > 0 Then
                If Trim(CType(t.ID3v23Tag.TrackNum, String)).Length = 1 Then
                    sDiscID &= "-" & "0" & Trim(CType(t.ID3v23Tag.TrackNum, String))
                Else
                    sDiscID &= "-" & Trim(CType(t.ID3v23Tag.TrackNum, String))
                End If
            End If
        End If
    End Sub

#End Region

#Region "File Type Change"

    ''' <summary>
    ''' Converts the current track between loose MP3+G files and a zip, then updates sFilePath and
    ''' FileType. It returns False when the type is already NewType, when the current type is
    ''' neither MP3G nor MP3GZIP, or when an exception occurs, with its message in sError. For
    ''' example, "D:\K\Song.mp3" and "D:\K\Song.cdg" become "D:\K\Song.zip".
    ''' </summary>
    Private Function ChangeCurrentFileType(ByVal NewType As FileTypes, ByVal DeleteOriginalFile As Boolean) As Boolean
        Dim fie As FileInfo
        Dim sTags(1) As String
        Dim sZip As String

        If FileType <> NewType Then
            Try

                Select Case FileType
                    Case FileTypes.MP3G
                        Select Case NewType
                            Case FileTypes.MP3GZIP
                                fie = New FileInfo(sFilePath)
                                ' The zip and its members are named from sFileName in the current
                                ' file's folder, so the .mp3 and .cdg must already carry that base
                                ' name.
                                sZip = fie.DirectoryName & "\" & sFileName & ".zip"
                                sTags(0) = fie.DirectoryName & "\" & sFileName & ".mp3"
                                sTags(1) = fie.DirectoryName & "\" & sFileName & ".cdg"

                                If CreateZipFile(sZip, True, sTags) Then
                                    ' The loose files are deleted only when CreateZipFile returned
                                    ' True and the caller asked for deletion.
                                    If DeleteOriginalFile Then
                                        System.IO.File.Delete(sTags(0))
                                        System.IO.File.Delete(sTags(1))
                                    End If
                                Else
                                    sError = "Error creating zip file"
                                    Return False
                                End If

                                sFilePath = sZip
                        End Select
                    Case FileTypes.MP3GZIP
                        Select Case NewType
                            Case FileTypes.MP3G
                                fie = New FileInfo(sFilePath)
                                ' Extraction goes into the zip's own folder. The extracted files
                                ' are then renamed from the sOldFileName base to sFileName, and
                                ' errors from either rename are ignored.
                                UnZipMP3GToPath(sFilePath, fie.DirectoryName)
                                Try
                                    My.Computer.FileSystem.RenameFile(fie.DirectoryName & "\" & sOldFileName & ".mp3", sFileName & ".mp3")
                                    My.Computer.FileSystem.RenameFile(fie.DirectoryName & "\" & sOldFileName & ".cdg", sFileName & ".cdg")
                                Catch ex As Exception

                                End Try

                                If DeleteOriginalFile Then
                                    System.IO.File.Delete(sFilePath)
                                End If

                                ' sFilePath now names the extracted audio file, which matches how
                                ' MP3G tracks are stored elsewhere.
                                sFilePath = fie.DirectoryName & "\" & sFileName & ".mp3"
                        End Select
                    Case Else
                        Return False
                End Select

            Catch ex As Exception
                sError = ex.Message
                Return False
            End Try
        Else
            Return False
        End If
        ' Reached only on the success paths, so FileType is left unchanged whenever the method
        ' returns False.
        FileType = NewType

        Return True
    End Function
#End Region

#Region "File Copy/Move/Play"
    ''' <summary>
    ''' Copies the current track into DestPath, overwriting existing files, and returns the new main
    ''' path. NewName defaults to sFileName. MP3G copies the .cdg too, and its audio copy is always
    ''' named ".mp3". Other types use sEXT from GetRowValues. Exceptions from File.Copy reach the
    ''' caller.
    ''' </summary>
    Private Function CopyCurrentFile(ByVal DestPath As String, Optional ByVal NewName As String = "") As String
        If NewName = "" Then
            NewName = sFileName
        End If

        Select Case FileType
            Case FileTypes.MP3G
                System.IO.File.Copy(sFilePath, DestPath & "\" & NewName & ".mp3", True)

                ' S2 is a shared field. The .cdg source is the audio path with its last three
                ' characters replaced.
                S2 = sFilePath
                Mid$(S2, Len(S2) - 2, 3) = "cdg"

                System.IO.File.Copy(S2, DestPath & "\" & NewName & ".cdg", True)

                Return DestPath & "\" & NewName & ".mp3"
            Case Else
                System.IO.File.Copy(sFilePath, DestPath & "\" & NewName & "." & sEXT, True)

                Return DestPath & "\" & NewName & "." & sEXT
        End Select

    End Function

    ''' <summary>
    ''' Moves the current track into DestPath under sFileName. sFilePath is not updated, so callers
    ''' must use the returned path. File.Move throws when the destination already exists, and MP3G
    ''' moves its .cdg as a second step.
    ''' </summary>
    Private Function MoveCurrentFile(ByVal DestPath As String) As String
        Select Case FileType
            Case FileTypes.MP3G
                System.IO.File.Move(sFilePath, DestPath & "\" & sFileName & ".mp3")

                S2 = sFilePath
                Mid$(S2, Len(S2) - 2, 3) = "cdg"

                System.IO.File.Move(S2, DestPath & "\" & sFileName & ".cdg")

                Return DestPath & "\" & sFileName & ".mp3"
            Case Else
                System.IO.File.Move(sFilePath, DestPath & "\" & sFileName & "." & sEXT)

                Return DestPath & "\" & sFileName & "." & sEXT
        End Select

    End Function

    ''' <summary>
    ''' Stages the first selected grid row in PlayPath and returns the path of its audio file, or ""
    ''' when unzipping or copying fails. With a singer name the staged name is "Singer ~ Title - Artist [first
    ''' two DiscID characters]". For example "Jane ~ Bohemian Rhapsody - Queen [SC]" comes from
    ''' DiscID "SC8123-05". Without a singer, sFileName is used.
    ''' </summary>
    Private Function AddToPlayFolder(Optional ByVal SingerName As String = "") As String
        Dim sPlayFileName As String
        Dim sPathReturn As String
        Dim sFileExt As String
        Dim sCDGPath As String
        Dim dirZip As DirectoryInfo
        Dim fieCurrent As FileInfo

        ' Reads row 0 of the selection, so at least one row must be selected.
        GetRowValues(0, True)

        sFileExt = ""
        sPathReturn = ""
        sPlayFileName = ""

        If SingerName <> "" Then
            SingerName &= " ~ "
            sPlayFileName = SingerName & sTitle & " - " & sArtist
            If sDiscID.Length > 1 Then
                sPlayFileName &= " [" & Mid(sDiscID, 1, 2) & "]"
            End If
        Else
            sPlayFileName = sFileName
        End If

        If FileType = FileTypes.MP3GZIP Then
            RenameZipFileContents(sFilePath, sFileName)

            ' Every file extracted into UnZipPath is moved into PlayPath under the play name with
            ' its own extension. Any old staged file is deleted first, and errors in either step
            ' are ignored.
            If UnZipFile(sFilePath) Then
                dirZip = New DirectoryInfo(UnZipPath)

                For Each fieCurrent In dirZip.GetFiles
                    Try
                        Kill(PlayPath & "\" & sPlayFileName & fieCurrent.Extension)
                    Catch ex As Exception

                    End Try

                    Try
                        System.IO.File.Move(UnZipPath & "\" & fieCurrent.Name, PlayPath & "\" & sPlayFileName & fieCurrent.Extension)
                    Catch ex As Exception

                    End Try

                    ' The match ignores case, but sFileExt keeps the extension exactly as
                    ' extracted. It records the audio member so the returned path points at the
                    ' playable file.
                    If (LCase(fieCurrent.Extension) = ".mp3") Or (LCase(fieCurrent.Extension) = ".wma") Then
                        sFileExt = fieCurrent.Extension
                    End If

                Next

            Else
                ' Returning "" makes KJPlay skip playback.
                MsgBox("Problem Unzipping file.", MsgBoxStyle.Exclamation, "Play Aborted")
                Return ""
            End If

        Else

            Try
                fieCurrent = New FileInfo(sFilePath)
                sFileExt = fieCurrent.Extension
                System.IO.File.Copy(sFilePath, PlayPath & "\" & sPlayFileName & sFileExt, True)

                If FileType = FileTypes.MP3G Then
                    sCDGPath = sFilePath
                    ' The last four characters ".mp3" are replaced, so "D:\K\a.mp3" gives
                    ' "D:\K\a.cdg".
                    Mid$(sCDGPath, Len(sCDGPath) - 3, 4) = ".cdg"
                    System.IO.File.Copy(sCDGPath, PlayPath & "\" & sPlayFileName & ".cdg", True)
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Play Aborted")
                Return ""
            End Try

        End If

        sPathReturn = PlayPath & "\" & sPlayFileName & sFileExt

        'Strip tags if necessary
        'This prevents a Play Stopped error thown by Power KJ Player
        If LCase(sFileExt) = ".mp3" And SingerName <> "" Then
            Dim t As UltraID3
            t = New UltraID3

            t.Read(sPathReturn)

            t.ID3v1Tag.WriteFlag = True
            t.ID3v23Tag.WriteFlag = True
            t.ID3v23Tag.Title = ""
            t.ID3v23Tag.Artist = ""
            t.ID3v1Tag.Title = ""
            t.ID3v1Tag.Artist = ""

            t.Write()
        End If

        Return sPathReturn
    End Function

    ''' <summary>
    ''' Asks for a singer, stages the selected track with AddToPlayFolder, and opens the staged file
    ''' with its associated program. An empty answer, which is also what Cancel returns, ends
    ''' without staging.
    ''' </summary>
    Private Sub KJPlay()
        Dim Res As String

        Res = InputBox("Singer's Name", "KJ Play", "", -1, -1)

        If Res = "" Then
            Exit Sub
        End If

        Res = AddToPlayFolder(Res)

        If Res <> "" Then
            System.Diagnostics.Process.Start(Res)
        End If
    End Sub

#End Region

#Region "MISC"

    ''' <summary>
    ''' Gives the label stored in dtFiles' TitleFormat column. D, A and T stand for DiscID, Artist
    ''' and Title in the order AssembleFileName builds them. For example MP3G_DTA gives "D - T - A".
    ''' Unlisted values give "ERROR".
    ''' </summary>
    Private Function TitleFormatName(ByVal TitleFormat As TitleFormats) As String
        Select Case TitleFormat
            Case TitleFormats.MP3G_Standard
                Return "Standard"
            Case TitleFormats.MP3G_DTA
                Return "D - T - A"
            Case TitleFormats.MP3G_Baltimore
                Return "Baltimore"
            Case TitleFormats.MP3G_ATD
                Return "A - T - D"
            Case TitleFormats.MP3_AT
                Return "A - T"
            Case TitleFormats.MP3_TA
                Return "T - A"
            Case TitleFormats.MP3G_D_AT
                Return "D A - T"
            Case TitleFormats.MP3G_TAD
                Return "T - A - D"
            Case Else
                Return "ERROR"
        End Select
    End Function

    ''' <summary>
    ''' Gives the label stored in dtFiles' FileType column, or "ERROR" for values not listed.
    ''' </summary>
    Private Function FileTypeName(ByVal FType As FileTypes) As String
        Select Case FType

            Case FileTypes.AVI
                Return "AVI Video"
            Case FileTypes.BIN
                Return "BIN"
            Case FileTypes.DAT
                Return "DAT"
            Case FileTypes.DIVX
                Return "DIVX"
            Case FileTypes.FLAC
                Return "FLAC/OGG"
            Case FileTypes.FLV
                Return "FLV"
            Case FileTypes.GVI
                Return "GVI"
            Case FileTypes.KAR
                Return "KAR"
            Case FileTypes.KFN
                Return "KFN"
            Case FileTypes.KMF
                Return "KMF"
            Case FileTypes.KOK
                Return "KOK"
            Case FileTypes.MID
                Return "MIDI"
            Case FileTypes.MP3G
                Return "MP3+G"
            Case FileTypes.MP3GZIP
                Return "MP3+G Zip"
            Case FileTypes.MP3
                Return "MP3 Audio"
            Case FileTypes.MP4
                Return "MP4 Audio"
            Case FileTypes.MPEG
                Return "MPEG Video"
            Case FileTypes.OTS
                Return "OTS"
            Case FileTypes.RA
                Return "Real Audio"
            Case FileTypes.VOB
                Return "VOB"
            Case FileTypes.WAV
                Return "WAV Audio"
            Case FileTypes.WMA
                Return "WMA Audio"
            Case FileTypes.WMV
                Return "WMV Video"

            Case Else
                Return "ERROR"

        End Select
    End Function

    ''' <summary>
    ''' Adds a failing file to colBadFiles. For an .mp3 it also adds its sibling .cdg, with a fixed
    ''' message, because the two files travel as a pair. The .cdg entry is added without checking
    ''' that the file exists.
    ''' </summary>
    Private Sub AddBadFile(ByVal ErrorMessage As String, ByVal FullPath As String)
        Dim fie As FileInfo
        Dim bf As BadFile

        fie = New FileInfo(FullPath)

        bf = New BadFile
        bf.Path = FullPath
        bf.Name = fie.Name
        bf.ErrorMessage = ErrorMessage

        colBadFiles.Add(bf)

        'Check if it's an MP3. If so, mark it's matching CDG
        If LCase(fie.Extension) = ".mp3" Then
            Dim bfCDG As BadFile
            Dim spCDG As String

            spCDG = fie.FullName
            Mid$(spCDG, Len(spCDG) - 2, 3) = "cdg"

            bfCDG = New BadFile
            bfCDG.Path = spCDG
            ' Drops the four-character ".mp3" from the name. For example "Song.mp3" gives
            ' "Song.cdg".
            bfCDG.Name = Mid$(fie.Name, 1, fie.Name.Length - 4) & ".cdg"
            bfCDG.ErrorMessage = "CDG file of the matching MP3"

            colBadFiles.Add(bfCDG)
        End If
    End Sub

#End Region

End Class
