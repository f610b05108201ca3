' These tests press each dialog's buttons and read the modMain fields or My.Settings values they
' leave behind. The last test also checks that LoadSettings moves an old INI file's values into
' settings and then deletes that file.
Imports GARRONO

''' <summary>The added dialogs set what their callers read; the old settings file is read once.</summary>
Public Class DialogTests

    <Fact>
    Public Sub SearchFilterOkChoosesOneDuplicateSearchAndCancelSaysCancelled()
        ' The handler is registered before ShowDialog, which blocks until the dialog closes.
        ' Choosing the artist/title/disc ID option must set bDDupSearch and leave bDupSearch
        ' clear.
        Answer(Of frmSearchFilter)(Sub(d)
                                       d.rbArtistTitleDiscID.Checked = True
                                       d.cmdOK.PerformClick()
                                   End Sub)
        Call New frmSearchFilter().ShowDialog()
        Assert.False(modMain.Cancelled)
        Assert.False(modMain.bDupSearch)
        Assert.True(modMain.bDDupSearch)

        Answer(Of frmSearchFilter)(Sub(d) d.cmdCancel.PerformClick())
        Call New frmSearchFilter().ShowDialog()
        Assert.True(modMain.Cancelled)
    End Sub

    <Fact>
    Public Sub ReplaceOkSetsFieldTextAndReplacementAndRefusesEmptyText()
        Dim refusal = AnswerMsgBox("OK")
        ' The first OK click comes while the find text is empty, so it must be refused with the
        ' message that refusal captures. The handler then fills in both texts and registers a
        ' second OK click.
        Answer(Of frmReplace)(Sub(d)
                                  d.ddlField.SelectedIndex = 1
                                  d.cmdOK.PerformClick()
                                  d.txtFind.Text = "Luv"
                                  d.txtReplace.Text = "Love"
                                  Answer(Of frmReplace)(Sub(again) again.cmdOK.PerformClick())
                              End Sub)
        ' Cancelled starts True, so the False check below shows that OK cleared it.
        modMain.Cancelled = True
        Call New frmReplace().ShowDialog()
        Assert.Contains("text to replace", refusal())
        Assert.False(modMain.Cancelled)
        Assert.Equal(1, modMain.iReplaceField)
        Assert.Equal("Luv", modMain.sReplaceText)
        Assert.Equal("Love", modMain.sReplaceWith)

        Answer(Of frmReplace)(Sub(d) d.cmdCancel.PerformClick())
        Call New frmReplace().ShowDialog()
        Assert.True(modMain.Cancelled)
    End Sub

    <Fact>
    Public Sub OldConfigValuesAreCopiedAndTheFileDeleted()
        ResetSettings()
        modUpgradeOldConfig.ConfigPath = Path.Combine(Folder("Config"), "Config.ini")
        ' The unknown key and the non-numeric FontSize must not stop the load; FontSize keeps its
        ' default of 8.0.
        File.WriteAllLines(modUpgradeOldConfig.ConfigPath,
            {"[Import]", "ImportPath=/music/karaoke", "TitleFormat=4", "[Grid]", "FontSize=not a number", "NoSuchSetting=1", "EditMode=False"})
        modMain.LoadSettings()
        Assert.Equal("/music/karaoke", GARRONO.My.MySettings.Default.ImportPath)
        Assert.Equal(4, GARRONO.My.MySettings.Default.TitleFormat)
        Assert.False(GARRONO.My.MySettings.Default.EditMode)
        Assert.Equal(8.0F, GARRONO.My.MySettings.Default.FontSize)
        Assert.False(File.Exists(modUpgradeOldConfig.ConfigPath))
    End Sub

End Class
