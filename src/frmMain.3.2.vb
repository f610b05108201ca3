Imports System.IO
Imports GARRONO.modCommon
Imports GARRONO.modSessions
Imports GARRONO.modMain
Imports GARRONO.modProcessing
Imports GARRONO.modMusicFile
#Disable Warning BC42105, BC42106, BC42353
Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    'Search Strings

    'Mouse position for context menus

#Region "KJ Search::Sort::Grid URL Navigation"

    ''' <summary>
    ''' Clearing first removes any sort the user set by clicking column headers. This leaves only
    ''' the columns set below.
    ''' </summary>
    Private Sub cmSortTAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
    End Sub

    Private Sub cmSortD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
    End Sub

#End Region

#Region "KJ Frame Resizing & Moving"

#Region "Menu Handling"
    'Window Manager
    Private Sub menuEditMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.EditMode = True
        ModeChange()
    End Sub

    Private Sub menuKJMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.EditMode = False
        ModeChange()
    End Sub

    Private Sub menuViewCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The column follows the item's Checked state as it is when Click fires.
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewDiscID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewFileType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewTitleFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden = Not sender.checked
    End Sub

    Private Sub menuViewFullPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden = Not sender.checked
    End Sub

    Private Sub menuFontSize12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ChangeFontSize takes no argument, so the setting must be stored before it is called.
        ' Only the matching size item stays checked.
        My.Settings.FontSize = 12
        ChangeFontSize()
        menuFontSize12.Checked = True
        menuFontSize10.Checked = False
        menuFontSize8.Checked = False
        menuFontSize7.Checked = False
        menuFontSize6.Checked = False
    End Sub

    Private Sub menuFontSize10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.FontSize = 10
        ChangeFontSize()
        menuFontSize12.Checked = False
        menuFontSize10.Checked = True
        menuFontSize8.Checked = False
        menuFontSize7.Checked = False
        menuFontSize6.Checked = False
    End Sub

    Private Sub menuFontSize8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.FontSize = 8
        ChangeFontSize()
        menuFontSize12.Checked = False
        menuFontSize10.Checked = False
        menuFontSize8.Checked = True
        menuFontSize7.Checked = False
        menuFontSize6.Checked = False
    End Sub

    Private Sub menuFontSize7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.FontSize = 7
        ChangeFontSize()
        menuFontSize12.Checked = False
        menuFontSize10.Checked = False
        menuFontSize8.Checked = False
        menuFontSize7.Checked = True
        menuFontSize6.Checked = False
    End Sub

    Private Sub menuFontSize6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.FontSize = 6
        ChangeFontSize()
        menuFontSize12.Checked = False
        menuFontSize10.Checked = False
        menuFontSize8.Checked = False
        menuFontSize7.Checked = False
        menuFontSize6.Checked = True
    End Sub

    ''' <summary>
    ''' Edit mode is forced first so the defaults are applied in edit mode. The saved form settings
    ''' are then loaded on top of the defaults.
    ''' </summary>
    Private Sub menuGridDefaultSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Restores grid to factory defaults for all columns
        My.Settings.EditMode = True
        ModeChange()
        SetGridDefaults()
        LoadFormSettings()
    End Sub

    'Tools
    Private Sub menuSearchFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Display search and filter options
        Dim findoptions As frmSearchFilter = New frmSearchFilter
        findoptions.ShowDialog(Me)

        ' Cancelled is set by the options dialog. The duplicate search runs only if the dialog was
        ' confirmed.
        If Cancelled Then Exit Sub

        DupeSearch()
    End Sub

    ''' <summary>
    ''' Only the duplicate-search state is reset here. MediaSearchString is left alone, so an active
    ''' text filter still applies after ShowData.
    ''' </summary>
    Private Sub menuStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sSearchText = ""
        bSearchOn = False
        bDupSearch = False
        bDDupSearch = False

        ShowData()
    End Sub

    Private Sub menuTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetContextMenu()
        ' The menu opens 40 pixels left of the mouse, level with the top of the grid.
        cmPopUp.Show(ugTitles, New Point((MousePosition.X - 40) - Left, 0))
    End Sub

    'Options
    Private Sub menuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOptions.Click
        Dim options As frmOptions = New frmOptions
        options.ShowDialog(Me)
    End Sub

    'Help
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(Application.StartupPath + "\help\index.htm")
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim about As frmAbout = New frmAbout
        about.ShowDialog(Me)
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim activation As frmActivate = New frmActivate
        activation.ShowDialog(Me)
    End Sub

