Partial Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSTRSLoad))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRecentJobs = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewJobScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSubmit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmpThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmpOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimizeThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimizeOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmJumpTo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbSubmit = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.qcboMonthID = New QSSSystem.GUI.Controls.QSSComboBox
        Me.qlMonthID = New QSSSystem.GUI.Controls.QSSLabel
        Me.lblStatus = New QSSSystem.GUI.Controls.QSSLabel
        Me.QssLabel3 = New QSSSystem.GUI.Controls.QSSLabel
        Me.qtbPayHist25 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist24 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist23 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist22 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist21 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist20 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist19 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist18 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist17 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist16 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist15 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist14 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist13 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist12 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist11 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist10 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist09 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist08 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist07 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist06 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist05 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist04 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist03 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbPayHist02 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.QssLabel4 = New QSSSystem.GUI.Controls.QSSLabel
        Me.qtbPayHist01 = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qcboMonth = New QSSSystem.GUI.Controls.QSSComboBox
        Me.qtxtYear = New QSSSystem.GUI.Controls.QSSTextBox
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpEarningsFrom = New QSSSystem.GUI.Controls.QSSDateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpEarningsTo = New QSSSystem.GUI.Controls.QSSDateTimePicker
        Me.dtpArrearsFrom = New QSSSystem.GUI.Controls.QSSDateTimePicker
        Me.dtpArrearsTo = New QSSSystem.GUI.Controls.QSSDateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions, Me.tsmWindow})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(645, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRecentJobs, Me.ViewJobScriptToolStripMenuItem, Me.ToolStripSeparator8, Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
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
        'ViewJobScriptToolStripMenuItem
        '
        Me.ViewJobScriptToolStripMenuItem.Name = "ViewJobScriptToolStripMenuItem"
        Me.ViewJobScriptToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ViewJobScriptToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.ViewJobScriptToolStripMenuItem.Text = "View Job Script "
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(282, 6)
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(285, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSubmit, Me.ToolStripSeparator3, Me.tsmSearch, Me.ToolStripSeparator4, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSubmit
        '
        Me.tsmSubmit.Name = "tsmSubmit"
        Me.tsmSubmit.ShortcutKeyDisplayString = "Ctrl+S"
        Me.tsmSubmit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSubmit.Size = New System.Drawing.Size(292, 22)
        Me.tsmSubmit.Text = "Submit"
        Me.tsmSubmit.ToolTipText = "Submit Job for Processing"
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
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(292, 22)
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
        Me.tsmJumpTo.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        Me.RearrangeAllScreensToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSubmit, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbSearch, Me.ToolStripSeparator2, Me.ToolStripSeparator7, Me.tsbPrintForm, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(645, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSubmit
        '
        Me.tsbSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSubmit.Image = CType(resources.GetObject("tsbSubmit.Image"), System.Drawing.Image)
        Me.tsbSubmit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmit.Name = "tsbSubmit"
        Me.tsbSubmit.Size = New System.Drawing.Size(73, 28)
        Me.tsbSubmit.Text = "Submit"
        Me.tsbSubmit.ToolTipText = "Submit Job for Processing [Ctrl+S]"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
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
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator2.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.qcboMonthID)
        Me.GroupBox1.Controls.Add(Me.qlMonthID)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.QssLabel3)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist25)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist24)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist23)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist22)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist21)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist20)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist19)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist18)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist17)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist16)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist15)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist14)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist13)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist12)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist11)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist10)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist09)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist08)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist07)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist06)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist05)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist04)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist03)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist02)
        Me.GroupBox1.Controls.Add(Me.QssLabel4)
        Me.GroupBox1.Controls.Add(Me.qtbPayHist01)
        Me.GroupBox1.Controls.Add(Me.qcboMonth)
        Me.GroupBox1.Controls.Add(Me.qtxtYear)
        Me.GroupBox1.Controls.Add(Me.QssLabel2)
        Me.GroupBox1.Controls.Add(Me.QssLabel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 412)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'qcboMonthID
        '
        Me.qcboMonthID.AssociateLabel = Nothing
        Me.qcboMonthID.AssociateLabelAutoSize = False
        Me.qcboMonthID.AssociateLabelHighlightOnFocus = False
        Me.qcboMonthID.AssociateLabelPadding = 0
        Me.qcboMonthID.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qcboMonthID.AssociateLabelText = Nothing
        Me.qcboMonthID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonthID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonthID.BackColor = System.Drawing.Color.White
        Me.qcboMonthID.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonthID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonthID.Editable = True
        Me.qcboMonthID.FormattingEnabled = True
        Me.qcboMonthID.GrowOnGotFocus = False
        Me.qcboMonthID.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.qcboMonthID.HasAssociateLabel = False
        Me.qcboMonthID.IsMasterFile = False
        Me.qcboMonthID.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.qcboMonthID.Location = New System.Drawing.Point(444, 52)
        Me.qcboMonthID.Name = "qcboMonthID"
        Me.qcboMonthID.Size = New System.Drawing.Size(165, 21)
        Me.qcboMonthID.TabIndex = 6
        '
        'qlMonthID
        '
        Me.qlMonthID.BorderColor = System.Drawing.Color.Blue
        Me.qlMonthID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMonthID.BorderWidth = 1.3!
        Me.qlMonthID.Location = New System.Drawing.Point(377, 56)
        Me.qlMonthID.Name = "qlMonthID"
        Me.qlMonthID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMonthID.Size = New System.Drawing.Size(64, 16)
        Me.qlMonthID.TabIndex = 5
        Me.qlMonthID.Text = "Month ID:"
        Me.qlMonthID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMonthID.WillDrawBorder = True
        '
        'lblStatus
        '
        Me.lblStatus.BorderColor = System.Drawing.Color.Blue
        Me.lblStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblStatus.BorderWidth = 1.3!
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(210, 366)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Size = New System.Drawing.Size(231, 16)
        Me.lblStatus.TabIndex = 39
        Me.lblStatus.Text = "Reporting Period Status:"
        Me.lblStatus.WillDrawBorder = True
        '
        'QssLabel3
        '
        Me.QssLabel3.AutoSize = True
        Me.QssLabel3.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel3.BorderWidth = 1.3!
        Me.QssLabel3.Location = New System.Drawing.Point(241, 16)
        Me.QssLabel3.Name = "QssLabel3"
        Me.QssLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel3.Size = New System.Drawing.Size(146, 13)
        Me.QssLabel3.TabIndex = 0
        Me.QssLabel3.Text = "Load STRS Data from Payroll"
        Me.QssLabel3.WillDrawBorder = True
        '
        'qtbPayHist25
        '
        Me.qtbPayHist25.AllowNegativeNumbers = False
        Me.qtbPayHist25.AssociateLabel = Nothing
        Me.qtbPayHist25.AssociateLabelAutoSize = False
        Me.qtbPayHist25.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist25.AssociateLabelPadding = 0
        Me.qtbPayHist25.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist25.AssociateLabelText = Nothing
        Me.qtbPayHist25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist25.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist25.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist25.ChangeBackColorOnFocus = True
        Me.qtbPayHist25.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist25.Editable = True
        Me.qtbPayHist25.EnforceLowerCase = False
        Me.qtbPayHist25.EnforceNormalCase = False
        Me.qtbPayHist25.EnforceUpperCase = False
        Me.qtbPayHist25.HasAssociateLabel = False
        Me.qtbPayHist25.Location = New System.Drawing.Point(468, 320)
        Me.qtbPayHist25.MaxLength = 10
        Me.qtbPayHist25.MoneyPrecision = 0
        Me.qtbPayHist25.Name = "qtbPayHist25"
        Me.qtbPayHist25.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist25.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.qtbPayHist25, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist24
        '
        Me.qtbPayHist24.AllowNegativeNumbers = False
        Me.qtbPayHist24.AssociateLabel = Nothing
        Me.qtbPayHist24.AssociateLabelAutoSize = False
        Me.qtbPayHist24.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist24.AssociateLabelPadding = 0
        Me.qtbPayHist24.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist24.AssociateLabelText = Nothing
        Me.qtbPayHist24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist24.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist24.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist24.ChangeBackColorOnFocus = True
        Me.qtbPayHist24.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist24.Editable = True
        Me.qtbPayHist24.EnforceLowerCase = False
        Me.qtbPayHist24.EnforceNormalCase = False
        Me.qtbPayHist24.EnforceUpperCase = False
        Me.qtbPayHist24.HasAssociateLabel = False
        Me.qtbPayHist24.Location = New System.Drawing.Point(368, 320)
        Me.qtbPayHist24.MaxLength = 10
        Me.qtbPayHist24.MoneyPrecision = 0
        Me.qtbPayHist24.Name = "qtbPayHist24"
        Me.qtbPayHist24.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist24.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.qtbPayHist24, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist23
        '
        Me.qtbPayHist23.AllowNegativeNumbers = False
        Me.qtbPayHist23.AssociateLabel = Nothing
        Me.qtbPayHist23.AssociateLabelAutoSize = False
        Me.qtbPayHist23.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist23.AssociateLabelPadding = 0
        Me.qtbPayHist23.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist23.AssociateLabelText = Nothing
        Me.qtbPayHist23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist23.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist23.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist23.ChangeBackColorOnFocus = True
        Me.qtbPayHist23.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist23.Editable = True
        Me.qtbPayHist23.EnforceLowerCase = False
        Me.qtbPayHist23.EnforceNormalCase = False
        Me.qtbPayHist23.EnforceUpperCase = False
        Me.qtbPayHist23.HasAssociateLabel = False
        Me.qtbPayHist23.Location = New System.Drawing.Point(268, 320)
        Me.qtbPayHist23.MaxLength = 10
        Me.qtbPayHist23.MoneyPrecision = 0
        Me.qtbPayHist23.Name = "qtbPayHist23"
        Me.qtbPayHist23.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist23.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.qtbPayHist23, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist22
        '
        Me.qtbPayHist22.AllowNegativeNumbers = False
        Me.qtbPayHist22.AssociateLabel = Nothing
        Me.qtbPayHist22.AssociateLabelAutoSize = False
        Me.qtbPayHist22.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist22.AssociateLabelPadding = 0
        Me.qtbPayHist22.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist22.AssociateLabelText = Nothing
        Me.qtbPayHist22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist22.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist22.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist22.ChangeBackColorOnFocus = True
        Me.qtbPayHist22.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist22.Editable = True
        Me.qtbPayHist22.EnforceLowerCase = False
        Me.qtbPayHist22.EnforceNormalCase = False
        Me.qtbPayHist22.EnforceUpperCase = False
        Me.qtbPayHist22.HasAssociateLabel = False
        Me.qtbPayHist22.Location = New System.Drawing.Point(168, 320)
        Me.qtbPayHist22.MaxLength = 10
        Me.qtbPayHist22.MoneyPrecision = 0
        Me.qtbPayHist22.Name = "qtbPayHist22"
        Me.qtbPayHist22.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist22.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.qtbPayHist22, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist21
        '
        Me.qtbPayHist21.AllowNegativeNumbers = False
        Me.qtbPayHist21.AssociateLabel = Nothing
        Me.qtbPayHist21.AssociateLabelAutoSize = False
        Me.qtbPayHist21.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist21.AssociateLabelPadding = 0
        Me.qtbPayHist21.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist21.AssociateLabelText = Nothing
        Me.qtbPayHist21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist21.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist21.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist21.ChangeBackColorOnFocus = True
        Me.qtbPayHist21.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist21.Editable = True
        Me.qtbPayHist21.EnforceLowerCase = False
        Me.qtbPayHist21.EnforceNormalCase = False
        Me.qtbPayHist21.EnforceUpperCase = False
        Me.qtbPayHist21.HasAssociateLabel = False
        Me.qtbPayHist21.Location = New System.Drawing.Point(68, 320)
        Me.qtbPayHist21.MaxLength = 10
        Me.qtbPayHist21.MoneyPrecision = 0
        Me.qtbPayHist21.Name = "qtbPayHist21"
        Me.qtbPayHist21.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist21.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.qtbPayHist21, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist20
        '
        Me.qtbPayHist20.AllowNegativeNumbers = False
        Me.qtbPayHist20.AssociateLabel = Nothing
        Me.qtbPayHist20.AssociateLabelAutoSize = False
        Me.qtbPayHist20.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist20.AssociateLabelPadding = 0
        Me.qtbPayHist20.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist20.AssociateLabelText = Nothing
        Me.qtbPayHist20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist20.ChangeBackColorOnFocus = True
        Me.qtbPayHist20.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist20.Editable = True
        Me.qtbPayHist20.EnforceLowerCase = False
        Me.qtbPayHist20.EnforceNormalCase = False
        Me.qtbPayHist20.EnforceUpperCase = False
        Me.qtbPayHist20.HasAssociateLabel = False
        Me.qtbPayHist20.Location = New System.Drawing.Point(468, 294)
        Me.qtbPayHist20.MaxLength = 10
        Me.qtbPayHist20.MoneyPrecision = 0
        Me.qtbPayHist20.Name = "qtbPayHist20"
        Me.qtbPayHist20.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist20.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.qtbPayHist20, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist19
        '
        Me.qtbPayHist19.AllowNegativeNumbers = False
        Me.qtbPayHist19.AssociateLabel = Nothing
        Me.qtbPayHist19.AssociateLabelAutoSize = False
        Me.qtbPayHist19.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist19.AssociateLabelPadding = 0
        Me.qtbPayHist19.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist19.AssociateLabelText = Nothing
        Me.qtbPayHist19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist19.ChangeBackColorOnFocus = True
        Me.qtbPayHist19.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist19.Editable = True
        Me.qtbPayHist19.EnforceLowerCase = False
        Me.qtbPayHist19.EnforceNormalCase = False
        Me.qtbPayHist19.EnforceUpperCase = False
        Me.qtbPayHist19.HasAssociateLabel = False
        Me.qtbPayHist19.Location = New System.Drawing.Point(368, 294)
        Me.qtbPayHist19.MaxLength = 10
        Me.qtbPayHist19.MoneyPrecision = 0
        Me.qtbPayHist19.Name = "qtbPayHist19"
        Me.qtbPayHist19.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist19.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.qtbPayHist19, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist18
        '
        Me.qtbPayHist18.AllowNegativeNumbers = False
        Me.qtbPayHist18.AssociateLabel = Nothing
        Me.qtbPayHist18.AssociateLabelAutoSize = False
        Me.qtbPayHist18.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist18.AssociateLabelPadding = 0
        Me.qtbPayHist18.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist18.AssociateLabelText = Nothing
        Me.qtbPayHist18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist18.ChangeBackColorOnFocus = True
        Me.qtbPayHist18.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist18.Editable = True
        Me.qtbPayHist18.EnforceLowerCase = False
        Me.qtbPayHist18.EnforceNormalCase = False
        Me.qtbPayHist18.EnforceUpperCase = False
        Me.qtbPayHist18.HasAssociateLabel = False
        Me.qtbPayHist18.Location = New System.Drawing.Point(268, 294)
        Me.qtbPayHist18.MaxLength = 10
        Me.qtbPayHist18.MoneyPrecision = 0
        Me.qtbPayHist18.Name = "qtbPayHist18"
        Me.qtbPayHist18.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist18.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.qtbPayHist18, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist17
        '
        Me.qtbPayHist17.AllowNegativeNumbers = False
        Me.qtbPayHist17.AssociateLabel = Nothing
        Me.qtbPayHist17.AssociateLabelAutoSize = False
        Me.qtbPayHist17.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist17.AssociateLabelPadding = 0
        Me.qtbPayHist17.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist17.AssociateLabelText = Nothing
        Me.qtbPayHist17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist17.ChangeBackColorOnFocus = True
        Me.qtbPayHist17.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist17.Editable = True
        Me.qtbPayHist17.EnforceLowerCase = False
        Me.qtbPayHist17.EnforceNormalCase = False
        Me.qtbPayHist17.EnforceUpperCase = False
        Me.qtbPayHist17.HasAssociateLabel = False
        Me.qtbPayHist17.Location = New System.Drawing.Point(168, 294)
        Me.qtbPayHist17.MaxLength = 10
        Me.qtbPayHist17.MoneyPrecision = 0
        Me.qtbPayHist17.Name = "qtbPayHist17"
        Me.qtbPayHist17.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist17.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.qtbPayHist17, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist16
        '
        Me.qtbPayHist16.AllowNegativeNumbers = False
        Me.qtbPayHist16.AssociateLabel = Nothing
        Me.qtbPayHist16.AssociateLabelAutoSize = False
        Me.qtbPayHist16.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist16.AssociateLabelPadding = 0
        Me.qtbPayHist16.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist16.AssociateLabelText = Nothing
        Me.qtbPayHist16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist16.ChangeBackColorOnFocus = True
        Me.qtbPayHist16.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist16.Editable = True
        Me.qtbPayHist16.EnforceLowerCase = False
        Me.qtbPayHist16.EnforceNormalCase = False
        Me.qtbPayHist16.EnforceUpperCase = False
        Me.qtbPayHist16.HasAssociateLabel = False
        Me.qtbPayHist16.Location = New System.Drawing.Point(68, 294)
        Me.qtbPayHist16.MaxLength = 10
        Me.qtbPayHist16.MoneyPrecision = 0
        Me.qtbPayHist16.Name = "qtbPayHist16"
        Me.qtbPayHist16.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist16.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.qtbPayHist16, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist15
        '
        Me.qtbPayHist15.AllowNegativeNumbers = False
        Me.qtbPayHist15.AssociateLabel = Nothing
        Me.qtbPayHist15.AssociateLabelAutoSize = False
        Me.qtbPayHist15.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist15.AssociateLabelPadding = 0
        Me.qtbPayHist15.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist15.AssociateLabelText = Nothing
        Me.qtbPayHist15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist15.ChangeBackColorOnFocus = True
        Me.qtbPayHist15.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist15.Editable = True
        Me.qtbPayHist15.EnforceLowerCase = False
        Me.qtbPayHist15.EnforceNormalCase = False
        Me.qtbPayHist15.EnforceUpperCase = False
        Me.qtbPayHist15.HasAssociateLabel = False
        Me.qtbPayHist15.Location = New System.Drawing.Point(468, 268)
        Me.qtbPayHist15.MaxLength = 10
        Me.qtbPayHist15.MoneyPrecision = 0
        Me.qtbPayHist15.Name = "qtbPayHist15"
        Me.qtbPayHist15.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist15.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.qtbPayHist15, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist14
        '
        Me.qtbPayHist14.AllowNegativeNumbers = False
        Me.qtbPayHist14.AssociateLabel = Nothing
        Me.qtbPayHist14.AssociateLabelAutoSize = False
        Me.qtbPayHist14.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist14.AssociateLabelPadding = 0
        Me.qtbPayHist14.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist14.AssociateLabelText = Nothing
        Me.qtbPayHist14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist14.ChangeBackColorOnFocus = True
        Me.qtbPayHist14.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist14.Editable = True
        Me.qtbPayHist14.EnforceLowerCase = False
        Me.qtbPayHist14.EnforceNormalCase = False
        Me.qtbPayHist14.EnforceUpperCase = False
        Me.qtbPayHist14.HasAssociateLabel = False
        Me.qtbPayHist14.Location = New System.Drawing.Point(368, 268)
        Me.qtbPayHist14.MaxLength = 10
        Me.qtbPayHist14.MoneyPrecision = 0
        Me.qtbPayHist14.Name = "qtbPayHist14"
        Me.qtbPayHist14.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist14.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.qtbPayHist14, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist13
        '
        Me.qtbPayHist13.AllowNegativeNumbers = False
        Me.qtbPayHist13.AssociateLabel = Nothing
        Me.qtbPayHist13.AssociateLabelAutoSize = False
        Me.qtbPayHist13.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist13.AssociateLabelPadding = 0
        Me.qtbPayHist13.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist13.AssociateLabelText = Nothing
        Me.qtbPayHist13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist13.ChangeBackColorOnFocus = True
        Me.qtbPayHist13.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist13.Editable = True
        Me.qtbPayHist13.EnforceLowerCase = False
        Me.qtbPayHist13.EnforceNormalCase = False
        Me.qtbPayHist13.EnforceUpperCase = False
        Me.qtbPayHist13.HasAssociateLabel = False
        Me.qtbPayHist13.Location = New System.Drawing.Point(268, 268)
        Me.qtbPayHist13.MaxLength = 10
        Me.qtbPayHist13.MoneyPrecision = 0
        Me.qtbPayHist13.Name = "qtbPayHist13"
        Me.qtbPayHist13.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist13.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.qtbPayHist13, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist12
        '
        Me.qtbPayHist12.AllowNegativeNumbers = False
        Me.qtbPayHist12.AssociateLabel = Nothing
        Me.qtbPayHist12.AssociateLabelAutoSize = False
        Me.qtbPayHist12.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist12.AssociateLabelPadding = 0
        Me.qtbPayHist12.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist12.AssociateLabelText = Nothing
        Me.qtbPayHist12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist12.ChangeBackColorOnFocus = True
        Me.qtbPayHist12.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist12.Editable = True
        Me.qtbPayHist12.EnforceLowerCase = False
        Me.qtbPayHist12.EnforceNormalCase = False
        Me.qtbPayHist12.EnforceUpperCase = False
        Me.qtbPayHist12.HasAssociateLabel = False
        Me.qtbPayHist12.Location = New System.Drawing.Point(168, 268)
        Me.qtbPayHist12.MaxLength = 10
        Me.qtbPayHist12.MoneyPrecision = 0
        Me.qtbPayHist12.Name = "qtbPayHist12"
        Me.qtbPayHist12.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist12.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.qtbPayHist12, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist11
        '
        Me.qtbPayHist11.AllowNegativeNumbers = False
        Me.qtbPayHist11.AssociateLabel = Nothing
        Me.qtbPayHist11.AssociateLabelAutoSize = False
        Me.qtbPayHist11.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist11.AssociateLabelPadding = 0
        Me.qtbPayHist11.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist11.AssociateLabelText = Nothing
        Me.qtbPayHist11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist11.ChangeBackColorOnFocus = True
        Me.qtbPayHist11.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist11.Editable = True
        Me.qtbPayHist11.EnforceLowerCase = False
        Me.qtbPayHist11.EnforceNormalCase = False
        Me.qtbPayHist11.EnforceUpperCase = False
        Me.qtbPayHist11.HasAssociateLabel = False
        Me.qtbPayHist11.Location = New System.Drawing.Point(68, 268)
        Me.qtbPayHist11.MaxLength = 10
        Me.qtbPayHist11.MoneyPrecision = 0
        Me.qtbPayHist11.Name = "qtbPayHist11"
        Me.qtbPayHist11.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist11.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.qtbPayHist11, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist10
        '
        Me.qtbPayHist10.AllowNegativeNumbers = False
        Me.qtbPayHist10.AssociateLabel = Nothing
        Me.qtbPayHist10.AssociateLabelAutoSize = False
        Me.qtbPayHist10.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist10.AssociateLabelPadding = 0
        Me.qtbPayHist10.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist10.AssociateLabelText = Nothing
        Me.qtbPayHist10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist10.ChangeBackColorOnFocus = True
        Me.qtbPayHist10.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist10.Editable = True
        Me.qtbPayHist10.EnforceLowerCase = False
        Me.qtbPayHist10.EnforceNormalCase = False
        Me.qtbPayHist10.EnforceUpperCase = False
        Me.qtbPayHist10.HasAssociateLabel = False
        Me.qtbPayHist10.Location = New System.Drawing.Point(468, 242)
        Me.qtbPayHist10.MaxLength = 10
        Me.qtbPayHist10.MoneyPrecision = 0
        Me.qtbPayHist10.Name = "qtbPayHist10"
        Me.qtbPayHist10.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist10.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.qtbPayHist10, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist09
        '
        Me.qtbPayHist09.AllowNegativeNumbers = False
        Me.qtbPayHist09.AssociateLabel = Nothing
        Me.qtbPayHist09.AssociateLabelAutoSize = False
        Me.qtbPayHist09.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist09.AssociateLabelPadding = 0
        Me.qtbPayHist09.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist09.AssociateLabelText = Nothing
        Me.qtbPayHist09.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist09.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist09.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist09.ChangeBackColorOnFocus = True
        Me.qtbPayHist09.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist09.Editable = True
        Me.qtbPayHist09.EnforceLowerCase = False
        Me.qtbPayHist09.EnforceNormalCase = False
        Me.qtbPayHist09.EnforceUpperCase = False
        Me.qtbPayHist09.HasAssociateLabel = False
        Me.qtbPayHist09.Location = New System.Drawing.Point(368, 242)
        Me.qtbPayHist09.MaxLength = 10
        Me.qtbPayHist09.MoneyPrecision = 0
        Me.qtbPayHist09.Name = "qtbPayHist09"
        Me.qtbPayHist09.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist09.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.qtbPayHist09, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist08
        '
        Me.qtbPayHist08.AllowNegativeNumbers = False
        Me.qtbPayHist08.AssociateLabel = Nothing
        Me.qtbPayHist08.AssociateLabelAutoSize = False
        Me.qtbPayHist08.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist08.AssociateLabelPadding = 0
        Me.qtbPayHist08.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist08.AssociateLabelText = Nothing
        Me.qtbPayHist08.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist08.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist08.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist08.ChangeBackColorOnFocus = True
        Me.qtbPayHist08.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist08.Editable = True
        Me.qtbPayHist08.EnforceLowerCase = False
        Me.qtbPayHist08.EnforceNormalCase = False
        Me.qtbPayHist08.EnforceUpperCase = False
        Me.qtbPayHist08.HasAssociateLabel = False
        Me.qtbPayHist08.Location = New System.Drawing.Point(268, 242)
        Me.qtbPayHist08.MaxLength = 10
        Me.qtbPayHist08.MoneyPrecision = 0
        Me.qtbPayHist08.Name = "qtbPayHist08"
        Me.qtbPayHist08.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist08.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.qtbPayHist08, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist07
        '
        Me.qtbPayHist07.AllowNegativeNumbers = False
        Me.qtbPayHist07.AssociateLabel = Nothing
        Me.qtbPayHist07.AssociateLabelAutoSize = False
        Me.qtbPayHist07.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist07.AssociateLabelPadding = 0
        Me.qtbPayHist07.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist07.AssociateLabelText = Nothing
        Me.qtbPayHist07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist07.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist07.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist07.ChangeBackColorOnFocus = True
        Me.qtbPayHist07.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist07.Editable = True
        Me.qtbPayHist07.EnforceLowerCase = False
        Me.qtbPayHist07.EnforceNormalCase = False
        Me.qtbPayHist07.EnforceUpperCase = False
        Me.qtbPayHist07.HasAssociateLabel = False
        Me.qtbPayHist07.Location = New System.Drawing.Point(168, 242)
        Me.qtbPayHist07.MaxLength = 10
        Me.qtbPayHist07.MoneyPrecision = 0
        Me.qtbPayHist07.Name = "qtbPayHist07"
        Me.qtbPayHist07.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist07.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.qtbPayHist07, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist06
        '
        Me.qtbPayHist06.AllowNegativeNumbers = False
        Me.qtbPayHist06.AssociateLabel = Nothing
        Me.qtbPayHist06.AssociateLabelAutoSize = False
        Me.qtbPayHist06.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist06.AssociateLabelPadding = 0
        Me.qtbPayHist06.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist06.AssociateLabelText = Nothing
        Me.qtbPayHist06.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist06.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist06.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist06.ChangeBackColorOnFocus = True
        Me.qtbPayHist06.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist06.Editable = True
        Me.qtbPayHist06.EnforceLowerCase = False
        Me.qtbPayHist06.EnforceNormalCase = False
        Me.qtbPayHist06.EnforceUpperCase = False
        Me.qtbPayHist06.HasAssociateLabel = False
        Me.qtbPayHist06.Location = New System.Drawing.Point(68, 242)
        Me.qtbPayHist06.MaxLength = 10
        Me.qtbPayHist06.MoneyPrecision = 0
        Me.qtbPayHist06.Name = "qtbPayHist06"
        Me.qtbPayHist06.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist06.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.qtbPayHist06, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist05
        '
        Me.qtbPayHist05.AllowNegativeNumbers = False
        Me.qtbPayHist05.AssociateLabel = Nothing
        Me.qtbPayHist05.AssociateLabelAutoSize = False
        Me.qtbPayHist05.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist05.AssociateLabelPadding = 0
        Me.qtbPayHist05.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist05.AssociateLabelText = Nothing
        Me.qtbPayHist05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist05.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist05.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist05.ChangeBackColorOnFocus = True
        Me.qtbPayHist05.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist05.Editable = True
        Me.qtbPayHist05.EnforceLowerCase = False
        Me.qtbPayHist05.EnforceNormalCase = False
        Me.qtbPayHist05.EnforceUpperCase = False
        Me.qtbPayHist05.HasAssociateLabel = False
        Me.qtbPayHist05.Location = New System.Drawing.Point(468, 216)
        Me.qtbPayHist05.MaxLength = 10
        Me.qtbPayHist05.MoneyPrecision = 0
        Me.qtbPayHist05.Name = "qtbPayHist05"
        Me.qtbPayHist05.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist05.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.qtbPayHist05, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist04
        '
        Me.qtbPayHist04.AllowNegativeNumbers = False
        Me.qtbPayHist04.AssociateLabel = Nothing
        Me.qtbPayHist04.AssociateLabelAutoSize = False
        Me.qtbPayHist04.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist04.AssociateLabelPadding = 0
        Me.qtbPayHist04.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist04.AssociateLabelText = Nothing
        Me.qtbPayHist04.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist04.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist04.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist04.ChangeBackColorOnFocus = True
        Me.qtbPayHist04.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist04.Editable = True
        Me.qtbPayHist04.EnforceLowerCase = False
        Me.qtbPayHist04.EnforceNormalCase = False
        Me.qtbPayHist04.EnforceUpperCase = False
        Me.qtbPayHist04.HasAssociateLabel = False
        Me.qtbPayHist04.Location = New System.Drawing.Point(368, 216)
        Me.qtbPayHist04.MaxLength = 10
        Me.qtbPayHist04.MoneyPrecision = 0
        Me.qtbPayHist04.Name = "qtbPayHist04"
        Me.qtbPayHist04.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist04.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.qtbPayHist04, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist03
        '
        Me.qtbPayHist03.AllowNegativeNumbers = False
        Me.qtbPayHist03.AssociateLabel = Nothing
        Me.qtbPayHist03.AssociateLabelAutoSize = False
        Me.qtbPayHist03.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist03.AssociateLabelPadding = 0
        Me.qtbPayHist03.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist03.AssociateLabelText = Nothing
        Me.qtbPayHist03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist03.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist03.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist03.ChangeBackColorOnFocus = True
        Me.qtbPayHist03.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist03.Editable = True
        Me.qtbPayHist03.EnforceLowerCase = False
        Me.qtbPayHist03.EnforceNormalCase = False
        Me.qtbPayHist03.EnforceUpperCase = False
        Me.qtbPayHist03.HasAssociateLabel = False
        Me.qtbPayHist03.Location = New System.Drawing.Point(268, 216)
        Me.qtbPayHist03.MaxLength = 10
        Me.qtbPayHist03.MoneyPrecision = 0
        Me.qtbPayHist03.Name = "qtbPayHist03"
        Me.qtbPayHist03.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist03.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.qtbPayHist03, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qtbPayHist02
        '
        Me.qtbPayHist02.AllowNegativeNumbers = False
        Me.qtbPayHist02.AssociateLabel = Nothing
        Me.qtbPayHist02.AssociateLabelAutoSize = False
        Me.qtbPayHist02.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist02.AssociateLabelPadding = 0
        Me.qtbPayHist02.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist02.AssociateLabelText = Nothing
        Me.qtbPayHist02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist02.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist02.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist02.ChangeBackColorOnFocus = True
        Me.qtbPayHist02.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist02.Editable = True
        Me.qtbPayHist02.EnforceLowerCase = False
        Me.qtbPayHist02.EnforceNormalCase = False
        Me.qtbPayHist02.EnforceUpperCase = False
        Me.qtbPayHist02.HasAssociateLabel = False
        Me.qtbPayHist02.Location = New System.Drawing.Point(168, 216)
        Me.qtbPayHist02.MaxLength = 10
        Me.qtbPayHist02.MoneyPrecision = 0
        Me.qtbPayHist02.Name = "qtbPayHist02"
        Me.qtbPayHist02.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist02.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.qtbPayHist02, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'QssLabel4
        '
        Me.QssLabel4.AutoSize = True
        Me.QssLabel4.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel4.BorderWidth = 1.3!
        Me.QssLabel4.Location = New System.Drawing.Point(245, 197)
        Me.QssLabel4.Name = "QssLabel4"
        Me.QssLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel4.Size = New System.Drawing.Size(139, 13)
        Me.QssLabel4.TabIndex = 8
        Me.QssLabel4.Text = "Payroll History Files to Load:"
        Me.QssLabel4.WillDrawBorder = True
        '
        'qtbPayHist01
        '
        Me.qtbPayHist01.AllowNegativeNumbers = False
        Me.qtbPayHist01.AssociateLabel = Nothing
        Me.qtbPayHist01.AssociateLabelAutoSize = False
        Me.qtbPayHist01.AssociateLabelHighlightOnFocus = False
        Me.qtbPayHist01.AssociateLabelPadding = 0
        Me.qtbPayHist01.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtbPayHist01.AssociateLabelText = Nothing
        Me.qtbPayHist01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist01.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayHist01.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayHist01.ChangeBackColorOnFocus = True
        Me.qtbPayHist01.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtbPayHist01.Editable = True
        Me.qtbPayHist01.EnforceLowerCase = False
        Me.qtbPayHist01.EnforceNormalCase = False
        Me.qtbPayHist01.EnforceUpperCase = False
        Me.qtbPayHist01.HasAssociateLabel = False
        Me.qtbPayHist01.Location = New System.Drawing.Point(68, 216)
        Me.qtbPayHist01.MaxLength = 10
        Me.qtbPayHist01.MoneyPrecision = 0
        Me.qtbPayHist01.Name = "qtbPayHist01"
        Me.qtbPayHist01.Size = New System.Drawing.Size(93, 20)
        Me.qtbPayHist01.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.qtbPayHist01, "Enter Payroll History File name.  (A-Z, 0-9)")
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonth.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Items.AddRange(New Object() {"July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May", "June", "EOY Supplemental"})
        Me.qcboMonth.Location = New System.Drawing.Point(256, 52)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(117, 21)
        Me.qcboMonth.TabIndex = 4
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Year
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(153, 53)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 2
        '
        'QssLabel2
        '
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(205, 56)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(48, 16)
        Me.QssLabel2.TabIndex = 3
        Me.QssLabel2.Text = "Month:"
        Me.QssLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.QssLabel2.WillDrawBorder = True
        '
        'QssLabel1
        '
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(10, 56)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(141, 16)
        Me.QssLabel1.TabIndex = 1
        Me.QssLabel1.Text = "Reporting Period - Year:"
        Me.QssLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.QssLabel1.WillDrawBorder = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.dtpEarningsFrom)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtpEarningsTo)
        Me.GroupBox2.Controls.Add(Me.dtpArrearsFrom)
        Me.GroupBox2.Controls.Add(Me.dtpArrearsTo)
        Me.GroupBox2.Location = New System.Drawing.Point(92, 95)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(445, 82)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Service Dates"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Earnings are for Service Period:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Default arrears Service Period:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(283, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "To:"
        '
        'dtpEarningsFrom
        '
        Me.dtpEarningsFrom.AssociateLabel = Nothing
        Me.dtpEarningsFrom.AssociateLabelAutoSize = False
        Me.dtpEarningsFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpEarningsFrom.AssociateLabelPadding = 0
        Me.dtpEarningsFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.dtpEarningsFrom.AssociateLabelText = Nothing
        Me.dtpEarningsFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpEarningsFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpEarningsFrom.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.None
        Me.dtpEarningsFrom.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.MMddyyyy
        Me.dtpEarningsFrom.Editable = True
        Me.dtpEarningsFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEarningsFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEarningsFrom.HasAssociateLabel = False
        Me.dtpEarningsFrom.Location = New System.Drawing.Point(176, 16)
        Me.dtpEarningsFrom.Name = "dtpEarningsFrom"
        Me.dtpEarningsFrom.Size = New System.Drawing.Size(104, 21)
        Me.dtpEarningsFrom.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.DatePicker
        Me.dtpEarningsFrom.TabIndex = 1
        Me.dtpEarningsFrom.TabStop = False
        Me.dtpEarningsFrom.Value = New Date(2009, 8, 3, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(283, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "To:"
        '
        'dtpEarningsTo
        '
        Me.dtpEarningsTo.AssociateLabel = Nothing
        Me.dtpEarningsTo.AssociateLabelAutoSize = False
        Me.dtpEarningsTo.AssociateLabelHighlightOnFocus = False
        Me.dtpEarningsTo.AssociateLabelPadding = 0
        Me.dtpEarningsTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.dtpEarningsTo.AssociateLabelText = Nothing
        Me.dtpEarningsTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpEarningsTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpEarningsTo.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.None
        Me.dtpEarningsTo.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.MMddyyyy
        Me.dtpEarningsTo.Editable = True
        Me.dtpEarningsTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEarningsTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEarningsTo.HasAssociateLabel = False
        Me.dtpEarningsTo.Location = New System.Drawing.Point(308, 16)
        Me.dtpEarningsTo.Name = "dtpEarningsTo"
        Me.dtpEarningsTo.Size = New System.Drawing.Size(104, 21)
        Me.dtpEarningsTo.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.DatePicker
        Me.dtpEarningsTo.TabIndex = 3
        Me.dtpEarningsTo.TabStop = False
        Me.dtpEarningsTo.Value = New Date(2009, 8, 3, 0, 0, 0, 0)
        '
        'dtpArrearsFrom
        '
        Me.dtpArrearsFrom.AssociateLabel = Nothing
        Me.dtpArrearsFrom.AssociateLabelAutoSize = False
        Me.dtpArrearsFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpArrearsFrom.AssociateLabelPadding = 0
        Me.dtpArrearsFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.dtpArrearsFrom.AssociateLabelText = Nothing
        Me.dtpArrearsFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpArrearsFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpArrearsFrom.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.None
        Me.dtpArrearsFrom.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.MMddyyyy
        Me.dtpArrearsFrom.Editable = True
        Me.dtpArrearsFrom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpArrearsFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpArrearsFrom.HasAssociateLabel = False
        Me.dtpArrearsFrom.Location = New System.Drawing.Point(176, 50)
        Me.dtpArrearsFrom.Name = "dtpArrearsFrom"
        Me.dtpArrearsFrom.Size = New System.Drawing.Size(104, 21)
        Me.dtpArrearsFrom.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.DatePicker
        Me.dtpArrearsFrom.TabIndex = 5
        Me.dtpArrearsFrom.TabStop = False
        Me.dtpArrearsFrom.Value = New Date(2009, 8, 3, 0, 0, 0, 0)
        '
        'dtpArrearsTo
        '
        Me.dtpArrearsTo.AssociateLabel = Nothing
        Me.dtpArrearsTo.AssociateLabelAutoSize = False
        Me.dtpArrearsTo.AssociateLabelHighlightOnFocus = False
        Me.dtpArrearsTo.AssociateLabelPadding = 0
        Me.dtpArrearsTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftCenter
        Me.dtpArrearsTo.AssociateLabelText = Nothing
        Me.dtpArrearsTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpArrearsTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpArrearsTo.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.None
        Me.dtpArrearsTo.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.MMddyyyy
        Me.dtpArrearsTo.Editable = True
        Me.dtpArrearsTo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpArrearsTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpArrearsTo.HasAssociateLabel = False
        Me.dtpArrearsTo.Location = New System.Drawing.Point(308, 50)
        Me.dtpArrearsTo.Name = "dtpArrearsTo"
        Me.dtpArrearsTo.Size = New System.Drawing.Size(104, 21)
        Me.dtpArrearsTo.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.DatePicker
        Me.dtpArrearsTo.TabIndex = 7
        Me.dtpArrearsTo.TabStop = False
        Me.dtpArrearsTo.Value = New Date(2009, 8, 3, 0, 0, 0, 0)
        '
        'frmSTRSLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 517)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(661, 555)
        Me.Name = "frmSTRSLoad"
        Me.Text = "Load STRS Transactions from Payroll (CARTLDS)"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
