<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransCtlAllSTRS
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransCtlAllSTRS))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grpShowStatus = New System.Windows.Forms.GroupBox()
        Me.qchkNew = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkShowOpen = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkShowReopened = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkShowClosed = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qgDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMonth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMonthID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangeStatus = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDateOpened = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateClosed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateReopened = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.grpShowStatus.SuspendLayout
        CType(Me.qgDetails,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(846, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.tsmSearch, Me.ToolStripSeparator3, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(199, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9),System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(199, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = "F3"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(199, 22)
        Me.tsmSearch.Text = "Search"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(196, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(199, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbSearch, Me.ToolStripSeparator2, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbPrintForm, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(846, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"),System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(59, 28)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Close this Form"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"),System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(114, 28)
        Me.tsbSaveClose.Text = "Save and Close"
        '
        'tsbSearch
        '
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"),System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(70, 28)
        Me.tsbSearch.Text = "Search"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"),System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(64, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"),System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.grpShowStatus)
        Me.GroupBox1.Controls.Add(Me.qgDetails)
        Me.GroupBox1.Controls.Add(Me.qtxtYear)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(826, 485)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'grpShowStatus
        '
        Me.grpShowStatus.Controls.Add(Me.qchkNew)
        Me.grpShowStatus.Controls.Add(Me.qchkShowOpen)
        Me.grpShowStatus.Controls.Add(Me.qchkShowReopened)
        Me.grpShowStatus.Controls.Add(Me.qchkShowClosed)
        Me.grpShowStatus.Location = New System.Drawing.Point(219, 10)
        Me.grpShowStatus.Name = "grpShowStatus"
        Me.grpShowStatus.Size = New System.Drawing.Size(279, 37)
        Me.grpShowStatus.TabIndex = 2
        Me.grpShowStatus.TabStop = false
        Me.grpShowStatus.Text = "&Show Status"
        '
        'qchkNew
        '
        Me.qchkNew.AutoSize = true
        Me.qchkNew.Checked = true
        Me.qchkNew.CheckState = System.Windows.Forms.CheckState.Checked
        Me.qchkNew.Editable = true
        Me.qchkNew.Location = New System.Drawing.Point(220, 17)
        Me.qchkNew.Name = "qchkNew"
        Me.qchkNew.Size = New System.Drawing.Size(48, 17)
        Me.qchkNew.TabIndex = 3
        Me.qchkNew.Text = "&New"
        Me.qchkNew.UseVisualStyleBackColor = true
        '
        'qchkShowOpen
        '
        Me.qchkShowOpen.AutoSize = true
        Me.qchkShowOpen.Checked = true
        Me.qchkShowOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.qchkShowOpen.Editable = true
        Me.qchkShowOpen.Location = New System.Drawing.Point(10, 17)
        Me.qchkShowOpen.Name = "qchkShowOpen"
        Me.qchkShowOpen.Size = New System.Drawing.Size(52, 17)
        Me.qchkShowOpen.TabIndex = 0
        Me.qchkShowOpen.Text = "O&pen"
        Me.qchkShowOpen.UseVisualStyleBackColor = true
        '
        'qchkShowReopened
        '
        Me.qchkShowReopened.AutoSize = true
        Me.qchkShowReopened.Checked = true
        Me.qchkShowReopened.CheckState = System.Windows.Forms.CheckState.Checked
        Me.qchkShowReopened.Editable = true
        Me.qchkShowReopened.Location = New System.Drawing.Point(138, 17)
        Me.qchkShowReopened.Name = "qchkShowReopened"
        Me.qchkShowReopened.Size = New System.Drawing.Size(76, 17)
        Me.qchkShowReopened.TabIndex = 2
        Me.qchkShowReopened.Text = "&Reopened"
        Me.qchkShowReopened.UseVisualStyleBackColor = true
        '
        'qchkShowClosed
        '
        Me.qchkShowClosed.AutoSize = true
        Me.qchkShowClosed.Checked = true
        Me.qchkShowClosed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.qchkShowClosed.Editable = true
        Me.qchkShowClosed.Location = New System.Drawing.Point(71, 17)
        Me.qchkShowClosed.Name = "qchkShowClosed"
        Me.qchkShowClosed.Size = New System.Drawing.Size(58, 17)
        Me.qchkShowClosed.TabIndex = 1
        Me.qchkShowClosed.Text = "&Closed"
        Me.qchkShowClosed.UseVisualStyleBackColor = true
        '
        'qgDetails
        '
        Me.qgDetails.AllowAddNew = false
        Me.qgDetails.AllowUserToAddRows = false
        Me.qgDetails.AllowUserToDeleteRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.qgDetails.AutoTabInReadOnlyCell = true
        Me.qgDetails.ChangeCellOnRightClick = false
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.qgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colYear, Me.colMonth, Me.colMonthID, Me.colStatus, Me.colChangeStatus, Me.colDateOpened, Me.colDateClosed, Me.colDateReopened, Me.colAuditID, Me.colAuditDate, Me.colAuditTime})
        Me.qgDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.DefaultCellStyle = DataGridViewCellStyle25
        Me.qgDetails.Editable = false
        Me.qgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDetails.FileSaveLocation = Nothing
        Me.qgDetails.GlobalGLDSYSDistrict = Nothing
        Me.qgDetails.GridBold = false
        Me.qgDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.qgDetails.GrowingCombo = false
        Me.qgDetails.HeaderBold = false
        Me.qgDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.qgDetails.ImportBypassRowsWithDuplicateData = false
        Me.qgDetails.ImportColumns = 0
        Me.qgDetails.ImportMaximumRows = 10000
        Me.qgDetails.ImportProcessEveryAcctLine = false
        Me.qgDetails.InterceptTabs = true
        Me.qgDetails.JustCalculateNoOfPages = false
        Me.qgDetails.Location = New System.Drawing.Point(6, 50)
        Me.qgDetails.Name = "qgDetails"
        Me.qgDetails.Persistence = false
        Me.qgDetails.PresetNewAccountClassColumnWithWildCards = false
        Me.qgDetails.ProcessBackTabKeyPressed = false
        Me.qgDetails.RowHeight = 22
        Me.qgDetails.Size = New System.Drawing.Size(814, 429)
        Me.qgDetails.SmartCombo = false
        Me.qgDetails.TabIndex = 3
        Me.qgDetails.WordWrap = true
        '
        'colYear
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.colYear.DefaultCellStyle = DataGridViewCellStyle8
        Me.colYear.HeaderText = "Year"
        Me.colYear.Name = "colYear"
        Me.colYear.ReadOnly = true
        Me.colYear.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colYear.Visible = false
        Me.colYear.Width = 35
        '
        'colMonth
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.colMonth.DefaultCellStyle = DataGridViewCellStyle9
        Me.colMonth.HeaderText = "Month"
        Me.colMonth.Name = "colMonth"
        Me.colMonth.ReadOnly = true
        Me.colMonth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMonth.Visible = false
        Me.colMonth.Width = 43
        '
        'colMonthID
        '
        Me.colMonthID.HeaderText = "Month ID"
        Me.colMonthID.Name = "colMonthID"
        Me.colMonthID.ReadOnly = true
        Me.colMonthID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMonthID.Width = 138
        '
        'colStatus
        '
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = true
        Me.colStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatus.Width = 65
        '
        'colChangeStatus
        '
        Me.colChangeStatus.FalseValue = "False"
        Me.colChangeStatus.HeaderText = "Change Status"
        Me.colChangeStatus.MinimumWidth = 10
        Me.colChangeStatus.Name = "colChangeStatus"
        Me.colChangeStatus.ToolTipText = "Check the box to mark the STRS reporting period status to be changed from New to"& _ 
    " Open, from Open or Reopened to Closed, or from Closed to Reopened."
        Me.colChangeStatus.TrueValue = "True"
        Me.colChangeStatus.Width = 60
        '
        'colDateOpened
        '
        Me.colDateOpened.HeaderText = "Date Opened"
        Me.colDateOpened.Name = "colDateOpened"
        Me.colDateOpened.ReadOnly = true
        Me.colDateOpened.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDateOpened.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDateOpened.Width = 82
        '
        'colDateClosed
        '
        Me.colDateClosed.HeaderText = "Date Closed"
        Me.colDateClosed.Name = "colDateClosed"
        Me.colDateClosed.ReadOnly = true
        Me.colDateClosed.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDateClosed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDateClosed.Width = 77
        '
        'colDateReopened
        '
        Me.colDateReopened.HeaderText = "Date Reopened"
        Me.colDateReopened.Name = "colDateReopened"
        Me.colDateReopened.ReadOnly = true
        Me.colDateReopened.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDateReopened.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = true
        Me.colAuditID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Width = 58
        '
        'colAuditDate
        '
        Me.colAuditDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = true
        Me.colAuditDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditDate.Width = 76
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Audit Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = true
        Me.colAuditTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditTime.Width = 76
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = false
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = false
        Me.qtxtYear.AssociateLabelHighlightOnFocus = false
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = true
        Me.qtxtYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtxtYear.Editable = true
        Me.qtxtYear.EnforceLowerCase = false
        Me.qtxtYear.EnforceNormalCase = false
        Me.qtxtYear.EnforceUpperCase = false
        Me.qtxtYear.HasAssociateLabel = false
        Me.qtxtYear.Location = New System.Drawing.Point(151, 25)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.qtxtYear, "Press F3 to refresh the data for the entered reporting period year")
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(6, 27)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(139, 14)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Reporting Period &Year:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = true
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = true
        Me.ToolTip1.ToolTipTitle = "CA Retirement"
        '
        'frmTransCtlAllSTRS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 590)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(565, 280)
        Me.Name = "frmTransCtlAllSTRS"
        Me.Text = "Reporting Period Control (STRS)"
        Me.mnuMain.ResumeLayout(false)
        Me.mnuMain.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.grpShowStatus.ResumeLayout(false)
        Me.grpShowStatus.PerformLayout
        CType(Me.qgDetails,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents qtxtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qchkShowReopened As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkShowClosed As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkShowOpen As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkNew As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents grpShowStatus As System.Windows.Forms.GroupBox
    Friend WithEvents colYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonthID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeStatus As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDateOpened As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateClosed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateReopened As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
