Imports GARRONO

Public Class StartupTests

    <Fact>
    Public Sub MainWindowLoadsWithTheGridBoundAndAllColumnsInTrialMode()
        Dim f = StartMain()
        Try
            Assert.False(modWebServices.Licensed)
            Assert.Same(modMain.dtFiles, f.ugTitles.DataSource)
            For Each key In {"CP", "FileName", "DiscID", "Artist", "Title", "FileType", "TitleFormat", "Size", "FullPath"}
                Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns(key).Hidden, key)
            Next
            Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns("FilesID").Hidden)
            Assert.Equal("Total: 0", f.lblTotal.Text)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SortAndViewItemsChangeTheGrid()
        Dim dir As String = Folder("Sort")
        MakeSong(dir, "SC2-01 - Abba - Waterloo")
        MakeSong(dir, "SC1-01 - Queen - Innuendo")
        MakeSong(dir, "SC3-01 - Blondie - Atomic")
        Dim f = StartMain()
        Try
            Import(f, dir)
            f.cmSortD.PerformClick()
            Assert.Equal({"SC1-01", "SC2-01", "SC3-01"}, Column(f, "DiscID"))
            f.cmSortTA.PerformClick()
            Assert.Equal({"Atomic", "Innuendo", "Waterloo"}, Column(f, "Title"))
            f.menuViewArtist.PerformClick()
            Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden)
            f.menuViewSize.PerformClick()
            Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub AReopenedWindowKeepsColumnWidthFontSizeAndSort()
        Dim f = StartMain()
        f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width = 321
        f.menuFontSize12.PerformClick()
        f.cmSortTAD.PerformClick()
        CloseMain(f)

        f = StartMain(resetSettings:=False)
        Try
            Assert.Equal(321, f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width)
            Assert.Equal(12.0F, f.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
            Assert.True(f.menuFontSize12.Checked)
            Assert.Equal("Title", f.ugTitles.DisplayLayout.Bands(0).SortedColumns(0).Key)
            Assert.Equal(3, f.ugTitles.DisplayLayout.Bands(0).SortedColumns.Count)
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
