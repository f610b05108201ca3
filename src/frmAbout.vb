Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This program's own assembly, also when another program hosts it (the test runner).
        With New ApplicationServices.AssemblyInfo(GetType(frmAbout).Assembly)
            Me.Text = "About " & .Title
            lblName.Text = .ProductName
            lblVersion.Text = "Version " & .Version.ToString
            lblCopyright.Text = .Copyright
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
