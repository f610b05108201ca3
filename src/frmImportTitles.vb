''' <summary>
''' Collects the settings for an import run, validates the chosen folder, and hands its results back
''' through module state instead of a dialog result. On load, the controls are filled from
''' My.Settings. OK checks that the folder is usable and, when appending, that it does not overlap
''' rows already in modMain.dtFiles. It then saves the settings, sets modMain.AppendToExisting, and
''' clears modMain.Cancelled. Cancel only sets modMain.Cancelled before closing.
''' </summary>
Public Class frmImportTitles

    Private Sub frmImportTitles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPath.Text = My.Settings.ImportPath
        cbSubFolders.Checked = My.Settings.ImportSubFolders
        ddlTitleFormat.SelectedIndex = My.Settings.TitleFormat
        cbAutoCapitalize.Checked = My.Settings.AutoCaps
        cbTestZips.Checked = My.Settings.TestZips
        cbSafeName.Checked = My.Settings.SafeNameOn
        cbAppend.Checked = False
        ' Append always starts unchecked and can only be ticked when modWebServices.Licensed is
        ' true.
        cbAppend.Enabled = modWebServices.Licensed

    End Sub


    Private Sub cmdSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFolder.Click

        FolderBrowserDialog1.SelectedPath = My.Settings.ImportPath
        FolderBrowserDialog1.ShowDialog()
        ' An empty selected path leaves the label's current value in place.
        If FolderBrowserDialog1.SelectedPath = "" Then Exit Sub
        lblPath.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If lblPath.Text = "" Then
            MsgBox("You must first select a folder.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' Any path of 1 to 3 characters, such as "C:\", is treated as a drive root and rejected.
        If Len(lblPath.Text) > 0 And Len(lblPath.Text) <= 3 Then
            MsgBox("You can not choose the root of a drive as your starting point.  If you have multiple music folders in the root, move them into a single folder and choose that as your starting point.", MsgBoxStyle.Critical, "File System Limitation Error")
            Exit Sub
        End If

        'verify that folder exists
        Try
            ' An invalid path that makes the constructor throw and a path that does not exist both
            ' end in the same catch, so the user sees one message.
            Dim di As New IO.DirectoryInfo(lblPath.Text)
            If Not di.Exists Then
                Throw New Exception("doesn't matter")
            End If
        Catch ex As Exception
            MsgBox("Folder Doesn't Exist", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try


        ' The overlap check runs only when appending to a list that already has rows.
        If cbAppend.Checked AndAlso modMain.dtFiles.Rows.Count > 0 Then
            Cursor = Cursors.WaitCursor
            lblScan.Visible = True
            Enabled = False
            Application.DoEvents()

            Dim dv As DataView
            Dim filter As String

            ' This is a substring match, so choosing C:\Music matches a listed
            ' C:\Music\Rock\a.mp3.
            filter = "FullPath LIKE '%" & EscapeLikeValue(lblPath.Text) & "%'"
            dv = New DataView(modMain.dtFiles, filter, "", DataViewRowState.CurrentRows)
            ' Only the overlap branch re-enables the form; on success it stays disabled because it
            ' closes just below.
            If dv.Count > 0 Then
                Cursor = Cursors.Default
                MsgBox("Can not append.  There are overlaps between the currently listed files and the chosen directory", MsgBoxStyle.Information, "Error")
                Enabled = True
                lblScan.Visible = False
                Exit Sub
            Else
                Cursor = Cursors.Default
            End If
        End If

        'Remember this entry as default
        My.Settings.ImportPath = lblPath.Text
        My.Settings.ImportSubFolders = cbSubFolders.Checked
        My.Settings.TitleFormat = ddlTitleFormat.SelectedIndex
        My.Settings.AutoCaps = cbAutoCapitalize.Checked
        My.Settings.TestZips = cbTestZips.Checked
        My.Settings.SafeNameOn = cbSafeName.Checked
        modMain.AppendToExisting = cbAppend.Checked
        My.Settings.Save() 'save settings

        modMain.Cancelled = False
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        modMain.Cancelled = True
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Makes a string literal for a DataView LIKE filter. Bracket, asterisk and percent characters
    ''' are wrapped in brackets so they match literally, and single quotes are doubled. For example,
    ''' a'b[1] becomes a''b[[]1[]].
    ''' </summary>
    Private Shared Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

End Class
