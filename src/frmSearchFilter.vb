''' <summary>
''' Records the chosen duplicate search from the two option buttons in the shared flags bDupSearch
''' and bDDupSearch, and sets Cancelled (True only from Cancel) before closing the form.
''' </summary>
Public Class frmSearchFilter

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Exactly one duplicate search is chosen; DupeSearch reads bDupSearch first.
        bDupSearch = rbArtistTitle.Checked
        bDDupSearch = rbArtistTitleDiscID.Checked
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
