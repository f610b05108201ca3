Imports GARRONO

''' <summary>Drives the program as a user does: the main window as Sub Main starts it, dialogs answered.</summary>
Friend Module Ui

    ''' <summary>Default settings and an empty list, then Sub Main's steps up to the shown main window.</summary>
    Friend Function StartMain(Optional ByVal resetSettings As Boolean = True, Optional ByVal prepare As Action = Nothing) As frmMAIN
        ' The last test's window is garbage now: its fonts are freed here, not by the finalizer thread while this
        ' one draws (a CI run once aborted in libgdiplus while it freed a font).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If resetSettings Then Ui.ResetSettings()
        ' The program's folders sit beside the running program, here the test runner: use the test's own.
        modMain.PlayPath = Folder("TempPlay")
        modMain.ZipPath = Folder("TempZip")
        modMain.UnZipPath = Folder("TempUnZip")
        modMain.ListXMLPath = Path.Combine(Folder("List"), "ListXML.xml")
        modUpgradeOldConfig.ConfigPath = Path.Combine(Folder("Config"), "Config.ini")
        UseLicenceStandIn()
        If prepare IsNot Nothing Then prepare()
        modMain.dtFiles.Clear()
        modMain.bDupSearch = False
        modMain.bDDupSearch = False
        modWebServices.VersionCheck()
        Dim f As New frmMAIN
        f.Show()
        Pump()
        UseLicenceStandIn() ' again: LoadSettings' upgrade reloads the settings
        Return f
    End Function

    ''' <summary>Every user setting back to its default, as on a new machine (Mono's Reset keeps saved values).</summary>
    Friend Sub ResetSettings()
        Dim settings = GARRONO.My.MySettings.Default
        For Each p As Configuration.SettingsProperty In settings.Properties
            If p.Attributes.ContainsKey(GetType(Configuration.UserScopedSettingAttribute)) Then
                settings(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
            End If
        Next
        settings.Save()
    End Sub

    ''' <summary>Points the licence service setting at the stand-in on this machine (README).</summary>
    Friend Sub UseLicenceStandIn()
        GARRONO.My.MySettings.Default("KJ_File_Manager_com_galriro_www_WebServices") = "http://127.0.0.1:8731/webservices.asmx"
    End Sub

    ''' <summary>Closes the main window; its Application.Exit posts a quit message that the pump takes.</summary>
    Friend Sub CloseMain(ByVal f As frmMAIN)
        f.Close()
        Pump()
        ' Answers that a test left unused must not answer the next test's dialogs.
        For Each t In answers
            t.Dispose()
        Next
        answers.Clear()
        ' A context menu opened by code stays Mono's keyboard capture after its window closes; it would take
        ' the keys a later main window gets through its message loop.
        GetType(Application).GetField("keyboard_capture", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub

    ''' <summary>A key press on the control as Windows Forms delivers it (dialog keys, key preview, KeyDown).</summary>
    Friend Sub Press(ByVal c As Control, ByVal key As Keys, Optional ByVal ch As Char = Nothing)
        Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)
        If Not c.PreProcessMessage(m) Then wndProc.Invoke(c, New Object() {m})
        ' The character a key types (WM_CHAR, for KeyPress).
        If ch <> Nothing Then wndProc.Invoke(c, New Object() {Message.Create(c.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)})
        Pump()
    End Sub

    ''' <summary>Answers the next input box titled title with the text (Mono's input box: title as Text, AcceptButton).</summary>
    Friend Sub AnswerInput(ByVal title As String, ByVal text As String)
        Answer(Function(f) f.Text = title AndAlso f.AcceptButton IsNot Nothing,
               Sub(f)
                   AllControls(f).OfType(Of TextBox)().First().Text = text
                   DirectCast(f.AcceptButton, Button).PerformClick()
               End Sub)
    End Sub

    ''' <summary>Imports the songs (MP3+G pairs named "DiscID - Artist - Title") from a new folder.</summary>
    Friend Function ImportSongs(ByVal f As frmMAIN, ByVal name As String, ParamArray songs() As String) As String
        Dim dir As String = Folder(name)
        For Each song In songs
            MakeSong(dir, song)
        Next
        Import(f, dir)
        Return dir
    End Function

    ''' <summary>Selects the rows whose DiscID is given, as clicking them with Ctrl does.</summary>
    Friend Sub SelectRows(ByVal f As frmMAIN, ParamArray discIDs() As String)
        f.ugTitles.Selected.Rows.Clear()
        For i As Integer = 0 To f.ugTitles.Rows.Count - 1
            If discIDs.Contains(CStr(f.ugTitles.Rows(i).Cells("DiscID").Value)) Then f.ugTitles.Rows(i).Selected = True
        Next
    End Sub

    ''' <summary>The .mp3 files in the folder, without extension, sorted.</summary>
    Friend Function Songs(ByVal dir As String) As String()
        Return Directory.GetFiles(dir, "*.mp3").Select(Function(p) Path.GetFileNameWithoutExtension(p)).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>A context menu command, as a user runs it: the menu opens for the selection, then the item.</summary>
    Friend Sub RunCommand(ByVal f As frmMAIN, ByVal item As ToolStripMenuItem)
        f.menuTools.PerformClick()
        f.cmPopUp.Close()
        item.PerformClick()
        Pump()
    End Sub

    ''' <summary>A mouse click on a control that has no PerformClick (the search labels).</summary>
    Friend Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Pump()
    End Sub

    ''' <summary>Open Folder: the Import Titles dialog answered with these choices.</summary>
    Friend Sub Import(ByVal f As frmMAIN, ByVal dir As String, Optional ByVal format As TitleFormats = TitleFormats.MP3G_Standard,
                      Optional ByVal safeName As Boolean = False, Optional ByVal subFolders As Boolean = False, Optional ByVal testZips As Boolean = True)
        Answer(Of frmImportTitles)(Sub(d)
                                       d.lblPath.Text = dir
                                       d.ddlTitleFormat.SelectedIndex = format
                                       d.cbSafeName.Checked = safeName
                                       d.cbSubFolders.Checked = subFolders
                                       d.cbTestZips.Checked = testZips
                                       d.cmdOK.PerformClick()
                                   End Sub)
        f.menuOpenFolder.PerformClick()
        Pump()
    End Sub

    ''' <summary>The grid's column of values in display order.</summary>
    Friend Function Column(ByVal f As frmMAIN, ByVal key As String) As String()
        Return Enumerable.Range(0, f.ugTitles.Rows.Count).Select(Function(i) CStr(f.ugTitles.Rows(i).Cells(key).Value)).ToArray()
    End Function

    ''' <summary>A new empty folder under the test run's temporary folder.</summary>
    Friend Function Folder(ByVal name As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "GARRONO.Tests", name)
        If Directory.Exists(p) Then Directory.Delete(p, True)
        Return Directory.CreateDirectory(p).FullName
    End Function

    Friend Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The answer timers, disposed when the test closes the main window.</summary>
    Private ReadOnly answers As New List(Of Timer)

    ''' <summary>Until the test ends, the first open form that fits is handed to act (for modal dialogs).</summary>
    Friend Sub Answer(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        answers.Add(t)
        Dim seen As Form = Nothing
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso fits(x))
                               ' Acts on the second sighting, once the dialog's Load (which may pump messages) is over.
                               If f Is Nothing OrElse f IsNot seen Then
                                   seen = f
                                   Exit Sub
                               End If
                               t.Stop()
                               ' Posted, so a dialog the act opens does not run inside this Tick (Mono fires no timers there).
                               f.BeginInvoke(New MethodInvoker(Sub() act(f)))
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next dialog of type T.</summary>
    Friend Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Answer(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Sub

    ''' <summary>Answers the next message box with the named button; the function gives the box's text.</summary>
    Friend Function AnswerMsgBox(ByVal button As String) As Func(Of String)
        Dim seen As String = Nothing
        Answer(Function(f) f.GetType().Name.Contains("MessageBox") AndAlso AllControls(f).OfType(Of Button)().Any(Function(x) x.Text.Replace("&", "") = button),
               Sub(f)
                   ' Mono's message box draws its text itself: read it from the form's string fields.
                   seen = f.Text & " " & String.Join(" ", f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                       Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) fi.GetValue(f)))
                   AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = button).PerformClick()
               End Sub)
        Return Function() seen
    End Function

    Friend Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Module
