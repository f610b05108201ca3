Option Explicit On
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports IniSettings
Imports Xceed.Compression
Imports Xceed.FileSystem
Imports Xceed.Zip
Imports UltraID3Lib
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Form EventHandlers"

#Region "Form Load and Close"



    ''' <summary>
    ''' Startup runs in a fixed order. The splash is shown and the search state is cleared first.
    ''' The chained calls then run. The saved list is reloaded last, because that step tests
    ''' Licensed, which is read only after KeyCheckV3 and LoadSettings have run.
    ''' </summary>
    Private Sub FormMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frmSplash As New frmSplash
        frmSplash.Show()
        txtSearch.Text = "" : MediaSearchString = "" 'clear the two variales that are used to hold search data
        ' Lets the splash screen paint before the long chain of startup calls holds the UI thread.
        Application.DoEvents()
        panelProgress.Visible = False
        'SET FORM ELEMENTS AT INITIAL STARTUP
        'SET THE ZIP LIBRARY KEY
        Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"
        ' LoadFormSettings looks up grid columns by key ("CP", "Artist" and so on), so it runs
        ' after ShowData. ModeChange comes after it so the mode menus and selection type are set
        ' against the restored layout.
        KeyCheckV3() : LoadSettings() : ShowData() : LoadFormSettings() : ModeChange() : ClearTempFolders()
        ' VB's And does not short-circuit, so File.Exists is checked even when the list is not
        ' licensed or auto-load is off. The list is only read when all three are true.
        If Licensed And My.Settings.AutoLoadAndSaveList And File.Exists(ListXMLPath) Then
            lblMessage.Text = "Loading List..." : lbl2.Text = "Please wait..."
            ' Marquee style is used because the load gives no count to report. Value is zeroed so
            ' the bar starts empty.
            ProgressBar1.Value = 0 : ProgressBar1.Style = ProgressBarStyle.Marquee : panelProgress.Show()
            Application.DoEvents()
            ' BeginLoadData suspends notifications, index upkeep and constraint checks while
            ' ReadXml fills dtFiles, and EndLoadData restores them. ReadXml adds to the rows
            ' already in the table rather than replacing them.
            dtFiles.BeginLoadData() : dtFiles.ReadXml(ListXMLPath) : dtFiles.EndLoadData()
            ' Totals are refreshed only after the rows are in the table, so they count the loaded
            ' list.
            panelProgress.Hide() : DisplayTotals()
        End If

    End Sub

    'IF F3 has been pressed, then call the ok button on the form which calls Media Search
    'this is to allow F3 to be detected in the grid...ie ef1=enter search string, hit the enter
    'key to focus on the grid, then the inimate thing under the mouse at the time will be added
    Private Sub frmMAIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 goes to the same handler as the search filter toolbar button. The KeyEventArgs is
        ' passed on as its EventArgs.
        If e.KeyCode = Keys.F3 Then
            menuSearchFilter_Click(sender, e)
            e.Handled = True
            ' Leaves at once so F3 never also reaches the Ctrl+A or Escape checks.
            Exit Sub
        Else
            ' In VB, = binds tighter than And, so this reads as e.Control And (e.KeyCode =
            ' Keys.A). It is true only for Ctrl+A.
            If e.Control And e.KeyCode = Keys.A Then
                cmSelectAll_Click(Nothing, Nothing)
                e.Handled = True
            End If
            ' Escape works in two stages. A first press with text in the box only empties
            ' txtSearch. A press when the box is already empty calls DoMediaSearch with all three
            ' flags False.
            If e.KeyCode = Keys.Escape Then
                If txtSearch.Text <> "" Then
                    txtSearch.Text = ""
                Else
                    DoMediaSearch(False, False, False)
                End If
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' The list is saved only under the same Licensed and AutoLoadAndSaveList conditions that the
    ''' load used. The form layout and settings are saved on every close.
    ''' </summary>
    Private Sub frmMAIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Licensed And My.Settings.AutoLoadAndSaveList Then
            lblMessage.Text = "Saving List..." : lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0 : ProgressBar1.Style = ProgressBarStyle.Marquee : panelProgress.Show()
            Application.DoEvents()
            ' The old list is replaced only once the new one is written. A failed save shows its
            ' message, and the close still goes on to save settings and exit.
            Try
                dtFiles.WriteXml(ListXMLPath & ".new")
                If File.Exists(ListXMLPath) Then Kill(ListXMLPath)
                Application.DoEvents()
                File.Move(ListXMLPath & ".new", ListXMLPath)
                panelProgress.Hide()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "List Not Saved")
            End Try
        End If
        ' SaveFormSettings only assigns values to My.Settings in memory. My.Settings.Save must
        ' follow it to write them out.
        SaveFormSettings() : My.Settings.Save()
        ''MODUULE LEVEL SETTINGS ARE SAVED..DOCS ARE WRITTEN FROM THE SUB FORMS
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit() 'Mono's Exit closes this form again
    End Sub

    ''' <summary>
    ''' Centres the progress panel over the grid on every resize. The Double results are converted
    ''' to Integer with VB's round-half-to-even rule. For example, a grid 500 high, a toolstrip 25
    ''' high and a panel 100 high give 262.5 - 50 = 212.5, which becomes a Top of 212.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        panelProgress.Left = ugTitles.Width / 2 - panelProgress.Width / 2
        panelProgress.Top = (ugTitles.Height + ToolStrip1.Height) / 2 - panelProgress.Height / 2
        ' Toolbar items show text beside their images only when the window is maximized. In any
        ' other state they show images alone.
        If Me.WindowState = FormWindowState.Maximized Then
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuiCroons.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Else
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.Image
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuiCroons.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If
    End Sub

    ''' <summary>
    ''' While the panel is visible, the toolbar and grid are disabled so the cancel button is the
    ''' only control left to use. Hiding the panel reverses this.
    ''' </summary>
    Private Sub panelProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelProgress.VisibleChanged
        If panelProgress.Visible Then
            ' Cancelled is reset each time the panel appears, so an earlier cancel cannot stop the
            ' next job as soon as it starts.
            Cancelled = False
            Me.Cursor = Cursors.WaitCursor : ToolStrip1.Enabled = False
            ugTitles.Enabled = False
            panelProgress.Cursor = Cursors.Arrow
            cmdCancelProgress.Enabled = True
        Else
            ' The labels are cleared and the bar goes back to Continuous style, so the next caller
            ' that shows the panel starts from a blank, normal bar.
            lblMessage.Text = "" : lbl2.Text = ""
            Me.Cursor = Cursors.Default : ToolStrip1.Enabled = True
            ugTitles.Enabled = True
            panelProgress.Cursor = Cursors.Default
            ProgressBar1.Style = ProgressBarStyle.Continuous
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Refresh repaints the label at once, because the UI thread may be busy with the job being
    ''' cancelled. The button is then disabled, so Cancelled is set only once per showing of the
    ''' panel.
    ''' </summary>
    Private Sub cmdCancelProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelProgress.Click
        lblMessage.Text = "Cancelling..." : lblMessage.Refresh()
        Cancelled = True : cmdCancelProgress.Enabled = False
    End Sub

