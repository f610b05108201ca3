Imports System.IO.Compression

''' <summary>Media files the tests make: MP3 frames, CDG data and MP3+G zips.</summary>
Friend Module Data

    ''' <summary>A few silent MPEG-1 layer III frames, enough for an ID3 tag reader.</summary>
    Friend Function Mp3Bytes() As Byte()
        Dim frame(417) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H64
        Return Enumerable.Repeat(frame, 4).SelectMany(Function(b) b).ToArray()
    End Function

    ''' <summary>Writes an .mp3 (and, for MP3+G, its .cdg) named baseName into dir; returns the .mp3 path.</summary>
    Friend Function MakeSong(ByVal dir As String, ByVal baseName As String, Optional ByVal withCdg As Boolean = True) As String
        Dim mp3 As String = Path.Combine(dir, baseName & ".mp3")
        File.WriteAllBytes(mp3, Mp3Bytes())
        If withCdg Then File.WriteAllBytes(Path.Combine(dir, baseName & ".cdg"), New Byte(95) {})
        Return mp3
    End Function

    ''' <summary>A zip holding the named entries (a name ending in "/" is a folder).</summary>
    Friend Function MakeZip(ByVal zipPath As String, ParamArray entries() As String) As String
        Using zip As ZipArchive = ZipFile.Open(zipPath, ZipArchiveMode.Create)
            For Each e As String In entries
                Dim entry As ZipArchiveEntry = zip.CreateEntry(e)
                If Not e.EndsWith("/") Then
                    Using s As Stream = entry.Open()
                        s.Write(Mp3Bytes(), 0, 100)
                    End Using
                End If
            Next
        End Using
        Return zipPath
    End Function

    Friend Function ZipEntries(ByVal zipPath As String) As String()
        Using zip As ZipArchive = ZipFile.OpenRead(zipPath)
            Return zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n).ToArray()
        End Using
    End Function

End Module
