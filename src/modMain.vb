' Holds the program-wide state that the forms share: the files table, the option fields that
' dialogs fill and the main form reads, separator constants, and temp folder paths under the
' startup folder. Main checks the version, enables visual styles, installs a handler that shows
' unhandled UI exceptions as a message box, then runs frmMAIN until it closes. LoadSettings
' upgrades user settings once and imports an old config file if one is present. SetGridDefaults
' resets column visibility, width and order. ClearTempFolders empties the three temp folders.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

Module modMain

    ''' <summary>
    ''' Set to True by dialogs such as frmTrim when the user cancels, so the caller knows to skip
    ''' the operation.
    ''' </summary>
    Friend Cancelled As Boolean
    Friend CurrentRecord As Long

    Friend dvSongs As DataView 'primarily Group
    Friend dtFiles As New dsFiles.FilesDataTable 'main thing

    Friend dtBlankTable As New dsFiles.FilesDataTable ' used to search chart for blank fields

    Friend Const Blank As String = "!"

    Friend Const SEP As String = " - "
    ''' <summary>
    ''' The separator is wrapped in an array so it can be passed to String.Split, which needs an
    ''' array for a multi-character separator; "Artist - Title" splits into "Artist" and "Title".
    ''' </summary>
    Friend SEPA() As String = New String() {SEP}

    Friend Const NL As String = vbNewLine
    ''' <summary>
    ''' These paths are fixed relative to the program folder. ClearTempFolders lists them with
    ''' DirectoryInfo.GetFiles, which throws if a folder does not exist.
    ''' </summary>
    Friend UnZipPath As String = Application.StartupPath & "\TempUnZip"
    Friend ZipPath As String = Application.StartupPath & "\TempZip"
    Friend PlayPath As String = Application.StartupPath & "\TempPlay"
    Friend ListXMLPath As String = Application.StartupPath & "\ListXML.xml"
    Friend Structure BadFile
        Dim Path As String
        Dim Name As String
        Dim ErrorMessage As String
    End Structure

    Friend sTRM As String = ""
    Friend S, S2, S3 As String
    Friend SA() As String
    Friend sError As String
    Friend sSeparator As String

    ''' <summary>
    ''' The bound of 10 gives iSP eleven Integer slots, indexes 0 to 10. iSL is a plain Integer.
    ''' </summary>
    Friend iSP(10), iSL As Integer
    Friend colSP As New Collection

    Friend sField, sTitle, sArtist, sDiscID As String
    Friend sFileName, sNewFileName, sOldFileName As String
    Friend sFilePath, sEXT As String
    Friend sOFilePath As String
    Friend TitleFormat As New TitleFormats
    Friend FileType As New FileTypes

    Friend bCP As Boolean

    Friend bSearchOn As Boolean
    Friend bDupSearch As Boolean
    Friend bDDupSearch As Boolean

    Friend sSearchText As String
    Friend sSearchField As String = "Artist"

    Friend sAppendText As String
    Friend bAppendEnd As Boolean
    Friend sAppendField As String = "Artist"

    ''' <summary>
    ''' Filled by frmTrim: bTrimFirst is True to trim from the start, and iTrimField is the dropdown
    ''' index of the field.
    ''' </summary>
    Friend bTrimFirst As Boolean
    Friend iTrimNumCharacters As Integer
    Friend iTrimField As Integer

    Friend iReplaceField As Integer
    Friend sReplaceText As String
    Friend sReplaceWith As String

    Friend bMoveBadFiles As Boolean = False

    Friend sMoveBadFilesPath As String
    Friend LastCommand As FPTs = FPTs.AppendText

    Friend iFolderExtractFolder As Integer
    Friend sFolderExtractField As String

    Friend SplitField As Integer
    Friend SplitCharacterNum As Integer
    Friend SplitCharacter As Integer
    Friend FromTheLeftRight As Integer
    Friend CutContentsFrom As Integer
    Friend AppendInsert As Integer
    Friend DestinationField As Integer
    Friend FM_ddlMoveField As Integer
    Friend FM_ddlAppendInsert As Integer
    Friend FM_ddlDestinationField As Integer
    Friend AppendToExisting As Boolean
    Friend colBadFiles As Collection = New Collection

    <STAThread()> _
    Sub Main()

        modWebServices.VersionCheck()
        Application.EnableVisualStyles()
        ' Mono ends Application.Run on an exception in an event handler; .NET shows its message and carries on.
        AddHandler Application.ThreadException, Sub(sender, e) MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
        ' Run blocks here until the main form closes.
        Application.Run(frmMAIN)
    End Sub

    Friend Sub LoadSettings()
        ' The flag is False in a fresh settings store, so Upgrade runs only once. After that the
        ' flag is saved as True.
        If My.Settings.SettingsUpgraded = False Then
            My.Settings.Upgrade()
            ' Mono saves a setting still at its default as an empty value ("Artist" comes back as
            ' ""), so each user setting is assigned its own value before the first save.
            For Each p As System.Configuration.SettingsProperty In My.Settings.Properties
                ' Only user-scoped settings are reassigned, because application-scoped settings
                ' are read-only through My.Settings.
                If p.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then My.Settings(p.Name) = My.Settings(p.Name)
            Next
            My.Settings.SettingsUpgraded = True
            My.Settings.Save()

        End If

        ' The old file is deleted after it is loaded, so each such file is imported only once.
        If File.Exists(modUpgradeOldConfig.ConfigPath) Then
            LoadOldConfigAndDeleteFile()
        End If
    End Sub

    ''' <summary>
    ''' Sets visibility (cv), width (cw) and display order (ci). The ci values 0 to 8 give each
    ''' column its own position, with CP first and FullPath last.
    ''' </summary>
    Friend Sub SetGridDefaults()
        My.Settings.cvArtist = True
        My.Settings.cvFileName = True
        My.Settings.cvDiscID = True
        My.Settings.cvFileType = True
        My.Settings.cvFullPath = True
        My.Settings.cvTitle = True
        My.Settings.cvTitleFormat = True
        My.Settings.cvSize = True

        My.Settings.cwArtist = 200
        My.Settings.cwCP = 26
        My.Settings.cwDiscID = 90
        My.Settings.cwFileName = 350
        My.Settings.cwFileType = 70
        My.Settings.cwFullPath = 1000
        My.Settings.cwTitle = 200
        My.Settings.cwTitleFormat = 85
        My.Settings.cwSize = 50

        My.Settings.ciCP = 0
        My.Settings.ciFileName = 1
        My.Settings.ciDiscID = 2
        My.Settings.ciArtist = 3
        My.Settings.ciTitle = 4
        My.Settings.ciFileType = 5
        My.Settings.ciTitleFormat = 6
        My.Settings.ciSize = 7
        My.Settings.ciFullPath = 8

        My.Settings.FontSize = 8
    End Sub

    ''' <summary>
    ''' Each of the three temp folders is handled the same way. Top-level files are made writable,
    ''' then deleted with a wildcard. Subfolders are left alone.
    ''' </summary>
    Friend Sub ClearTempFolders()
        Dim dirCurrentDirectory As DirectoryInfo
        Dim dirArray() As FileInfo
        Dim dirArry() As FileInfo
        Dim dirArr() As FileInfo
        Dim dirfileInfo As FileInfo

        dirCurrentDirectory = New DirectoryInfo(PlayPath)
        dirArray = dirCurrentDirectory.GetFiles("*.*", SearchOption.TopDirectoryOnly)
        For Each dirfileInfo In dirArray
            ' Masking out the ReadOnly bit keeps the other attributes; Archive plus ReadOnly (33)
            ' becomes Archive (32). Kill cannot delete a read-only file.
            SetAttr(dirfileInfo.FullName, GetAttr(dirfileInfo.FullName) And (Not FileAttribute.ReadOnly))
        Next
        ' Kill raises an error when the pattern matches no file, so it runs only when files
        ' remain.
        If dirCurrentDirectory.GetFiles().GetLength(0) > 0 Then
            Try
                ' An error, for example from a file in use, is dropped so that the remaining
                ' folders are still cleared.
                Kill(PlayPath & "\*.*")
            Catch ex As Exception
            End Try
        End If

        ' Same steps for the zip folder.
        dirCurrentDirectory = New DirectoryInfo(ZipPath)
        dirArry = dirCurrentDirectory.GetFiles("*.*", SearchOption.TopDirectoryOnly)
        For Each dirfileInfo In dirArry
            SetAttr(dirfileInfo.FullName, GetAttr(dirfileInfo.FullName) And (Not FileAttribute.ReadOnly))
        Next
        If dirCurrentDirectory.GetFiles().GetLength(0) > 0 Then
            Try
                Kill(ZipPath & "\*.*")
            Catch ex As Exception
            End Try
        End If

        ' Same steps for the unzip folder.
        dirCurrentDirectory = New DirectoryInfo(UnZipPath)
        dirArr = dirCurrentDirectory.GetFiles("*.*", SearchOption.TopDirectoryOnly)
        For Each dirfileInfo In dirArr
            SetAttr(dirfileInfo.FullName, GetAttr(dirfileInfo.FullName) And (Not FileAttribute.ReadOnly))
        Next
        If dirCurrentDirectory.GetFiles().GetLength(0) > 0 Then
            Try
                Kill(UnZipPath & "\*.*")
            Catch ex As Exception
            End Try
        End If
    End Sub

End Module
