Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.treeMain = New System.Windows.Forms.TreeView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.grdResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHistoryName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPreferredName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDistrict = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colG = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSite = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBU = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLG = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTerminated = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWorkPhone = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tabSearch = New System.Windows.Forms.TabControl
        Me.tpSSN = New System.Windows.Forms.TabPage
        Me.txtSSN = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.tpExtRef = New System.Windows.Forms.TabPage
        Me.txtExtRef = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.tpName = New System.Windows.Forms.TabPage
        Me.lnkEmpSearchHelp = New System.Windows.Forms.LinkLabel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.tpID = New System.Windows.Forms.TabPage
        Me.txtID = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtIDType = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSEIDCaption = New System.Windows.Forms.Label
        Me.chkAddToGrid = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbRecentlyViewed1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.btnTEST2 = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.btnTEST1 = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.lblExtRefCaption = New System.Windows.Forms.Label
        Me.lblSSNCaption = New System.Windows.Forms.Label
        Me.chkTerminated = New System.Windows.Forms.CheckBox
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.imgOther = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPreviouslyViewedList = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmColorMode = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmWindowsColors = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmBasicColors = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDefSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDefSearch0 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDefSearch1 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDefSearch2 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDefSearch3 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSortChronologically = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRecentJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowJobScript = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClearSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearchBySSN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearchByExternalRef = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearchByName = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearchByID = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmGoToCurrSearchField = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAdvancedSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSelectHighlighted = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClearGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmMultiSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmEnableFavourites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseAllWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNonEmployeeWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmEmpSearchHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmHelp_Manual = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmHelp_MTUS = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeveloper = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPERSDataX = New System.Windows.Forms.ToolStripMenuItem
        Me.CARDLXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmTurnOnServerCallLogging = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmViewServerCallLog = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteServerCallLog = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.tsbAdvancedSearch = New System.Windows.Forms.ToolStripButton
        Me.tsbSelect = New System.Windows.Forms.ToolStripButton
        Me.tsbClearGrid = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tsbLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbAutoHighlight = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsAddToFav = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddToFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAddToMacro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacroSeperator = New System.Windows.Forms.ToolStripSeparator
        Me.tsmNewMacro = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmAssignHotkey = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRemoveHotkey = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsFavourites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmMoveFavouriteToTop = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRemoveFromFavourites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClearFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmAssignSLHotkey = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRemoveSLHotkey = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsMacros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmMacrosMoveToTop = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacrosMoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacrosMoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacrosMoveToBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacrosRemoveFromMacros = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMacrosClearMacros = New System.Windows.Forms.ToolStripMenuItem
        Me.ttNode = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colGender = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsmTurnOnStatusLogging = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmViewStatusLog = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteStatusLog = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.tpSSN.SuspendLayout()
        Me.tpExtRef.SuspendLayout()
        Me.tpName.SuspendLayout()
        Me.tpID.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAddToFav.SuspendLayout()
        Me.cmsFavourites.SuspendLayout()
        Me.cmsMacros.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1013, 543)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 13)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpMain)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1001, 524)
        Me.SplitContainer1.SplitterDistance = 319
        Me.SplitContainer1.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.treeMain)
        Me.grpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpMain.Location = New System.Drawing.Point(0, 0)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(319, 524)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        Me.grpMain.Text = "&Menu"
        '
        'treeMain
        '
        Me.treeMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.treeMain.FullRowSelect = True
        Me.treeMain.HideSelection = False
        Me.treeMain.HotTracking = True
        Me.treeMain.Location = New System.Drawing.Point(3, 16)
        Me.treeMain.Name = "treeMain"
        Me.treeMain.Size = New System.Drawing.Size(313, 505)
        Me.treeMain.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.grdResults)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(15, 143)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(654, 373)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search &Results [Press Ctrl + Enter to select the highlighted employee]"
        '
        'grdResults
        '
        Me.grdResults.AllowAddNew = False
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdResults.AutoTabInReadOnlyCell = False
        Me.grdResults.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colHistoryName, Me.colPreferredName, Me.colDistrict, Me.DataGridViewTextBoxColumn2, Me.colG, Me.colTY, Me.colSite, Me.colBU, Me.colRC, Me.colLG, Me.colTerminated, Me.colWorkPhone})
        Me.grdResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBox
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdResults.Editable = False
        Me.grdResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdResults.FileSaveLocation = ""
        Me.grdResults.GlobalGLDSYSDistrict = Nothing
        Me.grdResults.GridBold = False
        Me.grdResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.GrowingCombo = False
        Me.grdResults.HeaderBold = False
        Me.grdResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.ImportBypassRowsWithDuplicateData = False
        Me.grdResults.ImportColumns = 0
        Me.grdResults.ImportMaximumRows = 10000
        Me.grdResults.ImportProcessEveryAcctLine = False
        Me.grdResults.InterceptTabs = True
        Me.grdResults.JustCalculateNoOfPages = False
        Me.grdResults.Location = New System.Drawing.Point(6, 19)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.Persistence = False
        Me.grdResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdResults.ProcessBackTabKeyPressed = False
        Me.grdResults.RowHeadersWidth = 25
        Me.grdResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdResults.RowHeight = 22
        Me.grdResults.Size = New System.Drawing.Size(642, 348)
        Me.grdResults.SmartCombo = False
        Me.grdResults.TabIndex = 0
        Me.grdResults.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'colHistoryName
        '
        Me.colHistoryName.HeaderText = "History Name"
        Me.colHistoryName.Name = "colHistoryName"
        Me.colHistoryName.ReadOnly = True
        Me.colHistoryName.Visible = False
        '
        'colPreferredName
        '
        Me.colPreferredName.HeaderText = "Preferred Name"
        Me.colPreferredName.Name = "colPreferredName"
        Me.colPreferredName.ReadOnly = True
        Me.colPreferredName.Visible = False
        '
        'colDistrict
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDistrict.DefaultCellStyle = DataGridViewCellStyle9
        Me.colDistrict.HeaderText = "Dist"
        Me.colDistrict.Name = "colDistrict"
        Me.colDistrict.Visible = False
        Me.colDistrict.Width = 35
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 85
        '
        'colG
        '
        Me.colG.HeaderText = "G"
        Me.colG.MaxInputLength = 6
        Me.colG.Name = "colG"
        Me.colG.ReadOnly = True
        Me.colG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colG.Width = 30
        '
        'colTY
        '
        Me.colTY.HeaderText = "Ty"
        Me.colTY.MaxInputLength = 2
        Me.colTY.Name = "colTY"
        Me.colTY.Width = 35
        '
        'colSite
        '
        Me.colSite.HeaderText = "Site"
        Me.colSite.MaxInputLength = 4
        Me.colSite.Name = "colSite"
        Me.colSite.Width = 50
        '
        'colBU
        '
        Me.colBU.HeaderText = "BU"
        Me.colBU.MaxInputLength = 2
        Me.colBU.Name = "colBU"
        Me.colBU.Width = 35
        '
        'colRC
        '
        Me.colRC.HeaderText = "RC"
        Me.colRC.MaxInputLength = 2
        Me.colRC.Name = "colRC"
        Me.colRC.Width = 35
        '
        'colLG
        '
        Me.colLG.HeaderText = "LG"
        Me.colLG.MaxInputLength = 2
        Me.colLG.Name = "colLG"
        Me.colLG.Width = 35
        '
        'colTerminated
        '
        Me.colTerminated.HeaderText = "Terminated"
        Me.colTerminated.MaxInputLength = 10
        Me.colTerminated.Name = "colTerminated"
        '
        'colWorkPhone
        '
        Me.colWorkPhone.HeaderText = "Work Phone"
        Me.colWorkPhone.Name = "colWorkPhone"
        Me.colWorkPhone.Width = 130
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.tabSearch)
        Me.GroupBox2.Controls.Add(Me.lblSEIDCaption)
        Me.GroupBox2.Controls.Add(Me.chkAddToGrid)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.btnTEST2)
        Me.GroupBox2.Controls.Add(Me.btnTEST1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cboDistricts)
        Me.GroupBox2.Controls.Add(Me.lblExtRefCaption)
        Me.GroupBox2.Controls.Add(Me.lblSSNCaption)
        Me.GroupBox2.Controls.Add(Me.chkTerminated)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(654, 124)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "&Search Panel"
        '
        'tabSearch
        '
        Me.tabSearch.Controls.Add(Me.tpSSN)
        Me.tabSearch.Controls.Add(Me.tpExtRef)
        Me.tabSearch.Controls.Add(Me.tpName)
        Me.tabSearch.Controls.Add(Me.tpID)
        Me.tabSearch.ImageList = Me.imgToolbar
        Me.tabSearch.Location = New System.Drawing.Point(21, 19)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.SelectedIndex = 0
        Me.tabSearch.Size = New System.Drawing.Size(230, 70)
        Me.tabSearch.TabIndex = 27
        '
        'tpSSN
        '
        Me.tpSSN.Controls.Add(Me.txtSSN)
        Me.tpSSN.Location = New System.Drawing.Point(4, 31)
        Me.tpSSN.Name = "tpSSN"
        Me.tpSSN.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSSN.Size = New System.Drawing.Size(222, 35)
        Me.tpSSN.TabIndex = 0
        Me.tpSSN.Text = "By SSN"
        Me.tpSSN.UseVisualStyleBackColor = True
        '
        'txtSSN
        '
        Me.txtSSN.AllowNegativeNumbers = False
        Me.txtSSN.AssociateLabel = Nothing
        Me.txtSSN.AssociateLabelAutoSize = False
        Me.txtSSN.AssociateLabelHighlightOnFocus = False
        Me.txtSSN.AssociateLabelPadding = 0
        Me.txtSSN.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSSN.AssociateLabelText = Nothing
        Me.txtSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.ChangeBackColorOnFocus = True
        Me.txtSSN.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtSSN.Editable = True
        Me.txtSSN.EnforceLowerCase = False
        Me.txtSSN.EnforceNormalCase = False
        Me.txtSSN.EnforceUpperCase = False
        Me.txtSSN.HasAssociateLabel = False
        Me.txtSSN.Location = New System.Drawing.Point(11, 8)
        Me.txtSSN.MaxLength = 9
        Me.txtSSN.MoneyPrecision = 2
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.Size = New System.Drawing.Size(70, 20)
        Me.txtSSN.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtSSN, "Please enter whole or part of the Social Security Number(s) you are looking for")
        '
        'tpExtRef
        '
        Me.tpExtRef.Controls.Add(Me.txtExtRef)
        Me.tpExtRef.Location = New System.Drawing.Point(4, 31)
        Me.tpExtRef.Name = "tpExtRef"
        Me.tpExtRef.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExtRef.Size = New System.Drawing.Size(222, 35)
        Me.tpExtRef.TabIndex = 1
        Me.tpExtRef.Text = "By Ext Ref"
        Me.tpExtRef.UseVisualStyleBackColor = True
        '
        'txtExtRef
        '
        Me.txtExtRef.AllowNegativeNumbers = False
        Me.txtExtRef.AssociateLabel = Nothing
        Me.txtExtRef.AssociateLabelAutoSize = False
        Me.txtExtRef.AssociateLabelHighlightOnFocus = False
        Me.txtExtRef.AssociateLabelPadding = 0
        Me.txtExtRef.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtExtRef.AssociateLabelText = Nothing
        Me.txtExtRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExtRef.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtExtRef.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtExtRef.ChangeBackColorOnFocus = True
        Me.txtExtRef.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtExtRef.Editable = True
        Me.txtExtRef.EnforceLowerCase = False
        Me.txtExtRef.EnforceNormalCase = False
        Me.txtExtRef.EnforceUpperCase = False
        Me.txtExtRef.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtRef.HasAssociateLabel = False
        Me.txtExtRef.Location = New System.Drawing.Point(11, 8)
        Me.txtExtRef.MaxLength = 6
        Me.txtExtRef.MoneyPrecision = 2
        Me.txtExtRef.Name = "txtExtRef"
        Me.txtExtRef.Size = New System.Drawing.Size(50, 21)
        Me.txtExtRef.TabIndex = 0
        '
        'tpName
        '
        Me.tpName.Controls.Add(Me.lnkEmpSearchHelp)
        Me.tpName.Controls.Add(Me.txtName)
        Me.tpName.Location = New System.Drawing.Point(4, 31)
        Me.tpName.Name = "tpName"
        Me.tpName.Size = New System.Drawing.Size(222, 35)
        Me.tpName.TabIndex = 2
        Me.tpName.Text = "By Name"
        Me.tpName.UseVisualStyleBackColor = True
        '
        'lnkEmpSearchHelp
        '
        Me.lnkEmpSearchHelp.AutoSize = True
        Me.lnkEmpSearchHelp.Location = New System.Drawing.Point(190, 4)
        Me.lnkEmpSearchHelp.Name = "lnkEmpSearchHelp"
        Me.lnkEmpSearchHelp.Size = New System.Drawing.Size(29, 13)
        Me.lnkEmpSearchHelp.TabIndex = 1
        Me.lnkEmpSearchHelp.TabStop = True
        Me.lnkEmpSearchHelp.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.lnkEmpSearchHelp, "Click to view tips on employee name search")
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(11, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(155, 20)
        Me.txtName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtName, "Please enter whole or part of the name(s) you are looking for")
        '
        'tpID
        '
        Me.tpID.Controls.Add(Me.txtID)
        Me.tpID.Controls.Add(Me.txtIDType)
        Me.tpID.Location = New System.Drawing.Point(4, 31)
        Me.tpID.Name = "tpID"
        Me.tpID.Padding = New System.Windows.Forms.Padding(3)
        Me.tpID.Size = New System.Drawing.Size(222, 35)
        Me.tpID.TabIndex = 3
        Me.tpID.Text = "By ID"
        Me.tpID.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.AllowNegativeNumbers = False
        Me.txtID.AssociateLabel = Nothing
        Me.txtID.AssociateLabelAutoSize = False
        Me.txtID.AssociateLabelHighlightOnFocus = False
        Me.txtID.AssociateLabelPadding = 0
        Me.txtID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtID.AssociateLabelText = Nothing
        Me.txtID.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtID.ChangeBackColorOnFocus = True
        Me.txtID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtID.Editable = True
        Me.txtID.EnforceLowerCase = False
        Me.txtID.EnforceNormalCase = False
        Me.txtID.EnforceUpperCase = False
        Me.txtID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.HasAssociateLabel = False
        Me.txtID.Location = New System.Drawing.Point(11, 8)
        Me.txtID.MaxLength = 20
        Me.txtID.MoneyPrecision = 2
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(146, 21)
        Me.txtID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtID, "Please enter whole or part of the ID you are looking for")
        '
        'txtIDType
        '
        Me.txtIDType.AllowNegativeNumbers = False
        Me.txtIDType.AssociateLabel = Nothing
        Me.txtIDType.AssociateLabelAutoSize = False
        Me.txtIDType.AssociateLabelHighlightOnFocus = False
        Me.txtIDType.AssociateLabelPadding = 0
        Me.txtIDType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtIDType.AssociateLabelText = Nothing
        Me.txtIDType.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIDType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIDType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtIDType.ChangeBackColorOnFocus = True
        Me.txtIDType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtIDType.Editable = True
        Me.txtIDType.EnforceLowerCase = False
        Me.txtIDType.EnforceNormalCase = False
        Me.txtIDType.EnforceUpperCase = False
        Me.txtIDType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDType.HasAssociateLabel = False
        Me.txtIDType.Location = New System.Drawing.Point(172, 8)
        Me.txtIDType.MaxLength = 2
        Me.txtIDType.MoneyPrecision = 2
        Me.txtIDType.Name = "txtIDType"
        Me.txtIDType.Size = New System.Drawing.Size(21, 21)
        Me.txtIDType.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtIDType, "Please enter the ID type")
        '
        'imgToolbar
        '
        Me.imgToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblSEIDCaption
        '
        Me.lblSEIDCaption.AutoSize = True
        Me.lblSEIDCaption.Location = New System.Drawing.Point(373, 101)
        Me.lblSEIDCaption.Name = "lblSEIDCaption"
        Me.lblSEIDCaption.Size = New System.Drawing.Size(24, 13)
        Me.lblSEIDCaption.TabIndex = 26
        Me.lblSEIDCaption.Text = "ID :"
        Me.lblSEIDCaption.Visible = False
        '
        'chkAddToGrid
        '
        Me.chkAddToGrid.AutoSize = True
        Me.chkAddToGrid.Location = New System.Drawing.Point(546, 18)
        Me.chkAddToGrid.Name = "chkAddToGrid"
        Me.chkAddToGrid.Size = New System.Drawing.Size(77, 17)
        Me.chkAddToGrid.TabIndex = 25
        Me.chkAddToGrid.Text = "Add to grid"
        Me.ToolTip1.SetToolTip(Me.chkAddToGrid, "Check this if you want to cumulatively add search results to the grid")
        Me.chkAddToGrid.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbRecentlyViewed1)
        Me.GroupBox4.Location = New System.Drawing.Point(274, 45)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(248, 44)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Selected &Employee/List"
        '
        'cmbRecentlyViewed1
        '
        Me.cmbRecentlyViewed1.AssociateLabel = Nothing
        Me.cmbRecentlyViewed1.AssociateLabelAutoSize = False
        Me.cmbRecentlyViewed1.AssociateLabelHighlightOnFocus = False
        Me.cmbRecentlyViewed1.AssociateLabelPadding = 0
        Me.cmbRecentlyViewed1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbRecentlyViewed1.AssociateLabelText = Nothing
        Me.cmbRecentlyViewed1.BackColor = System.Drawing.Color.White
        Me.cmbRecentlyViewed1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRecentlyViewed1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecentlyViewed1.Editable = True
        Me.cmbRecentlyViewed1.FormattingEnabled = True
        Me.cmbRecentlyViewed1.GrowOnGotFocus = False
        Me.cmbRecentlyViewed1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbRecentlyViewed1.HasAssociateLabel = False
        Me.cmbRecentlyViewed1.IsMasterFile = False
        Me.cmbRecentlyViewed1.Location = New System.Drawing.Point(6, 17)
        Me.cmbRecentlyViewed1.Name = "cmbRecentlyViewed1"
        Me.cmbRecentlyViewed1.Size = New System.Drawing.Size(228, 21)
        Me.cmbRecentlyViewed1.TabIndex = 0
        '
        'btnTEST2
        '
        Me.btnTEST2.BackColor = System.Drawing.Color.Gold
        Me.btnTEST2.DisabledImage = Nothing
        Me.btnTEST2.DisabledImageFileName = Nothing
        Me.btnTEST2.EnabledImage = Nothing
        Me.btnTEST2.EnabledImageFileName = Nothing
        Me.btnTEST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTEST2.HighlightColor = System.Drawing.Color.Blue
        Me.btnTEST2.HighlightOnMouseHover = True
        Me.btnTEST2.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.btnTEST2.HighlightRectOffset = 5
        Me.btnTEST2.HighlightWidth = 1.0!
        Me.btnTEST2.Location = New System.Drawing.Point(544, 89)
        Me.btnTEST2.Name = "btnTEST2"
        Me.btnTEST2.Size = New System.Drawing.Size(88, 29)
        Me.btnTEST2.TabIndex = 5
        Me.btnTEST2.Text = "TEST 2"
        Me.btnTEST2.UseVisualStyleBackColor = False
        Me.btnTEST2.Visible = False
        '
        'btnTEST1
        '
        Me.btnTEST1.BackColor = System.Drawing.Color.Gold
        Me.btnTEST1.DisabledImage = Nothing
        Me.btnTEST1.DisabledImageFileName = Nothing
        Me.btnTEST1.EnabledImage = Nothing
        Me.btnTEST1.EnabledImageFileName = Nothing
        Me.btnTEST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTEST1.HighlightColor = System.Drawing.Color.Blue
        Me.btnTEST1.HighlightOnMouseHover = True
        Me.btnTEST1.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.btnTEST1.HighlightRectOffset = 5
        Me.btnTEST1.HighlightWidth = 1.0!
        Me.btnTEST1.Location = New System.Drawing.Point(544, 41)
        Me.btnTEST1.Name = "btnTEST1"
        Me.btnTEST1.Size = New System.Drawing.Size(88, 42)
        Me.btnTEST1.TabIndex = 7
        Me.btnTEST1.Text = "&Advanced TEST 1"
        Me.btnTEST1.UseVisualStyleBackColor = False
        Me.btnTEST1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(277, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&District :"
        '
        'cboDistricts
        '
        Me.cboDistricts.AssociateLabel = Nothing
        Me.cboDistricts.AssociateLabelAutoSize = False
        Me.cboDistricts.AssociateLabelHighlightOnFocus = False
        Me.cboDistricts.AssociateLabelPadding = 0
        Me.cboDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboDistricts.AssociateLabelText = Nothing
        Me.cboDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDistricts.BackColor = System.Drawing.Color.White
        Me.cboDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistricts.Editable = True
        Me.cboDistricts.FormattingEnabled = True
        Me.cboDistricts.GrowOnGotFocus = False
        Me.cboDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboDistricts.HasAssociateLabel = False
        Me.cboDistricts.IsMasterFile = False
        Me.cboDistricts.Items.AddRange(New Object() {"80"})
        Me.cboDistricts.Location = New System.Drawing.Point(328, 16)
        Me.cboDistricts.Name = "cboDistricts"
        Me.cboDistricts.Size = New System.Drawing.Size(54, 21)
        Me.cboDistricts.Sorted = True
        Me.cboDistricts.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cboDistricts, "Please choose the District that you want to search")
        '
        'lblExtRefCaption
        '
        Me.lblExtRefCaption.AutoSize = True
        Me.lblExtRefCaption.Location = New System.Drawing.Point(203, 101)
        Me.lblExtRefCaption.Name = "lblExtRefCaption"
        Me.lblExtRefCaption.Size = New System.Drawing.Size(58, 13)
        Me.lblExtRefCaption.TabIndex = 8
        Me.lblExtRefCaption.Text = "Ext Ref # :"
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(33, 101)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(35, 13)
        Me.lblSSNCaption.TabIndex = 6
        Me.lblSSNCaption.Text = "SSN :"
        '
        'chkTerminated
        '
        Me.chkTerminated.AutoSize = True
        Me.chkTerminated.Location = New System.Drawing.Point(411, 18)
        Me.chkTerminated.Name = "chkTerminated"
        Me.chkTerminated.Size = New System.Drawing.Size(117, 17)
        Me.chkTerminated.TabIndex = 3
        Me.chkTerminated.Text = "Include &Terminated"
        Me.ToolTip1.SetToolTip(Me.chkTerminated, "Check this if you want to include terminated employees in your search.")
        Me.chkTerminated.UseVisualStyleBackColor = True
        '
        'imgTree
        '
        Me.imgTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTree.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgOther
        '
        Me.imgOther.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgOther.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgOther.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuWindow, Me.mnuNonEmployeeWindows, Me.mnuHelp, Me.mnuDeveloper})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1033, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowStatus, Me.tsmSettings, Me.tsmRecentJobs, Me.ShowJobScript, Me.mnuClearSettings, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuShowStatus.Size = New System.Drawing.Size(285, 22)
        Me.mnuShowStatus.Text = "Show Status"
        '
        'tsmSettings
        '
        Me.tsmSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPreviouslyViewedList, Me.tsmColorMode, Me.tsmAutoHighlightRequiredFields, Me.tsmDefSearch})
        Me.tsmSettings.Name = "tsmSettings"
        Me.tsmSettings.Size = New System.Drawing.Size(285, 22)
        Me.tsmSettings.Text = "Settings"
        '
        'tsmPreviouslyViewedList
        '
        Me.tsmPreviouslyViewedList.Name = "tsmPreviouslyViewedList"
        Me.tsmPreviouslyViewedList.Size = New System.Drawing.Size(274, 22)
        Me.tsmPreviouslyViewedList.Text = "Previously Viewed List"
        '
        'tsmColorMode
        '
        Me.tsmColorMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmWindowsColors, Me.tsmBasicColors})
        Me.tsmColorMode.Name = "tsmColorMode"
        Me.tsmColorMode.Size = New System.Drawing.Size(274, 22)
        Me.tsmColorMode.Text = "Color Mode"
        Me.tsmColorMode.Visible = False
        '
        'tsmWindowsColors
        '
        Me.tsmWindowsColors.Name = "tsmWindowsColors"
        Me.tsmWindowsColors.Size = New System.Drawing.Size(160, 22)
        Me.tsmWindowsColors.Text = "Windows Colors"
        '
        'tsmBasicColors
        '
        Me.tsmBasicColors.Name = "tsmBasicColors"
        Me.tsmBasicColors.Size = New System.Drawing.Size(160, 22)
        Me.tsmBasicColors.Text = "Basic Colors"
        '
        'tsmAutoHighlightRequiredFields
        '
        Me.tsmAutoHighlightRequiredFields.CheckOnClick = True
        Me.tsmAutoHighlightRequiredFields.Name = "tsmAutoHighlightRequiredFields"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeyDisplayString = "Ctrl+H"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmAutoHighlightRequiredFields.Size = New System.Drawing.Size(274, 22)
        Me.tsmAutoHighlightRequiredFields.Text = "Auto-highlight required fields"
        '
        'tsmDefSearch
        '
        Me.tsmDefSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDefSearch0, Me.tsmDefSearch1, Me.tsmDefSearch2, Me.tsmDefSearch3, Me.tsmSortChronologically})
        Me.tsmDefSearch.Name = "tsmDefSearch"
        Me.tsmDefSearch.Size = New System.Drawing.Size(274, 22)
        Me.tsmDefSearch.Text = "Employee Search"
        '
        'tsmDefSearch0
        '
        Me.tsmDefSearch0.Name = "tsmDefSearch0"
        Me.tsmDefSearch0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.tsmDefSearch0.Size = New System.Drawing.Size(333, 22)
        Me.tsmDefSearch0.Text = "By SSN"
        '
        'tsmDefSearch1
        '
        Me.tsmDefSearch1.Name = "tsmDefSearch1"
        Me.tsmDefSearch1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.tsmDefSearch1.Size = New System.Drawing.Size(333, 22)
        Me.tsmDefSearch1.Text = "By Ext Ref"
        '
        'tsmDefSearch2
        '
        Me.tsmDefSearch2.Name = "tsmDefSearch2"
        Me.tsmDefSearch2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.tsmDefSearch2.Size = New System.Drawing.Size(333, 22)
        Me.tsmDefSearch2.Text = "By Name"
        '
        'tsmDefSearch3
        '
        Me.tsmDefSearch3.Name = "tsmDefSearch3"
        Me.tsmDefSearch3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.tsmDefSearch3.Size = New System.Drawing.Size(333, 22)
        Me.tsmDefSearch3.Text = "By ID"
        '
        'tsmSortChronologically
        '
        Me.tsmSortChronologically.Name = "tsmSortChronologically"
        Me.tsmSortChronologically.Size = New System.Drawing.Size(333, 22)
        Me.tsmSortChronologically.Text = "Sort chronologically when Add to grid is checked"
        '
        'tsmRecentJobs
        '
        Me.tsmRecentJobs.Enabled = False
        Me.tsmRecentJobs.Name = "tsmRecentJobs"
        Me.tsmRecentJobs.ShortcutKeyDisplayString = "Alt+V"
        Me.tsmRecentJobs.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.tsmRecentJobs.Size = New System.Drawing.Size(285, 22)
        Me.tsmRecentJobs.Text = "Recently Submitted Jobs [Empty]"
        '
        'ShowJobScript
        '
        Me.ShowJobScript.Name = "ShowJobScript"
        Me.ShowJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ShowJobScript.Size = New System.Drawing.Size(285, 22)
        Me.ShowJobScript.Text = "View Job Script"
        '
        'mnuClearSettings
        '
        Me.mnuClearSettings.Name = "mnuClearSettings"
        Me.mnuClearSettings.Size = New System.Drawing.Size(285, 22)
        Me.mnuClearSettings.Text = "Clear Settings on Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(282, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(285, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSearchBySSN, Me.tsmSearchByExternalRef, Me.tsmSearchByName, Me.tsmSearchByID, Me.tsmGoToCurrSearchField, Me.ToolStripSeparator5, Me.tsmSearch, Me.tsmAdvancedSearch, Me.tsmSelectHighlighted, Me.tsmClearGrid, Me.ToolStripSeparator9, Me.tsmGridOutput, Me.tsmPrintScreen, Me.ToolStripMenuItem2, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator16, Me.tsmMultiSelect, Me.ToolStripSeparator6, Me.tsmEnableFavourites})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmSearchBySSN
        '
        Me.tsmSearchBySSN.Name = "tsmSearchBySSN"
        Me.tsmSearchBySSN.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSearchBySSN.Size = New System.Drawing.Size(319, 22)
        Me.tsmSearchBySSN.Text = "Search by SSN"
        '
        'tsmSearchByExternalRef
        '
        Me.tsmSearchByExternalRef.Name = "tsmSearchByExternalRef"
        Me.tsmSearchByExternalRef.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmSearchByExternalRef.Size = New System.Drawing.Size(319, 22)
        Me.tsmSearchByExternalRef.Text = "Search by External Ref"
        '
        'tsmSearchByName
        '
        Me.tsmSearchByName.Name = "tsmSearchByName"
        Me.tsmSearchByName.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSearchByName.Size = New System.Drawing.Size(319, 22)
        Me.tsmSearchByName.Text = "Search by Name"
        '
        'tsmSearchByID
        '
        Me.tsmSearchByID.Name = "tsmSearchByID"
        Me.tsmSearchByID.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmSearchByID.Size = New System.Drawing.Size(319, 22)
        Me.tsmSearchByID.Text = "Search by ID"
        '
        'tsmGoToCurrSearchField
        '
        Me.tsmGoToCurrSearchField.Name = "tsmGoToCurrSearchField"
        Me.tsmGoToCurrSearchField.ShortcutKeyDisplayString = "Alt+Shift+F1"
        Me.tsmGoToCurrSearchField.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmGoToCurrSearchField.Size = New System.Drawing.Size(319, 22)
        Me.tsmGoToCurrSearchField.Text = "Put cursor in current search field"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(316, 6)
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(319, 22)
        Me.tsmSearch.Text = "Search"
        '
        'tsmAdvancedSearch
        '
        Me.tsmAdvancedSearch.Name = "tsmAdvancedSearch"
        Me.tsmAdvancedSearch.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmAdvancedSearch.Size = New System.Drawing.Size(319, 22)
        Me.tsmAdvancedSearch.Text = "Advanced Search"
        '
        'tsmSelectHighlighted
        '
        Me.tsmSelectHighlighted.Name = "tsmSelectHighlighted"
        Me.tsmSelectHighlighted.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmSelectHighlighted.Size = New System.Drawing.Size(319, 22)
        Me.tsmSelectHighlighted.Text = "Select Highlighted"
        Me.tsmSelectHighlighted.Visible = False
        '
        'tsmClearGrid
        '
        Me.tsmClearGrid.Name = "tsmClearGrid"
        Me.tsmClearGrid.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearGrid.Size = New System.Drawing.Size(319, 22)
        Me.tsmClearGrid.Text = "Clear search results"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(316, 6)
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(319, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(319, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(316, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(319, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(319, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(319, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(319, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(316, 6)
        Me.ToolStripSeparator16.Visible = False
        '
        'tsmMultiSelect
        '
        Me.tsmMultiSelect.CheckOnClick = True
        Me.tsmMultiSelect.Name = "tsmMultiSelect"
        Me.tsmMultiSelect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmMultiSelect.Size = New System.Drawing.Size(319, 22)
        Me.tsmMultiSelect.Text = "View Auto-load Settings"
        Me.tsmMultiSelect.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(316, 6)
        Me.ToolStripSeparator6.Visible = False
        '
        'tsmEnableFavourites
        '
        Me.tsmEnableFavourites.Name = "tsmEnableFavourites"
        Me.tsmEnableFavourites.Size = New System.Drawing.Size(319, 22)
        Me.tsmEnableFavourites.Text = "Enable Favorites"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCloseAllWindows})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(63, 20)
        Me.mnuWindow.Text = "&Window"
        Me.mnuWindow.Visible = False
        '
        'tsmCloseAllWindows
        '
        Me.tsmCloseAllWindows.Name = "tsmCloseAllWindows"
        Me.tsmCloseAllWindows.Size = New System.Drawing.Size(120, 22)
        Me.tsmCloseAllWindows.Text = "Close All"
        Me.tsmCloseAllWindows.ToolTipText = "Close all the windows listed in this menu"
        '
        'mnuNonEmployeeWindows
        '
        Me.mnuNonEmployeeWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCloseAll})
        Me.mnuNonEmployeeWindows.Name = "mnuNonEmployeeWindows"
        Me.mnuNonEmployeeWindows.Size = New System.Drawing.Size(151, 20)
        Me.mnuNonEmployeeWindows.Text = "&Non-Employee Windows"
        Me.mnuNonEmployeeWindows.Visible = False
        '
        'tsmCloseAll
        '
        Me.tsmCloseAll.Name = "tsmCloseAll"
        Me.tsmCloseAll.Size = New System.Drawing.Size(120, 22)
        Me.tsmCloseAll.Text = "Close All"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmEmpSearchHelp, Me.tsmHelp_Manual, Me.tsmHelp_MTUS, Me.ToolStripSeparator1, Me.tsmAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'tsmEmpSearchHelp
        '
        Me.tsmEmpSearchHelp.Name = "tsmEmpSearchHelp"
        Me.tsmEmpSearchHelp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.tsmEmpSearchHelp.Size = New System.Drawing.Size(252, 22)
        Me.tsmEmpSearchHelp.Text = "Employee Search Help"
        '
        'tsmHelp_Manual
        '
        Me.tsmHelp_Manual.Name = "tsmHelp_Manual"
        Me.tsmHelp_Manual.ShortcutKeyDisplayString = "F1"
        Me.tsmHelp_Manual.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmHelp_Manual.Size = New System.Drawing.Size(252, 22)
        Me.tsmHelp_Manual.Text = "Retirement Manual"
        '
        'tsmHelp_MTUS
        '
        Me.tsmHelp_MTUS.Name = "tsmHelp_MTUS"
        Me.tsmHelp_MTUS.ShortcutKeyDisplayString = "Alt+F1"
        Me.tsmHelp_MTUS.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmHelp_MTUS.Size = New System.Drawing.Size(252, 22)
        Me.tsmHelp_MTUS.Text = "Module and Task Security"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'tsmAbout
        '
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmAbout.Size = New System.Drawing.Size(252, 22)
        Me.tsmAbout.Text = "About"
        '
        'mnuDeveloper
        '
        Me.mnuDeveloper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPERSDataX, Me.CARDLXMLToolStripMenuItem, Me.ToolStripSeparator2, Me.tsmTurnOnServerCallLogging, Me.tsmViewServerCallLog, Me.tsmDeleteServerCallLog, Me.ToolStripSeparator11, Me.tsmTurnOnStatusLogging, Me.tsmViewStatusLog, Me.tsmDeleteStatusLog})
        Me.mnuDeveloper.Name = "mnuDeveloper"
        Me.mnuDeveloper.Size = New System.Drawing.Size(72, 20)
        Me.mnuDeveloper.Text = "Developer"
        Me.mnuDeveloper.Visible = False
        '
        'tsmPERSDataX
        '
        Me.tsmPERSDataX.Name = "tsmPERSDataX"
        Me.tsmPERSDataX.Size = New System.Drawing.Size(223, 22)
        Me.tsmPERSDataX.Text = "PERS Data X"
        '
        'CARDLXMLToolStripMenuItem
        '
        Me.CARDLXMLToolStripMenuItem.Name = "CARDLXMLToolStripMenuItem"
        Me.CARDLXMLToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CARDLXMLToolStripMenuItem.Text = "CARDLXML"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(220, 6)
        '
        'tsmTurnOnServerCallLogging
        '
        Me.tsmTurnOnServerCallLogging.Name = "tsmTurnOnServerCallLogging"
        Me.tsmTurnOnServerCallLogging.Size = New System.Drawing.Size(223, 22)
        Me.tsmTurnOnServerCallLogging.Text = "Turn On Server Call Logging"
        '
        'tsmViewServerCallLog
        '
        Me.tsmViewServerCallLog.Name = "tsmViewServerCallLog"
        Me.tsmViewServerCallLog.Size = New System.Drawing.Size(223, 22)
        Me.tsmViewServerCallLog.Text = "View the Server Call Log"
        '
        'tsmDeleteServerCallLog
        '
        Me.tsmDeleteServerCallLog.Name = "tsmDeleteServerCallLog"
        Me.tsmDeleteServerCallLog.Size = New System.Drawing.Size(223, 22)
        Me.tsmDeleteServerCallLog.Text = "Delete the Server Call Log"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(220, 6)
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.tsbAdvancedSearch, Me.tsbSelect, Me.tsbClearGrid, Me.ToolStripSeparator10, Me.tsbGridOutput, Me.tsbPrintScreen, Me.ToolStripSeparator3, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator4, Me.tsbAutoHighlight})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1033, 31)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(23, 28)
        Me.tsbSearch.Text = "ToolStripButton1"
        Me.tsbSearch.ToolTipText = "Search [F3]"
        '
        'tsbAdvancedSearch
        '
        Me.tsbAdvancedSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdvancedSearch.Image = CType(resources.GetObject("tsbAdvancedSearch.Image"), System.Drawing.Image)
        Me.tsbAdvancedSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdvancedSearch.Name = "tsbAdvancedSearch"
        Me.tsbAdvancedSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdvancedSearch.ToolTipText = "Advanced Search [Ctrl+Alt+A]"
        '
        'tsbSelect
        '
        Me.tsbSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelect.Name = "tsbSelect"
        Me.tsbSelect.Size = New System.Drawing.Size(23, 28)
        Me.tsbSelect.Text = "ToolStripButton2"
        Me.tsbSelect.Visible = False
        '
        'tsbClearGrid
        '
        Me.tsbClearGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearGrid.Image = CType(resources.GetObject("tsbClearGrid.Image"), System.Drawing.Image)
        Me.tsbClearGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearGrid.Name = "tsbClearGrid"
        Me.tsbClearGrid.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearGrid.Text = "ToolStripButton1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 28)
        Me.tsbGridOutput.Text = "Grid Output [Shift + F11]"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(23, 28)
        Me.tsbFirst.ToolTipText = "First Record"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(23, 28)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(23, 28)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(23, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbAutoHighlight
        '
        Me.tsbAutoHighlight.BackColor = System.Drawing.Color.LightPink
        Me.tsbAutoHighlight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAutoHighlight.Image = CType(resources.GetObject("tsbAutoHighlight.Image"), System.Drawing.Image)
        Me.tsbAutoHighlight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoHighlight.Name = "tsbAutoHighlight"
        Me.tsbAutoHighlight.Size = New System.Drawing.Size(193, 28)
        Me.tsbAutoHighlight.Text = "Required Fields Highlighting is ON"
        Me.tsbAutoHighlight.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TELTANOR HR California Retirement Assistant"
        '
        'cmsAddToFav
        '
        Me.cmsAddToFav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddToFavorites, Me.tsmAddToMacro, Me.ToolStripSeparator7, Me.tsmAssignHotkey, Me.tsmRemoveHotkey})
        Me.cmsAddToFav.Name = "cmsAddToFav"
        Me.cmsAddToFav.Size = New System.Drawing.Size(173, 98)
        '
        'tsmAddToFavorites
        '
        Me.tsmAddToFavorites.Name = "tsmAddToFavorites"
        Me.tsmAddToFavorites.Size = New System.Drawing.Size(172, 22)
        Me.tsmAddToFavorites.Text = "Add to Favorites"
        '
        'tsmAddToMacro
        '
        Me.tsmAddToMacro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMacroSeperator, Me.tsmNewMacro})
        Me.tsmAddToMacro.Name = "tsmAddToMacro"
        Me.tsmAddToMacro.Size = New System.Drawing.Size(172, 22)
        Me.tsmAddToMacro.Text = "Add to SpeedLinks"
        Me.tsmAddToMacro.Visible = False
        '
        'tsmMacroSeperator
        '
        Me.tsmMacroSeperator.Name = "tsmMacroSeperator"
        Me.tsmMacroSeperator.Size = New System.Drawing.Size(161, 6)
        '
        'tsmNewMacro
        '
        Me.tsmNewMacro.Name = "tsmNewMacro"
        Me.tsmNewMacro.Size = New System.Drawing.Size(164, 22)
        Me.tsmNewMacro.Text = "New SpeedLink..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(169, 6)
        '
        'tsmAssignHotkey
        '
        Me.tsmAssignHotkey.Name = "tsmAssignHotkey"
        Me.tsmAssignHotkey.Size = New System.Drawing.Size(172, 22)
        Me.tsmAssignHotkey.Text = "Assign Hotkey"
        '
        'tsmRemoveHotkey
        '
        Me.tsmRemoveHotkey.Name = "tsmRemoveHotkey"
        Me.tsmRemoveHotkey.Size = New System.Drawing.Size(172, 22)
        Me.tsmRemoveHotkey.Text = "Remove Hotkey"
        '
        'cmsFavourites
        '
        Me.cmsFavourites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMoveFavouriteToTop, Me.tsmMoveUp, Me.tsmMoveDown, Me.tsmMoveBottom, Me.tsmRemoveFromFavourites, Me.tsmClearFavorites, Me.ToolStripSeparator8, Me.tsmAssignSLHotkey, Me.tsmRemoveSLHotkey})
        Me.cmsFavourites.Name = "cmsFavourites"
        Me.cmsFavourites.Size = New System.Drawing.Size(197, 186)
        '
        'tsmMoveFavouriteToTop
        '
        Me.tsmMoveFavouriteToTop.Name = "tsmMoveFavouriteToTop"
        Me.tsmMoveFavouriteToTop.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveFavouriteToTop.Text = "Move to Top"
        '
        'tsmMoveUp
        '
        Me.tsmMoveUp.Name = "tsmMoveUp"
        Me.tsmMoveUp.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveUp.Text = "Move Up"
        '
        'tsmMoveDown
        '
        Me.tsmMoveDown.Name = "tsmMoveDown"
        Me.tsmMoveDown.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveDown.Text = "Move Down"
        '
        'tsmMoveBottom
        '
        Me.tsmMoveBottom.Name = "tsmMoveBottom"
        Me.tsmMoveBottom.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveBottom.Text = "Move to Bottom"
        '
        'tsmRemoveFromFavourites
        '
        Me.tsmRemoveFromFavourites.Name = "tsmRemoveFromFavourites"
        Me.tsmRemoveFromFavourites.Size = New System.Drawing.Size(196, 22)
        Me.tsmRemoveFromFavourites.Text = "Remove from Favorites"
        '
        'tsmClearFavorites
        '
        Me.tsmClearFavorites.Name = "tsmClearFavorites"
        Me.tsmClearFavorites.Size = New System.Drawing.Size(196, 22)
        Me.tsmClearFavorites.Text = "Clear Favorites"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'tsmAssignSLHotkey
        '
        Me.tsmAssignSLHotkey.Name = "tsmAssignSLHotkey"
        Me.tsmAssignSLHotkey.Size = New System.Drawing.Size(196, 22)
        Me.tsmAssignSLHotkey.Text = "Assign Hotkey"
        '
        'tsmRemoveSLHotkey
        '
        Me.tsmRemoveSLHotkey.Name = "tsmRemoveSLHotkey"
        Me.tsmRemoveSLHotkey.Size = New System.Drawing.Size(196, 22)
        Me.tsmRemoveSLHotkey.Text = "Remove Hotkey"
        '
        'cmsMacros
        '
        Me.cmsMacros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMacrosMoveToTop, Me.tsmMacrosMoveUp, Me.tsmMacrosMoveDown, Me.tsmMacrosMoveToBottom, Me.tsmMacrosRemoveFromMacros, Me.tsmMacrosClearMacros})
        Me.cmsMacros.Name = "cmsFavourites"
        Me.cmsMacros.Size = New System.Drawing.Size(209, 136)
        '
        'tsmMacrosMoveToTop
        '
        Me.tsmMacrosMoveToTop.Name = "tsmMacrosMoveToTop"
        Me.tsmMacrosMoveToTop.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveToTop.Text = "Move to Top"
        '
        'tsmMacrosMoveUp
        '
        Me.tsmMacrosMoveUp.Name = "tsmMacrosMoveUp"
        Me.tsmMacrosMoveUp.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveUp.Text = "Move Up"
        '
        'tsmMacrosMoveDown
        '
        Me.tsmMacrosMoveDown.Name = "tsmMacrosMoveDown"
        Me.tsmMacrosMoveDown.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveDown.Text = "Move Down"
        '
        'tsmMacrosMoveToBottom
        '
        Me.tsmMacrosMoveToBottom.Name = "tsmMacrosMoveToBottom"
        Me.tsmMacrosMoveToBottom.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveToBottom.Text = "Move to Bottom"
        '
        'tsmMacrosRemoveFromMacros
        '
        Me.tsmMacrosRemoveFromMacros.Name = "tsmMacrosRemoveFromMacros"
        Me.tsmMacrosRemoveFromMacros.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosRemoveFromMacros.Text = "Remove from SpeedLinks"
        '
        'tsmMacrosClearMacros
        '
        Me.tsmMacrosClearMacros.Name = "tsmMacrosClearMacros"
        Me.tsmMacrosClearMacros.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosClearMacros.Text = "Clear SpeedLinks"
        '
        'ttNode
        '
        Me.ttNode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Preferred Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Dist"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 35
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 85
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "G"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 30
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Ty"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 35
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Site"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "BU"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 35
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "RC"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 35
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "LG"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 35
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Terminated"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Work Phone"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 130
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.MinimumWidth = 10
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 200
        '
        'colID
        '
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        '
        'colGender
        '
        Me.colGender.HeaderText = "Gender"
        Me.colGender.Name = "colGender"
        Me.colGender.ReadOnly = True
        '
        'tsmTurnOnStatusLogging
        '
        Me.tsmTurnOnStatusLogging.Name = "tsmTurnOnStatusLogging"
        Me.tsmTurnOnStatusLogging.Size = New System.Drawing.Size(223, 22)
        Me.tsmTurnOnStatusLogging.Text = "Turn On Status Logging"
        '
        'tsmViewStatusLog
        '
        Me.tsmViewStatusLog.Name = "tsmViewStatusLog"
        Me.tsmViewStatusLog.Size = New System.Drawing.Size(223, 22)
        Me.tsmViewStatusLog.Text = "View the Status Log"
        '
        'tsmDeleteStatusLog
        '
        Me.tsmDeleteStatusLog.Name = "tsmDeleteStatusLog"
        Me.tsmDeleteStatusLog.Size = New System.Drawing.Size(223, 22)
        Me.tsmDeleteStatusLog.Text = "Delete the StatusLog"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(1033, 642)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(840, 626)
        Me.Name = "frmMain"
        Me.Text = "HR California Retirement"
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabSearch.ResumeLayout(False)
        Me.tpSSN.ResumeLayout(False)
        Me.tpSSN.PerformLayout()
        Me.tpExtRef.ResumeLayout(False)
        Me.tpExtRef.PerformLayout()
        Me.tpName.ResumeLayout(False)
        Me.tpName.PerformLayout()
        Me.tpID.ResumeLayout(False)
        Me.tpID.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAddToFav.ResumeLayout(False)
        Me.cmsFavourites.ResumeLayout(False)
        Me.cmsMacros.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
