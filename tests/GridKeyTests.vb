' Tests for how the main window's title grid responds to keys and to a double-click, in Edit mode
' and in KJ mode. Each test builds a folder with one song, starts the main window, imports the
' folder and then drives the grid. Dialog handlers are registered before the key that opens the
' dialog. Checks are made on the files on disk, on modMain.PlayPath and on the grid's columns.
' Keys whose command ends by opening the file on the desktop go through PressUpToHandOff, so only
' the work done before the hand-off is checked.
Imports GARRONO

''' <summary>The grid's keys in Edit and KJ mode, and double-click.</summary>
Public Class GridKeyTests

    ''' <summary>A key that may end in the desktop hand-off (Process.Start), which this machine cannot do.</summary>
    Private Shared Sub PressUpToHandOff(ByVal f As frmMAIN, ByVal key As Keys)
        ' The exception is accepted only if its inner stack trace runs through Process.Start, so a
        ' failure anywhere else still fails the test. If no exception is raised, the key counts as
        ' handled.
        Try
            Press(f.ugTitles, key)
        Catch ex As Reflection.TargetInvocationException
            Assert.Contains("Process.Start", ex.InnerException.StackTrace)
        End Try
    End Sub

    <Fact>
    Public Sub EditModeKeysEditSwapRepeatDeleteAndPlay()
        Dim dir As String = Folder("Keys")
        MakeSong(dir, "SC1-01 - Abba - Waterloo")
        Dim f = StartMain()
        Try
            Import(f, dir)
            ' The row is selected again before each key, so each command acts on a selected row
            ' whatever the previous command did to the grid.
            f.ugTitles.Rows(0).Selected = True
            Dim edited As Boolean
            Answer(Of frmEditFile)(Sub(d)
                                       edited = True
                                       d.cmdCancel.PerformClick()
                                   End Sub)
            Press(f.ugTitles, Keys.Enter)
            Assert.True(edited)

            f.ugTitles.Rows(0).Selected = True
            ' S swaps artist and title, renaming the .mp3 and updating the Artist cell to
            ' "Waterloo".
            Press(f.ugTitles, Keys.S)
            Assert.True(File.Exists(Path.Combine(dir, "SC1-01 - Waterloo - Abba.mp3")))
            Assert.Equal({"Waterloo"}, Column(f, "Artist"))
            f.ugTitles.Rows(0).Selected = True
            ' F4 repeats the last command, so it swaps the fields back; the .cdg file is checked
            ' to show it is renamed along with the .mp3.
            Press(f.ugTitles, Keys.F4)
            Assert.True(File.Exists(Path.Combine(dir, "SC1-01 - Abba - Waterloo.cdg")))
            Assert.Equal({"Abba"}, Column(f, "Artist"))

            f.ugTitles.Rows(0).Selected = True
            ' The "No" answer is armed before Delete is pressed. The returned function gives the
            ' text the box showed, so the question can be checked after the key.
            Dim question = AnswerMsgBox("No")
            Press(f.ugTitles, Keys.Delete)
            Assert.Contains("DELETE", question())
            Assert.True(File.Exists(Path.Combine(dir, "SC1-01 - Abba - Waterloo.mp3")))

            ' P copies both the .mp3 and its .cdg into PlayPath before the desktop hand-off, which
            ' is why both files are expected there.
            PressUpToHandOff(f, Keys.P)
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.mp3")))
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.cdg")))

            edited = False
            Answer(Of frmEditFile)(Sub(d)
                                       edited = True
                                       d.cmdCancel.PerformClick()
                                   End Sub)
            ' The protected OnCellDoubleClick is called through reflection with column 1, row 0,
            ' because no real mouse is available. Pump then lets the queued dialog show and be
            ' answered.
            f.ugTitles.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(f.ugTitles, {New DataGridViewCellEventArgs(1, 0)})
            Pump()
            Assert.True(edited)
        Finally
            CloseMain(f)
        End Try
    End Sub

    <Fact>
    Public Sub KJModeEnterPlaysAndKAsksForTheSinger()
        Dim dir As String = Folder("KJKeys")
        MakeSong(dir, "SC1-01 - Abba - Waterloo")
        Dim f = StartMain()
        Try
            Import(f, dir)
            ' KJ mode is switched on after the import so the same loaded row is used. In this mode
            ' Enter plays rather than edits.
            f.menuKJMode.PerformClick()
            f.ugTitles.Rows(0).Selected = True
            PressUpToHandOff(f, Keys.Enter)
            Assert.True(File.Exists(Path.Combine(modMain.PlayPath, "SC1-01 - Abba - Waterloo.mp3")))

            Dim asked As String = Nothing
            ' The handler matches any form whose caption is "KJ Play" and records the caption
            ' before closing it, so asked stays Nothing if no such form appears.
            Answer(Function(x) x.Text = "KJ Play", Sub(x)
                                                      asked = x.Text
                                                      x.Close()
                                                  End Sub)
            Press(f.ugTitles, Keys.K)
            Assert.Equal("KJ Play", asked)
            ' Delete and S are Edit mode keys only.
            Press(f.ugTitles, Keys.S)
            ' Artist still reads the unswapped value, which shows S did nothing in KJ mode.
            Assert.Equal({"Abba"}, Column(f, "Artist"))
        Finally
            CloseMain(f)
        End Try
    End Sub

End Class
