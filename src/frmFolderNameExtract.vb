''' <summary>
''' Lets the user pick a folder level and a field mode, stores them in variables outside the form,
''' and sets Cancelled to show whether OK or Cancel closed it.
''' </summary>
Public Class frmFolderNameExtract

    Private Sub frmFolderNameExtract_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cancelled = False
        ' Needs cbFolder to have at least one item, so OK always has a folder index.
        cbFolder.SelectedIndex = 0

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        iFolderExtractFolder = cbFolder.SelectedIndex

        ' If no option is checked, sFolderExtractField keeps its earlier value.
        If rbReplaceArtist.Checked = True Then
            sFolderExtractField = "Artist"
        End If

        If rbReplaceDiscID.Checked = True Then
            sFolderExtractField = "DiscID"
        End If

        If rbAppendDiscID.Checked = True Then
            sFolderExtractField = "AppendDiscID"
        End If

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
