''' <summary>
''' Lets the user pick seven field-splitting settings from drop-down lists, restoring the last saved
''' choices when the form loads. OK copies each list's selected index back into the same stored
''' values before closing and disposing; Cancel closes without saving.
''' </summary>
Public Class frmFieldSplitter

  Private Sub frmFieldSplitter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    'Populate controls with previous values
    ddlSplitField.SelectedIndex = SplitField
    ' Each stored value is a list position, so an index outside a list's range would make its
    ' assignment throw.
    ddlSplitCharacterNum.SelectedIndex = SplitCharacterNum
    ddlSplitCharacter.SelectedIndex = SplitCharacter
    ddlFromTheLeftRight.SelectedIndex = FromTheLeftRight
    ddlCutContentsFrom.SelectedIndex = CutContentsFrom
    ddlAppendInsert.SelectedIndex = AppendInsert
    ddlDestinationField.SelectedIndex = DestinationField

  End Sub

  Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    'Store selected index values
    SplitField = ddlSplitField.SelectedIndex
    SplitCharacterNum = ddlSplitCharacterNum.SelectedIndex
    SplitCharacter = ddlSplitCharacter.SelectedIndex
    FromTheLeftRight = ddlFromTheLeftRight.SelectedIndex
    CutContentsFrom = ddlCutContentsFrom.SelectedIndex
    AppendInsert = ddlAppendInsert.SelectedIndex
    DestinationField = ddlDestinationField.SelectedIndex

    Me.Close()

    Me.Dispose()

  End Sub

  Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    ' Nothing is copied back here, so the previously saved choices stay unchanged.
    Me.Close()

    Me.Dispose()

  End Sub
End Class