#End Region

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress

        ' Enter with text searches Title, Artist and DiscID together. Enter on an empty box clears
        ' the filter.
        If ((e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter))) Then
            If txtSearch.Text <> "" Then
                DoMediaSearch(True, True, True)
            Else
                DoMediaSearch(False, False, False)
            End If
            ' Marking the key handled stops the text box from processing Enter or Escape as a
            ' typed character.
            e.Handled = True
        ElseIf (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape)) Then
            ' The first Escape only empties the box and leaves the current filter in place. A
            ' second Escape on the empty box clears the filter.
            If txtSearch.Text <> "" Then
                txtSearch.Text = ""
            Else
                DoMediaSearch(False, False, False)
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub cmdTitleSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleSearchOnly.Click
        DoMediaSearch(True, False, False)
    End Sub

    Private Sub cmdArtistSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArtistSearchOnly.Click
        DoMediaSearch(False, True, False)
    End Sub

    Private Sub cmdDiscIDSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscIDSearchOnly.Click
        DoMediaSearch(False, False, True)
    End Sub

    Friend Sub DoMediaSearch(ByVal SearchTitle As Boolean, ByVal SearchArtist As Boolean, ByVal SearchDiscID As Boolean)

        Dim strSearchWords() As String
        Dim iLoop As Integer

        ' A search runs only when there is text other than a single space and at least one field
        ' is chosen. Otherwise the filter is cleared and the full list comes back.
        If ((txtSearch.Text <> " ") And (txtSearch.Text <> "")) And (SearchArtist Or SearchTitle Or SearchDiscID) Then
            MediaSearchString = ""
            ' The words become literals inside a DataView row filter, so each single quote is
            ' doubled to keep the literal closed.
            Dim SearchValue As String = Replace(txtSearch.Text, "'", "''")
            ' The split is on single spaces only, so two spaces in a row give an empty word. An
            ' empty word becomes LIKE '%%', which matches every row where that field is not null.
            strSearchWords = SearchValue.Split(New [Char]() {" "c})
            ' Each word is matched against the chosen fields joined by OR, and the words are
            ' joined by AND. For example, "love me" on Title and Artist gives (Title LIKE '%love%'
            ' OR Artist LIKE '%love%') AND (Title LIKE '%me%' OR Artist LIKE '%me%').
            For iLoop = strSearchWords.GetLowerBound(0) To strSearchWords.GetUpperBound(0)
                ' Parentheses are added only when there are two or more words. A single word needs
                ' no grouping because nothing is ANDed to it.
                If (strSearchWords.GetUpperBound(0) > 0) Then
                    MediaSearchString = MediaSearchString & "("
                End If
                If SearchTitle Then
                    MediaSearchString = MediaSearchString & "Title LIKE '%" & strSearchWords(iLoop) & "%'"
                End If
                If SearchArtist Then
                    ' The OR goes in only when an earlier field already wrote a clause, so the
                    ' expression never starts with OR.
                    If SearchTitle Then
                        MediaSearchString = MediaSearchString & " OR "
                    End If
                    MediaSearchString = MediaSearchString & "Artist LIKE '%" & strSearchWords(iLoop) & "%'"
                End If
                If SearchDiscID Then
                    If (SearchTitle Or SearchArtist) Then
                        MediaSearchString = MediaSearchString & " OR "
                    End If
                    MediaSearchString = MediaSearchString & "DiscID LIKE '%" & strSearchWords(iLoop) & "%'"
                End If
                If (strSearchWords.GetUpperBound(0) > 0) Then
                    MediaSearchString = MediaSearchString & ")"
                End If
                ' AND goes between words only, never after the last one.
                If (strSearchWords.GetUpperBound(0) > 0 And iLoop < strSearchWords.GetUpperBound(0)) Then
                    MediaSearchString = MediaSearchString & " AND "
                End If
            Next
        Else
            MediaSearchString = ""
        End If
        ' ShowData rebinds the grid whether the filter was built or cleared.
        ShowData()

    End Sub

    ''' <summary>
    ''' Binds the grid to one of three sources. A duplicate search takes priority and shows only
    ''' rows with VisFlag = 1. Otherwise a non-empty text filter is used, and otherwise the whole
    ''' table. CurrentRows leaves deleted rows out of both views.
    ''' </summary>
    Private Sub ShowData()
        If bDupSearch Or bDDupSearch Then
            dvSongs = New DataView(dtFiles, "VisFlag = 1", "", DataViewRowState.CurrentRows)
            ugTitles.DataSource = dvSongs
            ugTitles.DataBind()
        ElseIf MediaSearchString <> "" Then
            dvSongs = New DataView(dtFiles, MediaSearchString, "", DataViewRowState.CurrentRows)
            ugTitles.DataSource = dvSongs
            ugTitles.DataBind()
        Else
            ugTitles.DataSource = dtFiles
            ugTitles.DataBind()
        End If
        ' Internal columns are hidden again on every rebind, so they never show whichever source
        ' is bound.
        ugTitles.DisplayLayout.Bands(0).Columns("iFileType").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("iTitleFormat").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("FilesID").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("VisFlag").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        SetContextMenu()
        DisplayTotals()
        ' The Stop Search button shows only during a duplicate search. A text filter is cleared
        ' from the search box instead.
        menuStopSearch.Visible = bDupSearch Or bDDupSearch
    End Sub

    ''' <summary>
    ''' Edit mode maps Enter to editing and adds delete, swap and repeat keys. KJ mode only plays,
    ''' so Enter plays the file there.
    ''' </summary>
    Private Sub ugTitles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If My.Settings.EditMode Then
            Select Case e.KeyCode
                Case Keys.Enter
                    'Edit row
                    cmEdit_Click(sender, e)
                Case Keys.P, Keys.MediaPlayPause
                    'Play current file
                    cmPlay_Click(sender, e)
                Case Keys.Delete
                    cmDelete_Click(sender, e)
                Case Keys.K
                    KJPlay()
                Case Keys.S
                    ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
                ' F4 repeats the last command. Play and Edit record themselves in LastCommand for
                ' this.
                Case Keys.F4
                    RepeatCommand(sender, e)
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter, Keys.P, Keys.MediaPlayPause
                    cmPlay_Click(sender, e)
                Case Keys.K
                    KJPlay()
            End Select
        End If
    End Sub

    Private Sub ugTitles_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ugTitles.Focus()
    End Sub

    ''' <summary>
    ''' Clicks within 14 pixels of the grid's right edge, or within 53 pixels below its top, are
    ''' ignored.
    ''' </summary>
    Private Sub ugTitles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If ugTitles.Width - (sender.mouseposition.x - Left) < 14 Then Exit Sub
        If (MousePosition.Y - (ugTitles.Top + Top)) < 53 Then Exit Sub    'Grid region where you drag off the form
        ' A right-click refreshes which context menu items are enabled before the menu opens.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then SetContextMenu()
    End Sub

    ''' <summary>
    ''' Dragging rows out of the grid is allowed only in KJ mode. The drop carries a single path
    ''' from AddToPlayFolder, offered as a link.
    ''' </summary>
    Private Sub ugTitles_SelectionDrag(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not My.Settings.EditMode Then
            Dim s(0) As String
            s(0) = AddToPlayFolder("")
            ugTitles.DoDragDrop(New DataObject(DataFormats.FileDrop, s), DragDropEffects.Link)
        End If
    End Sub

    ''' <summary>
    ''' A double-click edits only in edit mode. In KJ mode it does nothing.
    ''' </summary>
    Private Sub ugTitles_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If My.Settings.EditMode Then cmEdit_Click(sender, e)
    End Sub

    Private Sub ugTitles_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs)
        DisplayTotals()
    End Sub

    Private Sub ugTitles_BeforeSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeSortChangeEventArgs)
        Cursor = Cursors.WaitCursor
    End Sub

    Private Sub ugTitles_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.Default
    End Sub
