Public Class frmReplace

    Private Sub frmReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselect Artist so OK never reads an index of -1.
        ddlField.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' String.Replace cannot search for empty text.
        If txtFind.Text = "" Then
            MsgBox("You must enter the text to replace.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Human Error")
            Exit Sub
        End If

        ' Index follows ddlField's item order: 0 Artist, 1 Title, 2 DiscID.
        iReplaceField = ddlField.SelectedIndex
        sReplaceText = txtFind.Text
        sReplaceWith = txtReplace.Text
        Cancelled = False
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
        Me.Dispose()
    End Sub

End Class
