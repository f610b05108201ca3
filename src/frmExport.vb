''' <summary>
''' Lets the user choose between exporting to a chosen folder and converting in place, along with a
''' title format, a file type and a comma-flip option. Load fills the controls from My.Settings. OK
''' validates the choice and then writes the controls back to My.Settings before closing. Cancel
''' sets Cancelled to True and closes without saving anything. Browsing for a folder also switches
''' the choice to export, and changing the title format reruns the in-place check so a conflict is
''' reported at once.
''' </summary>
Public Class frmExport

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'indicate a fresh form process session
        Cancelled = False

        'apply initialization settings for form
        rbConvert.Checked = Not My.Settings.Export
        ' rbConvert was just given the opposite of this setting, so the two options start with
        ' opposite values.
        rbExport.Checked = My.Settings.Export

        lblPath.Text = My.Settings.ExportPath

        ddlTitleFormat.SelectedIndex = My.Settings.ExportTitleFormat

        ddlFileType.SelectedIndex = My.Settings.ExportFileType

        cbCommaFlip.Checked = My.Settings.ExportCommaFlip

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only OK writes the controls back, so leaving here keeps My.Settings exactly as loaded.
        Cancelled = True
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If rbExport.Checked Then
            'validate export first
            If lblPath.Text = "" Then
                MsgBox("You must first select a folder.", MsgBoxStyle.Critical, "Human Error")
                Exit Sub
            End If

            ' Paths of one to three characters are taken as a drive root, so "C:\" (3 characters)
            ' is rejected while "C:\A" (4) passes.
            If Len(lblPath.Text) > 0 And Len(lblPath.Text) <= 3 Then
                MsgBox("You can not choose the root of a drive as an export location. Please choose a folder.", MsgBoxStyle.Critical, "File System Limitation Error")
                Exit Sub
            End If

            Try
                Dim dirInfo As New IO.DirectoryInfo(lblPath.Text)
                ' Throwing sends a missing folder into the same Catch as any path error raised by
                ' DirectoryInfo, so both show one message.
                If Not dirInfo.Exists Then Throw New Exception("doesn't matter")
            Catch ex As Exception
                MsgBox("Folder Doesn't Exist", MsgBoxStyle.Critical, "Human Error")
                Exit Sub
            End Try
        Else
            'validate in place conversion
            If Not isValidateInPlaceConversionAllowed() Then Exit Sub
        End If


        'store initialization settings for form
        My.Settings.Export = rbExport.Checked

        ' This point is reached only after validation passed, so a rejected choice leaves the
        ' stored settings unchanged.
        My.Settings.ExportPath = lblPath.Text

        My.Settings.ExportTitleFormat = ddlTitleFormat.SelectedIndex

        My.Settings.ExportFileType = ddlFileType.SelectedIndex

        My.Settings.ExportCommaFlip = cbCommaFlip.Checked

        Me.Close()

        Me.Dispose()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        rbExport.Checked = True

        FolderBrowserDialog1.ShowDialog()

        ' An empty SelectedPath keeps the previous lblPath text, though rbExport has already been
        ' checked.
        If FolderBrowserDialog1.SelectedPath = "" Then
            Exit Sub
        Else
            lblPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ddlTitleFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlTitleFormat.SelectedIndexChanged
        ' The result is ignored here, since only the warning message matters while the user is
        ' choosing.
        Call isValidateInPlaceConversionAllowed()
    End Sub

    Private Function isValidateInPlaceConversionAllowed() As Boolean
        ' When rbConvert is unchecked, no Return runs and the Function yields the default False.
        If rbConvert.Checked Then
            If ddlTitleFormat.SelectedIndex = 4 Or ddlTitleFormat.SelectedIndex = 5 Then
                MsgBox("In place conversion not allowed when converting to a two field format.  Choose to export to a new location first.", MsgBoxStyle.Critical, "Conversion conflict")
                Return False
            Else
                Return True
            End If
        End If
    End Function
End Class
