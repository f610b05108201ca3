''' <summary>
''' A dialog for editing a file's disc ID, artist and title, which Load copies from the shared
''' sDiscID, sArtist and sTitle values into text boxes. OK checks that the needed fields are filled
''' in, writes the trimmed values back and clears Cancelled. Cancel, Escape or any other close
''' leaves Cancelled True. Callers read Cancelled to decide whether to use the edited values.
''' </summary>
Public Class frmEditFile

    Private Sub frmEditFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cancelled = True

        txtFileName.Text = sFileName
        txtDiscID.Text = sDiscID
        txtArtist.Text = sArtist
        txtTitle.Text = sTitle

        ' For the MP3_AT and MP3_TA formats the disc ID is cleared and disabled. Activated then
        ' focuses Artist instead, and OK does not check the disc ID.
        If TitleFormat = TitleFormats.MP3_AT Or TitleFormat = TitleFormats.MP3_TA Then
            txtDiscID.Enabled = False
            txtDiscID.Text = ""
        Else
            txtDiscID.Enabled = True
        End If

    End Sub

    Private Sub frmEditFile_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If txtDiscID.Enabled = True Then
            txtDiscID.Focus()
        Else
            txtArtist.Focus()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If TitleFormat = TitleFormats.MP3_AT Or TitleFormat = TitleFormats.MP3_TA Then
            If Trim(txtArtist.Text) = "" Or Trim(txtTitle.Text) = "" Then
                MsgBox("You must enter a value for every field", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Human Error")
                Exit Sub
            End If
        Else
            If Trim(txtDiscID.Text) = "" Or Trim(txtArtist.Text) = "" Or Trim(txtTitle.Text) = "" Then
                MsgBox("You must enter a value for every field", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Human Error")
                Exit Sub
            End If
        End If

        ' Only the disc ID is uppercased, so " ab12 " is stored as "AB12". For the MP3 formats it
        ' is stored as an empty string.
        sDiscID = UCase(Trim(txtDiscID.Text))
        sArtist = Trim(txtArtist.Text)
        sTitle = Trim(txtTitle.Text)

        ' This is reached only after validation passes, so an early Exit Sub leaves Cancelled True
        ' and the form open.
        Cancelled = False

        Me.Close()

        Me.Dispose()

    End Sub

    Private Sub frmEditFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Enter and Escape call the button handlers directly, so they validate and set Cancelled
        ' the same way the buttons do.
        If e.KeyCode = Keys.Enter Then cmdOK_Click(sender, e)
        If e.KeyCode = Keys.Escape Then cmdCancel_Click(sender, e)

    End Sub
End Class