#End Region

#Region "KJ Player Commands"
    ''' <summary>
    ''' An empty path from AddToPlayFolder means there is nothing to start. LastCommand is still set
    ''' to Play, so F4 repeats it.
    ''' </summary>
    Private Sub cmPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'current path of file to play
        'Add file to the KJ Play folder and use the default media player
        Dim FileToPlay As String
        FileToPlay = AddToPlayFolder("")
        If FileToPlay <> "" Then Process.Start(FileToPlay)
        LastCommand = FPTs.Play
    End Sub
#End Region

#Region "Open MusicFile Button Functions - Editing"

    ''' <summary>
    ''' GetRowValues loads the current row into the shared fields that the edit dialog works on.
    ''' After the dialog, those fields hold the edited values.
    ''' </summary>
    Private Sub cmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'EDIT OPEN
        'Determine which file is to be edited
        Dim fRes As Boolean
        Dim sFileName As String

        'Get Row Values
        GetRowValues(0, True)

        Dim frmEdit As frmEditFile = New frmEditFile
        frmEdit.ShowDialog(Me)

        ' Cancelled is set by the dialog. On cancel the file is not renamed and LastCommand is
        ' left unchanged.
        If Cancelled Then Exit Sub

        'Rename The File
        sFileName = AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID)
        ' The row is saved only after the rename succeeds, so the grid never shows a name the file
        ' on disk does not have.
        fRes = RenameCurrentFile(sFileName)

        If fRes Then
            SaveRowValues(0, True)
        Else
            MsgBox("There was a problem renaming the file.  Check the file and try again.", MsgBoxStyle.Critical, "File Access Problem")
        End If
        LastCommand = FPTs.Edit
    End Sub
