<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCARTPI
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCARTPI))
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.qlRetSys = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qcboGender = New QSSSystem.GUI.Controls.QSSComboBox()
        Me.qtxtEmpType = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtRetireName = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtDistrict = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtbId = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.qtbAuditID = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qtbAuditDate = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.qtbAuditTime = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbRefresh, Me.tsbDelete, Me.ToolStripSeparator1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintScreen})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(684, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 0
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.AutoSize = False
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(31, 31)
        Me.tsbSaveAndReturn.Text = "Save Preset"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "Retrieve Preset"
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbRefresh
        '
        Me.tsbRefresh.AutoSize = False
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(28, 28)
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "ToolStripButton1"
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions, Me.tsmWindow})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(684, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRefresh, Me.tsmDelete, Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.ToolStripSeparator4, Me.tsmAutoHighlightRequiredFields, Me.ToolStripSeparator5, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator10, Me.tsmPrintScreen})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "Options"
        '
        'tsmRefresh
        '
        Me.tsmRefresh.Name = "tsmRefresh"
        Me.tsmRefresh.ShortcutKeyDisplayString = "F3"
        Me.tsmRefresh.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmRefresh.Size = New System.Drawing.Size(274, 22)
        Me.tsmRefresh.Text = "Refresh"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(274, 22)
        Me.tsmDelete.Text = "Delete"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(274, 22)
        Me.tsmSaveAndReturn.Text = "Save and Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(274, 22)
        Me.tsmSaveAndStay.Text = "Save and Stay"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeyDisplayString = "Shift+F5"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(274, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(274, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeyDisplayString = "F6"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(274, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeyDisplayString = "Shift+F6"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(274, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(271, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(274, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'tsmWindow
        '
        Me.tsmWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmCloseEmp, Me.tsmMinimize, Me.tsmJumpTo, Me.ToolStripSeparator6, Me.RearrangeAllScreensToolStripMenuItem})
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(236, 6)
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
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
        Me.GroupBox1.Location = New System.Drawing.Point(14, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 117)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(290, 46)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 12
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
        Me.qlRetSys.Size = New System.Drawing.Size(41, 13)
        Me.qlRetSys.TabIndex = 11
        Me.qlRetSys.Text = "(RS: *) "
        Me.qlRetSys.WillDrawBorder = True
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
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
        Me.qtxtEmpType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Any
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(214, 50)
        Me.qtxtEmpType.MoneyPrecision = CType(2, Byte)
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
        Me.qtxtRetireName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Any
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(378, 19)
        Me.qtxtRetireName.MoneyPrecision = CType(2, Byte)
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
        Me.qtxtDistrict.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Any
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(214, 19)
        Me.qtxtDistrict.MoneyPrecision = CType(2, Byte)
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.TabIndex = 1
        Me.qtxtDistrict.TabStop = False
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(381, 53)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(0, 13)
        Me.lblSSNCaption.TabIndex = 2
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
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 222)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(458, 49)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Note: my|CalPERS (Participant) ID is global (not by district), " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an" & _
            "d cross links SSN to my|CalPERS ID."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(159, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Tag = ""
        Me.Label4.Text = "my|CalPERS Id"
        '
        'qtbId
        '
        Me.qtbId.AllowNegativeNumbers = False
        Me.qtbId.AssociateLabel = Nothing
        Me.qtbId.AssociateLabelAutoSize = False
        Me.qtbId.AssociateLabelHighlightOnFocus = False
        Me.qtbId.AssociateLabelPadding = 0
        Me.qtbId.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbId.AssociateLabelText = Nothing
        Me.qtbId.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbId.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbId.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbId.ChangeBackColorOnFocus = True
        Me.qtbId.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.LetterOrDigit
        Me.qtbId.Editable = True
        Me.qtbId.EnforceLowerCase = False
        Me.qtbId.EnforceNormalCase = False
        Me.qtbId.EnforceUpperCase = False
        Me.qtbId.HasAssociateLabel = False
        Me.qtbId.Location = New System.Drawing.Point(162, 301)
        Me.qtbId.MaxLength = 10
        Me.qtbId.MoneyPrecision = CType(2, Byte)
        Me.qtbId.Name = "qtbId"
        Me.qtbId.Size = New System.Drawing.Size(70, 20)
        Me.qtbId.TabIndex = 6
        Me.qtbId.Text = "1234567890"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(260, 285)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Tag = ""
        Me.Label5.Text = "Audit ID"
        '
        'qtbAuditID
        '
        Me.qtbAuditID.AllowNegativeNumbers = False
        Me.qtbAuditID.AssociateLabel = Nothing
        Me.qtbAuditID.AssociateLabelAutoSize = False
        Me.qtbAuditID.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditID.AssociateLabelPadding = 0
        Me.qtbAuditID.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbAuditID.AssociateLabelText = Nothing
        Me.qtbAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.ChangeBackColorOnFocus = True
        Me.qtbAuditID.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Any
        Me.qtbAuditID.Editable = False
        Me.qtbAuditID.EnforceLowerCase = False
        Me.qtbAuditID.EnforceNormalCase = False
        Me.qtbAuditID.EnforceUpperCase = False
        Me.qtbAuditID.HasAssociateLabel = False
        Me.qtbAuditID.Location = New System.Drawing.Point(263, 301)
        Me.qtbAuditID.MaxLength = 4
        Me.qtbAuditID.MoneyPrecision = CType(2, Byte)
        Me.qtbAuditID.Name = "qtbAuditID"
        Me.qtbAuditID.ReadOnly = True
        Me.qtbAuditID.Size = New System.Drawing.Size(50, 20)
        Me.qtbAuditID.TabIndex = 6
        Me.qtbAuditID.TabStop = False
        Me.qtbAuditID.Text = "WWWW"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(355, 285)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Tag = ""
        Me.Label6.Text = "Audit Date"
        '
        'qtbAuditDate
        '
        Me.qtbAuditDate.AllowNegativeNumbers = False
        Me.qtbAuditDate.AssociateLabel = Nothing
        Me.qtbAuditDate.AssociateLabelAutoSize = False
        Me.qtbAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditDate.AssociateLabelPadding = 0
        Me.qtbAuditDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbAuditDate.AssociateLabelText = Nothing
        Me.qtbAuditDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.ChangeBackColorOnFocus = True
        Me.qtbAuditDate.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.LetterOrDigit
        Me.qtbAuditDate.Editable = False
        Me.qtbAuditDate.EnforceLowerCase = False
        Me.qtbAuditDate.EnforceNormalCase = False
        Me.qtbAuditDate.EnforceUpperCase = False
        Me.qtbAuditDate.HasAssociateLabel = False
        Me.qtbAuditDate.Location = New System.Drawing.Point(358, 301)
        Me.qtbAuditDate.MaxLength = 10
        Me.qtbAuditDate.MoneyPrecision = CType(2, Byte)
        Me.qtbAuditDate.Name = "qtbAuditDate"
        Me.qtbAuditDate.ReadOnly = True
        Me.qtbAuditDate.Size = New System.Drawing.Size(70, 20)
        Me.qtbAuditDate.TabIndex = 6
        Me.qtbAuditDate.TabStop = False
        Me.qtbAuditDate.Text = "1234567890"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(450, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Tag = ""
        Me.Label9.Text = "Audit Time"
        '
        'qtbAuditTime
        '
        Me.qtbAuditTime.AllowNegativeNumbers = False
        Me.qtbAuditTime.AssociateLabel = Nothing
        Me.qtbAuditTime.AssociateLabelAutoSize = False
        Me.qtbAuditTime.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditTime.AssociateLabelPadding = 0
        Me.qtbAuditTime.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbAuditTime.AssociateLabelText = Nothing
        Me.qtbAuditTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditTime.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditTime.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditTime.ChangeBackColorOnFocus = True
        Me.qtbAuditTime.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.LetterOrDigit
        Me.qtbAuditTime.Editable = False
        Me.qtbAuditTime.EnforceLowerCase = False
        Me.qtbAuditTime.EnforceNormalCase = False
        Me.qtbAuditTime.EnforceUpperCase = False
        Me.qtbAuditTime.HasAssociateLabel = False
        Me.qtbAuditTime.Location = New System.Drawing.Point(453, 301)
        Me.qtbAuditTime.MaxLength = 10
        Me.qtbAuditTime.MoneyPrecision = CType(2, Byte)
        Me.qtbAuditTime.Name = "qtbAuditTime"
        Me.qtbAuditTime.ReadOnly = True
        Me.qtbAuditTime.Size = New System.Drawing.Size(70, 20)
        Me.qtbAuditTime.TabIndex = 6
        Me.qtbAuditTime.TabStop = False
        Me.qtbAuditTime.Text = "1234567890"
        '
        'frmCARTPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(684, 362)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.qtbAuditTime)
        Me.Controls.Add(Me.qtbAuditDate)
        Me.Controls.Add(Me.qtbAuditID)
        Me.Controls.Add(Me.qtbId)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(700, 400)
        Me.Name = "frmCARTPI"
        Me.Text = _DEFAULTDESC
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlStrpAc As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveAndReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSaveAndStay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAutoHighlightRequiredFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents qlRetSys As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qcboGender As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents qtxtEmpType As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtRetireName As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtDistrict As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblSSNCaption As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmpThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmpOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimizeThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimizeOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmJumpTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RearrangeAllScreensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtbId As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditID As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditDate As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditTime As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
End Class
