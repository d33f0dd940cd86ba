Partial Class frmSTRSData
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSTRSData))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsepStopSearching = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmStopSearching = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRestoreDefaultColumnWidths = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmpThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmpOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimizeThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimizeOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmJumpTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearRow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRestoreDefaultColumnWidths = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsSepStopSearching = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbStopSearching = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.qlRetSys = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.qcboMonthID = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlMonthID = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcboMonth = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.btnRegressPeriod = New System.Windows.Forms.Button()
        Me.qchkInactive = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qgRetTrans = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colRowNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSeqNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMembCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetAcctCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetBaseSalary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetPayCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetContCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetContAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBoContRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBoContAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServBeganDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
        Me.colServEndedDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
        Me.colWrNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlRTStatus = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.tlStrpAc.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.qgRetTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions, Me.tsmWindow})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1009, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator8, Me.tsmSearch, Me.tsepStopSearching, Me.tsmStopSearching, Me.ToolStripSeparator3, Me.tsmClearRow, Me.ToolStripSeparator9, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator4, Me.tsmRestoreDefaultColumnWidths, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeyDisplayString = "F9"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(285, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(285, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(282, 6)
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = "F3"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(285, 22)
        Me.tsmSearch.Text = "Search for Retirement Transactions"
        '
        'tsepStopSearching
        '
        Me.tsepStopSearching.Name = "tsepStopSearching"
        Me.tsepStopSearching.Size = New System.Drawing.Size(282, 6)
        Me.tsepStopSearching.Visible = False
        '
        'tsmStopSearching
        '
        Me.tsmStopSearching.Enabled = False
        Me.tsmStopSearching.Name = "tsmStopSearching"
        Me.tsmStopSearching.ShortcutKeyDisplayString = "Alt+X"
        Me.tsmStopSearching.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.tsmStopSearching.Size = New System.Drawing.Size(285, 22)
        Me.tsmStopSearching.Text = "Cancel Reporting  Period Search"
        Me.tsmStopSearching.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(282, 6)
        '
        'tsmClearRow
        '
        Me.tsmClearRow.Name = "tsmClearRow"
        Me.tsmClearRow.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmClearRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmClearRow.Size = New System.Drawing.Size(285, 22)
        Me.tsmClearRow.Text = "Clear Current Row"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(282, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeyDisplayString = "Shift+F5"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(285, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(285, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeyDisplayString = "F6"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(285, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeyDisplayString = "Shift+F6"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(285, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(282, 6)
        '
        'tsmRestoreDefaultColumnWidths
        '
        Me.tsmRestoreDefaultColumnWidths.Name = "tsmRestoreDefaultColumnWidths"
        Me.tsmRestoreDefaultColumnWidths.ShortcutKeyDisplayString = "Ctrl+W"
        Me.tsmRestoreDefaultColumnWidths.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tsmRestoreDefaultColumnWidths.Size = New System.Drawing.Size(285, 22)
        Me.tsmRestoreDefaultColumnWidths.Text = "Restore Default Column Widths"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeyDisplayString = "F11"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(285, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsmWindow
        '
        Me.tsmWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmCloseEmp, Me.tsmMinimize, Me.tsmJumpTo, Me.ToolStripSeparator5, Me.RearrangeAllScreensToolStripMenuItem})
        Me.tsmWindow.Name = "tsmWindow"
        Me.tsmWindow.Size = New System.Drawing.Size(63, 20)
        Me.tsmWindow.Text = "Window"
        Me.tsmWindow.Visible = False
        '
        'tsmShow
        '
        Me.tsmShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowThis, Me.tsmShowOthers})
        Me.tsmShow.Name = "tsmShow"
        Me.tsmShow.Size = New System.Drawing.Size(239, 22)
        Me.tsmShow.Text = "Show"
        '
        'tsmShowThis
        '
        Me.tsmShowThis.Name = "tsmShowThis"
        Me.tsmShowThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmShowThis.Text = "All Open Screens for this employee"
        '
        'tsmShowOthers
        '
        Me.tsmShowOthers.Name = "tsmShowOthers"
        Me.tsmShowOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmShowOthers.Text = "All Open Screens for other employees"
        '
        'tsmCloseEmp
        '
        Me.tsmCloseEmp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCloseEmpThis, Me.tsmCloseEmpOthers})
        Me.tsmCloseEmp.Name = "tsmCloseEmp"
        Me.tsmCloseEmp.Size = New System.Drawing.Size(239, 22)
        Me.tsmCloseEmp.Text = "Close"
        '
        'tsmCloseEmpThis
        '
        Me.tsmCloseEmpThis.Name = "tsmCloseEmpThis"
        Me.tsmCloseEmpThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmCloseEmpThis.Text = "All Open Screens for this employee"
        '
        'tsmCloseEmpOthers
        '
        Me.tsmCloseEmpOthers.Name = "tsmCloseEmpOthers"
        Me.tsmCloseEmpOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmCloseEmpOthers.Text = "All Open Screens for other employees"
        '
        'tsmMinimize
        '
        Me.tsmMinimize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMinimizeThis, Me.tsmMinimizeOthers})
        Me.tsmMinimize.Name = "tsmMinimize"
        Me.tsmMinimize.Size = New System.Drawing.Size(239, 22)
        Me.tsmMinimize.Text = "Minimize"
        '
        'tsmMinimizeThis
        '
        Me.tsmMinimizeThis.Name = "tsmMinimizeThis"
        Me.tsmMinimizeThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmMinimizeThis.Text = "All Open Screens for this employee"
        '
        'tsmMinimizeOthers
        '
        Me.tsmMinimizeOthers.Name = "tsmMinimizeOthers"
        Me.tsmMinimizeOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmMinimizeOthers.Text = "All Open Screens for other employees"
        '
        'tsmJumpTo
        '
        Me.tsmJumpTo.Name = "tsmJumpTo"
        Me.tsmJumpTo.Size = New System.Drawing.Size(239, 22)
        Me.tsmJumpTo.Text = "Switch to"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        '
        'tlStrpAc
        '
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator7, Me.tsbSearch, Me.ToolStripSeparator10, Me.tsbClearRow, Me.ToolStripSeparator1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator2, Me.tsbRestoreDefaultColumnWidths, Me.tsbPrintForm, Me.tsSepStopSearching, Me.tsbStopSearching})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(1009, 31)
        Me.tlStrpAc.TabIndex = 1
        Me.tlStrpAc.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(59, 28)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Close this Form"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(114, 28)
        Me.tsbSaveClose.Text = "Save and Close"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(64, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "ToolStripButton1"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClearRow
        '
        Me.tsbClearRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearRow.Image = CType(resources.GetObject("tsbClearRow.Image"), System.Drawing.Image)
        Me.tsbClearRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearRow.Name = "tsbClearRow"
        Me.tsbClearRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearRow.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.Image = CType(resources.GetObject("tsbFirst.Image"), System.Drawing.Image)
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(28, 28)
        Me.tsbFirst.ToolTipText = "First Record"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.Image = CType(resources.GetObject("tsbPrevious.Image"), System.Drawing.Image)
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(28, 28)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(28, 28)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.Image = CType(resources.GetObject("tsbLast.Image"), System.Drawing.Image)
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(28, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbRestoreDefaultColumnWidths
        '
        Me.tsbRestoreDefaultColumnWidths.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRestoreDefaultColumnWidths.Image = CType(resources.GetObject("tsbRestoreDefaultColumnWidths.Image"), System.Drawing.Image)
        Me.tsbRestoreDefaultColumnWidths.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRestoreDefaultColumnWidths.Name = "tsbRestoreDefaultColumnWidths"
        Me.tsbRestoreDefaultColumnWidths.Size = New System.Drawing.Size(28, 28)
        Me.tsbRestoreDefaultColumnWidths.Text = "ToolStripButton1"
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"), System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'tsSepStopSearching
        '
        Me.tsSepStopSearching.Name = "tsSepStopSearching"
        Me.tsSepStopSearching.Size = New System.Drawing.Size(6, 31)
        Me.tsSepStopSearching.Visible = False
        '
        'tsbStopSearching
        '
        Me.tsbStopSearching.Enabled = False
        Me.tsbStopSearching.Image = CType(resources.GetObject("tsbStopSearching.Image"), System.Drawing.Image)
        Me.tsbStopSearching.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStopSearching.Name = "tsbStopSearching"
        Me.tsbStopSearching.Size = New System.Drawing.Size(114, 28)
        Me.tsbStopSearching.Text = "Stop Searching"
        Me.tsbStopSearching.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnSSN)
        Me.GroupBox1.Controls.Add(Me.qlRetSys)
        Me.GroupBox1.Controls.Add(Me.qcboGender)
        Me.GroupBox1.Controls.Add(Me.qtxtEmpType)
        Me.GroupBox1.Controls.Add(Me.qtxtRetireName)
        Me.GroupBox1.Controls.Add(Me.qtxtDistrict)
        Me.GroupBox1.Controls.Add(Me.lblSSNCaption)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 79)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(989, 117)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(290, 46)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 13
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'qlRetSys
        '
        Me.qlRetSys.AutoSize = True
        Me.qlRetSys.BorderColor = System.Drawing.Color.Blue
        Me.qlRetSys.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRetSys.BorderWidth = 1.3!
        Me.qlRetSys.Location = New System.Drawing.Point(576, 22)
        Me.qlRetSys.Name = "qlRetSys"
        Me.qlRetSys.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRetSys.Size = New System.Drawing.Size(48, 13)
        Me.qlRetSys.TabIndex = 11
        Me.qlRetSys.Text = "(RS: *)  *"
        Me.qlRetSys.WillDrawBorder = True
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(214, 77)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(47, 21)
        Me.qcboGender.TabIndex = 10
        Me.qcboGender.TabStop = False
        '
        'qtxtEmpType
        '
        Me.qtxtEmpType.AllowNegativeNumbers = False
        Me.qtxtEmpType.AssociateLabel = Nothing
        Me.qtxtEmpType.AssociateLabelAutoSize = False
        Me.qtxtEmpType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEmpType.AssociateLabelPadding = 0
        Me.qtxtEmpType.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(214, 50)
        Me.qtxtEmpType.MoneyPrecision = 2
        Me.qtxtEmpType.Name = "qtxtEmpType"
        Me.qtxtEmpType.ReadOnly = True
        Me.qtxtEmpType.Size = New System.Drawing.Size(47, 20)
        Me.qtxtEmpType.TabIndex = 6
        Me.qtxtEmpType.TabStop = False
        '
        'qtxtRetireName
        '
        Me.qtxtRetireName.AllowNegativeNumbers = False
        Me.qtxtRetireName.AssociateLabel = Nothing
        Me.qtxtRetireName.AssociateLabelAutoSize = False
        Me.qtxtRetireName.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetireName.AssociateLabelPadding = 0
        Me.qtxtRetireName.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(378, 19)
        Me.qtxtRetireName.MoneyPrecision = 2
        Me.qtxtRetireName.Name = "qtxtRetireName"
        Me.qtxtRetireName.ReadOnly = True
        Me.qtxtRetireName.Size = New System.Drawing.Size(177, 20)
        Me.qtxtRetireName.TabIndex = 8
        Me.qtxtRetireName.TabStop = False
        '
        'qtxtDistrict
        '
        Me.qtxtDistrict.AllowNegativeNumbers = False
        Me.qtxtDistrict.AssociateLabel = Nothing
        Me.qtxtDistrict.AssociateLabelAutoSize = False
        Me.qtxtDistrict.AssociateLabelHighlightOnFocus = False
        Me.qtxtDistrict.AssociateLabelPadding = 0
        Me.qtxtDistrict.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(214, 19)
        Me.qtxtDistrict.MoneyPrecision = 2
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.TabIndex = 1
        Me.qtxtDistrict.TabStop = False
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(380, 53)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(38, 13)
        Me.lblSSNCaption.TabIndex = 2
        Me.lblSSNCaption.Text = "SSN : "
        Me.lblSSNCaption.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Gender :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(125, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Employee Type :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(280, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Retirement Name :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(166, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "District :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.qcboMonthID)
        Me.GroupBox2.Controls.Add(Me.qlMonthID)
        Me.GroupBox2.Controls.Add(Me.qcboMonth)
        Me.GroupBox2.Controls.Add(Me.btnRegressPeriod)
        Me.GroupBox2.Controls.Add(Me.qchkInactive)
        Me.GroupBox2.Controls.Add(Me.qgRetTrans)
        Me.GroupBox2.Controls.Add(Me.qtxtYear)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel2)
        Me.GroupBox2.Controls.Add(Me.qlRTStatus)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel4)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel3)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 202)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(989, 298)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Retirement Transactions"
        '
        'qcboMonthID
        '
        Me.qcboMonthID.AssociateLabel = Nothing
        Me.qcboMonthID.AssociateLabelAutoSize = False
        Me.qcboMonthID.AssociateLabelHighlightOnFocus = False
        Me.qcboMonthID.AssociateLabelPadding = 0
        Me.qcboMonthID.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcboMonthID.AssociateLabelText = Nothing
        Me.qcboMonthID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonthID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonthID.BackColor = System.Drawing.Color.White
        Me.qcboMonthID.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonthID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonthID.Editable = True
        Me.qcboMonthID.FormattingEnabled = True
        Me.qcboMonthID.GrowOnGotFocus = False
        Me.qcboMonthID.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.qcboMonthID.HasAssociateLabel = False
        Me.qcboMonthID.IsMasterFile = False
        Me.qcboMonthID.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.qcboMonthID.Location = New System.Drawing.Point(500, 36)
        Me.qcboMonthID.Name = "qcboMonthID"
        Me.qcboMonthID.Size = New System.Drawing.Size(165, 21)
        Me.qcboMonthID.TabIndex = 8
        '
        'qlMonthID
        '
        Me.qlMonthID.BorderColor = System.Drawing.Color.Blue
        Me.qlMonthID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMonthID.BorderWidth = 1.3!
        Me.qlMonthID.Location = New System.Drawing.Point(433, 40)
        Me.qlMonthID.Name = "qlMonthID"
        Me.qlMonthID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMonthID.Size = New System.Drawing.Size(64, 16)
        Me.qlMonthID.TabIndex = 7
        Me.qlMonthID.Text = "Month ID:"
        Me.qlMonthID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMonthID.WillDrawBorder = True
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcboMonth.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Items.AddRange(New Object() {"July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May", "June", "EOY Supplemental"})
        Me.qcboMonth.Location = New System.Drawing.Point(310, 36)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(117, 21)
        Me.qcboMonth.TabIndex = 6
        '
        'btnRegressPeriod
        '
        Me.btnRegressPeriod.Location = New System.Drawing.Point(25, 16)
        Me.btnRegressPeriod.Name = "btnRegressPeriod"
        Me.btnRegressPeriod.Size = New System.Drawing.Size(120, 48)
        Me.btnRegressPeriod.TabIndex = 0
        Me.btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
        Me.ToolTip1.SetToolTip(Me.btnRegressPeriod, "Start an automatic search for an Open or Reopened period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "starting with one month earlier than" & _
                " the year and month entered." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Month and year will decrem" & _
                "ent  to a minimum of 01/1900.")
        Me.btnRegressPeriod.UseVisualStyleBackColor = True
        '
        'qchkInactive
        '
        Me.qchkInactive.AutoSize = True
        Me.qchkInactive.Editable = True
        Me.qchkInactive.Location = New System.Drawing.Point(310, 15)
        Me.qchkInactive.Name = "qchkInactive"
        Me.qchkInactive.Size = New System.Drawing.Size(168, 17)
        Me.qchkInactive.TabIndex = 2
        Me.qchkInactive.Text = "Show &Inactive also (read only)"
        Me.qchkInactive.UseVisualStyleBackColor = True
        '
        'qgRetTrans
        '
        Me.qgRetTrans.AllowAddNew = True
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgRetTrans.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.qgRetTrans.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgRetTrans.AutoTabInReadOnlyCell = False
        Me.qgRetTrans.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRetTrans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgRetTrans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgRetTrans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRowNumber, Me.colSeqNo, Me.colStatus, Me.colMembCode, Me.colRetAcctCode, Me.colUnits, Me.colRetBaseSalary, Me.colRetPayCode, Me.colRetGross, Me.colRetContCode, Me.colRetRate, Me.colRetContAmt, Me.colBoContRate, Me.colBoContAmt, Me.colServBeganDate, Me.colServEndedDate, Me.colWrNo, Me.colAuditID, Me.colAuditDate, Me.colAuditTime, Me.colSort})
        Me.qgRetTrans.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.UnBound
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRetTrans.DefaultCellStyle = DataGridViewCellStyle24
        Me.qgRetTrans.Editable = False
        Me.qgRetTrans.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgRetTrans.FileSaveLocation = Nothing
        Me.qgRetTrans.GlobalGLDSYSDistrict = Nothing
        Me.qgRetTrans.GridBold = False
        Me.qgRetTrans.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRetTrans.GrowingCombo = False
        Me.qgRetTrans.HeaderBold = False
        Me.qgRetTrans.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRetTrans.ImportBypassRowsWithDuplicateData = False
        Me.qgRetTrans.ImportColumns = TELTANORSystem.GUI.Controls.TELTANORGridNET.ImportColumnsType.AllColumns
        Me.qgRetTrans.ImportMaximumRows = 10000
        Me.qgRetTrans.ImportProcessEveryAcctLine = False
        Me.qgRetTrans.InterceptTabs = True
        Me.qgRetTrans.JustCalculateNoOfPages = False
        Me.qgRetTrans.Location = New System.Drawing.Point(7, 70)
        Me.qgRetTrans.MultiSelect = False
        Me.qgRetTrans.Name = "qgRetTrans"
        Me.qgRetTrans.Persistence = False
        Me.qgRetTrans.PresetNewAccountClassColumnWithWildCards = False
        Me.qgRetTrans.ProcessBackTabKeyPressed = False
        Me.qgRetTrans.RowHeight = 22
        Me.qgRetTrans.Size = New System.Drawing.Size(975, 222)
        Me.qgRetTrans.SmartCombo = False
        Me.qgRetTrans.TabIndex = 11
        Me.qgRetTrans.WordWrap = True
        '
        'colRowNumber
        '
        Me.colRowNumber.HeaderText = "Row#"
        Me.colRowNumber.Name = "colRowNumber"
        Me.colRowNumber.ReadOnly = True
        Me.colRowNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRowNumber.Visible = False
        Me.colRowNumber.Width = 45
        '
        'colSeqNo
        '
        Me.colSeqNo.HeaderText = "Seq#"
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.ReadOnly = True
        Me.colSeqNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSeqNo.Visible = False
        Me.colSeqNo.Width = 45
        '
        'colStatus
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle3
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatus.Width = 47
        '
        'colMembCode
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMembCode.DefaultCellStyle = DataGridViewCellStyle5
        Me.colMembCode.HeaderText = "Mc Code"
        Me.colMembCode.MaxInputLength = 2
        Me.colMembCode.Name = "colMembCode"
        Me.colMembCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMembCode.Width = 48
        '
        'colRetAcctCode
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRetAcctCode.DefaultCellStyle = DataGridViewCellStyle7
        Me.colRetAcctCode.HeaderText = "Acct Code"
        Me.colRetAcctCode.MaxInputLength = 2
        Me.colRetAcctCode.Name = "colRetAcctCode"
        Me.colRetAcctCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetAcctCode.Width = 43
        '
        'colUnits
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colUnits.DefaultCellStyle = DataGridViewCellStyle8
        Me.colUnits.HeaderText = "Units"
        Me.colUnits.MaxInputLength = 6
        Me.colUnits.Name = "colUnits"
        Me.colUnits.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colUnits.Width = 38
        '
        'colRetBaseSalary
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRetBaseSalary.DefaultCellStyle = DataGridViewCellStyle9
        Me.colRetBaseSalary.HeaderText = "Pay Rate"
        Me.colRetBaseSalary.MaxInputLength = 9
        Me.colRetBaseSalary.Name = "colRetBaseSalary"
        Me.colRetBaseSalary.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetBaseSalary.Width = 58
        '
        'colRetPayCode
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRetPayCode.DefaultCellStyle = DataGridViewCellStyle10
        Me.colRetPayCode.HeaderText = "Pay Code"
        Me.colRetPayCode.MaxInputLength = 2
        Me.colRetPayCode.Name = "colRetPayCode"
        Me.colRetPayCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetPayCode.Width = 36
        '
        'colRetGross
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRetGross.DefaultCellStyle = DataGridViewCellStyle11
        Me.colRetGross.HeaderText = "Earnings"
        Me.colRetGross.MaxInputLength = 9
        Me.colRetGross.Name = "colRetGross"
        Me.colRetGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetGross.Width = 57
        '
        'colRetContCode
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRetContCode.DefaultCellStyle = DataGridViewCellStyle12
        Me.colRetContCode.HeaderText = "Contrib Code"
        Me.colRetContCode.MaxInputLength = 2
        Me.colRetContCode.Name = "colRetContCode"
        Me.colRetContCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetContCode.Width = 71
        '
        'colRetRate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRetRate.DefaultCellStyle = DataGridViewCellStyle13
        Me.colRetRate.HeaderText = "Taxed Contrib Rate"
        Me.colRetRate.MaxInputLength = 5
        Me.colRetRate.Name = "colRetRate"
        Me.colRetRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetRate.Width = 92
        '
        'colRetContAmt
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRetContAmt.DefaultCellStyle = DataGridViewCellStyle14
        Me.colRetContAmt.HeaderText = "Taxed Contrib Amt"
        Me.colRetContAmt.MaxInputLength = 9
        Me.colRetContAmt.Name = "colRetContAmt"
        Me.colRetContAmt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetContAmt.Width = 88
        '
        'colBoContRate
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colBoContRate.DefaultCellStyle = DataGridViewCellStyle15
        Me.colBoContRate.HeaderText = "Pre-tax Contrib Rate"
        Me.colBoContRate.MaxInputLength = 5
        Me.colBoContRate.Name = "colBoContRate"
        Me.colBoContRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBoContRate.Width = 92
        '
        'colBoContAmt
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBoContAmt.DefaultCellStyle = DataGridViewCellStyle16
        Me.colBoContAmt.HeaderText = "Pre-tax Contrib Amt"
        Me.colBoContAmt.MaxInputLength = 9
        Me.colBoContAmt.Name = "colBoContAmt"
        Me.colBoContAmt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBoContAmt.Width = 88
        '
        'colServBeganDate
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colServBeganDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.colServBeganDate.HeaderText = "Service Began"
        Me.colServBeganDate.Name = "colServBeganDate"
        Me.colServBeganDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colServBeganDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colServEndedDate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colServEndedDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.colServEndedDate.HeaderText = "Service Ended"
        Me.colServEndedDate.Name = "colServEndedDate"
        Me.colServEndedDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colServEndedDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colWrNo
        '
        Me.colWrNo.HeaderText = "Wr #"
        Me.colWrNo.MaxInputLength = 8
        Me.colWrNo.Name = "colWrNo"
        Me.colWrNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colWrNo.Width = 60
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Width = 77
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditDate.Width = 68
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Audit Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditTime.Width = 70
        '
        'colSort
        '
        Me.colSort.HeaderText = "Sort"
        Me.colSort.Name = "colSort"
        Me.colSort.ReadOnly = True
        Me.colSort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSort.Width = 32
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(214, 36)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(40, 20)
        Me.qtxtYear.TabIndex = 4
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(270, 39)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(37, 13)
        Me.TeltanorLabel2.TabIndex = 5
        Me.TeltanorLabel2.Text = "&Month"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qlRTStatus
        '
        Me.qlRTStatus.AutoSize = True
        Me.qlRTStatus.BorderColor = System.Drawing.Color.Blue
        Me.qlRTStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRTStatus.BorderWidth = 1.3!
        Me.qlRTStatus.Location = New System.Drawing.Point(714, 39)
        Me.qlRTStatus.Name = "qlRTStatus"
        Me.qlRTStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRTStatus.Size = New System.Drawing.Size(40, 13)
        Me.qlRTStatus.TabIndex = 10
        Me.qlRTStatus.Text = "Status:"
        Me.qlRTStatus.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(671, 39)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel4.TabIndex = 9
        Me.TeltanorLabel4.Text = "Status:"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(182, 16)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(86, 13)
        Me.TeltanorLabel3.TabIndex = 1
        Me.TeltanorLabel3.Text = "Reporting Period"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(182, 39)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel1.TabIndex = 3
        Me.TeltanorLabel1.Text = "&Year"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TELNEZA PERS Information"
        '
        'frmSTRSData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 530)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(726, 428)
        Me.Name = "frmSTRSData"
        Me.Text = "STRS Data (CARTRS)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.qgRetTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