#End Region

#Region "Open MusicFile Button Processes - Processing"

    Private Sub cmChangeArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Change Artist In Files
        ProcessFiles("Renaming Artist Fields...", FPTs.ChangeArtist)
    End Sub

    Private Sub cmChangeTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Change Title In Files
        ProcessFiles("Renaming Title Fields...", FPTs.ChangeTitle)
    End Sub

    Private Sub cmChangeDiscIDLeft1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Change DiscID In Selected File
        ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_1Dash)
    End Sub

    Private Sub cmChangeDiscIDLeft2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Change DiscID In Selected File
        ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_2Dash)
    End Sub

    Private Sub cmChangeDiscIDEntire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Change DiscID In Selected File
        ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_Entire)
    End Sub

    Private Sub cmSwapDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Swap DiscID and Artist IN Selected Files
        ProcessFiles("Swapping DiscID and Artist...", FPTs.SwapAD)
    End Sub

    Private Sub cmSwapDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Swap DiscID and Title in selected files
        ProcessFiles("Swapping DiscID and Title...", FPTs.SwapTD)
    End Sub

    Private Sub cmSwapAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Swap Artist and title in selected files
        ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
    End Sub

    Private Sub cmShiftLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmShiftLeft.Click
        'Shift selected field Left (one field only)
        ProcessFiles("Shifting Fields Left...", FPTs.ShiftLeft)
    End Sub

    Private Sub cmShiftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmShiftRight.Click
        'Shift selected field Right (one field only)
        ProcessFiles("Shifting Fields Right...", FPTs.ShiftRight)
    End Sub

    Private Sub cmSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Split fields
        ProcessFiles("Splitting Fields...", FPTs.SplitField)
    End Sub

    Private Sub cmMoveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMoveField.Click
        'Move fields
        ProcessFiles("Moving Fields...", FPTs.MoveField)
    End Sub

    Private Sub cmAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAppend.Click
        'Append Text
        ProcessFiles("Appending...", FPTs.AppendText)
    End Sub

    Private Sub cmCommaFlipArtistToStraight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistToStraight.Click
        'Flip names ("Adams, Bryan" to "Bryan Adams")
        ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistStraight)
    End Sub

    Private Sub cmCommaFlipArtistReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistReverse.Click
        'Flip names ("Bryan Adams" to "Adams, Bryan")
        ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistReverse)
    End Sub

    Private Sub cmCommaTheAddToArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToArtist.Click
        'Comma The Add To Artist
        ProcessFiles("Adding ', The' To Artist", FPTs.CommaTheAddToArtist)
    End Sub

    Private Sub cmCommaTheAddToTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToTitle.Click
        'Comma The Add To Title
        ProcessFiles("Adding ', The' To Title", FPTs.CommaTheAddToTitle)
    End Sub

    Private Sub cmCommaTheRemoveFromArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromArtist.Click
        'Comma The Delete From Artist
        ProcessFiles("Removing ', The' From Artist", FPTs.CommaTheDeleteFromArtist)
    End Sub

    Private Sub cmCommaTheRemoveFromTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromTitle.Click
        'Comma The Delete From Title
        ProcessFiles("Removing ', The' From Title", FPTs.CommaTheDeleteFromTitle)
    End Sub

    Private Sub cmCommaAAddToArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaAAddToArtist.Click
        'Comma ‘A’ Add To Artist
        ProcessFiles("Adding ', A' To Artist", FPTs.CommaAAddToArtist)
    End Sub

    Private Sub cmCommaAAddToTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaAAddToTitle.Click
        'Comma ‘A’ Add To Title
        ProcessFiles("Adding ', A' To Title", FPTs.CommaAAddToTitle)
    End Sub

    Private Sub cmCommaARemoveFromArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromArtist.Click
        'Comma ‘A’ Delete From Artist
        ProcessFiles("Removing ', A' From Artist", FPTs.CommaADeleteFromArtist)
    End Sub

    Private Sub cmCommaARemoveFromTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromTitle.Click
        'Comma In ‘A’ Delete From Title
        ProcessFiles("Removing ', A' From Title", FPTs.CommaADeleteFromTitle)
    End Sub

    Private Sub cmCorrectSingleDigitTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCorrectSingleDigitTracks.Click
        'Correct Single Digit Tracks
        ProcessFiles("Correcting Single Digit Tracks...", FPTs.CorrectSingleDigitTracks)
    End Sub

    Private Sub cmFolderNameExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFolderNameExtract.Click
        'Extract folder Name to Artist or Title
        ProcessFiles("Extracting Folder Names...", FPTs.FolderNameExtract)
    End Sub

    Private Sub cmForceCapsArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsArtist.Click
        'Force Auto-Caps On Artist Only
        ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsArtist)
    End Sub

    Private Sub cmForceCapsTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsTitle.Click
        'Force Auto-Caps On Title Only
        ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsTitle)
    End Sub

    Private Sub cmForceCapsBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsBoth.Click
        'Force Auto-Caps On Artist And Title
        ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsBoth)
    End Sub

    Private Sub cmForceALLCAPSArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSArtist.Click
        'Force ALL-CAPS On Artist Only
        ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSArtist)
    End Sub

    Private Sub cmForceALLCAPSTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSTitle.Click
        'Force ALL-CAPS On Title Only
        ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSTitle)
    End Sub

    Private Sub cmForceLowerCaseArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseArtist.Click
        'Force all lower case
        ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseArtist)
    End Sub

    Private Sub cmForceLowerCaseTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseTitle.Click
        'Force all lower case
        ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseTitle)
    End Sub

    Private Sub cmReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Replace Text
        ProcessFiles("Replacing Text...", FPTs.Replace)
    End Sub

    Private Sub cmTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTrim.Click
        'Trim Text
        ProcessFiles("Trimming Text...", FPTs.Trim)
    End Sub

    Private Sub cmMP3IDTagsWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsWrite.Click
        ProcessFiles("Writing MP3 ID Tags...", FPTs.MP3IDTagsWrite)
    End Sub

    Private Sub cmMP3IDTagsRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsRead.Click
        ProcessFiles("Reading MP3 ID Tags...", FPTs.MP3IDTagsRead)
    End Sub

    Private Sub cmCommitCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProcessFiles("Committing CP Changes...", FPTs.CommitCPChanges)
    End Sub

