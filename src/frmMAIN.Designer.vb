Partial Class frmMAIN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMAIN))
        Appearance13 = New Infragistics.Win.Appearance()
        Appearance5 = New Infragistics.Win.Appearance()
        Appearance6 = New Infragistics.Win.Appearance()
        Appearance11 = New Infragistics.Win.Appearance()
        Appearance12 = New Infragistics.Win.Appearance()
        Appearance14 = New Infragistics.Win.Appearance()
        Appearance15 = New Infragistics.Win.Appearance()
        Appearance9 = New Infragistics.Win.Appearance()
        Appearance10 = New Infragistics.Win.Appearance()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ugTitles = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.cmPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmChangeArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChangeTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChangeDiscID = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChangeDiscIDLeft1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChangeDiscIDLeft2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmChangeDiscIDEntire = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSwapFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSwapAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSwapDA = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSwapDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmShift = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmShiftLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmShiftRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSplit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMoveField = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAppend = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaFlipArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaFlipArtistToStraight = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaFlipArtistReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaThe = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaTheAddToArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaTheAddToTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaTheRemoveFromArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaTheRemoveFromTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaA = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaAAddToArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaAAddToTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaARemoveFromArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCommaARemoveFromTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCorrectSingleDigitTracks = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmFolderNameExtract = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForceAutoCapitaliztionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceCapsArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceCapsTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceCapsBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForceALLCAPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceALLCAPSArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceALLCAPSTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceLowerCaseArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmForceLowerCaseTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmTrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmMP3IDTagsWrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMP3IDTagsRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCommitCP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCopyFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMoveFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmExportSep = New System.Windows.Forms.ToolStripSeparator()
        Me.cmExportConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.menuOpenFolder = New System.Windows.Forms.ToolStripButton()
        Me.menuViewGrid = New System.Windows.Forms.ToolStripDropDownButton()
        Me.menuViewCP = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewFileName = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewDiscID = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewArtist = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewFileType = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewTitleFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuViewFullPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FontSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFontSize12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFontSize10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFontSize8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFontSize7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFontSize6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGridDefaultSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMode = New System.Windows.Forms.ToolStripDropDownButton()
        Me.menuEditMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuKJMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSort = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmSortAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSortTA = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSortATD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSortTAD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmSortD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSearchFilter = New System.Windows.Forms.ToolStripButton()
        Me.menuStopSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuTools = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuiCroons = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuOptions = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdAbout = New System.Windows.Forms.ToolStripButton()
        Me.cmdActivate = New System.Windows.Forms.ToolStripButton()
        Me.panelProgress = New System.Windows.Forms.Panel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.cmdCancelProgress = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.timerSortCheck = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblVisible = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSelected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlpSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdDiscIDSearchOnly = New Infragistics.Win.Misc.UltraLabel()
        Me.cmdArtistSearchOnly = New Infragistics.Win.Misc.UltraLabel()
        Me.ulSearch = New Infragistics.Win.Misc.UltraLabel()
        Me.cmdTitleSearchOnly = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ugTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmPopUp.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelProgress.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tlpSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        Me.SaveFileDialog1.FileName = "Song List"
        Me.SaveFileDialog1.Filter = "Adobe PDF|*.*"
        Me.SaveFileDialog1.InitialDirectory = "Desktop"
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.Title = "Export Adobe Acrobat® File"
        '
        'ugTitles
        '
        Me.ugTitles.ContextMenuStrip = Me.cmPopUp
        Me.ugTitles.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BorderColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.ugTitles.DisplayLayout.Appearance = Appearance1
        Me.ugTitles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugTitles.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTitles.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinBand
        Me.ugTitles.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.ugTitles.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugTitles.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ugTitles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugTitles.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Arial"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTitles.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ugTitles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ugTitles.DisplayLayout.Override.RowAlternateAppearance = Appearance4
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(150, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugTitles.DisplayLayout.Override.RowSelectorAppearance = Appearance7
        Me.ugTitles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTitles.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(21, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.ForeColor = System.Drawing.Color.Black
        Me.ugTitles.DisplayLayout.Override.SelectedRowAppearance = Appearance8
        Me.ugTitles.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTitles.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTitles.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.SingleAutoDrag
        Me.ugTitles.DisplayLayout.RowConnectorColor = System.Drawing.Color.Transparent
        Me.ugTitles.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.ugTitles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugTitles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTitles.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTitles.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTitles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugTitles.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugTitles.Location = New System.Drawing.Point(0, 44)
        Me.ugTitles.Name = "ugTitles"
        Me.ugTitles.Size = New System.Drawing.Size(764, 444)
        Me.ugTitles.TabIndex = 3
        '
        'cmPopUp
        '
        Me.cmPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmEdit, Me.cmPlay, Me.ToolStripSeparator7, Me.cmChangeArtist, Me.cmChangeTitle, Me.cmChangeDiscID, Me.cmSwapFields, Me.cmShift, Me.cmSplit, Me.cmMoveField, Me.cmReplace, Me.ToolStripMenuItem10, Me.ToolStripSeparator9, Me.cmMP3IDTagsWrite, Me.cmMP3IDTagsRead, Me.ToolStripSeparator6, Me.cmCommitCP, Me.ToolStripSeparator8, Me.cmCopyFiles, Me.cmMoveFiles, Me.cmDelete, Me.cmExportSep, Me.cmExportConvert, Me.ToolStripSeparator10, Me.cmSelectAll})
        Me.cmPopUp.Name = "cmPopUp"
        Me.cmPopUp.Size = New System.Drawing.Size(186, 458)
        '
        'cmEdit
        '
        Me.cmEdit.Image = CType(resources.GetObject("cmEdit.Image"), System.Drawing.Image)
        Me.cmEdit.Name = "cmEdit"
        Me.cmEdit.Size = New System.Drawing.Size(185, 22)
        Me.cmEdit.Text = "Edit"
        '
        'cmPlay
        '
        Me.cmPlay.Image = CType(resources.GetObject("cmPlay.Image"), System.Drawing.Image)
        Me.cmPlay.Name = "cmPlay"
        Me.cmPlay.Size = New System.Drawing.Size(185, 22)
        Me.cmPlay.Text = "Play"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(182, 6)
        '
        'cmChangeArtist
        '
        Me.cmChangeArtist.Image = CType(resources.GetObject("cmChangeArtist.Image"), System.Drawing.Image)
        Me.cmChangeArtist.Name = "cmChangeArtist"
        Me.cmChangeArtist.Size = New System.Drawing.Size(185, 22)
        Me.cmChangeArtist.Text = "Change Artist"
        '
        'cmChangeTitle
        '
        Me.cmChangeTitle.Image = CType(resources.GetObject("cmChangeTitle.Image"), System.Drawing.Image)
        Me.cmChangeTitle.Name = "cmChangeTitle"
        Me.cmChangeTitle.Size = New System.Drawing.Size(185, 22)
        Me.cmChangeTitle.Text = "Change Title"
        '
        'cmChangeDiscID
        '
        Me.cmChangeDiscID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmChangeDiscIDLeft1, Me.cmChangeDiscIDLeft2, Me.ToolStripSeparator11, Me.cmChangeDiscIDEntire})
        Me.cmChangeDiscID.Image = CType(resources.GetObject("cmChangeDiscID.Image"), System.Drawing.Image)
        Me.cmChangeDiscID.Name = "cmChangeDiscID"
        Me.cmChangeDiscID.Size = New System.Drawing.Size(185, 22)
        Me.cmChangeDiscID.Text = "Change DiscID"
        '
        'cmChangeDiscIDLeft1
        '
        Me.cmChangeDiscIDLeft1.Name = "cmChangeDiscIDLeft1"
        Me.cmChangeDiscIDLeft1.Size = New System.Drawing.Size(248, 22)
        Me.cmChangeDiscIDLeft1.Text = "Replace Text Left of First Dash"
        '
        'cmChangeDiscIDLeft2
        '
        Me.cmChangeDiscIDLeft2.Name = "cmChangeDiscIDLeft2"
        Me.cmChangeDiscIDLeft2.Size = New System.Drawing.Size(248, 22)
        Me.cmChangeDiscIDLeft2.Text = "Replace Text Left of Second Dash"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(245, 6)
        '
        'cmChangeDiscIDEntire
        '
        Me.cmChangeDiscIDEntire.Name = "cmChangeDiscIDEntire"
        Me.cmChangeDiscIDEntire.Size = New System.Drawing.Size(248, 22)
        Me.cmChangeDiscIDEntire.Text = "Replace Entire DiscID"
        '
        'cmSwapFields
        '
        Me.cmSwapFields.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmSwapAT, Me.cmSwapDA, Me.cmSwapDT})
        Me.cmSwapFields.Image = CType(resources.GetObject("cmSwapFields.Image"), System.Drawing.Image)
        Me.cmSwapFields.Name = "cmSwapFields"
        Me.cmSwapFields.Size = New System.Drawing.Size(185, 22)
        Me.cmSwapFields.Text = "Swap Fields"
        '
        'cmSwapAT
        '
        Me.cmSwapAT.Image = CType(resources.GetObject("cmSwapAT.Image"), System.Drawing.Image)
        Me.cmSwapAT.Name = "cmSwapAT"
        Me.cmSwapAT.Size = New System.Drawing.Size(157, 22)
        Me.cmSwapAT.Text = "Artist <> Title"
        '
        'cmSwapDA
        '
        Me.cmSwapDA.Image = CType(resources.GetObject("cmSwapDA.Image"), System.Drawing.Image)
        Me.cmSwapDA.Name = "cmSwapDA"
        Me.cmSwapDA.Size = New System.Drawing.Size(157, 22)
        Me.cmSwapDA.Text = "DiscID <> Artist"
        '
        'cmSwapDT
        '
        Me.cmSwapDT.Image = CType(resources.GetObject("cmSwapDT.Image"), System.Drawing.Image)
        Me.cmSwapDT.Name = "cmSwapDT"
        Me.cmSwapDT.Size = New System.Drawing.Size(157, 22)
        Me.cmSwapDT.Text = "DiscID <> Title"
        '
        'cmShift
        '
        Me.cmShift.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmShiftLeft, Me.cmShiftRight})
        Me.cmShift.Image = CType(resources.GetObject("cmShift.Image"), System.Drawing.Image)
        Me.cmShift.Name = "cmShift"
        Me.cmShift.Size = New System.Drawing.Size(185, 22)
        Me.cmShift.Text = "Shift Fields"
        '
        'cmShiftLeft
        '
        Me.cmShiftLeft.Image = CType(resources.GetObject("cmShiftLeft.Image"), System.Drawing.Image)
        Me.cmShiftLeft.Name = "cmShiftLeft"
        Me.cmShiftLeft.Size = New System.Drawing.Size(303, 22)
        Me.cmShiftLeft.Text = "Left (DiscID<Artist<Title and DiscID>Title)"
        '
        'cmShiftRight
        '
        Me.cmShiftRight.Image = CType(resources.GetObject("cmShiftRight.Image"), System.Drawing.Image)
        Me.cmShiftRight.Name = "cmShiftRight"
        Me.cmShiftRight.Size = New System.Drawing.Size(303, 22)
        Me.cmShiftRight.Text = "Right (DiscID>Aritst>Title and DiscID<Title)"
        '
        'cmSplit
        '
        Me.cmSplit.Image = CType(resources.GetObject("cmSplit.Image"), System.Drawing.Image)
        Me.cmSplit.Name = "cmSplit"
        Me.cmSplit.Size = New System.Drawing.Size(185, 22)
        Me.cmSplit.Text = "Split Field"
        '
        'cmMoveField
        '
        Me.cmMoveField.Image = CType(resources.GetObject("cmMoveField.Image"), System.Drawing.Image)
        Me.cmMoveField.Name = "cmMoveField"
        Me.cmMoveField.Size = New System.Drawing.Size(185, 22)
        Me.cmMoveField.Text = "Move Field"
        '
        'cmReplace
        '
        Me.cmReplace.Image = CType(resources.GetObject("cmReplace.Image"), System.Drawing.Image)
        Me.cmReplace.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmReplace.Name = "cmReplace"
        Me.cmReplace.Size = New System.Drawing.Size(185, 22)
        Me.cmReplace.Text = "Find / Replace"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmAppend, Me.cmCommaFlipArtist, Me.cmCommaThe, Me.cmCommaA, Me.cmCorrectSingleDigitTracks, Me.cmFolderNameExtract, Me.ForceAutoCapitaliztionToolStripMenuItem, Me.ForceALLCAPSToolStripMenuItem, Me.ToolStripMenuItem1, Me.cmTrim})
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem10.Text = "Text Tools"
        '
        'cmAppend
        '
        Me.cmAppend.Name = "cmAppend"
        Me.cmAppend.Size = New System.Drawing.Size(260, 22)
        Me.cmAppend.Text = "Append"
        '
        'cmCommaFlipArtist
        '
        Me.cmCommaFlipArtist.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCommaFlipArtistToStraight, Me.cmCommaFlipArtistReverse})
        Me.cmCommaFlipArtist.Name = "cmCommaFlipArtist"
        Me.cmCommaFlipArtist.Size = New System.Drawing.Size(260, 22)
        Me.cmCommaFlipArtist.Text = "Comma Flip Artist"
        '
        'cmCommaFlipArtistToStraight
        '
        Me.cmCommaFlipArtistToStraight.Name = "cmCommaFlipArtistToStraight"
        Me.cmCommaFlipArtistToStraight.Size = New System.Drawing.Size(393, 22)
        Me.cmCommaFlipArtistToStraight.Text = "To Straight Format (Last, First -> First Last)"
        '
        'cmCommaFlipArtistReverse
        '
        Me.cmCommaFlipArtistReverse.Name = "cmCommaFlipArtistReverse"
        Me.cmCommaFlipArtistReverse.Size = New System.Drawing.Size(393, 22)
        Me.cmCommaFlipArtistReverse.Text = "To Reverse Format - First Two Words (First Last -> Last, First)"
        '
        'cmCommaThe
        '
        Me.cmCommaThe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCommaTheAddToArtist, Me.cmCommaTheAddToTitle, Me.cmCommaTheRemoveFromArtist, Me.cmCommaTheRemoveFromTitle})
        Me.cmCommaThe.Name = "cmCommaThe"
        Me.cmCommaThe.Size = New System.Drawing.Size(260, 22)
        Me.cmCommaThe.Text = """, The"""
        '
        'cmCommaTheAddToArtist
        '
        Me.cmCommaTheAddToArtist.Name = "cmCommaTheAddToArtist"
        Me.cmCommaTheAddToArtist.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaTheAddToArtist.Text = "Add to Artist"
        '
        'cmCommaTheAddToTitle
        '
        Me.cmCommaTheAddToTitle.Name = "cmCommaTheAddToTitle"
        Me.cmCommaTheAddToTitle.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaTheAddToTitle.Text = "Add to Title"
        '
        'cmCommaTheRemoveFromArtist
        '
        Me.cmCommaTheRemoveFromArtist.Name = "cmCommaTheRemoveFromArtist"
        Me.cmCommaTheRemoveFromArtist.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaTheRemoveFromArtist.Text = "Remove from Artist"
        '
        'cmCommaTheRemoveFromTitle
        '
        Me.cmCommaTheRemoveFromTitle.Name = "cmCommaTheRemoveFromTitle"
        Me.cmCommaTheRemoveFromTitle.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaTheRemoveFromTitle.Text = "Remove from Title"
        '
        'cmCommaA
        '
        Me.cmCommaA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCommaAAddToArtist, Me.cmCommaAAddToTitle, Me.cmCommaARemoveFromArtist, Me.cmCommaARemoveFromTitle})
        Me.cmCommaA.Name = "cmCommaA"
        Me.cmCommaA.Size = New System.Drawing.Size(260, 22)
        Me.cmCommaA.Text = """, A"""
        '
        'cmCommaAAddToArtist
        '
        Me.cmCommaAAddToArtist.Name = "cmCommaAAddToArtist"
        Me.cmCommaAAddToArtist.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaAAddToArtist.Text = "Add to Artist"
        '
        'cmCommaAAddToTitle
        '
        Me.cmCommaAAddToTitle.Name = "cmCommaAAddToTitle"
        Me.cmCommaAAddToTitle.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaAAddToTitle.Text = "Add to Title"
        '
        'cmCommaARemoveFromArtist
        '
        Me.cmCommaARemoveFromArtist.Name = "cmCommaARemoveFromArtist"
        Me.cmCommaARemoveFromArtist.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaARemoveFromArtist.Text = "Remove from Artist"
        '
        'cmCommaARemoveFromTitle
        '
        Me.cmCommaARemoveFromTitle.Name = "cmCommaARemoveFromTitle"
        Me.cmCommaARemoveFromTitle.Size = New System.Drawing.Size(177, 22)
        Me.cmCommaARemoveFromTitle.Text = "Remove from Title"
        '
        'cmCorrectSingleDigitTracks
        '
        Me.cmCorrectSingleDigitTracks.Name = "cmCorrectSingleDigitTracks"
        Me.cmCorrectSingleDigitTracks.Size = New System.Drawing.Size(260, 22)
        Me.cmCorrectSingleDigitTracks.Text = "Correct Single Digit Track Numbers"
        '
        'cmFolderNameExtract
        '
        Me.cmFolderNameExtract.Name = "cmFolderNameExtract"
        Me.cmFolderNameExtract.Size = New System.Drawing.Size(260, 22)
        Me.cmFolderNameExtract.Text = "Folder Name Extract"
        '
        'ForceAutoCapitaliztionToolStripMenuItem
        '
        Me.ForceAutoCapitaliztionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmForceCapsArtist, Me.cmForceCapsTitle, Me.cmForceCapsBoth})
        Me.ForceAutoCapitaliztionToolStripMenuItem.Name = "ForceAutoCapitaliztionToolStripMenuItem"
        Me.ForceAutoCapitaliztionToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ForceAutoCapitaliztionToolStripMenuItem.Text = "Force Auto-Capitalization"
        '
        'cmForceCapsArtist
        '
        Me.cmForceCapsArtist.Name = "cmForceCapsArtist"
        Me.cmForceCapsArtist.Size = New System.Drawing.Size(169, 22)
        Me.cmForceCapsArtist.Text = "for Artist"
        '
        'cmForceCapsTitle
        '
        Me.cmForceCapsTitle.Name = "cmForceCapsTitle"
        Me.cmForceCapsTitle.Size = New System.Drawing.Size(169, 22)
        Me.cmForceCapsTitle.Text = "for Title"
        '
        'cmForceCapsBoth
        '
        Me.cmForceCapsBoth.Name = "cmForceCapsBoth"
        Me.cmForceCapsBoth.Size = New System.Drawing.Size(169, 22)
        Me.cmForceCapsBoth.Text = "for Artist and Title"
        '
        'ForceALLCAPSToolStripMenuItem
        '
        Me.ForceALLCAPSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmForceALLCAPSArtist, Me.cmForceALLCAPSTitle})
        Me.ForceALLCAPSToolStripMenuItem.Name = "ForceALLCAPSToolStripMenuItem"
        Me.ForceALLCAPSToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ForceALLCAPSToolStripMenuItem.Text = "Force ALL CAPS"
        '
        'cmForceALLCAPSArtist
        '
        Me.cmForceALLCAPSArtist.Name = "cmForceALLCAPSArtist"
        Me.cmForceALLCAPSArtist.Size = New System.Drawing.Size(120, 22)
        Me.cmForceALLCAPSArtist.Text = "for Artist"
        '
        'cmForceALLCAPSTitle
        '
        Me.cmForceALLCAPSTitle.Name = "cmForceALLCAPSTitle"
        Me.cmForceALLCAPSTitle.Size = New System.Drawing.Size(120, 22)
        Me.cmForceALLCAPSTitle.Text = "for Title"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmForceLowerCaseArtist, Me.cmForceLowerCaseTitle})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem1.Text = "Force all lower case"
        '
        'cmForceLowerCaseArtist
        '
        Me.cmForceLowerCaseArtist.Name = "cmForceLowerCaseArtist"
        Me.cmForceLowerCaseArtist.Size = New System.Drawing.Size(120, 22)
        Me.cmForceLowerCaseArtist.Text = "for Artist"
        '
        'cmForceLowerCaseTitle
        '
        Me.cmForceLowerCaseTitle.Name = "cmForceLowerCaseTitle"
        Me.cmForceLowerCaseTitle.Size = New System.Drawing.Size(120, 22)
        Me.cmForceLowerCaseTitle.Text = "for Title"
        '
        'cmTrim
        '
        Me.cmTrim.Name = "cmTrim"
        Me.cmTrim.Size = New System.Drawing.Size(260, 22)
        Me.cmTrim.Text = "Trim"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(182, 6)
        '
        'cmMP3IDTagsWrite
        '
        Me.cmMP3IDTagsWrite.Image = CType(resources.GetObject("cmMP3IDTagsWrite.Image"), System.Drawing.Image)
        Me.cmMP3IDTagsWrite.ImageTransparentColor = System.Drawing.Color.White
        Me.cmMP3IDTagsWrite.Name = "cmMP3IDTagsWrite"
        Me.cmMP3IDTagsWrite.Size = New System.Drawing.Size(185, 22)
        Me.cmMP3IDTagsWrite.Text = "Write MP3 ID Tags"
        '
        'cmMP3IDTagsRead
        '
        Me.cmMP3IDTagsRead.Image = CType(resources.GetObject("cmMP3IDTagsRead.Image"), System.Drawing.Image)
        Me.cmMP3IDTagsRead.Name = "cmMP3IDTagsRead"
        Me.cmMP3IDTagsRead.Size = New System.Drawing.Size(185, 22)
        Me.cmMP3IDTagsRead.Text = "Read MP3 ID Tags"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(182, 6)
        '
        'cmCommitCP
        '
        Me.cmCommitCP.Image = CType(resources.GetObject("cmCommitCP.Image"), System.Drawing.Image)
        Me.cmCommitCP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmCommitCP.Name = "cmCommitCP"
        Me.cmCommitCP.Size = New System.Drawing.Size(185, 22)
        Me.cmCommitCP.Text = "Commit CP Changes"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(182, 6)
        '
        'cmCopyFiles
        '
        Me.cmCopyFiles.Image = CType(resources.GetObject("cmCopyFiles.Image"), System.Drawing.Image)
        Me.cmCopyFiles.Name = "cmCopyFiles"
        Me.cmCopyFiles.Size = New System.Drawing.Size(185, 22)
        Me.cmCopyFiles.Text = "Copy File(s)"
        '
        'cmMoveFiles
        '
        Me.cmMoveFiles.Image = CType(resources.GetObject("cmMoveFiles.Image"), System.Drawing.Image)
        Me.cmMoveFiles.Name = "cmMoveFiles"
        Me.cmMoveFiles.Size = New System.Drawing.Size(185, 22)
        Me.cmMoveFiles.Text = "Move File(s)"
        '
        'cmDelete
        '
        Me.cmDelete.Image = CType(resources.GetObject("cmDelete.Image"), System.Drawing.Image)
        Me.cmDelete.Name = "cmDelete"
        Me.cmDelete.Size = New System.Drawing.Size(185, 22)
        Me.cmDelete.Text = "Delete File(s)"
        '
        'cmExportSep
        '
        Me.cmExportSep.Name = "cmExportSep"
        Me.cmExportSep.Size = New System.Drawing.Size(182, 6)
        '
        'cmExportConvert
        '
        Me.cmExportConvert.Image = CType(resources.GetObject("cmExportConvert.Image"), System.Drawing.Image)
        Me.cmExportConvert.Name = "cmExportConvert"
        Me.cmExportConvert.Size = New System.Drawing.Size(185, 22)
        Me.cmExportConvert.Text = "Export / Convert"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(182, 6)
        '
        'cmSelectAll
        '
        Me.cmSelectAll.Image = CType(resources.GetObject("cmSelectAll.Image"), System.Drawing.Image)
        Me.cmSelectAll.Name = "cmSelectAll"
        Me.cmSelectAll.Size = New System.Drawing.Size(185, 22)
        Me.cmSelectAll.Text = "Select All"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Destination Folder"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuOpenFolder, Me.menuViewGrid, Me.menuMode, Me.cmSort, Me.ToolStripSeparator3, Me.menuSearchFilter, Me.menuStopSearch, Me.ToolStripSeparator2, Me.menuTools, Me.ToolStripSeparator12, Me.menuiCroons, Me.ToolStripSeparator5, Me.menuOptions, Me.cmdHelp, Me.cmdAbout, Me.cmdActivate})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(764, 25)
        Me.ToolStrip1.TabIndex = 4
        '
        'menuOpenFolder
        '
        Me.menuOpenFolder.AutoToolTip = False
        Me.menuOpenFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuOpenFolder.Image = CType(resources.GetObject("menuOpenFolder.Image"), System.Drawing.Image)
        Me.menuOpenFolder.ImageTransparentColor = System.Drawing.Color.Black
        Me.menuOpenFolder.Name = "menuOpenFolder"
        Me.menuOpenFolder.Size = New System.Drawing.Size(23, 22)
        Me.menuOpenFolder.Text = "Open Folder"
        Me.menuOpenFolder.ToolTipText = "Open Folder"
        '
        'menuViewGrid
        '
        Me.menuViewGrid.AutoToolTip = False
        Me.menuViewGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuViewGrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuViewCP, Me.menuViewFileName, Me.menuViewDiscID, Me.menuViewArtist, Me.menuViewTitle, Me.menuViewFileType, Me.menuViewTitleFormat, Me.menuViewSize, Me.menuViewFullPath, Me.ToolStripSeparator1, Me.FontSizeToolStripMenuItem, Me.ToolStripSeparator4, Me.menuGridDefaultSettings})
        Me.menuViewGrid.Image = CType(resources.GetObject("menuViewGrid.Image"), System.Drawing.Image)
        Me.menuViewGrid.ImageTransparentColor = System.Drawing.Color.Black
        Me.menuViewGrid.Name = "menuViewGrid"
        Me.menuViewGrid.Size = New System.Drawing.Size(29, 22)
        Me.menuViewGrid.Text = "Grid"
        Me.menuViewGrid.ToolTipText = "Grid Settings"
        '
        'menuViewCP
        '
        Me.menuViewCP.CheckOnClick = True
        Me.menuViewCP.Name = "menuViewCP"
        Me.menuViewCP.Size = New System.Drawing.Size(191, 22)
        Me.menuViewCP.Text = "CP (changes pending)"
        '
        'menuViewFileName
        '
        Me.menuViewFileName.Checked = True
        Me.menuViewFileName.CheckOnClick = True
        Me.menuViewFileName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewFileName.Name = "menuViewFileName"
        Me.menuViewFileName.Size = New System.Drawing.Size(191, 22)
        Me.menuViewFileName.Text = "File Name"
        '
        'menuViewDiscID
        '
        Me.menuViewDiscID.Checked = True
        Me.menuViewDiscID.CheckOnClick = True
        Me.menuViewDiscID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewDiscID.Name = "menuViewDiscID"
        Me.menuViewDiscID.Size = New System.Drawing.Size(191, 22)
        Me.menuViewDiscID.Text = "DiscID"
        '
        'menuViewArtist
        '
        Me.menuViewArtist.Checked = True
        Me.menuViewArtist.CheckOnClick = True
        Me.menuViewArtist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewArtist.Name = "menuViewArtist"
        Me.menuViewArtist.Size = New System.Drawing.Size(191, 22)
        Me.menuViewArtist.Text = "Artist"
        '
        'menuViewTitle
        '
        Me.menuViewTitle.Checked = True
        Me.menuViewTitle.CheckOnClick = True
        Me.menuViewTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewTitle.Name = "menuViewTitle"
        Me.menuViewTitle.Size = New System.Drawing.Size(191, 22)
        Me.menuViewTitle.Text = "Title"
        '
        'menuViewFileType
        '
        Me.menuViewFileType.Checked = True
        Me.menuViewFileType.CheckOnClick = True
        Me.menuViewFileType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewFileType.Name = "menuViewFileType"
        Me.menuViewFileType.Size = New System.Drawing.Size(191, 22)
        Me.menuViewFileType.Text = "File Type"
        '
        'menuViewTitleFormat
        '
        Me.menuViewTitleFormat.Checked = True
        Me.menuViewTitleFormat.CheckOnClick = True
        Me.menuViewTitleFormat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewTitleFormat.Name = "menuViewTitleFormat"
        Me.menuViewTitleFormat.Size = New System.Drawing.Size(191, 22)
        Me.menuViewTitleFormat.Text = "Title Format"
        '
        'menuViewSize
        '
        Me.menuViewSize.Checked = True
        Me.menuViewSize.CheckOnClick = True
        Me.menuViewSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewSize.Name = "menuViewSize"
        Me.menuViewSize.Size = New System.Drawing.Size(191, 22)
        Me.menuViewSize.Text = "Size (KB)"
        '
        'menuViewFullPath
        '
        Me.menuViewFullPath.Checked = True
        Me.menuViewFullPath.CheckOnClick = True
        Me.menuViewFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuViewFullPath.Name = "menuViewFullPath"
        Me.menuViewFullPath.Size = New System.Drawing.Size(191, 22)
        Me.menuViewFullPath.Text = "Full Path"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'FontSizeToolStripMenuItem
        '
        Me.FontSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFontSize12, Me.menuFontSize10, Me.menuFontSize8, Me.menuFontSize7, Me.menuFontSize6})
        Me.FontSizeToolStripMenuItem.Image = CType(resources.GetObject("FontSizeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FontSizeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.FontSizeToolStripMenuItem.Name = "FontSizeToolStripMenuItem"
        Me.FontSizeToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.FontSizeToolStripMenuItem.Text = "Font Size"
        '
        'menuFontSize12
        '
        Me.menuFontSize12.Name = "menuFontSize12"
        Me.menuFontSize12.Size = New System.Drawing.Size(128, 22)
        Me.menuFontSize12.Text = "12"
        '
        'menuFontSize10
        '
        Me.menuFontSize10.Name = "menuFontSize10"
        Me.menuFontSize10.Size = New System.Drawing.Size(128, 22)
        Me.menuFontSize10.Text = "10"
        '
        'menuFontSize8
        '
        Me.menuFontSize8.Checked = True
        Me.menuFontSize8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuFontSize8.Name = "menuFontSize8"
        Me.menuFontSize8.Size = New System.Drawing.Size(128, 22)
        Me.menuFontSize8.Text = "8 (default)"
        '
        'menuFontSize7
        '
        Me.menuFontSize7.Name = "menuFontSize7"
        Me.menuFontSize7.Size = New System.Drawing.Size(128, 22)
        Me.menuFontSize7.Text = "7"
        '
        'menuFontSize6
        '
        Me.menuFontSize6.Name = "menuFontSize6"
        Me.menuFontSize6.Size = New System.Drawing.Size(128, 22)
        Me.menuFontSize6.Text = "6"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(188, 6)
        '
        'menuGridDefaultSettings
        '
        Me.menuGridDefaultSettings.Name = "menuGridDefaultSettings"
        Me.menuGridDefaultSettings.Size = New System.Drawing.Size(191, 22)
        Me.menuGridDefaultSettings.Text = "Default Settings"
        '
        'menuMode
        '
        Me.menuMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEditMode, Me.menuKJMode})
        Me.menuMode.Image = CType(resources.GetObject("menuMode.Image"), System.Drawing.Image)
        Me.menuMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuMode.Name = "menuMode"
        Me.menuMode.Size = New System.Drawing.Size(29, 22)
        Me.menuMode.Text = "Mode"
        Me.menuMode.ToolTipText = "Mode"
        '
        'menuEditMode
        '
        Me.menuEditMode.Checked = True
        Me.menuEditMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuEditMode.Image = CType(resources.GetObject("menuEditMode.Image"), System.Drawing.Image)
        Me.menuEditMode.Name = "menuEditMode"
        Me.menuEditMode.Size = New System.Drawing.Size(128, 22)
        Me.menuEditMode.Text = "Edit Mode"
        '
        'menuKJMode
        '
        Me.menuKJMode.Image = CType(resources.GetObject("menuKJMode.Image"), System.Drawing.Image)
        Me.menuKJMode.Name = "menuKJMode"
        Me.menuKJMode.Size = New System.Drawing.Size(128, 22)
        Me.menuKJMode.Text = "KJ Mode"
        '
        'cmSort
        '
        Me.cmSort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmSort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmSortAT, Me.cmSortTA, Me.cmSortATD, Me.cmSortTAD, Me.cmSortD})
        Me.cmSort.Image = CType(resources.GetObject("cmSort.Image"), System.Drawing.Image)
        Me.cmSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmSort.Name = "cmSort"
        Me.cmSort.Size = New System.Drawing.Size(29, 22)
        Me.cmSort.Text = "Sort"
        '
        'cmSortAT
        '
        Me.cmSortAT.Name = "cmSortAT"
        Me.cmSortAT.Size = New System.Drawing.Size(170, 22)
        Me.cmSortAT.Text = "Artist, Title"
        '
        'cmSortTA
        '
        Me.cmSortTA.Name = "cmSortTA"
        Me.cmSortTA.Size = New System.Drawing.Size(170, 22)
        Me.cmSortTA.Text = "Title, Artist"
        '
        'cmSortATD
        '
        Me.cmSortATD.Name = "cmSortATD"
        Me.cmSortATD.Size = New System.Drawing.Size(170, 22)
        Me.cmSortATD.Text = "Artist, Title, DiscID"
        '
        'cmSortTAD
        '
        Me.cmSortTAD.Name = "cmSortTAD"
        Me.cmSortTAD.Size = New System.Drawing.Size(170, 22)
        Me.cmSortTAD.Text = "Title, Artist, DiscID"
        '
        'cmSortD
        '
        Me.cmSortD.Image = CType(resources.GetObject("cmSortD.Image"), System.Drawing.Image)
        Me.cmSortD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmSortD.Name = "cmSortD"
        Me.cmSortD.Size = New System.Drawing.Size(170, 22)
        Me.cmSortD.Text = "DiscID"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'menuSearchFilter
        '
        Me.menuSearchFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuSearchFilter.Image = CType(resources.GetObject("menuSearchFilter.Image"), System.Drawing.Image)
        Me.menuSearchFilter.ImageTransparentColor = System.Drawing.Color.Black
        Me.menuSearchFilter.Name = "menuSearchFilter"
        Me.menuSearchFilter.Size = New System.Drawing.Size(23, 22)
        Me.menuSearchFilter.Text = "Duplicate Search"
        '
        'menuStopSearch
        '
        Me.menuStopSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuStopSearch.Image = CType(resources.GetObject("menuStopSearch.Image"), System.Drawing.Image)
        Me.menuStopSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuStopSearch.Name = "menuStopSearch"
        Me.menuStopSearch.Size = New System.Drawing.Size(23, 22)
        Me.menuStopSearch.Text = "Stop Duplicate Search"
        Me.menuStopSearch.ToolTipText = "Stop Search Filter (View All Files)"
        Me.menuStopSearch.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuTools
        '
        Me.menuTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuTools.Image = CType(resources.GetObject("menuTools.Image"), System.Drawing.Image)
        Me.menuTools.ImageTransparentColor = System.Drawing.Color.White
        Me.menuTools.Name = "menuTools"
        Me.menuTools.Size = New System.Drawing.Size(23, 22)
        Me.menuTools.Text = "Tools"
        Me.menuTools.ToolTipText = "Tools (only applied to selected files)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'menuiCroons
        '
        Me.menuiCroons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuiCroons.Image = CType(resources.GetObject("menuiCroons.Image"), System.Drawing.Image)
        Me.menuiCroons.ImageTransparentColor = System.Drawing.Color.White
        Me.menuiCroons.Name = "menuiCroons"
        Me.menuiCroons.Size = New System.Drawing.Size(23, 22)
        Me.menuiCroons.Text = "iCroons"
        Me.menuiCroons.ToolTipText = "iCroons (find new songs or reference existing ones)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuOptions
        '
        Me.menuOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuOptions.Image = CType(resources.GetObject("menuOptions.Image"), System.Drawing.Image)
        Me.menuOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuOptions.Name = "menuOptions"
        Me.menuOptions.Size = New System.Drawing.Size(23, 22)
        Me.menuOptions.Text = "Options"
        '
        'cmdHelp
        '
        Me.cmdHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(23, 22)
        Me.cmdHelp.Text = "Help"
        '
        'cmdAbout
        '
        Me.cmdAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAbout.Image = CType(resources.GetObject("cmdAbout.Image"), System.Drawing.Image)
        Me.cmdAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(23, 22)
        Me.cmdAbout.Text = "About"
        '
        'cmdActivate
        '
        Me.cmdActivate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdActivate.Image = CType(resources.GetObject("cmdActivate.Image"), System.Drawing.Image)
        Me.cmdActivate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(23, 22)
        Me.cmdActivate.Text = "Activate / License User"
        '
        'panelProgress
        '
        Me.panelProgress.BackColor = System.Drawing.Color.White
        Me.panelProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelProgress.Controls.Add(Me.UltraLabel1)
        Me.panelProgress.Controls.Add(Me.lbl2)
        Me.panelProgress.Controls.Add(Me.lblMessage)
        Me.panelProgress.Controls.Add(Me.cmdCancelProgress)
        Me.panelProgress.Controls.Add(Me.ProgressBar1)
        Me.panelProgress.Location = New System.Drawing.Point(320, 299)
        Me.panelProgress.Name = "panelProgress"
        Me.panelProgress.Size = New System.Drawing.Size(365, 151)
        Me.panelProgress.TabIndex = 64
        Me.panelProgress.Visible = False
        '
        'UltraLabel1
        '
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(159, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.ForeColor = System.Drawing.Color.White
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance13
        Me.UltraLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(364, 23)
        Me.UltraLabel1.TabIndex = 8
        Me.UltraLabel1.Text = " Working..."
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(13, 50)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(337, 33)
        Me.lbl2.TabIndex = 7
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(13, 26)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(337, 24)
        Me.lblMessage.TabIndex = 6
        Me.lblMessage.Text = "lblMessage"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdCancelProgress
        '
        Me.cmdCancelProgress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancelProgress.Location = New System.Drawing.Point(132, 113)
        Me.cmdCancelProgress.Name = "cmdCancelProgress"
        Me.cmdCancelProgress.Size = New System.Drawing.Size(98, 24)
        Me.cmdCancelProgress.TabIndex = 5
        Me.cmdCancelProgress.Text = "&Cancel"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 86)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(337, 21)
        Me.ProgressBar1.TabIndex = 4
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTotal, Me.lblVisible, Me.lblSelected})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(764, 24)
        Me.StatusStrip1.TabIndex = 65
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblTotal
        '
        Me.lblTotal.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblTotal.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblTotal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(51, 19)
        Me.lblTotal.Text = "lblTotal"
        '
        'lblVisible
        '
        Me.lblVisible.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblVisible.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblVisible.Name = "lblVisible"
        Me.lblVisible.Size = New System.Drawing.Size(58, 19)
        Me.lblVisible.Text = "lblVisible"
        '
        'lblSelected
        '
        Me.lblSelected.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblSelected.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(68, 19)
        Me.lblSelected.Text = "lblSelected"
        '
        'tlpSearch
        '
        Me.tlpSearch.AutoSize = True
        Me.tlpSearch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpSearch.BackColor = System.Drawing.Color.Transparent
        Me.tlpSearch.ColumnCount = 5
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSearch.Controls.Add(Me.cmdDiscIDSearchOnly, 4, 0)
        Me.tlpSearch.Controls.Add(Me.cmdArtistSearchOnly, 3, 0)
        Me.tlpSearch.Controls.Add(Me.ulSearch, 0, 0)
        Me.tlpSearch.Controls.Add(Me.cmdTitleSearchOnly, 2, 0)
        Me.tlpSearch.Controls.Add(Me.txtSearch, 1, 0)
        Me.tlpSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpSearch.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tlpSearch.Location = New System.Drawing.Point(0, 25)
        Me.tlpSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpSearch.Name = "tlpSearch"
        Me.tlpSearch.RowCount = 1
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSearch.Size = New System.Drawing.Size(764, 19)
        Me.tlpSearch.TabIndex = 66
        '
        'cmdDiscIDSearchOnly
        '
        Me.cmdDiscIDSearchOnly.AllowDrop = True
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(159, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.FontData.Name = "Arial"
        Appearance5.FontData.SizeInPoints = 8.0!
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        Me.cmdDiscIDSearchOnly.Appearance = Appearance5
        Me.cmdDiscIDSearchOnly.AutoSize = True
        Me.cmdDiscIDSearchOnly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDiscIDSearchOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance6.BackColor = System.Drawing.Color.Blue
        Appearance6.BackColor2 = System.Drawing.Color.MidnightBlue
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.cmdDiscIDSearchOnly.HotTrackAppearance = Appearance6
        Me.cmdDiscIDSearchOnly.Location = New System.Drawing.Point(752, 0)
        Me.cmdDiscIDSearchOnly.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdDiscIDSearchOnly.Name = "cmdDiscIDSearchOnly"
        Me.cmdDiscIDSearchOnly.Size = New System.Drawing.Size(12, 19)
        Me.cmdDiscIDSearchOnly.TabIndex = 28
        Me.cmdDiscIDSearchOnly.Text = "D"
        Me.ToolTip1.SetToolTip(Me.cmdDiscIDSearchOnly, "Search DiscID Only")
        Me.cmdDiscIDSearchOnly.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.cmdDiscIDSearchOnly.WrapText = False
        '
        'cmdArtistSearchOnly
        '
        Me.cmdArtistSearchOnly.AllowDrop = True
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(159, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.FontData.Name = "Arial"
        Appearance11.FontData.SizeInPoints = 8.0!
        Appearance11.ForeColor = System.Drawing.Color.White
        Appearance11.TextHAlignAsString = "Center"
        Appearance11.TextVAlignAsString = "Middle"
        Me.cmdArtistSearchOnly.Appearance = Appearance11
        Me.cmdArtistSearchOnly.AutoSize = True
        Me.cmdArtistSearchOnly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdArtistSearchOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance12.BackColor = System.Drawing.Color.Blue
        Appearance12.BackColor2 = System.Drawing.Color.MidnightBlue
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.ForeColor = System.Drawing.Color.White
        Me.cmdArtistSearchOnly.HotTrackAppearance = Appearance12
        Me.cmdArtistSearchOnly.Location = New System.Drawing.Point(740, 0)
        Me.cmdArtistSearchOnly.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdArtistSearchOnly.Name = "cmdArtistSearchOnly"
        Me.cmdArtistSearchOnly.Size = New System.Drawing.Size(12, 19)
        Me.cmdArtistSearchOnly.TabIndex = 29
        Me.cmdArtistSearchOnly.Text = "A"
        Me.ToolTip1.SetToolTip(Me.cmdArtistSearchOnly, "Search Artist Only")
        Me.cmdArtistSearchOnly.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.cmdArtistSearchOnly.WrapText = False
        '
        'ulSearch
        '
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(159, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.FontData.Name = "Arial"
        Appearance14.FontData.SizeInPoints = 10.0!
        Appearance14.ForeColor = System.Drawing.Color.White
        Appearance14.TextHAlignAsString = "Right"
        Appearance14.TextVAlignAsString = "Middle"
        Me.ulSearch.Appearance = Appearance14
        Me.ulSearch.AutoSize = True
        Me.ulSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ulSearch.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance15.BackColor = System.Drawing.Color.Blue
        Appearance15.BackColor2 = System.Drawing.Color.MidnightBlue
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.ulSearch.HotTrackAppearance = Appearance15
        Me.ulSearch.Location = New System.Drawing.Point(0, 0)
        Me.ulSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.ulSearch.Name = "ulSearch"
        Me.ulSearch.Size = New System.Drawing.Size(55, 19)
        Me.ulSearch.TabIndex = 26
        Me.ulSearch.Text = "Search:"
        Me.ulSearch.UseHotTracking = Infragistics.Win.DefaultableBoolean.[False]
        Me.ulSearch.WrapText = False
        '
        'cmdTitleSearchOnly
        '
        Me.cmdTitleSearchOnly.AllowDrop = True
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(18, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(159, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.FontData.Name = "Arial"
        Appearance9.FontData.SizeInPoints = 8.0!
        Appearance9.ForeColor = System.Drawing.Color.White
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.TextVAlignAsString = "Middle"
        Me.cmdTitleSearchOnly.Appearance = Appearance9
        Me.cmdTitleSearchOnly.AutoSize = True
        Me.cmdTitleSearchOnly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdTitleSearchOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance10.BackColor = System.Drawing.Color.Blue
        Appearance10.BackColor2 = System.Drawing.Color.MidnightBlue
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.cmdTitleSearchOnly.HotTrackAppearance = Appearance10
        Me.cmdTitleSearchOnly.Location = New System.Drawing.Point(729, 0)
        Me.cmdTitleSearchOnly.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdTitleSearchOnly.Name = "cmdTitleSearchOnly"
        Me.cmdTitleSearchOnly.Size = New System.Drawing.Size(11, 19)
        Me.cmdTitleSearchOnly.TabIndex = 28
        Me.cmdTitleSearchOnly.Text = "T"
        Me.ToolTip1.SetToolTip(Me.cmdTitleSearchOnly, "Search Title Only")
        Me.cmdTitleSearchOnly.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.cmdTitleSearchOnly.WrapText = False
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtSearch.Location = New System.Drawing.Point(55, 0)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSearch.MaxLength = 200
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(674, 19)
        Me.txtSearch.TabIndex = 25
        Me.txtSearch.Text = "txtsearch"
        Me.txtSearch.WordWrap = False
        '
        'frmMAIN
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(764, 512)
        Me.Controls.Add(Me.panelProgress)
        Me.Controls.Add(Me.ugTitles)
        Me.Controls.Add(Me.tlpSearch)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Name = "frmMAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KJ File Manager"
        CType(Me.ugTitles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmPopUp.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelProgress.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tlpSearch.ResumeLayout(False)
        Me.tlpSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
