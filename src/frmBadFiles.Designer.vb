Partial Class frmBadFiles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtFiles As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdMoveFiles As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtFiles = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdMoveFiles = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Files that failed to process"
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(408, 320)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'txtFiles
        '
        Me.txtFiles.Location = New System.Drawing.Point(8, 32)
        Me.txtFiles.Name = "txtFiles"
        Me.txtFiles.ReadOnly = True
        Me.txtFiles.Size = New System.Drawing.Size(480, 280)
        Me.txtFiles.TabIndex = 1
        Me.txtFiles.Text = ""
        Me.txtFiles.WordWrap = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.FileName = "Bad Files List"
        Me.SaveFileDialog1.Filter = "Text Files|*.txt"
        Me.SaveFileDialog1.InitialDirectory = "\Desktop"
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Location = New System.Drawing.Point(8, 320)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(104, 23)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save List"
        '
        'cmdMoveFiles
        '
        Me.cmdMoveFiles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMoveFiles.Location = New System.Drawing.Point(118, 320)
        Me.cmdMoveFiles.Name = "cmdMoveFiles"
        Me.cmdMoveFiles.Size = New System.Drawing.Size(104, 23)
        Me.cmdMoveFiles.TabIndex = 3
        Me.cmdMoveFiles.Text = "Move Files"
        '
        'frmBadFiles
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(496, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdMoveFiles)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtFiles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBadFiles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bad Files List"
        Me.ResumeLayout(False)

    End Sub

End Class
