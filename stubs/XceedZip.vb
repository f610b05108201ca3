' Stand-in for Xceed Zip (Xceed.Zip, Xceed.FileSystem), which no package registry serves. Only the
' members modZip.vb and frmMAIN call, built on System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Xceed.FileSystem

    ''' <summary>
    ''' Each call reopens the archive from the path it holds, through System.IO.Compression.
    ''' GetItems opens it read-only and lists folders that appear only inside entry paths, dated by
    ''' the first entry that names them. Setting Name on an item opens the archive for update,
    ''' copies the entry under its new name and deletes the old one. Zip writes to a ".tmp" file
    ''' beside the target and moves it into place only after the archive has closed.
    ''' </summary>
    Public Class DiskFile
        Public ReadOnly Property FullName As String

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
        End Sub
    End Class

    ''' <summary>A file or folder inside a zip archive.</summary>
    Public Class FileSystemItem
        Private ReadOnly _zipPath As String
        Private _entryPath As String
        Private ReadOnly _lastWrite As Date

        Friend Sub New(ByVal zipPath As String, ByVal entryPath As String, ByVal isFolder As Boolean, ByVal lastWrite As Date)
            _zipPath = zipPath
            _entryPath = entryPath
            _lastWrite = lastWrite
            Attributes = If(isFolder, FileAttributes.Directory, FileAttributes.Archive)
        End Sub

        Public ReadOnly Property Attributes As FileAttributes

        ''' <summary>The name without its folder; setting it renames the entry inside the archive.</summary>
        Public Property Name As String
            Get
                Return _entryPath.TrimEnd("/"c).Substring(_entryPath.TrimEnd("/"c).LastIndexOf("/"c) + 1)
            End Get
            Set(ByVal value As String)
                Dim newPath As String = _entryPath.Substring(0, _entryPath.LastIndexOf("/"c) + 1) & value
                Using zip As ZipArchive = ZipFile.Open(_zipPath, ZipArchiveMode.Update)
                    Dim oldEntry As ZipArchiveEntry = zip.GetEntry(_entryPath)
                    Dim newEntry As ZipArchiveEntry = zip.CreateEntry(newPath)
                    newEntry.LastWriteTime = oldEntry.LastWriteTime
                    Using src As Stream = oldEntry.Open(), dst As Stream = newEntry.Open()
                        src.CopyTo(dst)
                    End Using
                    oldEntry.Delete()
                End Using
                _entryPath = newPath
            End Set
        End Property

        Public ReadOnly Property HasCreationDateTime As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property CreationDateTime As Date
            Get
                Return _lastWrite
            End Get
        End Property

        Public ReadOnly Property HasLastAccessDateTime As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property LastAccessDateTime As Date
            Get
                Return _lastWrite
            End Get
        End Property

        Public ReadOnly Property HasLastWriteDateTime As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property LastWriteDateTime As Date
            Get
                Return _lastWrite
            End Get
        End Property
    End Class

End Namespace

Namespace Xceed.Zip

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Class ZipArchive
        Private ReadOnly _path As String

        Public Sub New(ByVal file As Xceed.FileSystem.DiskFile)
            _path = file.FullName
        End Sub

        ''' <summary>The archive's files and folders; folders named only in entry paths are listed too.</summary>
        Public Function GetItems(ByVal recursive As Boolean) As Xceed.FileSystem.FileSystemItem()
            Dim items As New List(Of Xceed.FileSystem.FileSystemItem)
            Dim folders As New HashSet(Of String)
            Using zip As System.IO.Compression.ZipArchive = ZipFile.OpenRead(_path)
                For Each entry As ZipArchiveEntry In zip.Entries
                    Dim parts() As String = entry.FullName.TrimEnd("/"c).Split("/"c)
                    For i As Integer = 1 To parts.Length - 1
                        Dim folder As String = String.Join("/", parts, 0, i) & "/"
                        If folders.Add(folder) AndAlso (recursive OrElse i = 1) Then items.Add(New Xceed.FileSystem.FileSystemItem(_path, folder, True, entry.LastWriteTime.DateTime))
                    Next
                    Dim isFolder As Boolean = entry.FullName.EndsWith("/")
                    If isFolder AndAlso Not folders.Add(entry.FullName) Then Continue For
                    If recursive OrElse parts.Length = 1 Then items.Add(New Xceed.FileSystem.FileSystemItem(_path, entry.FullName, isFolder, entry.LastWriteTime.DateTime))
                Next
            End Using
            Return items.ToArray()
        End Function
    End Class

    Public Class QuickZip

        ''' <summary>Extracts the files whose names match the filter ("*", "*.mp3" or a file name), overwriting.</summary>
        Public Shared Sub Unzip(ByVal zipFileName As String, ByVal destinationFolder As String, ByVal recurse As Boolean,
                                ByVal preservePaths As Boolean, ByVal ignoreErrors As Boolean, ByVal filter As String)
            Using zip As System.IO.Compression.ZipArchive = ZipFile.OpenRead(zipFileName)
                For Each entry As ZipArchiveEntry In zip.Entries
                    If entry.FullName.EndsWith("/") Then Continue For
                    If Not recurse AndAlso entry.FullName.Contains("/") Then Continue For
                    If Not LCase(entry.Name) Like LCase(filter) Then Continue For
                    Dim target As String = Path.Combine(destinationFolder, If(preservePaths, entry.FullName, entry.Name))
                    Try
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        entry.ExtractToFile(target, True)
                    Catch ex As Exception When ignoreErrors
                    End Try
                Next
            End Using
        End Sub

        ''' <summary>Creates the archive from the files, stored under their names alone.</summary>
        Public Shared Sub Zip(ByVal zipFileName As String, ByVal overwrite As Boolean, ByVal recurse As Boolean,
                              ByVal preservePaths As Boolean, ByVal ParamArray files() As String)
            If File.Exists(zipFileName) AndAlso Not overwrite Then Throw New IOException(zipFileName & " exists.")
            Dim temp As String = zipFileName & ".tmp"
            If File.Exists(temp) Then File.Delete(temp)
            Try
                Using zip As System.IO.Compression.ZipArchive = ZipFile.Open(temp, ZipArchiveMode.Create)
                    For Each f As String In files
                        If f Is Nothing Then Continue For
                        zip.CreateEntryFromFile(f, If(preservePaths, f.TrimStart("/"c, "\"c), Path.GetFileName(f)))
                    Next
                End Using
            Catch
                File.Delete(temp)
                Throw
            End Try
            If File.Exists(zipFileName) Then File.Delete(zipFileName)
            File.Move(temp, zipFileName)
        End Sub

    End Class

End Namespace
