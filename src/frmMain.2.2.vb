Imports System
Imports System.IO
Imports System.Xml.Serialization
Imports Xceed.FileSystem
Imports Xceed.Zip
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    Private Sub FormMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frmSplash
        frm.Show()

        txtSearch.Text = ""
        MediaSearchString = ""

        ' Lets the splash form paint before the startup work blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' Hiding the panel triggers VisibleChanged, which resets the labels, cursor and enabled
        ' state.
        panelProgress.Visible = False

        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"

        KeyCheckV3()
        LoadSettings()
        ' LoadFormSettings looks up band 0 columns by key ("CP", "Artist" and so on), so it runs
        ' after ShowData. ModeChange runs after it because it reads the grid's selection.
        ShowData()
        LoadFormSettings()
        ModeChange()
        ClearTempFolders()

        ' The list is reloaded only when the app is licensed, auto load/save is on, and a saved
        ' list file exists.
        If Licensed = True And My.Settings.AutoLoadAndSaveList = True And File.Exists(ListXMLPath) = True Then
            lblMessage.Text = "Loading List..."
            lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ProgressBar1.Style = ProgressBarStyle.Marquee
            panelProgress.Show()

            ' DoEvents lets the progress panel paint before ReadXml blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            ' BeginLoadData suspends notifications and constraint checks while ReadXml fills the
            ' table. EndLoadData turns them back on.
            dtFiles.BeginLoadData()

            dtFiles.ReadXml(ListXMLPath)

            dtFiles.EndLoadData()

            panelProgress.Hide()

            DisplayTotals()

        End If

    End Sub

    Private Sub frmMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' F3 returns at once, so the Ctrl+A check below never runs for that key.
        If e.KeyCode = Keys.F3 Then
            menuSearchFilter_Click(sender, e)
            Exit Sub
        End If

        If e.Control = True And e.KeyCode = Keys.A Then
            ' The handler is called with Nothing for sender and e, so it must not rely on either.
            cmSelectAll_Click(Nothing, Nothing)
        End If

        If ugTitles.Selected.Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub

    Private Sub frmMAIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' The list is written only under the same license and option checks as the load, but
        ' window and grid settings are always saved below.
        If Licensed = True And My.Settings.AutoLoadAndSaveList = True Then

            lblMessage.Text = "Saving List..."
            lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ProgressBar1.Style = ProgressBarStyle.Marquee
            panelProgress.Show()

            ' Lets the "Saving List..." panel paint before the file write blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            Try
                If File.Exists(ListXMLPath) = True Then
                    Kill(ListXMLPath)
                End If
                System.Windows.Forms.Application.DoEvents()
                dtFiles.WriteXml(ListXMLPath)
                panelProgress.Hide()

            Catch ex As Exception

            End Try

        End If

        SaveFormSettings()
        My.Settings.Save()

        Application.Exit()

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Centres the panel over the grid, counting the toolbar height in the vertical span. For
        ' example, a grid 800 wide with a panel 300 wide gives Left = 400 - 150 = 250. The
        ' division yields a Double, which is rounded when assigned to the Integer position.
        panelProgress.Left = (ugTitles.Width / 2) - (panelProgress.Width / 2)
        panelProgress.Top = ((ugTitles.Height + ToolStrip1.Height) / 2) - (panelProgress.Height / 2)

        If Me.WindowState = FormWindowState.Maximized Then
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Else
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.Image
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If

    End Sub

#Region "Sub-Forms Subs"

