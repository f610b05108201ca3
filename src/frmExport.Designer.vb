<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbExport = New System.Windows.Forms.RadioButton()
        Me.rbConvert = New System.Windows.Forms.RadioButton()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddlFileType = New System.Windows.Forms.ComboBox()
        Me.ddlTitleFormat = New System.Windows.Forms.ComboBox()
        Me.cbCommaFlip = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbExport)
        Me.GroupBox1.Controls.Add(Me.rbConvert)
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.lblPath)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 99)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conversion Location"
        '
        'rbExport
        '
        Me.rbExport.AutoSize = True
        Me.rbExport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbExport.Location = New System.Drawing.Point(7, 43)
        Me.rbExport.Name = "rbExport"
        Me.rbExport.Size = New System.Drawing.Size(356, 18)
        Me.rbExport.TabIndex = 2
        Me.rbExport.Text = "Export (copy converted file(s) to new location, leaving originals intact)"
        Me.rbExport.UseVisualStyleBackColor = True
        '
        'rbConvert
        '
        Me.rbConvert.AutoSize = True
        Me.rbConvert.Checked = True
        Me.rbConvert.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbConvert.Location = New System.Drawing.Point(7, 20)
        Me.rbConvert.Name = "rbConvert"
        Me.rbConvert.Size = New System.Drawing.Size(313, 18)
        Me.rbConvert.TabIndex = 1
        Me.rbConvert.TabStop = True
        Me.rbConvert.Text = "Convert file(s) in place at current location, replacing originals"
        Me.rbConvert.UseVisualStyleBackColor = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowse.Location = New System.Drawing.Point(356, 63)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(56, 23)
        Me.cmdBrowse.TabIndex = 4
        Me.cmdBrowse.Text = "Select"
        '
        'lblPath
        '
        Me.lblPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPath.Location = New System.Drawing.Point(6, 63)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(353, 29)
        Me.lblPath.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(355, 234)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(274, 234)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ddlFileType)
        Me.GroupBox2.Controls.Add(Me.ddlTitleFormat)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(418, 79)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "New Format"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(249, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "(Applied to MP3+G files only)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title Format"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(249, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Zip / UnZip"
        '
        'ddlFileType
        '
        Me.ddlFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlFileType.FormattingEnabled = True
        Me.ddlFileType.Items.AddRange(New Object() {"Unzipped", "Zipped"})
        Me.ddlFileType.Location = New System.Drawing.Point(252, 36)
        Me.ddlFileType.Name = "ddlFileType"
        Me.ddlFileType.Size = New System.Drawing.Size(155, 21)
        Me.ddlFileType.TabIndex = 6
        '
        'ddlTitleFormat
        '
        Me.ddlTitleFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTitleFormat.FormattingEnabled = True
        Me.ddlTitleFormat.Items.AddRange(New Object() {"DiscID - Artist - Title  (Standard format)", "Title - Artist DiscID  (Baltimore format)", "Artist - Title - DiscID", "DiscID - Title - Artist", "Artist - Title", "Title - Artist", "DiscID Artist - Title", "Title - Artist - DiscID"})
        Me.ddlTitleFormat.Location = New System.Drawing.Point(18, 36)
        Me.ddlTitleFormat.Name = "ddlTitleFormat"
        Me.ddlTitleFormat.Size = New System.Drawing.Size(208, 21)
        Me.ddlTitleFormat.TabIndex = 5
        '
        'cbCommaFlip
        '
        Me.cbCommaFlip.AutoSize = True
        Me.cbCommaFlip.Location = New System.Drawing.Point(30, 202)
        Me.cbCommaFlip.Name = "cbCommaFlip"
        Me.cbCommaFlip.Size = New System.Drawing.Size(374, 17)
        Me.cbCommaFlip.TabIndex = 7
        Me.cbCommaFlip.Text = "Convert to straight naming.  Remove "", The"" and comma flip artists names"
        Me.cbCommaFlip.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbCommaFlip)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Convert/Export"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbExport As System.Windows.Forms.RadioButton
    Friend WithEvents rbConvert As System.Windows.Forms.RadioButton
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ddlTitleFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddlFileType As System.Windows.Forms.ComboBox
    Friend WithEvents cbCommaFlip As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