#End Region

#Region "Open MusicFile Button Processes - File Handling"

    Private Sub cmCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Copy Selected Files To External Folder
        ProcessFiles("Copying Files...", FPTs.Copy)
    End Sub

    Private Sub cmMoveFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Move Selected Files To External Folder
        ProcessFiles("Moving Files...", FPTs.Move)
    End Sub

    Private Sub cmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Delete Selected Files
        Dim dr As DialogResult

        ' Only a Yes answer goes on to delete.
        dr = MsgBox("Are you sure you want to DELETE the selected file(s)?", MsgBoxStyle.Question + vbYesNo, "Confirm")
        If dr = DialogResult.No Then Exit Sub

        ProcessFiles("Deleting Files...", FPTs.Delete)

    End Sub

    Private Sub cmExportConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Export or Convert Files
        Dim export As New frmExport
        frmExport.ShowDialog(Me)

        If Cancelled Then Exit Sub

        ' The Export setting chosen in the dialog decides between exporting and converting.
        If My.Settings.Export Then
            ProcessFiles("Exporting Files...", FPTs.Export)
        Else
            ProcessFiles("Converting Files...", FPTs.Convert)
        End If

    End Sub

    Private Sub cmSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rows.All covers every row in the grid's bound rows, not only the rows on screen.
        ugTitles.Selected.Rows.AddRange(CType(ugTitles.Rows.All, Infragistics.Win.UltraWinGrid.UltraGridRow()))
    End Sub

