Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Text
Imports System.Windows.Forms.SendKeys
Imports Infragistics.Win.UltraWinGrid
Imports Xceed.Zip
Imports System.Security.AccessControl
Imports UltraID3Lib
Imports System.Data.SqlClient

Partial Public Class frmMAIN
	Inherits System.Windows.Forms.Form

#Region " Imports (Other)"

#End Region

#Region " Form Events"

#Region " Search"

#Region " Menu"

	''' <summary>
	''' Sorts by Artist, then Title, then DiscID. Clearing SortedColumns first drops any earlier
	''' sort keys, and the order of the assignments below sets each column's precedence.
	''' </summary>
	Private Sub cmSortATD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortATD.Click
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

	''' <summary>
	''' Same as the Artist-first sort, but with Title as the primary key and Artist second.
	''' </summary>
	Private Sub cmSortTAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortTAD.Click
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

	''' <summary>
	''' Sorts by DiscID alone; the clear removes Artist and Title as keys, so they no longer break
	''' ties.
	''' </summary>
	Private Sub cmSortD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortD.Click
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

	''' <summary>
	''' Edit mode is a persisted setting that ModeChange applies to the interface. Key handling,
	''' dragging, double clicks and the context menu also read the setting directly each time.
	''' </summary>
	Private Sub menuEditMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditMode.Click
		My.Settings.EditMode = True
		ModeChange()
	End Sub

	Private Sub menuKJMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKJMode.Click
		My.Settings.EditMode = False
		ModeChange()
	End Sub

	''' <summary>
	''' sender is late bound, and the Checked value read is the item's state as the click reaches
	''' this handler, so the column is hidden exactly when the item is unchecked. The View handlers
	''' below follow the same pattern, one column each.
	''' </summary>
	Private Sub menuViewCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewCP.Click
		ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewFileName.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewDiscID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewDiscID.Click
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewArtist.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewTitle.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewFileType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewFileType.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewTitleFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewTitleFormat.Click
		ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSize.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden = Not sender.checked
	End Sub

	Private Sub menuViewFullPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewFullPath.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden = Not sender.checked
	End Sub

	''' <summary>
	''' Each font size handler stores the size, lets ChangeFontSize apply it, then sets the check
	''' marks by hand so exactly one size item is checked, like a radio group.
	''' </summary>
	Private Sub menuFontSize12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFontSize12.Click
		My.Settings.FontSize = 12
		ChangeFontSize()
		menuFontSize12.Checked = True
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub

	Private Sub menuFontSize10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFontSize10.Click
		My.Settings.FontSize = 10
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = True
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub

	Private Sub menuFontSize8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFontSize8.Click
		My.Settings.FontSize = 8
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = True
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub

	Private Sub menuFontSize7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFontSize7.Click
		My.Settings.FontSize = 7
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = True
		menuFontSize6.Checked = False
	End Sub

	Private Sub menuFontSize6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFontSize6.Click
		My.Settings.FontSize = 6
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = True
	End Sub

	''' <summary>
	''' Resetting forces edit mode first, then restores the grid defaults, then reloads the form
	''' settings, in that order.
	''' </summary>
	Private Sub menuGridDefaultSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGridDefaultSettings.Click
		My.Settings.EditMode = True
		ModeChange()
		SetGridDefaults()
		LoadFormSettings()
	End Sub

	''' <summary>
	''' Cancelled is the shared flag, not a member of the dialog, and is read once the modal dialog
	''' has closed; when it is True, no duplicate search runs.
	''' </summary>
	Private Sub menuSearchFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSearchFilter.Click
		With New frmSearchFilter
			.ShowDialog(Me)
			If Cancelled = True Then Exit Sub

			DupeSearch()
		End With
	End Sub

	Private Sub menuStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuStopSearch.Click
		' Every piece of search state is cleared (the box, the built filter, the search text and
		' the three search flags) before ShowData, so the refresh shows the unfiltered list rather
		' than leftover duplicate-search results.
		txtSearch.Text = ""
		MediaSearchString = ""
		sSearchText = ""
		bSearchOn = False
		bDupSearch = False
		bDDupSearch = False
		ShowData()
	End Sub

	Private Sub menuTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTools.Click
		' SetContextMenu runs first so the items are enabled to match the selection. The popup is
		' shown at the top of the grid; MousePosition is in screen coordinates, so the form's Left
		' is subtracted to place it horizontally near the cursor.
		SetContextMenu()
		cmPopUp.Show(ugTitles, MousePosition.X - 40 - Left, 0)
	End Sub

#End Region

