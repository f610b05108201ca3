' Extends the Files table with a handler that sees each column change before the new value is
' stored.
Partial Class dsFiles
    Partial Class FilesDataTable

        Private Sub FilesDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            ' Only edits to the full path column enter this branch, matched by column name.
            If (e.Column.ColumnName = Me.FullPathColumn.ColumnName) Then
            End If
        End Sub

    End Class
End Class