#Region "panelProgress Subs"

    ''' <summary>
    ''' Showing the panel is the single switch for a busy state. It clears Cancelled, locks the
    ''' toolbar and grid, and sets the wait cursor. Hiding it undoes all of this and returns the bar
    ''' to Continuous, so every long operation should pair Show with Hide.
    ''' </summary>
    Private Sub panelProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If panelProgress.Visible = True Then
            Cancelled = False

            Me.Cursor = Cursors.WaitCursor
            ToolStrip1.Enabled = False
            ugTitles.Enabled = False
            panelProgress.Cursor = Cursors.Arrow
            cmdCancelProgress.Enabled = True
        Else
            lblMessage.Text = ""
            lbl2.Text = ""
            Me.Cursor = Cursors.Default
            ToolStrip1.Enabled = True
            ugTitles.Enabled = True
            panelProgress.Cursor = Cursors.Default
            ProgressBar1.Style = ProgressBarStyle.Continuous
        End If
    End Sub

    ''' <summary>
    ''' This only raises the Cancelled flag; nothing stops unless the running work checks it. The
    ''' button is disabled so the flag is raised once per run.
    ''' </summary>
    Private Sub cmdCancelProgress_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        lblMessage.Text = "Cancelling..."
        lblMessage.Refresh()
        Cancelled = True
        cmdCancelProgress.Enabled = False
    End Sub

#End Region

#End Region

    Public Sub SaveFormSettings()


        ' Window bounds are stored only in the Normal state, so the last normal size and position
        ' survive a session that ends maximized or minimized. A minimized window is saved as
        ' maximized.
        If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Minimized Then
            My.Settings.WindowMaximized = True
        Else
            My.Settings.WindowMaximized = False
            My.Settings.WindowHeight = Me.Height
            My.Settings.WindowWidth = Me.Width
            My.Settings.WindowTop = Me.Top
            My.Settings.WindowLeft = Me.Left
        End If

        My.Settings.cwCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Width
        My.Settings.cwFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Width
        My.Settings.cwDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Width
        My.Settings.cwArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width
        My.Settings.cwTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Width
        My.Settings.cwFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Width
        My.Settings.cwTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Width
        My.Settings.cwSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Width
        My.Settings.cwFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Width

        ' Saved positions are read back by the 0 to 8 loop in LoadFormSettings.
        My.Settings.ciCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition
        My.Settings.ciFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition
        My.Settings.ciDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition
        My.Settings.ciArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition
        My.Settings.ciTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition
        My.Settings.ciFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition
        My.Settings.ciTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition
        My.Settings.ciSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition
        My.Settings.ciFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition

        ' Settings hold visibility, the inverse of the grid's Hidden flag.
        My.Settings.cvCP = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden
        My.Settings.cvFileName = Not ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden
        My.Settings.cvDiscID = Not ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden
        My.Settings.cvArtist = Not ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden
        My.Settings.cvTitle = Not ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden
        My.Settings.cvFileType = Not ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden
        My.Settings.cvTitleFormat = Not ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden
        My.Settings.cvSize = Not ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden
        My.Settings.cvFullPath = Not ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden

        My.Settings.FontSize = ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints

        ' Only the first three sort columns are kept. An empty key marks an unused slot, and
        ' LoadFormSettings skips that slot; its indicator setting is left as it was.
        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            My.Settings.SortedColumn1 = ugTitles.DisplayLayout.Bands(0).SortedColumns(0).Key
            My.Settings.SortedColumn1Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
        Else
            My.Settings.SortedColumn1 = ""
        End If

        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 1 Then
            My.Settings.SortedColumn2 = ugTitles.DisplayLayout.Bands(0).SortedColumns(1).Key
            My.Settings.SortedColumn2Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(1).SortIndicator
        Else
            My.Settings.SortedColumn2 = ""
        End If

        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 2 Then
            My.Settings.SortedColumn3 = ugTitles.DisplayLayout.Bands(0).SortedColumns(2).Key
            My.Settings.SortedColumn3Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(2).SortIndicator
        Else
            My.Settings.SortedColumn3 = ""
        End If
    End Sub

    Public Sub LoadFormSettings()

        Dim dblFontSize As Single

        If My.Settings.WindowMaximized = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' Bounds are applied whatever the window state.
        Me.Height = My.Settings.WindowHeight
        Me.Width = My.Settings.WindowWidth
        Me.Left = My.Settings.WindowLeft
        Me.Top = My.Settings.WindowTop

        ugTitles.DisplayLayout.Bands(0).Columns("CP").Width = My.Settings.cwCP
        ugTitles.DisplayLayout.Bands(0).Columns("FileName").Width = My.Settings.cwFileName
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Width = My.Settings.cwDiscID
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width = My.Settings.cwArtist
        ugTitles.DisplayLayout.Bands(0).Columns("Title").Width = My.Settings.cwTitle
        ugTitles.DisplayLayout.Bands(0).Columns("FileType").Width = My.Settings.cwFileType
        ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Width = My.Settings.cwTitleFormat
        ugTitles.DisplayLayout.Bands(0).Columns("Size").Width = My.Settings.cwSize
        ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Width = My.Settings.cwFullPath

        ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not My.Settings.cvCP
        ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden = Not My.Settings.cvFileName
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden = Not My.Settings.cvDiscID
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden = Not My.Settings.cvArtist
        ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden = Not My.Settings.cvTitle
        ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden = Not My.Settings.cvFileType
        ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden = Not My.Settings.cvTitleFormat
        ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden = Not My.Settings.cvSize
        ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden = Not My.Settings.cvFullPath

        ' Menu check marks mirror the restored column visibility.
        menuViewCP.Checked = My.Settings.cvCP
        menuViewFileName.Checked = My.Settings.cvFileName
        menuViewDiscID.Checked = My.Settings.cvDiscID
        menuViewArtist.Checked = My.Settings.cvArtist
        menuViewTitle.Checked = My.Settings.cvTitle
        menuViewFileType.Checked = My.Settings.cvFileType
        menuViewTitleFormat.Checked = My.Settings.cvTitleFormat
        menuViewSize.Checked = My.Settings.cvSize
        menuViewFullPath.Checked = My.Settings.cvFullPath

        ' Positions are assigned in rising order, 0 to 8, so each column lands on its saved slot
        ' as later assignments shift the others. A saved position outside 0 to 8 matches no pass,
        ' and that column keeps its current position.
        For X = 0 To 8
            If My.Settings.ciCP = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition = X
            End If
            If My.Settings.ciFileName = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition = X
            End If
            If My.Settings.ciDiscID = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition = X
            End If
            If My.Settings.ciArtist = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition = X
            End If
            If My.Settings.ciTitle = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition = X
            End If
            If My.Settings.ciFileType = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition = X
            End If
            If My.Settings.ciTitleFormat = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition = X
            End If
            If My.Settings.ciSize = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition = X
            End If
            If My.Settings.ciFullPath = X Then
                ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition = X
            End If
        Next

        dblFontSize = My.Settings.FontSize
        Select Case dblFontSize
            Case 12
                menuFontSize12.Checked = True
                menuFontSize10.Checked = False
                menuFontSize8.Checked = False
                menuFontSize7.Checked = False
                menuFontSize6.Checked = False
            Case 10
                menuFontSize12.Checked = False
                menuFontSize10.Checked = True
                menuFontSize8.Checked = False
                menuFontSize7.Checked = False
                menuFontSize6.Checked = False
            Case 8
                menuFontSize12.Checked = False
                menuFontSize10.Checked = False
                menuFontSize8.Checked = True
                menuFontSize7.Checked = False
                menuFontSize6.Checked = False
            Case 7
                menuFontSize12.Checked = False
                menuFontSize10.Checked = False
                menuFontSize8.Checked = False
                menuFontSize7.Checked = True
                menuFontSize6.Checked = False
            Case 6
                menuFontSize12.Checked = False
                menuFontSize10.Checked = False
                menuFontSize8.Checked = False
                menuFontSize7.Checked = False
                menuFontSize6.Checked = True
            ' Any size other than 12, 10, 8, 7 or 6 (for example 9 or 8.5) falls back to 8. The
            ' fallback is written back to the setting so ChangeFontSize and the next save use 8.
            Case Else
                menuFontSize12.Checked = False
                menuFontSize10.Checked = False
                menuFontSize8.Checked = True
                menuFontSize7.Checked = False
                menuFontSize6.Checked = False
                My.Settings.FontSize = 8
        End Select
        ChangeFontSize()

        ' Setting SortIndicator adds the column to SortedColumns, so the order of assignment
        ' decides sort priority. Clearing first and restoring slots 1, 2, 3 in turn rebuilds the
        ' same primary, secondary and tertiary order that SaveFormSettings read from
        ' SortedColumns(0..2).
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        If My.Settings.SortedColumn1 <> "" Then
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn1).SortIndicator = My.Settings.SortedColumn1Indicator
        End If
        If My.Settings.SortedColumn2 <> "" Then
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn2).SortIndicator = My.Settings.SortedColumn2Indicator
        End If
        If My.Settings.SortedColumn3 <> "" Then
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn3).SortIndicator = My.Settings.SortedColumn3Indicator
        End If

    End Sub

    Friend Sub ChangeFontSize()

        ' Search controls are one point larger than the grid. The search box is 1.5 times the
        ' size, so 8 gives 12 pt Arial and 7 gives 10.5 pt.
        ulSearch.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdArtistSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdTitleSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdDiscIDSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        txtSearch.Font = New System.Drawing.Font("Arial", CType(My.Settings.FontSize * 1.5, Single))

        ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints = My.Settings.FontSize
        ugTitles.DisplayLayout.Override.HeaderAppearance.FontData.SizeInPoints = My.Settings.FontSize

    End Sub

    Private Sub ModeChange()
        If My.Settings.EditMode = True Then
            menuMode.Image = menuEditMode.Image
            menuEditMode.Checked = True
            menuKJMode.Checked = False
            cmSelectAll.Enabled = True
            ' Edit mode allows multi-row selection, which is what Select All relies on.
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Else
            menuMode.Image = menuKJMode.Image
            menuEditMode.Checked = False
            menuKJMode.Checked = True
            ' Show mode allows one selected row, so a multi-row selection is reduced to the active
            ' row.
            If ugTitles.Selected.Rows.Count > 1 Then
                ugTitles.Selected.Rows.Clear()
                ugTitles.ActiveRow.Selected = True
            End If
            cmSelectAll.Enabled = False
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.SingleAutoDrag
        End If
    End Sub

#Region "menu functions"
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Returns focus to the grid after any toolbar click so keyboard input goes to the list.
        ugTitles.Focus()
    End Sub

    Private Sub menuOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ImportTitles()
    End Sub

    Private Sub menuViewGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the CP check mark is refreshed from the grid here.
        menuViewCP.Checked = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden
    End Sub

    Private Sub cmSortAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The order of assignment sets priority: Artist first, then Title.
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
    End Sub

    Private Sub cmSortTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Title is the primary key here, then Artist.
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
    End Sub

    Private Sub cmSortATD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Artist, then Title, then DiscID, in that order of priority.
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
    End Sub

#End Region

End Class