#Region " Toolbar"

	Private Sub menuiCroons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuiCroons.Click
		Process.Start("http://www.rensaTia.com")
	End Sub

	Private Sub menuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOptions.Click
		With New frmOptions
			.ShowDialog(Me)
		End With
	End Sub

	Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
		' The help page lives under the startup folder; Process.Start hands the .htm file to
		' whatever program the shell associates with that type.
		Process.Start(Application.StartupPath & "\help\index.htm")
	End Sub

	Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
		With New frmAbout
			.ShowDialog(Me)
		End With
	End Sub

	Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
		With New frmActivate
			.ShowDialog(Me)
		End With
	End Sub

#End Region

#Region " Search"

	''' <summary>
	''' Enter with text searches all three fields, and Enter on an empty box clears the filter.
	''' Escape works in two stages: the first press only empties the box, and a second press on the
	''' now empty box clears the filter. Handled is set so the key goes no further.
	''' </summary>
	Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
		Select Case e.KeyChar
			Case ChrW(Keys.Enter)
				If txtSearch.Text <> "" Then
					DoMediaSearch(True, True, True)
				Else
					DoMediaSearch(False, False, False)
				End If

				e.Handled = True

			Case ChrW(Keys.Escape)
				If txtSearch.Text <> "" Then
					txtSearch.Text = ""
				Else
					DoMediaSearch(False, False, False)
				End If

				e.Handled = True

		End Select
	End Sub

	''' <summary>
	''' The three buttons each search a single field with the current text.
	''' </summary>
	Private Sub cmdTitleSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleSearchOnly.Click
		DoMediaSearch(True, False, False)
	End Sub

	Private Sub cmdArtistSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArtistSearchOnly.Click
		DoMediaSearch(False, True, False)
	End Sub

	Private Sub cmdDiscIDSearchOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscIDSearchOnly.Click
		DoMediaSearch(False, False, True)
	End Sub

	''' <summary>
	''' Builds MediaSearchString and refreshes with ShowData. Each space-separated word must match
	''' at least one chosen field (OR within a word), and every word must match (AND between words).
	''' Example: "love me" with Title and Artist gives (Title LIKE '%love%' OR Artist LIKE '%love%')
	''' AND (Title LIKE '%me%' OR Artist LIKE '%me%'); a single word gets no parentheses.
	''' </summary>
	Friend Sub DoMediaSearch(ByVal SearchTitle As Boolean, ByVal SearchArtist As Boolean, ByVal SearchDiscID As Boolean)
		Dim fields As String()

		' Text that is exactly one space, empty text, or no field chosen clears the filter
		' instead. Longer runs of spaces still pass this test.
		If txtSearch.Text <> " " And txtSearch.Text <> "" And (SearchArtist = True Or SearchTitle = True Or SearchDiscID = True) Then
			MediaSearchString = ""

			' Single quotes are doubled, so don't becomes don''t and cannot end the quoted literal
			' early. Splitting on single spaces means two adjacent spaces yield an empty word,
			' whose clauses read LIKE '%%'.
			' Brackets and the wildcards * and % are bracketed, so they match as themselves.
			fields = RegularExpressions.Regex.Replace(Replace(txtSearch.Text, "'", "''"), "[\[\]*%]", "[$0]").Split(" "c)

			For i As Integer = fields.GetLowerBound(0) To fields.GetUpperBound(0)
				' Parentheses are added only for two or more words, keeping each word's OR group
				' together under the AND.
				If fields.GetUpperBound(0) > 0 Then MediaSearchString &= "("

				If SearchTitle = True Then MediaSearchString &= "Title LIKE '%" & fields(i) & "%'"

				If SearchArtist = True Then
					' OR is written only when an earlier field is already in this group, so a
					' group never starts with OR.
					If SearchTitle = True Then MediaSearchString &= " OR "
					MediaSearchString &= "Artist LIKE '%" & fields(i) & "%'"
				End If

				If SearchDiscID = True Then
					If SearchTitle = True Or SearchArtist = True Then MediaSearchString &= " OR "
					MediaSearchString &= "DiscID LIKE '%" & fields(i) & "%'"
				End If

				If fields.GetUpperBound(0) > 0 Then MediaSearchString &= ")"

				' AND goes between groups, never after the last one.
				If fields.GetUpperBound(0) > 0 And i < fields.GetUpperBound(0) Then MediaSearchString &= " AND "
			Next
		Else
			MediaSearchString = ""
		End If

		ShowData()
	End Sub

#End Region

#End Region

