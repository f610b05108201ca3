#Region "Imports"

Imports System.IO
Imports HundredMilesSoftware.UltraID3Lib
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports System.Web
Imports GARRONO.modTextManipulation
Imports GARRONO.modDB
Imports GARRONO.clsSorter
Imports GARRONO.modMain
Imports GARRONO.modForms
Imports GARRONO.modFiles
Imports GARRONO.modMP3
Imports GARRONO.modProcess
Imports GARRONO.modSettings
Imports GARRONO.modZip
Imports System.Drawing.Drawing2D
Imports Xceed.Zip
Imports Xceed.FileSystem

#End Region

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form


#Region "Rename and Organize"

    ''' <summary>
    ''' Only raises letters to upper case and never lowers them, editing sC in place through ByRef.
    ''' An empty string skips the loop. An apostrophe is not a separator, so "o'brien" becomes
    ''' "O'brien".
    ''' </summary>
    Private Sub AutoCapitalize(ByRef sC As String)

        Dim I As Integer = 1

        For I = 1 To Len(sC)

            'Capitalize the first letter no matter what
            If I = 1 Then
                Mid(sC, 1, 1) = UCase(Mid(sC, 1, 1))
            Else
                'Capitalize when preceeded by ' ', '.', '_', '-', '('
                If Mid(sC, I - 1, 1) = " " Or Mid(sC, I - 1, 1) = "." Or Mid(sC, I - 1, 1) = "_" Or Mid(sC, I - 1, 1) = "-" Or Mid(sC, I - 1, 1) = "(" Then
                    Mid(sC, I, 1) = UCase(Mid(sC, I, 1))
                End If

                'Capitalize Mc names
                If I > 2 Then
                    ' This reads the string as already changed at earlier positions. In
                    ' "mcdonald", position 1 is raised first and position 3 then follows "Mc",
                    ' giving "McDonald". The match is case-sensitive.
                    If Mid(sC, I - 2, 2) = "Mc" Then
                        Mid(sC, I, 1) = UCase(Mid(sC, I, 1))
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub ForcedAutoCapitalize(ByRef sC As String)
        ' Proper case runs first, so AutoCapitalize only adds capitals on top of its result.
        sC = StrConv(sC, VbStrConv.ProperCase) '...Proper case the entire string
        AutoCapitalize(sC)
    End Sub

    ''' <summary>
    ''' When isSelectedRowIndex is True, RowNum indexes the selected rows; otherwise it indexes all
    ''' grid rows.
    ''' </summary>
    Private Sub GetRowValues(ByVal RowNum As Integer, ByVal isSelectedRowIndex As Boolean)
        'Get info from row and store in global variables 
        If isSelectedRowIndex Then
            sArtist = CStr(ugTitles.Selected.Rows(RowNum).Cells("Artist").Value)
            sTitle = CStr(ugTitles.Selected.Rows(RowNum).Cells("Title").Value)
            sDiscID = CStr(ugTitles.Selected.Rows(RowNum).Cells("DiscID").Value)
            sFileName = CStr(ugTitles.Selected.Rows(RowNum).Cells("FileName").Value)
            sFilePath = CStr(ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value)
            ' sOFilePath keeps the path as read from the row. sFilePath is overwritten by rename,
            ' zip and unzip.
            sOFilePath = CStr(ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value)
            bCP = CBool(ugTitles.Selected.Rows(RowNum).Cells("CP").Value)
            TitleFormat = CInt(ugTitles.Selected.Rows(RowNum).Cells("iTitleFormat").Value)
            FileType = CInt(ugTitles.Selected.Rows(RowNum).Cells("iFileType").Value)
        Else
            sArtist = CStr(ugTitles.Rows(RowNum).Cells("Artist").Value)
            sTitle = CStr(ugTitles.Rows(RowNum).Cells("Title").Value)
            sDiscID = CStr(ugTitles.Rows(RowNum).Cells("DiscID").Value)
            sFileName = CStr(ugTitles.Rows(RowNum).Cells("FileName").Value)
            sFilePath = CStr(ugTitles.Rows(RowNum).Cells("FullPath").Value)
            sOFilePath = CStr(ugTitles.Rows(RowNum).Cells("FullPath").Value)
            bCP = CBool(ugTitles.Rows(RowNum).Cells("CP").Value)
            TitleFormat = CInt(ugTitles.Rows(RowNum).Cells("iTitleFormat").Value)
            FileType = CInt(ugTitles.Rows(RowNum).Cells("iFileType").Value)
        End If

        ' Takes the last three characters as the extension, lowered. "Song.MP3" gives "mp3", but
        ' ".flac" gives "lac". A path shorter than three characters makes Mid throw.
        sEXT = LCase(Mid(sFilePath, Len(sFilePath) - 2, 3))
    End Sub

    Private Sub SaveRowValues(ByVal RowNum As Integer, ByVal isSelectedRowIndex As Boolean)
        'Takes information from the Global variables and the Title form and updates and row
        Dim iFilesID As Integer

        ' FilesID is the primary key used to find the row in dtFiles. Rows.Find returns Nothing
        ' when no row has that key, and the assignments below would then throw.
        If isSelectedRowIndex Then
            iFilesID = CInt(ugTitles.Selected.Rows(RowNum).Cells("FilesID").Value)
        Else
            iFilesID = CInt(ugTitles.Rows(RowNum).Cells("FilesID").Value)
        End If


        'Find the Row that we are to update and Store all important info in there
        dtFiles.Rows.Find(iFilesID)("Artist") = sArtist
        dtFiles.Rows.Find(iFilesID)("Title") = sTitle
        dtFiles.Rows.Find(iFilesID)("DiscID") = sDiscID
        dtFiles.Rows.Find(iFilesID)("FileName") = sFileName
        dtFiles.Rows.Find(iFilesID)("FullPath") = sFilePath
        dtFiles.Rows.Find(iFilesID)("CP") = bCP
        ' Both the display name and the integer are stored for format and type. An unlisted value
        ' is stored as "ERROR".
        dtFiles.Rows.Find(iFilesID)("TitleFormat") = TitleFormatName(TitleFormat)
        dtFiles.Rows.Find(iFilesID)("FileType") = FileTypeName(FileType)
        dtFiles.Rows.Find(iFilesID)("iFileType") = FileType
        dtFiles.Rows.Find(iFilesID)("iTitleFormat") = TitleFormat
    End Sub

    ''' <summary>
    ''' Builds the name without extension. With DiscID "D1234-05", Artist "Abba" and Title
    ''' "Waterloo", Standard gives "D1234-05 - Abba - Waterloo" and Baltimore gives "Waterloo - Abba
    ''' D1234-05". An unlisted format returns an empty string.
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

            Case Else

                Return ""

        End Select

    End Function

    Private Function RenameCurrentFile(ByVal NewName As String) As Boolean
        Dim FInfo1 As FileInfo, NewFName As String, NewFPath As String
        Dim NewFNameCDG As String, NewFPathCDG As String

        ' Cleared first, so after a False return sError holds only this call's message.
        sError = ""

        FInfo1 = New FileInfo(sFilePath) '...Get a FileInfo object about the file with the original name
        ' NewName carries no extension; the original extension is kept, lowered.
        NewFName = NewName & LCase(FInfo1.Extension) '...Get the new File name with Extension
        NewFPath = FInfo1.DirectoryName & "\" & NewFName '...Get the new file path

        Try
            Select Case FileType
                Case FileTypes.MP3G
                    Rename(sFilePath, NewFPath)
                    ' The CDG must sit beside the MP3 with the same base name. Both its old and
                    ' new paths come from swapping the last three characters of the MP3 paths.
                    NewFNameCDG = NewName & ".cdg" : NewFPathCDG = sFilePath : Mid(NewFPathCDG, Len(NewFPathCDG) - 2, 3) = "cdg"
                    Dim S As String = NewFPath : Mid(S, Len(S) - 2, 3) = "cdg"
                    Rename(NewFPathCDG, S)
                Case FileTypes.MP3GZIP

                    If Not modZip.RenameZipFile(sFilePath, NewName) Then Return False

                Case Else
                    Rename(sFilePath, NewFPath)
            End Select

            'update global variables

            sFileName = NewName
            ' The globals change only when no rename threw; otherwise they keep the old name.
            sFilePath = NewFPath
            bCP = False
        Catch ex As Exception
            sError = ex.Message

            Return False

        End Try

        Return True

    End Function

    Private Sub WriteMP3IDTag(ByVal FileToTag As String)
        'Takes in global variables and rights the ID3v1 and ID3v2 tag of the file.  Also, will write it to the DiscID with a track if it has one

        Dim ID3MP3 As UltraID3

        ID3MP3 = New UltraID3
        ID3MP3.Read(FileToTag)
        ID3MP3.ID3v1Tag.WriteFlag = True
        ID3MP3.ID3v23Tag.WriteFlag = True

        'Write The ID3v1 tag
        ID3MP3.ID3v1Tag.Title = TrimTo30(sTitle) '...ID3v1 truncates at 30 characters so cut it down to 30
        ID3MP3.ID3v1Tag.Artist = TrimTo30(sArtist) '...ID3v1 truncates at 30 characters so cut it down to 30
        ID3MP3.ID3v23Tag.Title = sTitle
        ID3MP3.ID3v23Tag.Artist = sArtist
        ' Comments are blanked in both tags on every write.
        ID3MP3.ID3v1Tag.Comments = ""
        ID3MP3.ID3v23Tag.Comments = ""
        'Check for DiscID with Track Number and Just the DiscID with no track

        'Album Tag stores the DiscID in ID3v1,ID3v2 and Track stores the Track number of the file
        If FileType <> FileTypes.MP3 Then
            ' Plain MP3 files keep whatever album and track they already had. A DiscID of three
            ' characters or fewer is stored whole as the album.
            If sDiscID.Length > 3 Then
                ' A DiscID ending in a dash and two characters is split into album and track.
                ' "D1234-05" has length 8 and a "-" at position 6, so the track is "05" and the
                ' album is "D1234". Only exactly two characters after the dash count as a track.
                If Mid(sDiscID, sDiscID.Length - 2, 1) = "-" Then
                    'It should be possible to write a DiscID that has a track number in it. 

                    ID3MP3.ID3v1Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))
                    ID3MP3.ID3v23Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))

                    ID3MP3.ID3v23Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                    ID3MP3.ID3v1Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                Else
                    'Track was not included
                    ID3MP3.ID3v23Tag.Album = sDiscID
                    ID3MP3.ID3v1Tag.Album = sDiscID
                End If
            Else
                'Track was not included... final clean up
                ID3MP3.ID3v23Tag.Album = sDiscID
                ID3MP3.ID3v1Tag.Album = sDiscID
            End If
        End If

        ID3MP3.Write()

    End Sub

    Private Sub ReadMP3IDTag(ByVal FileToRead As String)
        'Takes a filename and reads out the ID3v1 tag. Updates global variables...

        Dim ID3MP3 As UltraID3

        ID3MP3 = New UltraID3
        ID3MP3.Read(FileToRead)

        'Resets the global variables to the values stored within the ID3Tag

        If FileType = FileTypes.MP3G Or FileType = FileTypes.MP3 Then
            ' The v2.3 value wins over v1. A field empty in both tags leaves its global unchanged,
            ' for instance the value GetRowValues loaded.
            If Trim(ID3MP3.ID3v23Tag.Artist).Length > 0 Then
                sArtist = ID3MP3.ID3v23Tag.Artist
            ElseIf Trim(ID3MP3.ID3v1Tag.Artist).Length > 0 Then
                sArtist = ID3MP3.ID3v1Tag.Artist
            End If

            If Trim(ID3MP3.ID3v23Tag.Title).Length > 0 Then
                sTitle = ID3MP3.ID3v23Tag.Title
            ElseIf Trim(ID3MP3.ID3v1Tag.Title).Length > 0 Then
                sTitle = ID3MP3.ID3v1Tag.Title
            End If

            If Trim(ID3MP3.ID3v23Tag.Album).Length > 0 Then
                sDiscID = ID3MP3.ID3v23Tag.Album
            ElseIf Trim(ID3MP3.ID3v1Tag.Album).Length > 0 Then
                sDiscID = ID3MP3.ID3v1Tag.Album
            End If

        End If

        ' Rebuilds the "-NN" suffix that WriteMP3IDTag splits off, padding one digit. Album
        ' "D1234" with track 5 gives "D1234-05"; a three-digit track is appended unpadded.
        If FileType = FileTypes.MP3G And sDiscID.Length > 0 Then
            If Trim(CStr(ID3MP3.ID3v23Tag.TrackNum)).Length > 0 Then
                If Trim(CStr(ID3MP3.ID3v23Tag.TrackNum)).Length = 1 Then
                    sDiscID = sDiscID & "-0" & Trim(CStr(ID3MP3.ID3v23Tag.TrackNum))
                Else
                    sDiscID = sDiscID & "-" & Trim(CStr(ID3MP3.ID3v23Tag.TrackNum))
                End If
            End If
        End If

    End Sub

#End Region

#Region "Change File Type"

    Private Function ChangeCurrentFileType(ByVal NewType As FileTypes, ByVal DeleteOriginalFile As Boolean) As Boolean
        'Currently only used on GCR files or non-GCR files

        Dim ZipFInfo As System.IO.FileInfo, ZipPath As String, ZipFiles() As String
        Dim UnzipFInfo As System.IO.FileInfo, UnzipFiles() As String

        ' Returns False with nothing changed when the type is the same, and also for any source
        ' type other than MP3G or MP3GZIP.
        If FileType = NewType Then Return False

        Try
            Select Case FileType
                Case FileTypes.MP3G

                    Select Case NewType
                        Case FileTypes.MP3GZIP
                            ZipFInfo = New System.IO.FileInfo(sFilePath)
                            ' The zip and both members are named from sFileName in the MP3's
                            ' folder, not from the name in sFilePath, so sFileName must match the
                            ' files on disk.
                            ZipPath = ZipFInfo.DirectoryName & "\" & sFileName & ".zip"
                            ReDim ZipFiles(1) '...This takes care of the two files that need to go in our zip
                            ZipFiles(0) = ZipFInfo.DirectoryName & "\" & sFileName & ".mp3"
                            ZipFiles(1) = ZipFInfo.DirectoryName & "\" & sFileName & ".cdg"

                            ' The originals are deleted only when the zip was created and the
                            ' caller asked for deletion.
                            If modZip.CreateZipFile(ZipPath, True, ZipFiles) Then

                                'zip was successful

                                '...delete the original mp3 and cdg if desired
                                If DeleteOriginalFile Then
                                    IO.File.Delete(ZipFiles(0)) '...Delete the MP3
                                    IO.File.Delete(ZipFiles(1)) '...Delete the CDG
                                End If

                            End If

                            sFilePath = ZipPath '...update the global variable with the new path


                    End Select

                Case FileTypes.MP3GZIP

                    Select Case NewType
                        Case FileTypes.MP3G
                            UnzipFInfo = New System.IO.FileInfo(sFilePath)
                            ReDim UnzipFiles(1)
                            UnzipFiles(0) = sFileName & ".mp3"
                            UnzipFiles(1) = sFileName & ".cdg"
                            ' Extracts beside the zip. The renames below need sOldFileName to hold
                            ' the base name used inside the zip. Their errors are ignored, so a
                            ' zip whose members use another name still converts.
                            modZip.UnZipMP3GToPath(sFilePath, UnzipFInfo.DirectoryName)

                            Try '...this rename is necessary because zip files for toSing have a different name for inside mp3 file
                                My.Computer.FileSystem.RenameFile(UnzipFInfo.DirectoryName & "\" & sOldFileName & ".mp3", sFileName & ".mp3")
                                My.Computer.FileSystem.RenameFile(UnzipFInfo.DirectoryName & "\" & sOldFileName & ".cdg", sFileName & ".cdg")
                            Catch ex As Exception
                            End Try

                            ' The zip is deleted only after extraction returned without an
                            ' exception.
                            If DeleteOriginalFile Then
                                System.IO.File.Delete(sFilePath) '...delete the original zip file
                            End If

                            sFilePath = UnzipFInfo.DirectoryName & "\" & sFileName & ".mp3" '...update the global variable to reflect mp3 path

                    End Select

                Case Else
                    Return False

            End Select

        Catch ex As Exception

            sError = ex.Message
            Return False

        End Try

        ' Reached only when no step above threw.
        FileType = NewType


        Return True
    End Function

#End Region

#Region "Copy and Move Current File"

    ''' <summary>
    ''' Overwrites existing files at the destination and lets exceptions reach the caller. Other
    ''' types use sEXT, so GetRowValues must have run for this file. Returns the main file's new
    ''' path.
    ''' </summary>
    Private Function CopyCurrentFile(ByVal DestPath As String, Optional ByVal NewName As String = "") As String
        'If there is a cdg file with this song then it will copy it to the new location as well

        If NewName = "" Then NewName = sFileName

        Select Case FileType

            Case FileTypes.MP3G

                ' The copy always gets a lower-case ".mp3", whatever the source case.
                System.IO.File.Copy(sFilePath, DestPath & "\" & NewName & ".mp3", True)

                S2 = sFilePath
                Mid(S2, Len(S2) - 2, 3) = "cdg"
                System.IO.File.Copy(S2, DestPath & "\" & NewName & ".cdg", True)

                Return DestPath & "\" & NewName & ".mp3"

            Case Else

                System.IO.File.Copy(sFilePath, DestPath & "\" & NewName & "." & sEXT, True)

                Return DestPath & "\" & NewName & "." & sEXT

        End Select

    End Function

    ''' <summary>
    ''' Unlike the copy, File.Move throws when the destination already exists. The MP3 moves before
    ''' its CDG.
    ''' </summary>
    Private Function MoveCurrentFile(ByVal DestPath As String) As String
        'If there is a cdg file with this song then it will move it as well

        Select Case FileType

            Case FileTypes.MP3G

                System.IO.File.Move(sFilePath, DestPath & "\" & sFileName & ".mp3")

                S2 = sFilePath
                Mid(S2, Len(S2) - 2, 3) = "cdg"
                System.IO.File.Move(S2, DestPath & "\" & sFileName & ".cdg")

                Return DestPath & "\" & sFileName & ".mp3"

            Case Else

                System.IO.File.Move(sFilePath, DestPath & "\" & sFileName & "." & sEXT)

                Return DestPath & "\" & sFileName & "." & sEXT

        End Select

    End Function

#End Region

#Region "KJ Play"

    ''' <summary>
    ''' Works on the first selected grid row. With a singer, the play copy is named singer ~ title -
    ''' artist [first two DiscID characters], for example "Ann ~ Waterloo - Abba [D1]". Without a
    ''' singer it keeps sFileName. Returns "" when unzipping fails.
    ''' </summary>
    Private Function AddToPlayFolder(Optional ByVal SingerName As String = "") As String
        Dim FPath As String, Path As String
        Dim DInfo As DirectoryInfo
        Dim FInfo As FileInfo
        Dim ZipFileExtension As String
        Dim Filename As String

        GetRowValues(0, True) '...get the values for the currently selected row in the grid

        FPath = ""
        ZipFileExtension = ""
        Filename = ""

        If SingerName <> "" Then
            ' The suffix also keeps SingerName non-empty for the tag check below.
            SingerName = SingerName & " ~ "
            Filename = SingerName & sTitle & " - " & sArtist

            If sDiscID.Length > 1 Then
                Filename = Filename & " [" & Mid(sDiscID, 1, 2) & "]"
            End If

        Else 'Don't write a singer
            Filename = sFileName
        End If

        If FileType = FileTypes.MP3GZIP Then

            'update the zip file's internal name to reflect the global file name
            modZip.RenameZipFileContents(sFilePath, sFilePath)

            If modZip.UnZipFile(sFilePath) Then
                DInfo = New DirectoryInfo(UnZipPath)
                ' Every file in UnZipPath is moved, so the folder must hold only this zip's
                ' contents. Each file takes Filename plus its own extension.
                For Each FInfo In DInfo.GetFiles
                    'If a file already exists with the same name, we need to delete it first
                    Try
                        ' Removes an earlier play copy so the move can succeed; the error when
                        ' none exists is ignored.
                        Kill(PlayPath & "\" & Filename & FInfo.Extension)
                    Catch ex As Exception

                    End Try

                    Try
                        System.IO.File.Move(UnZipPath & "\" & FInfo.Name, PlayPath & "\" & Filename & FInfo.Extension)
                    Catch ex As Exception

                    End Try


                    If LCase(FInfo.Extension) = ".mp3" Or LCase(FInfo.Extension) = ".wma" Then
                        ' The audio extension keeps its original case and ends the returned path.
                        ' If the zip holds no MP3 or WMA, it stays empty and the path has no
                        ' extension.
                        ZipFileExtension = FInfo.Extension
                    End If
                Next

            Else
                MsgBox("Problem Unzipping file.", MsgBoxStyle.Exclamation, "Play Aborted")
                Return ""
            End If

        Else

            Try

                FInfo = New FileInfo(sFilePath)
                ZipFileExtension = FInfo.Extension
                System.IO.File.Copy(sFilePath, PlayPath & "\" & Filename & ZipFileExtension, True)

                If FileType = FileTypes.MP3G Then
                    Path = sFilePath
                    ' Here four characters are swapped, replacing ".mp3" including the dot.
                    Mid(Path, Len(Path) - 3, 4) = ".cdg"
                    System.IO.File.Copy(Path, PlayPath & "\" & Filename & ".cdg", True)
                End If

            Catch ex As Exception

            End Try

        End If

        FPath = PlayPath & "\" & Filename & ZipFileExtension

        'Null out the ID3 Tag information for MP3 files
        If ZipFileExtension = ".mp3" And SingerName <> "" Then
            Dim ID3MP3 As UltraID3

            ID3MP3 = New UltraID3
            ID3MP3.Read(FPath)
            ID3MP3.ID3v1Tag.WriteFlag = True
            ID3MP3.ID3v23Tag.WriteFlag = True
            ID3MP3.ID3v23Tag.Title = ""
            ID3MP3.ID3v23Tag.Artist = ""
            ID3MP3.ID3v1Tag.Title = ""
            ID3MP3.ID3v1Tag.Artist = ""
            ID3MP3.Write()

        End If

        Return FPath

    End Function

    Private Sub KJPlay()
        'Start playing the current file
        Dim ExecuteFile As String, SingerName As String

        ' InputBox returns an empty string both on Cancel and on an empty entry; both stop here.
        SingerName = InputBox("Singer's Name", "KJ Play")

        'Check to see if user clicked cancel
        If SingerName = "" Then Exit Sub

        ExecuteFile = AddToPlayFolder(SingerName)

        If ExecuteFile <> "" Then
            ' Opens the file with the program Windows associates with its extension.
            Process.Start(ExecuteFile)
        End If


    End Sub


#End Region

#Region "Name Functions"

    ''' <summary>
    ''' Must list the same formats as AssembleFileName; anything else shows as "ERROR".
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

#End Region

#Region "Move Bad Files"

    Private Sub AddBadFile(ByVal ErrorMessage As String, ByVal FullPath As String)
        'Adds a BadFile to the collection
        Dim FInfo As New FileInfo(FullPath)
        Dim BadFile As BadFile

        BadFile = New BadFile
        With BadFile
            .Path = FullPath
            .Name = FInfo.Name
            .ErrorMessage = ErrorMessage
        End With

        colBadFiles.Add(BadFile)

        'If it is a bad mp3 file, then the CDG is also bad
        If LCase(FInfo.Extension) = ".mp3" Then
            ' "Song.MP3" gives the path "Song.cdg".
            Dim St As String = FInfo.FullName : Mid(St, Len(St) - 2, 3) = "cdg"
            Dim CDGFile As BadFile
            CDGFile = New BadFile
            With CDGFile
                .Path = St
                .Name = System.IO.Path.GetFileNameWithoutExtension(FInfo.Name) & ".cdg"
                .ErrorMessage = "CDG file added as extension of the matching MP3"
            End With

            colBadFiles.Add(CDGFile)
        End If

    End Sub

    Friend Sub MoveBadFiles()
        '...Only move bad files if the MoveBadFilesPath is not nothing
        Dim BF As BadFile, Cnt As Integer
        ' With no target folder set, nothing is moved and no message is shown.
        If sMoveBadFilesPath = "" Then Exit Sub

        ' An empty collection leaves the bar at 0 and reports "0 songs moved".
        lblMessage.Text = "Moving Files..." : lbl2.Text = "" : ProgressBar1.Maximum = colBadFiles.Count : ProgressBar1.Value = 0 : panelProgress.Show()

        Cnt = 0 : S = ""

        For Each BF In colBadFiles
            Cnt += 1
            ProgressBar1.Value = Cnt
            lbl2.Text = BF.Name
            ' Lets the progress panel repaint during the loop.
            Application.DoEvents()

            Try
                'Move the bad file to the MoveBadFilesPath
                My.Computer.FileSystem.MoveFile(BF.Path, sMoveBadFilesPath & "\" & BF.Name, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
            Catch ex As Exception
                ' A move that threw is taken back out of the count, so the message reports only
                ' moves that did not throw.
                Cnt -= 1
            End Try
        Next

        panelProgress.Hide()

        MsgBox(Cnt.ToString & " songs moved", MsgBoxStyle.Information, "Finished Moving")
    End Sub

#End Region

End Class
