''' <summary>
''' Dialog that collects the settings for a trim and leaves them in the shared fields of modMain for
''' the caller to read once it closes. OK stores which end to trim, how many characters and which
''' field. Cancel sets Cancelled instead. Enter and Escape run the same two handlers.
''' </summary>
Public Class frmTrim

    Private Sub frmTrim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load so a cancel from an earlier use of the dialog does not carry over.
        Cancelled = False

        ddlFirstLast.SelectedIndex = 0
        ddlField.SelectedIndex = 0

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Index 0 of the first/last list means trim from the start.
        If ddlFirstLast.SelectedIndex = 0 Then
            bTrimFirst = True
        Else
            bTrimFirst = False
        End If

        iTrimNumCharacters = nudNumCharacters.Value
        ' The list index itself is stored, not a field name, so its order must match what the
        ' caller expects.
        iTrimField = ddlField.SelectedIndex

        Close()
        Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Close()
        Dispose()
    End Sub

    Private Sub frmTrim_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(sender, e)
        End If

        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click(sender, e)
        End If
    End Sub
End Class
