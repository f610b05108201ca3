''' <summary>
''' Options dialog that shows two stored settings as checkboxes and writes them back only on OK; the
''' auto-save option is locked and a trial warning is shown when Licensed is false.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        lblTrialWarning.Visible = Not Licensed

        ' Unlicensed users still see the stored auto-save value but cannot change it.
        cbAutoSave.Enabled = Licensed

        cbAutoSave.Checked = My.Settings.AutoLoadAndSaveList
        cbAutoWriteMP3IDTags.Checked = My.Settings.AutoWriteMP3IDTags
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        My.Settings.AutoLoadAndSaveList = cbAutoSave.Checked
        My.Settings.AutoWriteMP3IDTags = cbAutoWriteMP3IDTags.Checked
        My.Settings.Save()

        Me.Close()

        Me.Dispose()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing here skips the settings assignment, so checkbox edits are discarded.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
