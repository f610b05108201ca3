' Tests for the main window's menus, modes, sorting, searches and toolbar dialogs. Most tests
' import three songs from ThreeSongs and then check the grid's rows, column layout and status
' labels. Dialogs are answered by handlers registered before the click or key that opens them.
' Settings written by the options dialog are read back from My.MySettings.Default.
Imports GARRONO

''' <summary>View, mode, sort, searches and the toolbar dialogs.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' The three songs give two rows with the same artist and disc IDs that are not in name order,
    ''' so each sort gives a different order of rows.
    ''' </summary>
    Private Shared Function ThreeSongs() As String
        Dim dir As String = Folder("Songs")
        MakeSong(dir, "SC2-01 - Abba - Waterloo")
        MakeSong(dir, "SC1-01 - Queen - Innuendo")
        MakeSong(dir, "SC3-01 - Abba - Sos")
        Return dir
    End Function

    <Fact>
    Public Sub ViewItemsHideAndShowEachColumnSetTheFontAndRestoreDefaults()
        Dim f = StartMain()
        Try
            Dim items As New Dictionary(Of String, ToolStripMenuItem) From {
                {"CP", f.menuViewCP}, {"FileName", f.menuViewFileName}, {"DiscID", f.menuViewDiscID}, {"Artist", f.menuViewArtist},
                {"Title", f.menuViewTitle}, {"FileType", f.menuViewFileType}, {"TitleFormat", f.menuViewTitleFormat},
                {"Size", f.menuViewSize}, {"FullPath", f.menuViewFullPath}}
            ' Each View item is clicked twice, once to hide its column and once to show it again.
            ' The key is passed as the message so a failure names the column.
            For Each kv In items
                kv.Value.PerformClick()
                Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns(kv.Key).Hidden, kv.Key)
                kv.Value.PerformClick()
                Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns(kv.Key).Hidden, kv.Key)
            Next
            Dim sizes As New Dictionary(Of Single, ToolStripMenuItem) From {
                {12, f.menuFontSize12}, {10, f.menuFontSize10}, {8, f.menuFontSize8}, {7, f.menuFontSize7}, {6, f.menuFontSize6}}
            ' Each font size must tick its own menu item and set both the grid's cell appearance
            ' and the default cell style.
            For Each size In sizes.Keys
                sizes(size).PerformClick()
                Assert.True(sizes(size).Checked)
                Assert.Equal(size, f.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
                Assert.Equal(CSng(size), f.ugTitles.DefaultCellStyle.Font.SizeInPoints)
            Next
            f.menuViewArtist.PerformClick()
            f.ugTitles.DisplayLayout.Bands(0).Columns("Title").Width = 33
            f.menuKJMode.PerformClick()
            ' Artist is hidden, Title narrowed and KJ mode chosen first, so the reset can be seen
            ' to restore visibility, a Title width of 200, an 8-point font and Edit mode.
            f.menuGridDefaultSettings.PerformClick()
            Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden)
            Assert.Equal(200, f.ugTitles.DisplayLayout.Bands(0).Columns("Title").Width)
            Assert.Equal(8.0F, f.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
            Assert.True(f.menuEditMode.Checked)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ModesSetSelectionAndCtrlASelectsAllOnlyInEditMode()
        Dim f = StartMain()
        Try
            Import(f, ThreeSongs())
            f.menuKJMode.PerformClick()
            ' KJ mode allows only single-row selection, so Ctrl+A leaves at most one row selected.
            Assert.Equal(Infragistics.Win.UltraWinGrid.SelectType.SingleAutoDrag, f.ugTitles.DisplayLayout.Override.SelectTypeRow)
            Press(f.ugTitles, Keys.A Or Keys.Control)
            Assert.True(f.ugTitles.Selected.Rows.Count <= 1)
            f.menuEditMode.PerformClick()
            Assert.Equal(Infragistics.Win.UltraWinGrid.SelectType.Extended, f.ugTitles.DisplayLayout.Override.SelectTypeRow)
            Press(f.ugTitles, Keys.A Or Keys.Control)
            ' In Edit mode, Ctrl+A selects all three rows and the Selected label follows.
            Assert.Equal(3, f.ugTitles.Selected.Rows.Count)
            Assert.Equal("Selected: 3", f.lblSelected.Text)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub EachSortItemOrdersTheRows()
        Dim f = StartMain()
        Try
            Import(f, ThreeSongs())
            Dim rows = Function() String.Join("|", Enumerable.Range(0, 3).Select(Function(i) Column(f, "DiscID")(i)))
            f.cmSortAT.PerformClick()
            ' By artist then title, the two rows with the same artist come first ordered Sos
            ' (SC3-01) then Waterloo (SC2-01), then the other artist's row (SC1-01).
            Assert.Equal("SC3-01|SC2-01|SC1-01", rows())
            f.cmSortTA.PerformClick()
            ' By title, the order is Innuendo (SC1-01), Sos (SC3-01), Waterloo (SC2-01).
            Assert.Equal("SC1-01|SC3-01|SC2-01", rows())
            f.cmSortATD.PerformClick()
            Assert.Equal("SC3-01|SC2-01|SC1-01", rows())
            f.cmSortTAD.PerformClick()
            Assert.Equal("SC1-01|SC3-01|SC2-01", rows())
            f.cmSortD.PerformClick()
            Assert.Equal("SC1-01|SC2-01|SC3-01", rows())
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub DuplicateSearchShowsOnlyDuplicatesUntilStopped()
        Dim dir As String = ThreeSongs()
        ' Two more songs give the two duplicated artist and title pairs. One copy has a disc ID
        ' with the same SC letters as its pair and the other has ZZ.
        MakeSong(dir, "SC9-09 - Abba - Waterloo")
        MakeSong(dir, "ZZ9-09 - Queen - Innuendo")
        Dim f = StartMain()
        Try
            ' An empty list, then a single song: no duplicates.
            Answer(Of frmSearchFilter)(Sub(d) d.cmdOK.PerformClick())
            ' F3 on an empty list, and then on a one-song list, must show no rows.
            Press(f.ugTitles, Keys.F3)
            Assert.Equal("Visible: 0", f.lblVisible.Text)
            ImportSongs(f, "OneSong", "SC1-01 - Abba - Waterloo")
            Answer(Of frmSearchFilter)(Sub(d) d.cmdOK.PerformClick())
            Press(f.ugTitles, Keys.F3)
            Assert.Equal("Visible: 0", f.lblVisible.Text)

            Import(f, dir)
            Answer(Of frmSearchFilter)(Sub(d) d.cmdOK.PerformClick())
            Press(f.ugTitles, Keys.F3)
            ' The default duplicate search keeps the four rows whose artist and title both repeat
            ' and leaves out the unique Sos row.
            Assert.Equal({"Abba", "Abba", "Queen", "Queen"}, Column(f, "Artist"))
            Assert.True(f.menuStopSearch.Visible)
            Assert.Equal("Visible: 4", f.lblVisible.Text)

            Answer(Of frmSearchFilter)(Sub(d)
                                           d.rbArtistTitleDiscID.Checked = True
                                           d.cmdOK.PerformClick()
                                       End Sub)
            f.menuSearchFilter.PerformClick()
            ' When the disc ID is also compared, only the Waterloo pair stays, whose IDs share the
            ' SC letters. The Innuendo pair, with SC and ZZ, drops out.
            Assert.Equal({"SC2-01", "SC9-09"}, Column(f, "DiscID"))

            f.menuStopSearch.PerformClick()
            ' Stopping the search brings back all five rows.
            Assert.Equal(5, f.ugTitles.Rows.Count)
            Assert.False(f.menuStopSearch.Visible)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub TextSearchFiltersByAllWordsAndByOneFieldAndEscapeClearsIt()
        Dim f = StartMain()
        Try
            Import(f, ThreeSongs())
            f.txtSearch.Text = "abba water"
            ' Every word must match, so "abba water" leaves only the Waterloo row. The total still
            ' counts all three rows while Visible counts one.
            Press(f.txtSearch, Keys.Enter, ChrW(13))
            Assert.Equal({"Waterloo"}, Column(f, "Title"))
            Assert.Equal("Total: 3", f.lblTotal.Text)
            Assert.Equal("Visible: 1", f.lblVisible.Text)

            f.txtSearch.Text = "SC1"
            ClickOn(f.cmdTitleSearchOnly)
            ' "SC1" matches no title but does match one disc ID.
            Assert.Equal(0, f.ugTitles.Rows.Count)
            ClickOn(f.cmdDiscIDSearchOnly)
            Assert.Equal({"Innuendo"}, Column(f, "Title"))
            f.txtSearch.Text = "abba"
            ClickOn(f.cmdArtistSearchOnly)
            Assert.Equal(2, f.ugTitles.Rows.Count)

            ' The first Escape only clears the search text. The second clears the filter and
            ' brings back all three rows.
            Press(f.txtSearch, Keys.Escape, ChrW(27))
            Assert.Equal("", f.txtSearch.Text)
            Press(f.txtSearch, Keys.Escape, ChrW(27))
            Assert.Equal(3, f.ugTitles.Rows.Count)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub ToolsShowsTheContextMenuForTheSelection()
        Dim f = StartMain()
        Try
            Import(f, ThreeSongs())
            f.menuTools.PerformClick()
            Assert.True(f.cmPopUp.Visible)
            ' With no row selected, Edit is disabled but Select All is available.
            Assert.False(f.cmEdit.Enabled)
            Assert.True(f.cmSelectAll.Enabled)
            f.cmPopUp.Close()
            f.ugTitles.Rows(0).Selected = True
            f.ugTitles.Rows(1).Selected = True
            f.menuTools.PerformClick()
            ' With two rows selected, a bulk change is enabled but Play, which needs a single row,
            ' is not.
            Assert.True(f.cmChangeArtist.Enabled)
            Assert.False(f.cmPlay.Enabled)
            f.cmPopUp.Close()
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsSaveAutoWriteTagsAndKeepAutoSaveForLicensedUse()
        Dim f = StartMain()
        Try
            Answer(Of frmOptions)(Sub(d)
                                      ' Unlicensed, auto save cannot be switched on and the trial
                                      ' warning shows, so after OK only the tag setting is stored.
                                      Assert.False(d.cbAutoSave.Enabled)
                                      Assert.True(d.lblTrialWarning.Visible)
                                      d.cbAutoWriteMP3IDTags.Checked = True
                                      d.cmdOK.PerformClick()
                                  End Sub)
            f.menuOptions.PerformClick()
            Assert.True(GARRONO.My.MySettings.Default.AutoWriteMP3IDTags)
            Assert.False(GARRONO.My.MySettings.Default.AutoLoadAndSaveList)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Dim f = StartMain()
        Try
            Dim shown As String = Nothing
            Answer(Of frmAbout)(Sub(d)
                                    shown = d.lblName.Text & " " & d.lblVersion.Text
                                    d.cmdOK.PerformClick()
                                End Sub)
            f.cmdAbout.PerformClick()
            Assert.Equal("GARRONO Version 1.0.0.0", shown)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndICroonsHandOffToTheDesktop()
        Dim f = StartMain()
        Try
            ' This machine has no program to open a page: the hand-off itself is what fails.
            For Each item In {f.cmdHelp, f.menuiCroons}
                Try
                    ' When the hand-off does not throw, the item counts as handled. When it does,
                    ' the throw must come from Process.Start.
                    item.PerformClick()
                Catch ex As Exception
                    Assert.Contains("Process.Start", ex.StackTrace)
                End Try
            Next
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
