<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderNameExtract
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFolderNameExtract))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbFolder = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbAppendDiscID = New System.Windows.Forms.RadioButton
        Me.rbReplaceDiscID = New System.Windows.Forms.RadioButton
        Me.rbReplaceArtist = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(241, 163)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(160, 163)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Extract the name of the file's"
        '
        'cbFolder
        '
        Me.cbFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFolder.FormattingEnabled = True
        Me.cbFolder.Items.AddRange(New Object() {"Parent", "Grandparent", "Great Grandparent"})
        Me.cbFolder.Location = New System.Drawing.Point(160, 21)
        Me.cbFolder.Name = "cbFolder"
        Me.cbFolder.Size = New System.Drawing.Size(109, 21)
        Me.cbFolder.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(275, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Folder"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAppendDiscID)
        Me.GroupBox1.Controls.Add(Me.rbReplaceDiscID)
        Me.GroupBox1.Controls.Add(Me.rbReplaceArtist)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 51)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 98)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "AND use it to"
        '
        'rbAppendDiscID
        '
        Me.rbAppendDiscID.AutoSize = True
        Me.rbAppendDiscID.Checked = True
        Me.rbAppendDiscID.Location = New System.Drawing.Point(34, 65)
        Me.rbAppendDiscID.Name = "rbAppendDiscID"
        Me.rbAppendDiscID.Size = New System.Drawing.Size(205, 17)
        Me.rbAppendDiscID.TabIndex = 2
        Me.rbAppendDiscID.TabStop = True
        Me.rbAppendDiscID.Text = "Append to front of DiscID with dash (-)"
        Me.rbAppendDiscID.UseVisualStyleBackColor = True
        '
        'rbReplaceDiscID
        '
        Me.rbReplaceDiscID.AutoSize = True
        Me.rbReplaceDiscID.Location = New System.Drawing.Point(34, 42)
        Me.rbReplaceDiscID.Name = "rbReplaceDiscID"
        Me.rbReplaceDiscID.Size = New System.Drawing.Size(143, 17)
        Me.rbReplaceDiscID.TabIndex = 1
        Me.rbReplaceDiscID.Text = "Replace the DiscID Field"
        Me.rbReplaceDiscID.UseVisualStyleBackColor = True
        '
        'rbReplaceArtist
        '
        Me.rbReplaceArtist.AutoSize = True
        Me.rbReplaceArtist.Location = New System.Drawing.Point(34, 19)
        Me.rbReplaceArtist.Name = "rbReplaceArtist"
        Me.rbReplaceArtist.Size = New System.Drawing.Size(134, 17)
        Me.rbReplaceArtist.TabIndex = 0
        Me.rbReplaceArtist.Text = "Replace the Artist Field"
        Me.rbReplaceArtist.UseVisualStyleBackColor = True
        '
        'frmFolderNameExtract
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(328, 198)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbFolder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFolderNameExtract"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Folder Name Extract"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFolder As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbAppendDiscID As System.Windows.Forms.RadioButton
    Friend WithEvents rbReplaceDiscID As System.Windows.Forms.RadioButton
    Friend WithEvents rbReplaceArtist As System.Windows.Forms.RadioButton
End Class
