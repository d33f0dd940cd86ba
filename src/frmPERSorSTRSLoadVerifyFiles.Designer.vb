<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPERSorSTRSLoadVerifyFiles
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERSorSTRSLoadVerifyFiles))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSelectNone = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSelectRange = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbSepJoolean = New System.Windows.Forms.ToolStripSeparator
        Me.tsmJulian = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSort = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmPrintForm = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbReturn = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton
        Me.tsbSelectNone = New System.Windows.Forms.ToolStripButton
        Me.tsbSelectRange = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton
        Me.qgRecs = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.colOKtoLoad = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colFileID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colProcess = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSort = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSortJulian = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tmrStopProgress = New System.Windows.Forms.Timer(Me.components)
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbFocus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.qgRecs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(50, 97)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(187, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "These files have already been loaded."
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(667, 24)
        Me.mnuMain.TabIndex = 4
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmReturn, Me.ToolStripSeparator3, Me.tsmSearch, Me.ToolStripSeparator4, Me.tsmSelectAll, Me.tsmSelectNone, Me.tsmSelectRange, Me.tsbSepJoolean, Me.tsmJulian, Me.tsmSort, Me.ToolStripSeparator5, Me.tsmPrintForm})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmReturn
        '
        Me.tsmReturn.Name = "tsmReturn"
        Me.tsmReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmReturn.Size = New System.Drawing.Size(292, 22)
        Me.tsmReturn.Text = "Return"
        Me.tsmReturn.ToolTipText = "Submit Job for Processing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(289, 6)
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = "F3"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(292, 22)
        Me.tsmSearch.Text = "Search for History Files by Date Range"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(289, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'tsmSelectAll
        '
        Me.tsmSelectAll.Name = "tsmSelectAll"
        Me.tsmSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.tsmSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmSelectAll.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectAll.Text = "Select All"
        '
        'tsmSelectNone
        '
        Me.tsmSelectNone.Name = "tsmSelectNone"
        Me.tsmSelectNone.ShortcutKeyDisplayString = "Ctrl+N"
        Me.tsmSelectNone.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSelectNone.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectNone.Text = "Select None"
        '
        'tsmSelectRange
        '
        Me.tsmSelectRange.Name = "tsmSelectRange"
        Me.tsmSelectRange.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmSelectRange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmSelectRange.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectRange.Text = "Select Range (Toggle)"
        '
        'tsbSepJoolean
        '
        Me.tsbSepJoolean.Name = "tsbSepJoolean"
        Me.tsbSepJoolean.Size = New System.Drawing.Size(289, 6)
        Me.tsbSepJoolean.Visible = False
        '
        'tsmJulian
        '
        Me.tsmJulian.CheckOnClick = True
        Me.tsmJulian.Name = "tsmJulian"
        Me.tsmJulian.Size = New System.Drawing.Size(292, 22)
        Me.tsmJulian.Text = "Interpret as Julian Values"
        Me.tsmJulian.Visible = False
        '
        'tsmSort
        '
        Me.tsmSort.Checked = True
        Me.tsmSort.CheckOnClick = True
        Me.tsmSort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmSort.Name = "tsmSort"
        Me.tsmSort.Size = New System.Drawing.Size(292, 22)
        Me.tsmSort.Text = "Sort results automatically"
        Me.tsmSort.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(289, 6)
        '
        'tsmPrintForm
        '
        Me.tsmPrintForm.Name = "tsmPrintForm"
        Me.tsmPrintForm.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintForm.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintForm.Size = New System.Drawing.Size(292, 22)
        Me.tsmPrintForm.Text = "Print.."
        Me.tsmPrintForm.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbReturn, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbSearch, Me.ToolStripSeparator6, Me.tsbSelectAll, Me.tsbSelectNone, Me.tsbSelectRange, Me.ToolStripSeparator7, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(667, 31)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbReturn
        '
        Me.tsbReturn.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbReturn.AutoToolTip = False
        Me.tsbReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReturn.Image = CType(resources.GetObject("tsbReturn.Image"), System.Drawing.Image)
        Me.tsbReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReturn.Name = "tsbReturn"
        Me.tsbReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbReturn.Text = "Return"
        Me.tsbReturn.ToolTipText = "Submit Job for Processing"
        '
        'tsbClose
        '
        Me.tsbClose.AutoToolTip = False
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSearch
        '
        Me.tsbSearch.AutoToolTip = False
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "Search"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.AutoToolTip = False
        Me.tsbSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectAll.Image = CType(resources.GetObject("tsbSelectAll.Image"), System.Drawing.Image)
        Me.tsbSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectAll.Name = "tsbSelectAll"
        Me.tsbSelectAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectAll.Text = "Select All"
        '
        'tsbSelectNone
        '
        Me.tsbSelectNone.AutoToolTip = False
        Me.tsbSelectNone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectNone.Image = CType(resources.GetObject("tsbSelectNone.Image"), System.Drawing.Image)
        Me.tsbSelectNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectNone.Name = "tsbSelectNone"
        Me.tsbSelectNone.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectNone.Text = "Select None"
        '
        'tsbSelectRange
        '
        Me.tsbSelectRange.AutoToolTip = False
        Me.tsbSelectRange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectRange.Image = CType(resources.GetObject("tsbSelectRange.Image"), System.Drawing.Image)
        Me.tsbSelectRange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectRange.Name = "tsbSelectRange"
        Me.tsbSelectRange.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectRange.Text = "Select Range"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator7.Visible = False
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.AutoToolTip = False
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"), System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'qgRecs
        '
        Me.qgRecs.AllowAddNew = False
        Me.qgRecs.AllowUserToAddRows = False
        Me.qgRecs.AllowUserToDeleteRows = False
        Me.qgRecs.AllowUserToResizeColumns = False
        Me.qgRecs.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgRecs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgRecs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.qgRecs.AutoTabInReadOnlyCell = False
        Me.qgRecs.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRecs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgRecs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgRecs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOKtoLoad, Me.colFileID, Me.colProcess, Me.colAuditID, Me.colAuditDate, Me.colAuditTime, Me.colSort, Me.colSortJulian})
        Me.qgRecs.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Standard
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRecs.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgRecs.Editable = True
        Me.qgRecs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgRecs.FileSaveLocation = Nothing
        Me.qgRecs.GlobalGLDSYSDistrict = Nothing
        Me.qgRecs.GridBold = False
        Me.qgRecs.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRecs.GrowingCombo = False
        Me.qgRecs.HeaderBold = False
        Me.qgRecs.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRecs.ImportBypassRowsWithDuplicateData = False
        Me.qgRecs.ImportColumns = 0
        Me.qgRecs.ImportMaximumRows = 10000
        Me.qgRecs.ImportProcessEveryAcctLine = False
        Me.qgRecs.InterceptTabs = True
        Me.qgRecs.JustCalculateNoOfPages = False
        Me.qgRecs.Location = New System.Drawing.Point(20, 166)
        Me.qgRecs.Name = "qgRecs"
        Me.qgRecs.Persistence = False
        Me.qgRecs.PresetNewAccountClassColumnWithWildCards = False
        Me.qgRecs.ProcessBackTabKeyPressed = False
        Me.qgRecs.RowHeight = 22
        Me.qgRecs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgRecs.Size = New System.Drawing.Size(626, 278)
        Me.qgRecs.SmartCombo = False
        Me.qgRecs.StandardTab = True
        Me.qgRecs.TabIndex = 3
        Me.qgRecs.WordWrap = True
        '
        'colOKtoLoad
        '
        Me.colOKtoLoad.Frozen = True
        Me.colOKtoLoad.HeaderText = "OK to Load"
        Me.colOKtoLoad.Name = "colOKtoLoad"
        Me.colOKtoLoad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colOKtoLoad.Width = 85
        '
        'colFileID
        '
        Me.colFileID.Frozen = True
        Me.colFileID.HeaderText = "File ID"
        Me.colFileID.Name = "colFileID"
        Me.colFileID.ReadOnly = True
        Me.colFileID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFileID.Width = 75
        '
        'colProcess
        '
        Me.colProcess.Frozen = True
        Me.colProcess.HeaderText = "Used in Process"
        Me.colProcess.Name = "colProcess"
        Me.colProcess.ReadOnly = True
        Me.colProcess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colAuditID
        '
        Me.colAuditID.Frozen = True
        Me.colAuditID.HeaderText = "AuditID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colAuditDate
        '
        Me.colAuditDate.Frozen = True
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colAuditTime
        '
        Me.colAuditTime.Frozen = True
        Me.colAuditTime.HeaderText = "Audit Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colSort
        '
        Me.colSort.Frozen = True
        Me.colSort.HeaderText = "Sort"
        Me.colSort.Name = "colSort"
        Me.colSort.ReadOnly = True
        Me.colSort.Visible = False
        '
        'colSortJulian
        '
        Me.colSortJulian.HeaderText = "Sort Julian"
        Me.colSortJulian.Name = "colSortJulian"
        Me.colSortJulian.ReadOnly = True
        Me.colSortJulian.Visible = False
        '
        'tmrStopProgress
        '
        Me.tmrStopProgress.Interval = 500
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(50, 117)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(389, 13)
        Me.TeltanorLabel2.TabIndex = 1
        Me.TeltanorLabel2.Text = "If you want to load any of these files again, place a check mark next to its File " & _
            "ID."
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(50, 140)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(284, 13)
        Me.TeltanorLabel3.TabIndex = 2
        Me.TeltanorLabel3.Text = "If a file is not checked, it will be excluded from the process."
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qtbFocus
        '
        Me.qtbFocus.AllowNegativeNumbers = False
        Me.qtbFocus.AssociateLabel = Nothing
        Me.qtbFocus.AssociateLabelAutoSize = False
        Me.qtbFocus.AssociateLabelHighlightOnFocus = False
        Me.qtbFocus.AssociateLabelPadding = 0
        Me.qtbFocus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFocus.AssociateLabelText = Nothing
        Me.qtbFocus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFocus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFocus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFocus.ChangeBackColorOnFocus = True
        Me.qtbFocus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Normal
        Me.qtbFocus.Editable = True
        Me.qtbFocus.EnforceLowerCase = False
        Me.qtbFocus.EnforceNormalCase = False
        Me.qtbFocus.EnforceUpperCase = False
        Me.qtbFocus.HasAssociateLabel = False
        Me.qtbFocus.Location = New System.Drawing.Point(0, 97)
        Me.qtbFocus.MoneyPrecision = 2
        Me.qtbFocus.Name = "qtbFocus"
        Me.qtbFocus.Size = New System.Drawing.Size(22, 20)
        Me.qtbFocus.TabIndex = 6
        Me.qtbFocus.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "File ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Used in Process"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "AuditID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "Audit Date"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "Audit Time"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Frozen = True
        Me.DataGridViewTextBoxColumn6.HeaderText = "Sort"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Julian"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'frmPERSorSTRSLoadVerifyFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 480)
        Me.Controls.Add(Me.qtbFocus)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.qgRecs)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.MinimumSize = New System.Drawing.Size(500, 285)
        Me.Name = "frmPERSorSTRSLoadVerifyFiles"
        Me.Text = "frmPERSorSTRSLoadVerifyFiles"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.qgRecs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qgRecs As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tmrStopProgress As System.Windows.Forms.Timer
    Friend WithEvents tsbSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSelectNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSepJoolean As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSelectRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSelectRange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmJulian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFocus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOKtoLoad As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colFileID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProcess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSortJulian As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
