' Validates and repairs zip archives that should hold one CDG file plus one file of each other
' extension, and extracts, rebuilds and renames them with the Xceed zip library. ZipTest returns
' numbered error lines. When the only problem is a timestamp before 1985, it repairs the archive:
' it calls UnZipFile, restamps the extracted files and calls CreateZipFile on the same path.
' UnZipFile and GetMP3FileInUnzipPath share the folder named by UnZipPath, which UnZipFile empties
' before each extraction, so the MP3 lookup sees only the most recent extraction. RenameZipFile
' renames the archive and then gives every entry inside the same base name through
' RenameZipFileContents.
Imports System.IO

Module modZip

    Friend Function ZipTest(ByVal ZipFilePath As String) As String

        ' Numbers each error line in order, so the first problem found is "Error #1".
        Dim ErrorCount As Integer = 0
        Dim ZipErrorText As String = ""
        ' Space-separated list of extensions seen so far, for example ".mp3 .cdg ".
        Dim LastFileExt As String = ""
        Dim CurFileExt As String = ""
        Dim FoundCDG As Boolean = False
        Dim FoundOldDateStamp As Boolean = False

        Try
            ' Any failure opening or reading the archive ends the scan in the Catch below, and the
            ' exception text it adds also blocks the timestamp repair.
            Dim ZipArch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(ZipFilePath))
            Dim ZipFiles As Xceed.FileSystem.FileSystemItem() = ZipArch.GetItems(True)
            For Each File As Xceed.FileSystem.FileSystemItem In ZipFiles

                If File.Attributes <> FileAttributes.Directory Then

                    ' Mid is 1-based, so starting at Length-3 takes the last four characters:
                    ' "Song.cdg" (8 characters) starts at 5 and gives ".cdg". A name under four
                    ' characters gives a start below 1, which throws and ends the scan.
                    CurFileExt = LCase(Mid(File.Name, File.Name.Length - 3))
                    ' On the first file LastFileExt is empty and shorter than the extension, so
                    ' the extension is simply recorded.
                    If Len(LastFileExt) >= Len(CurFileExt) Then
                        ' A repeated extension is not appended again, so each further copy adds
                        ' another error line.
                        If InStr(LastFileExt, CurFileExt) <> 0 Then
                            ErrorCount = ErrorCount + 1
                            ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip contains 2 or more files with the same extension." & vbCrLf
                        Else
                            LastFileExt = LastFileExt & CurFileExt & " "
                        End If
                    Else
                        LastFileExt = LastFileExt & CurFileExt & " "
                    End If

                    'Make sure Zip contains cdg
                    If LCase(Mid(File.Name, File.Name.Length - 3)) = ".cdg" Then
                        FoundCDG = True
                    End If

                    'Check for invalid datestamps
                    If File.HasCreationDateTime Then
                        ' Any one of the three stamps before the start of 1985 marks the archive
                        ' for repair; the scan itself still passes.
                        If File.CreationDateTime < New Date(1985, 1, 1) Then
                            FoundOldDateStamp = True
                        End If
                    End If
                    If File.HasLastAccessDateTime Then
                        If File.LastAccessDateTime < New Date(1985, 1, 1) Then
                            FoundOldDateStamp = True
                        End If
                    End If
                    If File.HasLastWriteDateTime Then
                        If File.LastWriteDateTime < New Date(1985, 1, 1) Then
                            FoundOldDateStamp = True
                        End If
                    End If
                Else
                    ' Each directory entry adds its own error line.
                    ErrorCount = ErrorCount + 1
                    ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip contains subdirectory." & vbCrLf
                End If
            Next

            If FoundCDG = False Then
                ErrorCount = ErrorCount + 1
                ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip does not contain a CDG file." & vbCrLf
            End If

        Catch ex As Exception
            ZipErrorText = ZipErrorText & ex.ToString & vbCrLf
        End Try


        ' Repair runs only when ZipErrorText is still empty, meaning no earlier error and no
        ' exception; a CDG entry is therefore known to exist.
        If FoundOldDateStamp = True Then
            If ZipErrorText = "" Then
                If UnZipFile(ZipFilePath) Then
                    Dim UnZipDir As New IO.DirectoryInfo(UnZipPath)
                    ' An unassigned slot stays Nothing, which VB's string "=" treats as equal to
                    ' "", so the audio check below catches a missing MP3 or WMA.
                    Dim FilesToZip() As String
                    ' Two slots: 0 for the audio file, 1 for the CDG. A later file of the same
                    ' kind overwrites the earlier one.
                    ReDim FilesToZip(1)
                    For Each FileOut As FileSystemInfo In UnZipDir.GetFileSystemInfos()
                        If TypeOf (FileOut) Is FileInfo Then
                            FileOut.CreationTime = Now
                            FileOut.LastAccessTime = Now
                            FileOut.LastWriteTime = Now
                            If LCase(FileOut.Extension) = ".mp3" Or LCase(FileOut.Extension) = ".wma" Then
                                FilesToZip(0) = FileOut.FullName
                            End If
                            If LCase(FileOut.Extension) = ".cdg" Then
                                FilesToZip(1) = FileOut.FullName
                            End If
                        End If
                    Next
                    ' Without an audio file, or when zipping fails, the original archive stays as
                    ' it was and the failed rebuild is reported.
                    If FilesToZip(0) = "" OrElse Not CreateZipFile(ZipFilePath, True, FilesToZip) Then
                        ErrorCount = ErrorCount + 1
                        ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip failed to rebuild for timestamp error fix." & vbCrLf
                    End If
                Else
                    ErrorCount = ErrorCount + 1
                    ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip failed to unzip for timestamp error fix." & vbCrLf
                End If
            Else
                ErrorCount = ErrorCount + 1
                ZipErrorText = ZipErrorText & "Error #" & ErrorCount.ToString & " - Zip contains file(s) with invalid DateStamps.  Could not fix because other errors exist.  Fix other errors and retest to fix this issue." & vbCrLf
            End If
        End If

        ' An empty result means the archive passed, or was rebuilt with fresh timestamps.
        Return ZipErrorText
    End Function

    ''' <summary>
    ''' Returns True only when UnZipPath was emptied of top-level files and the whole archive
    ''' extracted without an exception. Files in subfolders of UnZipPath are left alone.
    ''' </summary>
    Friend Function UnZipFile(ByVal ZipFilePath As String) As Boolean

        'Find and reset all flags
        Dim Unzipdir As New IO.DirectoryInfo(UnZipPath)
        ' Read-only files would make the Kill below throw, so the flag is cleared first.
        For Each fi As IO.FileInfo In Unzipdir.GetFiles("*.*", IO.SearchOption.TopDirectoryOnly)
            With fi
                SetAttr(.FullName, GetAttr(.FullName) And Not FileAttribute.ReadOnly)
            End With
        Next

        'Remove anything in unzip dir root
        If Unzipdir.GetFiles.GetLength(0) > 0 Then
            Try
                ' Leftover files would be taken for the newly extracted ones.
                Kill(UnZipPath & "\*.*")
            Catch ex As Exception
                Return False
            End Try
        End If

        ' A missing archive returns False after the folder has already been emptied.
        Dim unzippedfile As New FileInfo(ZipFilePath)
        If unzippedfile.Exists = False Then
            Return False
        End If

        Try
            ' The "*" filter extracts every entry.
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, UnZipPath, True, True, False, "*")
        Catch ex As Exception
            Return False
        End Try

        'Find and reset all flags
        For Each fi As IO.FileInfo In Unzipdir.GetFiles("*.*", IO.SearchOption.TopDirectoryOnly)
            With fi
                SetAttr(.FullName, GetAttr(.FullName) And Not FileAttribute.ReadOnly)
            End With
        Next

        Return True

    End Function

    ''' <summary>
    ''' Extracts the MP3 and CDG entries in two filtered passes into a folder that is not emptied
    ''' first. Returns True only if neither pass throws. The fourth argument is False here, where
    ''' UnZipFile passes True.
    ''' </summary>
    Friend Function UnZipMP3GToPath(ByVal ZipFilePath As String, ByVal PathToUnzipTo As String) As Boolean
        Dim unzippedfile As New FileInfo(ZipFilePath)
        If unzippedfile.Exists = False Then
            Return False
        End If

        Try
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, PathToUnzipTo, True, False, False, "*.mp3")
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, PathToUnzipTo, True, False, False, "*.cdg")
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Function UnZipSpecificFile(ByVal ZipFileFullPath As String, ByVal FileToExtract As String, ByVal DestinationFolder As String) As Boolean
        Try
            ' FileToExtract is used as the name filter, so a wildcard pattern can extract several
            ' entries.
            Xceed.Zip.QuickZip.Unzip(ZipFileFullPath, DestinationFolder, True, True, False, FileToExtract)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the Zip call does not throw; the earlier move of the old archive may
    ''' fail silently.
    ''' </summary>
    Friend Function CreateZipFile(ByVal ZipFileFullPath As String, ByVal OverwriteExisting As Boolean, ByVal FilesToAdd() As String) As Boolean

        Try
            If IO.File.Exists(ZipFileFullPath) Then
                ' The existing archive is set aside whatever OverwriteExisting says, and deleted
                ' once the new one is made. Failures here are ignored.
                IO.File.Delete(ZipFileFullPath & ".old")
                IO.File.Move(ZipFileFullPath, ZipFileFullPath & ".old")
            End If
        Catch ex As Exception
            'Do Nothing
        End Try

        Try
            Xceed.Zip.QuickZip.Zip(ZipFileFullPath, OverwriteExisting, False, False, FilesToAdd)
            IO.File.Delete(ZipFileFullPath & ".old")
            ' Lets Windows Forms process pending messages before control returns to the caller.
            Windows.Forms.Application.DoEvents()
            Return True
        Catch ex As Exception
            ' A failed zip puts the original archive back.
            If IO.File.Exists(ZipFileFullPath & ".old") Then IO.File.Move(ZipFileFullPath & ".old", ZipFileFullPath)
            Return False
        End Try

    End Function

    Friend Function RenameZipFile(ByVal FilePath As String, ByVal NewName As String) As Boolean
        Dim FileInf As New IO.FileInfo(FilePath)
        ' The new path keeps the folder and the lowercased extension: "C:\k\Old.ZIP" with NewName
        ' "Song" becomes "C:\k\Song.zip".
        Dim NewFilePath As String = FileInf.DirectoryName & "\" & NewName & LCase(FileInf.Extension)
        Try
            ' The comparison is case-sensitive, so a change that is only in the case of the
            ' extension still renames the file.
            If FilePath <> NewFilePath Then
                Rename(FilePath, NewFilePath)
            End If
            ' Entries are renamed even when the archive name was already right.
            Return RenameZipFileContents(NewFilePath, NewName)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives every non-directory entry the name NewName plus its own lowercased extension. Distinct
    ''' extensions, as ZipTest requires, keep the new names distinct.
    ''' </summary>
    Friend Function RenameZipFileContents(ByVal FilePath As String, ByVal NewName As String) As Boolean
        Dim NewExt As String

        Try
            Dim ZipArch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(FilePath))
            Dim ZipFiles As Xceed.FileSystem.FileSystemItem() = ZipArch.GetItems(True)
            For Each File As Xceed.FileSystem.FileSystemItem In ZipFiles

                If File.Attributes <> FileAttributes.Directory Then

                    ' Scans backward from the last character for the final dot: "Track01.MP3"
                    ' stops at position 8, giving ".mp3".
                    Dim position As Integer = File.Name.Length
                    Do Until position < 1
                        If Mid(File.Name, position, 1) = "." Then
                            Exit Do
                        End If
                        position = position - 1
                    Loop
                    ' A name with no dot ends at 0, and a name whose only dot is its first
                    ' character ends at 1; both get no extension.
                    If position > 1 Then
                        NewExt = LCase(Mid(File.Name, position))
                    Else
                        NewExt = ""
                    End If

                    If File.Name <> (NewName & NewExt) Then
                        ' When the names differ only in case, the entry goes through a temporary
                        ' name containing "!", so the case change is made as two distinct renames.
                        If UCase(File.Name) = UCase(NewName & NewExt) Then
                            File.Name = NewName & "!" & NewExt
                            File.Name = NewName & NewExt
                        Else
                            File.Name = NewName & NewExt
                        End If
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first ".mp3" file at the top of UnZipPath. When there is none, fis(0) throws and
    ''' "" is returned.
    ''' </summary>
    Friend Function GetMP3FileInUnzipPath() As String
        Try
            Dim Unzipdir As New IO.DirectoryInfo(UnZipPath)
            Dim fis() As IO.FileInfo = Unzipdir.GetFiles("*.mp3", IO.SearchOption.TopDirectoryOnly)
            Return fis(0).FullName
        Catch ex As Exception
            Return ""
        End Try

    End Function

End Module