#Region " Dragging/Keydowns"

	Private Sub ugTitles_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTitles.KeyDown
		' In edit mode, Enter edits, P or the media key plays, Delete deletes after confirmation,
		' K calls KJPlay, S swaps Title and Artist and F4 repeats the last command. In the other
		' mode only the play keys and K act, so no key changes files.
		If My.Settings.EditMode = True Then
			Select Case e.KeyCode
				Case Keys.Enter
					cmEdit_Click(sender, e)
				Case Keys.P, Keys.MediaPlayPause
					cmPlay_Click(sender, e)
				Case Keys.Delete
					cmDelete_Click(sender, e)
				Case Keys.K
					KJPlay()
				Case Keys.S
					ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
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

	Private Sub ugTitles_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugTitles.MouseEnter
		' Focusing the grid on hover lets the KeyDown shortcuts reach it without a click first.
		ugTitles.Focus()
	End Sub

	Private Sub ugTitles_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugTitles.MouseDown
		' Both tests turn screen mouse coordinates into offsets by subtracting the form's Left or
		' Top before comparing against the grid.
		If ugTitles.Width - (sender.mouseposition.x - Me.Left) < 14 Then 'Exit on the scrollbar
			Exit Sub
		End If

		If MousePosition.Y - (ugTitles.Top + Me.Top) < 53 Then 'Exit on the gridheader
			Exit Sub
		End If

		' Only a right click refreshes the enabled state of the context menu items, so they match
		' the selection when the menu opens.
		If e.Button = Windows.Forms.MouseButtons.Right Then
			SetContextMenu()
		End If
	End Sub

	Private Sub ugTitles_SelectionDrag(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ugTitles.SelectionDrag
		If My.Settings.EditMode Then Exit Sub 'Not used in EDITMODE

		' The single path returned by AddToPlayFolder is offered as a file drop with the Link
		' effect, so another program can take the file when it is dropped there.
		Dim data As String() = {AddToPlayFolder("")}
		Dim dataObject As DataObject = New DataObject(DataFormats.FileDrop, data)
		ugTitles.DoDragDrop(dataObject, DragDropEffects.Link)
	End Sub

	Private Sub ugTitles_DoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs) Handles ugTitles.DoubleClickRow
		' A double click edits only in edit mode; in the other mode it does nothing.
		If My.Settings.EditMode Then
			cmEdit_Click(sender, e)
		End If
	End Sub

	Private Sub ugTitles_AfterSelectChange(ByVal sender As Object, ByVal e As AfterSelectChangeEventArgs) Handles ugTitles.AfterSelectChange
		DisplayTotals()
	End Sub

	Private Sub ugTitles_BeforeSortChange(ByVal sender As Object, ByVal e As BeforeSortChangeEventArgs) Handles ugTitles.BeforeSortChange
		' The wait cursor set before a sort is put back to the default only when the pointer
		' leaves the grid, by the MouseLeave handler.
		Me.Cursor = Cursors.WaitCursor
	End Sub

	Private Sub ugTitles_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ugTitles.MouseLeave
		Me.Cursor = Cursors.Default
	End Sub

#End Region

#Region " Context Menu"

#Region " Play/Edit"

	Private Sub cmPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPlay.Click
		' AddToPlayFolder with an empty argument supplies the file to play, and an empty result
		' skips the launch. The path is opened through the shell, so the program registered for
		' its file type plays it.
		Dim sFileName As String = AddToPlayFolder("")

		If sFileName <> "" Then Process.Start(sFileName)

		' LastCommand is recorded even when nothing was launched, so F4 repeats play.
		LastCommand = FPTs.Play
	End Sub

	Private Sub cmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEdit.Click
		' GetRowValues loads the row's fields into shared variables (sArtist, sTitle, sDiscID,
		' TitleFormat) that the edit dialog works on; the rename below reads them back after the
		' dialog closes.
		GetRowValues(0, True)

		With New frmEditFile
			.ShowDialog(Me)
		End With
		' On cancel, LastCommand is left unchanged, so F4 still repeats the previous command.
		If Cancelled = True Then Exit Sub

		' The new name is rebuilt from the edited values in the order given by TitleFormat.
		Dim sNewFileName As String = AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID)

		' Row values are saved back only after the rename succeeds, so on failure the grid keeps
		' the name the file still has.
		If RenameCurrentFile(sNewFileName) = True Then
			SaveRowValues(0, True)
			If My.Settings.AutoWriteMP3IDTags AndAlso (FileType = FileTypes.MP3 OrElse FileType = FileTypes.MP3G) Then WriteMP3IDTag(sFilePath)
		Else
			MsgBox("There was a problem renaming the file.  Check the file and try again.", MsgBoxStyle.Critical, "File Access Problem")
		End If

		LastCommand = FPTs.Edit
	End Sub

