Imports System.Windows.Forms
Imports GARRONO

''' <summary>Drives the program as a user does: the main window as Sub Main starts it, dialogs answered.</summary>
Friend Module Ui

    ''' <summary>Default settings and an empty list, then Sub Main's steps up to the shown main window.</summary>
    Friend Function StartMain(Optional ByVal resetSettings As Boolean = True) As frmMAIN
        If resetSettings Then GARRONO.My.MySettings.Default.Reset()
        ' The program's folders sit beside the running program, here the test runner: use the test's own.
        modMain.PlayPath = Folder("TempPlay")
        modMain.ZipPath = Folder("TempZip")
        modMain.UnZipPath = Folder("TempUnZip")
        modMain.ListXMLPath = Path.Combine(Folder("List"), "ListXML.xml")
        modUpgradeOldConfig.ConfigPath = Path.Combine(Folder("Config"), "Config.ini")
        modMain.dtFiles.Clear()
        modMain.bDupSearch = False
        modMain.bDDupSearch = False
        modWebServices.VersionCheck()
        Dim f As New frmMAIN
        f.Show()
        Pump()
        Return f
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

    ''' <summary>Until the test ends, the first open form that fits is handed to act (for modal dialogs).</summary>
    Friend Sub Answer(ByVal fits As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Visible AndAlso fits(f) Then
                                       t.Stop()
                                       act(f)
                                       Exit For
                                   End If
                               Next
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
        Answer(Function(f) f.GetType().Name.Contains("MessageBox"),
               Sub(f)
                   seen = f.Text & " " & String.Join(" ", AllControls(f).Select(Function(c) c.Text))
                   AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = button).PerformClick()
               End Sub)
        Return Function() seen
    End Function

    Friend Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Module