#End Region

    ''' <summary>
    ''' Window bounds are stored only in the Normal state. A minimized window is recorded as
    ''' maximized, so it never reopens minimized. The bounds kept are those from the last session
    ''' that closed in the Normal state.
    ''' </summary>
    Public Sub SaveFormSettings()
        If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Minimized Then
            My.Settings.WindowMaximized = True
        Else
            My.Settings.WindowMaximized = False : My.Settings.WindowHeight = Me.Height
            My.Settings.WindowWidth = Me.Width : My.Settings.WindowTop = Me.Top : My.Settings.WindowLeft = Me.Left
        End If
        'SAVE THE COLUMN AND POSITION WIDTHS ALONG WITH THE VISIBILITY SETTINGS
        My.Settings.cwCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Width
        ' All nine column keys must exist in band 0, because each is looked up by name.
        My.Settings.cwFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Width
        My.Settings.cwDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Width
        My.Settings.cwArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width
        My.Settings.cwTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Width
        My.Settings.cwFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Width
        My.Settings.cwTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Width
        My.Settings.cwSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Width
        My.Settings.cwFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Width

        ' Each column's on-screen order is stored as its header VisiblePosition. LoadFormSettings
        ' reapplies these values from 0 to 8.
        My.Settings.ciCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition
        My.Settings.ciFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition
        My.Settings.ciDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition
        My.Settings.ciArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition
        My.Settings.ciTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition
        My.Settings.ciFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition
        My.Settings.ciTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition
        My.Settings.ciSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition
        My.Settings.ciFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition

        ' Visibility is stored as the inverse of Hidden, so True means the column is shown. The
        ' same values drive the View menu checks on load.
        My.Settings.cvCP = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden
        My.Settings.cvFileName = Not ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden
        My.Settings.cvDiscID = Not ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden
        My.Settings.cvArtist = Not ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden
        My.Settings.cvTitle = Not ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden
        My.Settings.cvFileType = Not ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden
        My.Settings.cvTitleFormat = Not ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden
        My.Settings.cvSize = Not ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden
        My.Settings.cvFullPath = Not ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden
        'CURRENT FONT
        My.Settings.FontSize = ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints

        'the current sort has to be saved
        'only supports a 3 column sort .. not concerned as not that important
        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' An empty key marks "no sort at this level". When the key is cleared, the indicator
            ' setting keeps its old value, but LoadFormSettings reads an indicator only when its
            ' key is non-empty.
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

    ''' <summary>
    ''' Mirrors SaveFormSettings. It restores the window, column widths, visibility, order, font
    ''' size and sort from My.Settings. The bounds are applied even when the window state is
    ''' Maximized.
    ''' </summary>
    Public Sub LoadFormSettings()
        ' Mono centres a CenterScreen form after the Load handlers have run, which would undo the
        ' saved place set below; .NET centres it before Load. Manual keeps the saved place.
        Me.StartPosition = FormStartPosition.Manual
        If My.Settings.WindowMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        ' The saved bounds are always those from the last Normal-state session, because
        ' SaveFormSettings skips them when the window is maximized or minimized.
        Me.Height = My.Settings.WindowHeight : Me.Width = My.Settings.WindowWidth : Me.Left = My.Settings.WindowLeft : Me.Top = My.Settings.WindowTop
        'SET COLUMN AND POSITION WIDTHS ALONG WITH VISIBILITY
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
        ' The View menu checks are set from the same settings as the column visibility, so each
        ' menu item matches its column.
        menuViewCP.Checked = My.Settings.cvCP
        menuViewFileName.Checked = My.Settings.cvFileName
        menuViewDiscID.Checked = My.Settings.cvDiscID
        menuViewArtist.Checked = My.Settings.cvArtist
        menuViewTitle.Checked = My.Settings.cvTitle
        menuViewFileType.Checked = My.Settings.cvFileType
        menuViewTitleFormat.Checked = My.Settings.cvTitleFormat
        menuViewSize.Checked = My.Settings.cvSize
        menuViewFullPath.Checked = My.Settings.cvFullPath

        ' Positions are assigned in ascending order, 0 to 8. A column saved at 0 is placed before
        ' one saved at 1, which rebuilds the saved order. A saved value outside 0 to 8 is never
        ' applied. If two columns share a value, both are set in the same pass, and the later line
        ' runs last.
        For X = 0 To 8
            If My.Settings.ciCP = X Then ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition = X
            If My.Settings.ciFileName = X Then ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition = X
            If My.Settings.ciDiscID = X Then ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition = X
            If My.Settings.ciArtist = X Then ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition = X
            If My.Settings.ciTitle = X Then ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition = X
            If My.Settings.ciFileType = X Then ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition = X
            If My.Settings.ciTitleFormat = X Then ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition = X
            If My.Settings.ciSize = X Then ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition = X
            If My.Settings.ciFullPath = X Then ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition = X
        Next
        ' Only 12, 10, 8, 7 and 6 are accepted, and exactly one matching menu item is checked. Any
        ' other value, such as 9, falls back to 8 and is written back to the setting.
        Select Case My.Settings.FontSize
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
            Case Else
                menuFontSize12.Checked = False
                menuFontSize10.Checked = False
                menuFontSize8.Checked = True
                menuFontSize7.Checked = False
                menuFontSize6.Checked = False
                My.Settings.FontSize = 8
        End Select
        ' Runs after the size has been normalised, so the controls always receive one of the five
        ' supported sizes.
        ChangeFontSize()

        ' The sort is cleared first so the restored one replaces the sort set by the designer.
        ' Indicators are then set in 1, 2, 3 order, the same pattern the sort menu uses to build a
        ' multi-column sort in priority order.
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

    ''' <summary>
    ''' Every size is derived from My.Settings.FontSize. The search label and the three search-only
    ''' buttons use one point more, the search box uses Arial at 1.5 times the size, and the grid
    ''' cells and headers use the size itself. For example, 8 gives 9pt buttons, a 12pt search box
    ''' and an 8pt grid.
    ''' </summary>
    Friend Sub ChangeFontSize()
        ulSearch.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdArtistSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdTitleSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdDiscIDSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        txtSearch.Font = New Drawing.Font("Arial", My.Settings.FontSize * 1.5)
        ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints = My.Settings.FontSize
        ugTitles.DisplayLayout.Override.HeaderAppearance.FontData.SizeInPoints = My.Settings.FontSize

    End Sub

    ''' <summary>
    ''' Edit mode allows extended multi-row selection and enables Select All. The other mode allows
    ''' a single row with auto-drag and disables Select All. The mode menu image copies the image of
    ''' the chosen mode's item.
    ''' </summary>
    Private Sub ModeChange()
        If My.Settings.EditMode Then
            menuMode.Image = menuEditMode.Image
            menuEditMode.Checked = True
            menuKJMode.Checked = False
            cmSelectAll.Enabled = True 'enable select all
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Else
            menuMode.Image = menuKJMode.Image
            menuEditMode.Checked = False
            menuKJMode.Checked = True
            ' When switching out of edit mode with several rows selected, only the active row is
            ' left selected, to match single-row selection.
            If ugTitles.Selected.Rows.Count > 1 Then
                ugTitles.Selected.Rows.Clear()
                ugTitles.ActiveRow.Selected = True
            End If
            cmSelectAll.Enabled = False 'disable select all
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.SingleAutoDrag
        End If
    End Sub
   
    ''' <summary>
    ''' Focus returns to the grid after any toolbar click, so the next keystroke goes to the grid
    ''' rather than staying on the toolbar.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ugTitles.Focus()
    End Sub

#Region "Menu Items"

#Region "File menu"
    ''' <summary>
    ''' Importing titles is left entirely to ImportTitles.
    ''' </summary>
    Private Sub menuOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOpenFolder.Click
        ImportTitles()
    End Sub
#End Region

#Region "View Menu"
    ''' <summary>
    ''' When the View menu opens, only the CP item's check is re-read from the grid. The other
    ''' column checks keep the values set on load.
    ''' </summary>
    Private Sub menuViewGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewGrid.Click
        menuViewCP.Checked = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden
    End Sub

#End Region

#Region "Sort Menu"
    ''' <summary>
    ''' Clearing first discards any existing sort. Artist is set first, so it is the primary key and
    ''' Title is the secondary one.
    ''' </summary>
    Private Sub cmSortAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortAT.Click
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
    End Sub

    ''' <summary>
    ''' This is the reverse of cmSortAT_Click. Title is set first as the primary key and Artist
    ''' second.
    ''' </summary>
    Private Sub cmSortTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortTA.Click
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
    End Sub

#End Region

#End Region

End Class