#End Region

#Region " Rename Fields"

	''' <summary>
	''' Each field command below only hands a progress caption and an FPTs operation code to
	''' ProcessFiles, which does the work.
	''' </summary>
	Private Sub cmChangeArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmChangeArtist.Click
		ProcessFiles("Renaming Artist Fields...", FPTs.ChangeArtist)
	End Sub

	Private Sub cmChangeTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmChangeTitle.Click
		ProcessFiles("Renaming Title Fields...", FPTs.ChangeTitle)
	End Sub

#End Region

#Region " DiscID"

	''' <summary>
	''' The three DiscID commands differ only in their operation code.
	''' </summary>
	Private Sub cmChangeDiscIDLeft1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDLeft1.Click
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_1Dash)
	End Sub

	Private Sub cmChangeDiscIDLeft2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDLeft2.Click
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_2Dash)
	End Sub

	Private Sub cmChangeDiscIDEntire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDEntire.Click
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_Entire)
	End Sub

#End Region

#Region " Swaps/Appends"

	Private Sub cmSwapDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSwapDA.Click
		ProcessFiles("Swapping DiscID and Artist...", FPTs.SwapAD)
	End Sub

	Private Sub cmSwapDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSwapDT.Click
		ProcessFiles("Swapping DiscID and Title...", FPTs.SwapTD)
	End Sub

	Private Sub cmSwapAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSwapAT.Click
		' Same operation as the S key in edit mode.
		ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
	End Sub

	Private Sub cmShiftLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmShiftLeft.Click
		ProcessFiles("Shifting Fields Left...", FPTs.ShiftLeft)
	End Sub

	Private Sub cmShiftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmShiftRight.Click
		ProcessFiles("Shifting Fields Right...", FPTs.ShiftRight)
	End Sub

	Private Sub cmSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSplit.Click
		ProcessFiles("Splitting Fields...", FPTs.SplitField)
	End Sub

	Private Sub cmMoveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMoveField.Click
		ProcessFiles("Moving Fields...", FPTs.MoveField)
	End Sub

	Private Sub cmAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAppend.Click
		ProcessFiles("Appending...", FPTs.AppendText)
	End Sub

#End Region

#Region " Commas"

	Private Sub cmCommaFlipArtistToStraight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistToStraight.Click
		ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistStraight)
	End Sub

	Private Sub cmCommaFlipArtistReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistReverse.Click
		ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistReverse)
	End Sub

	Private Sub cmCommaTheAddToArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToArtist.Click
		ProcessFiles("Adding ', The' To Artist", FPTs.CommaTheAddToArtist)
	End Sub

	Private Sub cmCommaTheAddToTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToTitle.Click
		ProcessFiles("Adding ', The' To Title", FPTs.CommaTheAddToTitle)
	End Sub

	Private Sub cmCommaTheRemoveFromArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromArtist.Click
		ProcessFiles("Removing ', The' From Artist", FPTs.CommaTheDeleteFromArtist)
	End Sub

	Private Sub cmCommaTheRemoveFromTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromTitle.Click
		ProcessFiles("Removing ', The' From Title", FPTs.CommaTheDeleteFromTitle)
	End Sub

	Private Sub cmCommaAAddToArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaAAddToArtist.Click
		ProcessFiles("Adding ', A' To Artist", FPTs.CommaAAddToArtist)
	End Sub

	Private Sub cmCommaAAddToTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaAAddToTitle.Click
		ProcessFiles("Adding ', A' To Title", FPTs.CommaAAddToTitle)
	End Sub

	Private Sub cmCommaARemoveFromArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromArtist.Click
		ProcessFiles("Removing ', A' From Artist", FPTs.CommaADeleteFromArtist)
	End Sub

	Private Sub cmCommaARemoveFromTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromTitle.Click
		ProcessFiles("Removing ', A' From Title", FPTs.CommaADeleteFromTitle)
	End Sub

#End Region

#Region " Caps"

	''' <summary>
	''' Every capitalisation and cleanup command in this group likewise passes its own FPTs code to
	''' ProcessFiles; the captions are only progress text.
	''' </summary>
	Private Sub cmCorrectSingleDigitTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCorrectSingleDigitTracks.Click
		ProcessFiles("Correcting Single Digit Tracks...", FPTs.CorrectSingleDigitTracks)
	End Sub

	Private Sub cmFolderNameExtract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmFolderNameExtract.Click
		ProcessFiles("Extracting Folder Names...", FPTs.FolderNameExtract)
	End Sub

	Private Sub cmForceCapsArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsArtist.Click
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsArtist)
	End Sub

	Private Sub cmForceCapsTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsTitle.Click
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsTitle)
	End Sub

	Private Sub cmForceCapsBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceCapsBoth.Click
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsBoth)
	End Sub

	Private Sub cmForceALLCAPSArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSArtist.Click
		ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSArtist)
	End Sub

	Private Sub cmForceALLCAPSTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSTitle.Click
		ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSTitle)
	End Sub

	Private Sub cmForceLowerCaseArtist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseArtist.Click
		ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseArtist)
	End Sub

	Private Sub cmForceLowerCaseTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseTitle.Click
		ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseTitle)
	End Sub

#End Region

#Region " Replace/Trim"

	Private Sub cmReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmReplace.Click
		ProcessFiles("Replacing Text...", FPTs.Replace)
	End Sub

	Private Sub cmTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmTrim.Click
		ProcessFiles("Trimming Text...", FPTs.Trim)
	End Sub

#End Region

#Region " MP3 IDTag Tools"

	''' <summary>
	''' Writing and reading tags are separate operation codes, so the direction is chosen by which
	''' item is clicked.
	''' </summary>
	Private Sub cmMP3IDTagsWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsWrite.Click
		ProcessFiles("Writing MP3 ID Tags...", FPTs.MP3IDTagsWrite)
	End Sub

	Private Sub cmMP3IDTagsRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsRead.Click
		ProcessFiles("Reading MP3 ID Tags...", FPTs.MP3IDTagsRead)
	End Sub

#End Region

#Region " Move"

	Private Sub cmCommitCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCommitCP.Click
		ProcessFiles("Committing CP Changes...", FPTs.CommitCPChanges)
	End Sub

	Private Sub cmCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCopyFiles.Click
		ProcessFiles("Copying Files...", FPTs.Copy)
	End Sub

	Private Sub cmMoveFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMoveFiles.Click
		ProcessFiles("Moving Files...", FPTs.Move)
	End Sub

	Private Sub cmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDelete.Click
		'Ask for verification first
		If MsgBox("Are you sure you want to DELETE the selected file(s)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirm") = Windows.Forms.DialogResult.No Then Exit Sub

		' Reached only when the confirmation was answered Yes.
		ProcessFiles("Deleting Files...", FPTs.Delete)
	End Sub

#End Region

#Region " Utilities"

	Private Sub cmExportConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmExportConvert.Click
		With New frmExport
			frmExport.ShowDialog(Me)
		End With
		' The export dialog is modal; Cancelled is checked after it closes, before any file is
		' touched.
		If Cancelled = True Then Exit Sub

		' The Export setting picks the operation: True exports, False converts.
		If My.Settings.Export = True Then
			ProcessFiles("Exporting Files...", FPTs.Export)
		Else
			ProcessFiles("Converting Files...", FPTs.Convert)
		End If
	End Sub

	Private Sub cmSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSelectAll.Click
		' Adds every row to the selection in one call rather than row by row.
		ugTitles.Selected.Rows.AddRange(ugTitles.Rows.All)
	End Sub

#End Region

#End Region

#End Region

#Region " Procs"

	''' <summary>
	''' Sets which context menu items are enabled. With no rows, all are disabled; with rows but no
	''' selection, all are disabled except Select All in edit mode; with one selected row, all are
	''' enabled; with several, all but Play and Edit.
	''' </summary>
	Private Sub SetContextMenu()
		If ugTitles.Rows.Count = 0 Then
			'Disable all edit powers
			Dim m As ToolStripItem
			For Each m In cmPopUp.Items
				m.Enabled = False
			Next
		Else
			If ugTitles.Selected.Rows.Count = 0 Then
				'Disable all edit powers
				Dim m As ToolStripItem
				For Each m In cmPopUp.Items
					m.Enabled = False
				Next
				cmSelectAll.Enabled = My.Settings.EditMode
				' Exits early because Select All has already been set for this case.
				Exit Sub
			End If
			If ugTitles.Selected.Rows.Count = 1 Then
				'Enable all edit powers
				Dim m As ToolStripItem
				For Each m In cmPopUp.Items
					m.Enabled = True
				Next
			Else
				'Enable multiple file options
				Dim m As ToolStripItem
				For Each m In cmPopUp.Items
					m.Enabled = True
				Next
				cmPlay.Enabled = False
				cmEdit.Enabled = False
			End If
			' Select All is offered only in edit mode, for both single and multiple selections.
			cmSelectAll.Enabled = My.Settings.EditMode
		End If
	End Sub

#End Region

End Class
