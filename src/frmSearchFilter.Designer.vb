<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchFilter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbArtistTitle = New System.Windows.Forms.RadioButton
        Me.rbArtistTitleDiscID = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rbArtistTitle
        '
        Me.rbArtistTitle.AutoSize = True
        Me.rbArtistTitle.Checked = True
        Me.rbArtistTitle.Location = New System.Drawing.Point(12, 12)
        Me.rbArtistTitle.Name = "rbArtistTitle"
        Me.rbArtistTitle.TabIndex = 0
        Me.rbArtistTitle.TabStop = True
        Me.rbArtistTitle.Text = "Duplicates by Artist and Title"
        '
        'rbArtistTitleDiscID
        '
        Me.rbArtistTitleDiscID.AutoSize = True
        Me.rbArtistTitleDiscID.Location = New System.Drawing.Point(12, 35)
        Me.rbArtistTitleDiscID.Name = "rbArtistTitleDiscID"
        Me.rbArtistTitleDiscID.TabIndex = 1
        Me.rbArtistTitleDiscID.Text = "Duplicates by Artist, Title and first two DiscID characters"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(176, 68)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(257, 68)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'frmSearchFilter
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(344, 103)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbArtistTitle)
        Me.Controls.Add(Me.rbArtistTitleDiscID)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSearchFilter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Filter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbArtistTitle As System.Windows.Forms.RadioButton
    Friend WithEvents rbArtistTitleDiscID As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
