' Checks modZip's MP3+G rules on archives that MakeZip builds in fresh temporary folders. ZipTest
' must return an empty string for a good zip and a message naming each fault. RenameZipFile must
' rename both the archive and its entries, and UnZipFile with CreateZipFile must round-trip the
' pair. Tests that unzip point modMain.UnZipPath at a new folder first, since the module reads the
' unzipped files from there.
Imports System.IO.Compression
Imports GARRONO

''' <summary>modZip's rules for MP3+G zips, on zips the tests make.</summary>
Public Class ZipTests

    <Fact>
    Public Sub ZipTestPassesAGoodMp3GZipAndReportsEachFault()
        Dim dir As String = Folder("ZipTest")
        Assert.Equal("", modZip.ZipTest(MakeZip(Path.Combine(dir, "good.zip"), "a.mp3", "a.cdg")))
        Assert.Contains("does not contain a CDG file", modZip.ZipTest(MakeZip(Path.Combine(dir, "nocdg.zip"), "a.mp3")))
        Assert.Contains("2 or more files with the same extension", modZip.ZipTest(MakeZip(Path.Combine(dir, "two.zip"), "a.mp3", "b.mp3", "a.cdg")))
        Assert.Contains("subdirectory", modZip.ZipTest(MakeZip(Path.Combine(dir, "folder.zip"), "sub/", "a.mp3", "a.cdg")))
        ' A zip that does not exist still yields a non-empty message.
        Assert.NotEqual("", modZip.ZipTest(Path.Combine(dir, "missing.zip")))
        ' Old timestamps are fixed by rebuilding the zip; one without an .mp3 or .wma cannot be, and keeps its files.
        modMain.UnZipPath = Folder("TempUnZip")
        Dim old As String = MakeZip(Path.Combine(dir, "old.zip"), "a.ogg", "a.cdg")
        Using zip As ZipArchive = ZipFile.Open(old, ZipArchiveMode.Update)
            ' These timestamps are written when the Using block disposes the archive.
            zip.Entries.ToList().ForEach(Sub(e) e.LastWriteTime = New DateTimeOffset(1984, 1, 1, 0, 0, 0, TimeSpan.Zero))
        End Using
        Assert.Contains("rebuild", modZip.ZipTest(old))
        Assert.Equal({"a.cdg", "a.ogg"}, ZipEntries(old))
    End Sub

    <Fact>
    Public Sub RenameZipFileRenamesTheArchiveAndTheEntriesInside()
        Dim dir As String = Folder("ZipRename")
        ' The upper-case ".ZIP" and ".MP3" check that renaming gives lower-case extensions to the
        ' archive and to the entries.
        Dim zip As String = MakeZip(Path.Combine(dir, "Old Name.ZIP"), "Track.MP3", "track.cdg")
        Assert.True(modZip.RenameZipFile(zip, "SC1-01 - Abba - Sos"))
        Dim renamed As String = Path.Combine(dir, "SC1-01 - Abba - Sos.zip")
        Assert.True(File.Exists(renamed))
        Assert.Equal({"SC1-01 - Abba - Sos.cdg", "SC1-01 - Abba - Sos.mp3"}, ZipEntries(renamed))
    End Sub

    <Fact>
    Public Sub UnzipAndCreateZipRoundTripTheMp3AndCdg()
        Dim dir As String = Folder("ZipRoundTrip")
        modMain.UnZipPath = Folder("TempUnZip")
        Dim zip As String = MakeZip(Path.Combine(dir, "Song.zip"), "Song.mp3", "Song.cdg")
        Assert.True(modZip.UnZipFile(zip))
        Assert.EndsWith("Song.mp3", modZip.GetMP3FileInUnzipPath())
        ' The rebuilt archive is written at the original path, so the entry check below reads the
        ' new zip.
        Assert.True(modZip.CreateZipFile(zip, True, {Path.Combine(modMain.UnZipPath, "Song.mp3"), Path.Combine(modMain.UnZipPath, "Song.cdg")}))
        Assert.Equal({"Song.cdg", "Song.mp3"}, ZipEntries(zip))
        ' UnZipFile returns False for a missing archive.
        Assert.False(modZip.UnZipFile(Path.Combine(dir, "missing.zip")))
    End Sub

End Class
