' Activates the licence: a non-blank key is sent with this computer's name to the licence service,
' and only a successful answer sets the shared Licensed flag and closes the form; a failed call or
' a refusal keeps trial mode and leaves the form open.
Imports GARRONO.com.galriro.www

Public Class frmActivate

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        If Trim(txtKey.Text) = "" Then
            MsgBox("You must enter a licence key.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Human Error")
            Exit Sub
        End If

        Dim rm As ReturnMessageV3
        Me.Cursor = Cursors.WaitCursor
        Try
            rm = New WebServices().ActivateLicenseV3(Trim(txtKey.Text), My.Computer.Name)
        Catch ex As Exception
            ' Reset here as well, because Exit Sub skips the reset after the Try.
            Me.Cursor = Cursors.Default
            MsgBox("The licence service could not be reached." & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Activation")
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default

        ' Only a successful answer leaves trial mode.
        If rm IsNot Nothing AndAlso rm.Success Then Licensed = True
        MsgBox(If(rm Is Nothing, "", rm.Message), MsgBoxStyle.Information, "Activation")
        If Licensed Then Me.Close() : Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
