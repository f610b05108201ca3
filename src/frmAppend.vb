''' <summary>
''' Dialog that gathers text to append, whether it goes at the end, and a chosen field into the
''' shared variables sAppendText, bAppendEnd and sAppendField, or sets Cancelled instead. Enter and
''' Escape on the form run the OK and Cancel handlers.
''' </summary>
Public Class frmAppend
    Private Sub frmAppend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselecting the first field keeps SelectedItem set when OK reads it.
        ddlField.SelectedIndex = 0
    End Sub

    Private Sub frmAppend_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        txtAppend.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        sAppendText = txtAppend.Text
        ' False here means the start option was chosen instead.
        bAppendEnd = rbEnd.Checked
        sAppendField = ddlField.SelectedItem.ToString
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' OK never clears this flag.
        Cancelled = True
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmAppend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click(sender, e)
        End If
    End Sub

End Class
