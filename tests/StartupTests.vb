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
            f.Close()
        End Try
    End Sub

End Class
