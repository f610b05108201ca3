' Tests for starting and closing the program. StartMain can run a preparation step first, which
' here plants a leftover play file and an old-format config. The close test closes the window and
' starts it again without resetting settings, so the window layout must come back from what the
' close saved. The last test runs modMain.Main itself to show that an error thrown in a key
' handler is reported in a message box while the window stays open.
Imports GARRONO

''' <summary>Start and close.</summary>
Public Class StartupTests

    <Fact>
    Public Sub StartLoadsTheMainWindowInTrialModeReadsOldSettingsAndEmptiesTempFolders()
        Dim f = StartMain(prepare:=Sub()
                                       ' A leftover file in PlayPath and an old config with
                                       ' FontSize=10 are written first. Start is expected to empty
                                       ' the folder, read the font size and delete the old config.
                                       File.WriteAllText(Path.Combine(modMain.PlayPath, "old.mp3"), "x")
                                       File.WriteAllLines(modUpgradeOldConfig.ConfigPath, {"[Grid]", "FontSize=10"})
                                   End Sub)
        Try
            Assert.False(modWebServices.Licensed)
            Assert.Same(modMain.dtFiles, f.ugTitles.DataSource)
            For Each key In {"CP", "FileName", "DiscID", "Artist", "Title", "FileType", "TitleFormat", "Size", "FullPath"}
                Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns(key).Hidden, key)
            Next
            ' FilesID is the only column kept hidden.
            Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns("FilesID").Hidden)
            Assert.Equal("Total: 0", f.lblTotal.Text)
            Assert.Empty(Directory.GetFiles(modMain.PlayPath))
            Assert.False(File.Exists(modUpgradeOldConfig.ConfigPath))
            Assert.True(f.menuFontSize10.Checked)
            ' The splash closes itself.
            Dim splash = Application.OpenForms.OfType(Of frmSplash).Single()
            Dim until As Date = Now.AddSeconds(5)
            ' The splash closes itself on a timer, so messages are pumped every 50 ms for up to
            ' five seconds before checking.
            Do While Not splash.IsDisposed AndAlso Now < until
                Pump()
                Threading.Thread.Sleep(50)
            Loop
            Assert.True(splash.IsDisposed)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub CloseKeepsLayoutForTheNextStartButSavesNoListInTrialMode()
        Dim dir As String = Folder("Close")
        MakeSong(dir, "SC1-01 - Abba - Waterloo")
        Dim f = StartMain()
        ' The auto save setting is switched on, yet in trial mode no list file may be written.
        GARRONO.My.MySettings.Default.AutoLoadAndSaveList = True
        Import(f, dir)
        f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width = 321
        f.menuFontSize12.PerformClick()
        f.cmSortTAD.PerformClick()
        f.menuKJMode.PerformClick()
        ' The window is set to Normal first, because bounds set while maximised would not be the
        ' ones saved.
        f.WindowState = FormWindowState.Normal : f.Bounds = New Drawing.Rectangle(100, 80, 900, 600)
        CloseMain(f)
        Assert.False(File.Exists(modMain.ListXMLPath))

        f = StartMain(resetSettings:=False)
        Try
            Assert.Equal(New Drawing.Rectangle(100, 80, 900, 600), f.Bounds)
            Assert.Equal(321, f.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width)
            Assert.Equal(12.0F, f.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
            Assert.True(f.menuFontSize12.Checked)
            ' The title, artist, disc ID sort is restored as sorted columns in that order.
            Assert.Equal({"Title", "Artist", "DiscID"}, f.ugTitles.DisplayLayout.Bands(0).SortedColumns.Select(Function(c) c.Key).ToArray())
            Assert.True(f.menuKJMode.Checked)
            ' No rows come back, since no list was saved.
            Assert.Equal(0, f.ugTitles.Rows.Count)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub SubMainShowsAnErrorFromAHandlerAndCarriesOn()
        ' Starting and closing once sets up the test folders and default settings that Main then
        ' starts with.
        CloseMain(StartMain()) ' the test's folders and default settings
        Dim shown = AnswerMsgBox("OK")
        ' S posted to the empty list as the message loop gets a key (Mono's XplatUI): swapping with no row selected throws.
        Answer(Of frmMAIN)(Sub(m)
                               Dim forms As Reflection.Assembly = GetType(Control).Assembly
                               Dim msg As Type = forms.GetType("System.Windows.Forms.Msg")
                               ' &H100 is the Windows key-down message. Posting it with Keys.S to
                               ' the grid's handle makes the empty list try to swap with no row
                               ' selected.
                               forms.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).
                                   Invoke(Nothing, {m.ugTitles.Handle, [Enum].ToObject(msg, &H100), New IntPtr(CInt(Keys.S)), IntPtr.Zero})
                           End Sub)
        ' After the message the window is still open (closed after 10 s in any case, so a fault fails the test and hangs nothing).
        Dim deadline As Date = Now.AddSeconds(10)
        ' The main window is closed only once a message box has been answered or ten seconds have
        ' passed. Main returns when that window closes.
        Answer(Function(x) TypeOf x Is frmMAIN AndAlso (shown() IsNot Nothing OrElse Now > deadline), Sub(x) x.Close())
        modMain.Main()
        ' The message shown is that of the out-of-range error raised by the swap.
        Assert.Contains("must be greater than or equal to 0", shown())
    End Sub

End Class