#End Region

    ''' <summary>
    ''' There are four states. With no rows, every item is disabled. With rows but no selection,
    ''' every item is disabled except Select All in edit mode. With one row, everything is enabled.
    ''' With several rows, Play and Edit are disabled because they work on a single row. Select All
    ''' is enabled only in edit mode.
    ''' </summary>
    Private Sub SetContextMenu()
        'Enable or disable context menus based on selected records
        Dim cmpItem As System.Windows.Forms.ToolStripItem
        Dim cmsItem As System.Windows.Forms.ToolStripItem
        Dim cmmItem As System.Windows.Forms.ToolStripItem
        Dim cmItem As System.Windows.Forms.ToolStripItem

        ' Select All stays disabled here too, because there is nothing to select.
        If (ugTitles.Rows.Count = 0) Then
            'If no record...
            For Each cmpItem In cmPopUp.Items
                cmpItem.Enabled = False
            Next

        ElseIf (ugTitles.Selected.Rows.Count = 0) Then
            'If no row selected...
            For Each cmsItem In cmPopUp.Items
                cmsItem.Enabled = False
            Next
            cmSelectAll.Enabled = My.Settings.EditMode

        ElseIf (ugTitles.Selected.Rows.Count = 1) Then
            'If one row selected...
            For Each cmmItem In cmPopUp.Items
                cmmItem.Enabled = True
            Next
            cmSelectAll.Enabled = My.Settings.EditMode

        Else
            'If multiple rows selected...
            For Each cmItem In cmPopUp.Items
                cmItem.Enabled = True
            Next
            cmPlay.Enabled = False
            cmEdit.Enabled = False
            cmSelectAll.Enabled = My.Settings.EditMode
        End If

    End Sub

End Class
