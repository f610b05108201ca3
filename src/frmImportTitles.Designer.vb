<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportTitles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportTitles))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSelectFolder = New System.Windows.Forms.Button()
        Me.cbSubFolders = New System.Windows.Forms.CheckBox()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbAutoParse = New System.Windows.Forms.CheckBox()
        Me.cbAutoCapitalize = New System.Windows.Forms.CheckBox()
        Me.cbAutoConvertUnderscores = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ddlTitleFormat = New System.Windows.Forms.ComboBox()
        Me.cbSafeName = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbTestZips = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cbAppend = New System.Windows.Forms.CheckBox()
        Me.lblScan = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Location = New System.Drawing.Point(355, 415)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(274, 415)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "&Import"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSelectFolder)
        Me.GroupBox1.Controls.Add(Me.cbSubFolders)
        Me.GroupBox1.Controls.Add(Me.lblPath)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Location of Music Files"
        '
        'cmdSelectFolder
        '
        Me.cmdSelectFolder.Image = CType(resources.GetObject("cmdSelectFolder.Image"), System.Drawing.Image)
        Me.cmdSelectFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSelectFolder.Location = New System.Drawing.Point(24, 63)
        Me.cmdSelectFolder.Name = "cmdSelectFolder"
        Me.cmdSelectFolder.Size = New System.Drawing.Size(84, 23)
        Me.cmdSelectFolder.TabIndex = 0
        Me.cmdSelectFolder.Text = "Select"
        Me.cmdSelectFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSelectFolder.UseVisualStyleBackColor = True
        '
        'cbSubFolders
        '
        Me.cbSubFolders.AutoSize = True
        Me.cbSubFolders.Checked = True
        Me.cbSubFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSubFolders.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbSubFolders.Location = New System.Drawing.Point(130, 68)
        Me.cbSubFolders.Name = "cbSubFolders"
        Me.cbSubFolders.Size = New System.Drawing.Size(126, 18)
        Me.cbSubFolders.TabIndex = 1
        Me.cbSubFolders.Text = "Include Sub Folders"
        '
        'lblPath
        '
        Me.lblPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPath.Location = New System.Drawing.Point(8, 16)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(402, 44)
        Me.lblPath.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbAutoParse)
        Me.GroupBox4.Controls.Add(Me.cbAutoCapitalize)
        Me.GroupBox4.Controls.Add(Me.cbAutoConvertUnderscores)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(12, 162)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(418, 95)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Performed actions on every file"
        '
        'cbAutoParse
        '
        Me.cbAutoParse.AutoSize = True
        Me.cbAutoParse.Checked = True
        Me.cbAutoParse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoParse.Enabled = False
        Me.cbAutoParse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAutoParse.Location = New System.Drawing.Point(24, 43)
        Me.cbAutoParse.Name = "cbAutoParse"
        Me.cbAutoParse.Size = New System.Drawing.Size(359, 18)
        Me.cbAutoParse.TabIndex = 1
        Me.cbAutoParse.Text = "Automatically add missing separators and fill in missing fields with a ""!"""
        '
        'cbAutoCapitalize
        '
        Me.cbAutoCapitalize.AutoSize = True
        Me.cbAutoCapitalize.Checked = True
        Me.cbAutoCapitalize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoCapitalize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAutoCapitalize.Location = New System.Drawing.Point(24, 67)
        Me.cbAutoCapitalize.Name = "cbAutoCapitalize"
        Me.cbAutoCapitalize.Size = New System.Drawing.Size(373, 18)
        Me.cbAutoCapitalize.TabIndex = 2
        Me.cbAutoCapitalize.Text = "Auto Capitalize Artist && Title (Example:   mcgraw, TIM   >   McGraw, Tim )"
        '
        'cbAutoConvertUnderscores
        '
        Me.cbAutoConvertUnderscores.AutoSize = True
        Me.cbAutoConvertUnderscores.Checked = True
        Me.cbAutoConvertUnderscores.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoConvertUnderscores.Enabled = False
        Me.cbAutoConvertUnderscores.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbAutoConvertUnderscores.Location = New System.Drawing.Point(24, 19)
        Me.cbAutoConvertUnderscores.Name = "cbAutoConvertUnderscores"
        Me.cbAutoConvertUnderscores.Size = New System.Drawing.Size(310, 18)
        Me.cbAutoConvertUnderscores.TabIndex = 0
        Me.cbAutoConvertUnderscores.Text = "Convert underscores _ to spaces and remove extra spaces"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ddlTitleFormat)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(418, 50)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Title Format"
        '
        'ddlTitleFormat
        '
        Me.ddlTitleFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTitleFormat.FormattingEnabled = True
        Me.ddlTitleFormat.Items.AddRange(New Object() {"DiscID - Artist - Title (Standard format)", "Title - Artist DiscID (Baltimore format)", "Artist - Title - DiscID", "DiscID - Title - Artist", "Artist - Title", "Title - Artist", "DiscID Artist - Title", "Title - Artist - DiscID"})
        Me.ddlTitleFormat.Location = New System.Drawing.Point(24, 19)
        Me.ddlTitleFormat.Name = "ddlTitleFormat"
        Me.ddlTitleFormat.Size = New System.Drawing.Size(223, 21)
        Me.ddlTitleFormat.TabIndex = 0
        '
        'cbSafeName
        '
        Me.cbSafeName.AutoSize = True
        Me.cbSafeName.Checked = True
        Me.cbSafeName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSafeName.Location = New System.Drawing.Point(24, 19)
        Me.cbSafeName.Name = "cbSafeName"
        Me.cbSafeName.Size = New System.Drawing.Size(349, 17)
        Me.cbSafeName.TabIndex = 0
        Me.cbSafeName.Text = "Do not rename auto-corrected files (mark as Changes Pending ""CP"")"
        Me.cbSafeName.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbSafeName)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 311)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(418, 42)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SafeName® Option"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbTestZips)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 263)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(418, 42)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zip File Processing (slows import process but should be done on first import of zips)"
        '
        'cbTestZips
        '
        Me.cbTestZips.AutoSize = True
        Me.cbTestZips.Location = New System.Drawing.Point(24, 19)
        Me.cbTestZips.Name = "cbTestZips"
        Me.cbTestZips.Size = New System.Drawing.Size(320, 17)
        Me.cbTestZips.TabIndex = 0
        Me.cbTestZips.Text = "Test Zip files for corruption and synchronize content file names"
        Me.cbTestZips.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbAppend)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 359)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(418, 42)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Append"
        '
        'cbAppend
        '
        Me.cbAppend.AutoSize = True
        Me.cbAppend.Location = New System.Drawing.Point(24, 19)
        Me.cbAppend.Name = "cbAppend"
        Me.cbAppend.Size = New System.Drawing.Size(332, 17)
        Me.cbAppend.TabIndex = 0
        Me.cbAppend.Text = "Append imported titles to existing list (don't clear list before import)"
        Me.cbAppend.UseVisualStyleBackColor = True
        '
        'lblScan
        '
        Me.lblScan.BackColor = System.Drawing.Color.Transparent
        Me.lblScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScan.ForeColor = System.Drawing.Color.Black
        Me.lblScan.Location = New System.Drawing.Point(12, 404)
        Me.lblScan.Name = "lblScan"
        Me.lblScan.Size = New System.Drawing.Size(256, 37)
        Me.lblScan.TabIndex = 8
        Me.lblScan.Text = "Scanning for append overlap..."
        Me.lblScan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblScan.Visible = False
        '
        'frmImportTitles
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblScan)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportTitles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open Folder / Auto-Correct"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAutoCapitalize As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoConvertUnderscores As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ddlTitleFormat As System.Windows.Forms.ComboBox
    Friend WithEvents cbSafeName As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTestZips As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAppend As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSelectFolder As System.Windows.Forms.Button
    Friend WithEvents lblScan As System.Windows.Forms.Label
    Friend WithEvents cbAutoParse As System.Windows.Forms.CheckBox
End Class
