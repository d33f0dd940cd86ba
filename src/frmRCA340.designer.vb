<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCA340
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRCA340))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRecentJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSubmit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsepStopSearching = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmStopSearching = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSubmit = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsSepStopSearching = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbStopSearching = New System.Windows.Forms.ToolStripButton()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grpXML = New System.Windows.Forms.GroupBox()
        Me.qchkFilter = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkTest = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblStatus = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.lblScreenTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcboSSNMask = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcboReportType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcboMonth = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.grpXML.SuspendLayout
        Me.SuspendLayout
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(671, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRecentJobs, Me.tsmViewJob, Me.ToolStripSeparator3, Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'tsmRecentJobs
        '
        Me.tsmRecentJobs.Enabled = false
        Me.tsmRecentJobs.Name = "tsmRecentJobs"
        Me.tsmRecentJobs.ShortcutKeyDisplayString = "Alt+V"
        Me.tsmRecentJobs.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V),System.Windows.Forms.Keys)
        Me.tsmRecentJobs.Size = New System.Drawing.Size(285, 22)
        Me.tsmRecentJobs.Text = "Recently Submitted Jobs [Empty]"
        '
        'tsmViewJob
        '
        Me.tsmViewJob.Name = "tsmViewJob"
        Me.tsmViewJob.ShortcutKeyDisplayString = "Ctrl+J"
        Me.tsmViewJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J),System.Windows.Forms.Keys)
        Me.tsmViewJob.Size = New System.Drawing.Size(285, 22)
        Me.tsmViewJob.Text = "View Job Script "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(282, 6)
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(285, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSubmit, Me.tsepStopSearching, Me.tsmStopSearching, Me.ToolStripSeparator4, Me.tsmPrintForm})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSubmit
        '
        Me.tsmSubmit.Name = "tsmSubmit"
        Me.tsmSubmit.ShortcutKeyDisplayString = "Ctrl+S"
        Me.tsmSubmit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
        Me.tsmSubmit.Size = New System.Drawing.Size(280, 22)
        Me.tsmSubmit.Text = "Submit"
        Me.tsmSubmit.ToolTipText = "Submit Job for Processing"
        '
        'tsepStopSearching
        '
        Me.tsepStopSearching.Name = "tsepStopSearching"
        Me.tsepStopSearching.Size = New System.Drawing.Size(277, 6)
        Me.tsepStopSearching.Visible = false
        '
        'tsmStopSearching
        '
        Me.tsmStopSearching.Enabled = false
        Me.tsmStopSearching.Name = "tsmStopSearching"
        Me.tsmStopSearching.ShortcutKeyDisplayString = "Alt+X"
        Me.tsmStopSearching.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X),System.Windows.Forms.Keys)
        Me.tsmStopSearching.Size = New System.Drawing.Size(280, 22)
        Me.tsmStopSearching.Text = "Cancel Reporting  Period Search"
        Me.tsmStopSearching.Visible = false
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(277, 6)
        Me.ToolStripSeparator4.Visible = false
        '
        'tsmPrintForm
        '
        Me.tsmPrintForm.Name = "tsmPrintForm"
        Me.tsmPrintForm.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintForm.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintForm.Size = New System.Drawing.Size(280, 22)
        Me.tsmPrintForm.Text = "Print Screen"
        Me.tsmPrintForm.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSubmit, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbPrintForm, Me.tsSepStopSearching, Me.tsbStopSearching})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(671, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSubmit
        '
        Me.tsbSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSubmit.Image = CType(resources.GetObject("tsbSubmit.Image"),System.Drawing.Image)
        Me.tsbSubmit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmit.Name = "tsbSubmit"
        Me.tsbSubmit.Size = New System.Drawing.Size(73, 28)
        Me.tsbSubmit.Text = "Submit"
        Me.tsbSubmit.ToolTipText = "Submit Job for Processing [Ctrl+S]"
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
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"),System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(98, 28)
        Me.tsbPrintForm.Text = "Print Screen"
        '
        'tsSepStopSearching
        '
        Me.tsSepStopSearching.Name = "tsSepStopSearching"
        Me.tsSepStopSearching.Size = New System.Drawing.Size(6, 31)
        Me.tsSepStopSearching.Visible = false
        '
        'tsbStopSearching
        '
        Me.tsbStopSearching.Enabled = false
        Me.tsbStopSearching.Image = CType(resources.GetObject("tsbStopSearching.Image"),System.Drawing.Image)
        Me.tsbStopSearching.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStopSearching.Name = "tsbStopSearching"
        Me.tsbStopSearching.Size = New System.Drawing.Size(114, 28)
        Me.tsbStopSearching.Text = "Stop Searching"
        Me.tsbStopSearching.Visible = false
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.grpXML)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.lblScreenTitle)
        Me.GroupBox1.Controls.Add(Me.qtxtReportTitle)
        Me.GroupBox1.Controls.Add(Me.qtxtYear)
        Me.GroupBox1.Controls.Add(Me.qcboSSNMask)
        Me.GroupBox1.Controls.Add(Me.qcboReportType)
        Me.GroupBox1.Controls.Add(Me.qcboMonth)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel2)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel5)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel4)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel3)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(651, 307)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'grpXML
        '
        Me.grpXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.grpXML.Controls.Add(Me.qchkFilter)
        Me.grpXML.Controls.Add(Me.qchkTest)
        Me.grpXML.Location = New System.Drawing.Point(127, 221)
        Me.grpXML.Name = "grpXML"
        Me.grpXML.Size = New System.Drawing.Size(194, 70)
        Me.grpXML.TabIndex = 12
        Me.grpXML.TabStop = false
        Me.grpXML.Text = "XML File"
        '
        'qchkFilter
        '
        Me.qchkFilter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkFilter.Editable = true
        Me.qchkFilter.Location = New System.Drawing.Point(6, 19)
        Me.qchkFilter.Name = "qchkFilter"
        Me.qchkFilter.Size = New System.Drawing.Size(155, 20)
        Me.qchkFilter.TabIndex = 10
        Me.qchkFilter.Text = "Use Test Filter"
        Me.qchkFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkFilter.UseVisualStyleBackColor = true
        '
        'qchkTest
        '
        Me.qchkTest.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkTest.Editable = true
        Me.qchkTest.Location = New System.Drawing.Point(6, 45)
        Me.qchkTest.Name = "qchkTest"
        Me.qchkTest.Size = New System.Drawing.Size(155, 20)
        Me.qchkTest.TabIndex = 11
        Me.qchkTest.Text = "Label as a Test File"
        Me.qchkTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkTest.UseVisualStyleBackColor = true
        '
        'lblStatus
        '
        Me.lblStatus.BorderColor = System.Drawing.Color.Blue
        Me.lblStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblStatus.BorderWidth = 1.3!
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStatus.Location = New System.Drawing.Point(164, 89)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Size = New System.Drawing.Size(227, 17)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "Reporting Period Status:"
        Me.lblStatus.WillDrawBorder = true
        '
        'lblScreenTitle
        '
        Me.lblScreenTitle.AutoSize = true
        Me.lblScreenTitle.BorderColor = System.Drawing.Color.Blue
        Me.lblScreenTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblScreenTitle.BorderWidth = 1.3!
        Me.lblScreenTitle.Location = New System.Drawing.Point(197, 16)
        Me.lblScreenTitle.Name = "lblScreenTitle"
        Me.lblScreenTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblScreenTitle.Size = New System.Drawing.Size(257, 13)
        Me.lblScreenTitle.TabIndex = 0
        Me.lblScreenTitle.Text = "PERS Create my|CalPERS XML from PERS Data File"
        Me.lblScreenTitle.WillDrawBorder = true
        '
        'qtxtReportTitle
        '
        Me.qtxtReportTitle.AllowNegativeNumbers = false
        Me.qtxtReportTitle.AssociateLabel = Nothing
        Me.qtxtReportTitle.AssociateLabelAutoSize = false
        Me.qtxtReportTitle.AssociateLabelHighlightOnFocus = false
        Me.qtxtReportTitle.AssociateLabelPadding = 0
        Me.qtxtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtReportTitle.AssociateLabelText = Nothing
        Me.qtxtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtxtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtxtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtxtReportTitle.ChangeBackColorOnFocus = true
        Me.qtxtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyChars
        Me.qtxtReportTitle.Editable = true
        Me.qtxtReportTitle.EnforceLowerCase = false
        Me.qtxtReportTitle.EnforceNormalCase = false
        Me.qtxtReportTitle.EnforceUpperCase = false
        Me.qtxtReportTitle.HasAssociateLabel = false
        Me.qtxtReportTitle.Location = New System.Drawing.Point(274, 123)
        Me.qtxtReportTitle.MaxLength = 30
        Me.qtxtReportTitle.MoneyPrecision = 0
        Me.qtxtReportTitle.Name = "qtxtReportTitle"
        Me.qtxtReportTitle.Size = New System.Drawing.Size(341, 20)
        Me.qtxtReportTitle.TabIndex = 7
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
        Me.qtxtYear.Location = New System.Drawing.Point(274, 53)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 2
        '
        'qcboSSNMask
        '
        Me.qcboSSNMask.AssociateLabel = Nothing
        Me.qcboSSNMask.AssociateLabelAutoSize = false
        Me.qcboSSNMask.AssociateLabelHighlightOnFocus = false
        Me.qcboSSNMask.AssociateLabelPadding = 0
        Me.qcboSSNMask.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboSSNMask.AssociateLabelText = Nothing
        Me.qcboSSNMask.BackColor = System.Drawing.Color.White
        Me.qcboSSNMask.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSSNMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboSSNMask.Editable = true
        Me.qcboSSNMask.FormattingEnabled = true
        Me.qcboSSNMask.GrowOnGotFocus = false
        Me.qcboSSNMask.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboSSNMask.HasAssociateLabel = false
        Me.qcboSSNMask.IsMasterFile = false
        Me.qcboSSNMask.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "L", "R"})
        Me.qcboSSNMask.Location = New System.Drawing.Point(274, 185)
        Me.qcboSSNMask.Name = "qcboSSNMask"
        Me.qcboSSNMask.Size = New System.Drawing.Size(47, 21)
        Me.qcboSSNMask.TabIndex = 11
        '
        'qcboReportType
        '
        Me.qcboReportType.AssociateLabel = Nothing
        Me.qcboReportType.AssociateLabelAutoSize = false
        Me.qcboReportType.AssociateLabelHighlightOnFocus = false
        Me.qcboReportType.AssociateLabelPadding = 0
        Me.qcboReportType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboReportType.AssociateLabelText = Nothing
        Me.qcboReportType.BackColor = System.Drawing.Color.White
        Me.qcboReportType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboReportType.Editable = true
        Me.qcboReportType.FormattingEnabled = true
        Me.qcboReportType.GrowOnGotFocus = false
        Me.qcboReportType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboReportType.HasAssociateLabel = false
        Me.qcboReportType.IsMasterFile = false
        Me.qcboReportType.Items.AddRange(New Object() {"Create XML", "Run Audit", "Both"})
        Me.qcboReportType.Location = New System.Drawing.Point(274, 154)
        Me.qcboReportType.Name = "qcboReportType"
        Me.qcboReportType.Size = New System.Drawing.Size(89, 21)
        Me.qcboReportType.TabIndex = 9
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = false
        Me.qcboMonth.AssociateLabelHighlightOnFocus = false
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonth.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = true
        Me.qcboMonth.FormattingEnabled = true
        Me.qcboMonth.GrowOnGotFocus = false
        Me.qcboMonth.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboMonth.HasAssociateLabel = false
        Me.qcboMonth.IsMasterFile = false
        Me.qcboMonth.Items.AddRange(New Object() {"01 - July", "02 - August", "03 - September", "04 - October", "05 - November", "06 - December", "07 - January", "08 - February", "09 - March", "10 - April", "11 - May", "12 - June"})
        Me.qcboMonth.Location = New System.Drawing.Point(385, 52)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(117, 21)
        Me.qcboMonth.TabIndex = 4
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = true
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(342, 56)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel2.TabIndex = 3
        Me.TeltanorLabel2.Text = "Month:"
        Me.TeltanorLabel2.WillDrawBorder = true
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(107, 186)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(161, 16)
        Me.TeltanorLabel5.TabIndex = 10
        Me.TeltanorLabel5.Text = "SSN Mask:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = true
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(107, 124)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(161, 16)
        Me.TeltanorLabel4.TabIndex = 6
        Me.TeltanorLabel4.Text = "Report Title:"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.WillDrawBorder = true
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(107, 155)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(161, 16)
        Me.TeltanorLabel3.TabIndex = 8
        Me.TeltanorLabel3.Text = "Report Type:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = true
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(107, 54)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(161, 16)
        Me.TeltanorLabel1.TabIndex = 1
        Me.TeltanorLabel1.Text = "Reporting Period - Year:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = true
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'frmRCA340
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 412)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(687, 450)
        Me.Name = "frmRCA340"
        Me.Text = "PERS Create my|CalPERS XML from PERS Data File (CARTXX)"
        Me.mnuMain.ResumeLayout(false)
        Me.mnuMain.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.grpXML.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
    Friend WithEvents tsbSubmit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSubmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents qtxtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblScreenTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmViewJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qcboReportType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qchkTest As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFilter As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tsepStopSearching As ToolStripSeparator
    Friend WithEvents tsmStopSearching As ToolStripMenuItem
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpXML As System.Windows.Forms.GroupBox
    Friend WithEvents qcboSSNMask As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
