''' <summary>
''' Dialog for choosing a source field, an append/insert mode and a destination field. On load it
''' restores the last saved choices from the shared FM_ variables; OK writes them back only when
''' source and destination differ. Cancel closes it without saving anything.
''' </summary>
Public Class frmFieldMover

    Private Sub frmFieldMover_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ddlMoveField.SelectedIndex = FM_ddlMoveField
        ddlAppendInsert.SelectedIndex = FM_ddlAppendInsert
        ddlDestinationField.SelectedIndex = FM_ddlDestinationField
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Compares list positions, not text. On a match CANCELLED is set and the dialog stays
        ' open.
        If ddlMoveField.SelectedIndex = ddlDestinationField.SelectedIndex Then
            MsgBox("Source and Destination fields must be different", MsgBoxStyle.Critical, "Human Error")
            CANCELLED = True
            Exit Sub
        End If
        FM_ddlMoveField = ddlMoveField.SelectedIndex
        FM_ddlAppendInsert = ddlAppendInsert.SelectedIndex
        FM_ddlDestinationField = ddlDestinationField.SelectedIndex
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Leaves the FM_ variables untouched, so the previous choices return next time.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
