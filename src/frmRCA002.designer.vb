<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCA002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRCA002))
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbEditRow = New System.Windows.Forms.ToolStripButton
        Me.tsbAddRow = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteRow = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdateRow = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tsbLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmEditRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmUpdateRow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem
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
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSSN = New System.Windows.Forms.Button
        Me.qlRetSys = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.lblSSNCaption = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNote = New System.Windows.Forms.Label
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbRefresh, Me.ToolStripSeparator1, Me.tsbEditRow, Me.tsbAddRow, Me.tsbDeleteRow, Me.tsbDeleteAll, Me.tsbUpdateRow, Me.ToolStripSeparator3, Me.tsbClearScreen, Me.ToolStripSeparator7, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.tsbGridOutput})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(890, 31)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbEditRow
        '
        Me.tsbEditRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditRow.Image = CType(resources.GetObject("tsbEditRow.Image"), System.Drawing.Image)
        Me.tsbEditRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditRow.Name = "tsbEditRow"
        Me.tsbEditRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbEditRow.Text = "ToolStripButton1"
        '
        'tsbAddRow
        '
        Me.tsbAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddRow.Image = CType(resources.GetObject("tsbAddRow.Image"), System.Drawing.Image)
        Me.tsbAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddRow.Name = "tsbAddRow"
        Me.tsbAddRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddRow.ToolTipText = "Add new row"
        '
        'tsbDeleteRow
        '
        Me.tsbDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteRow.Image = CType(resources.GetObject("tsbDeleteRow.Image"), System.Drawing.Image)
        Me.tsbDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRow.Name = "tsbDeleteRow"
        Me.tsbDeleteRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteRow.Text = "ToolStripButton2"
        Me.tsbDeleteRow.ToolTipText = "Remove selected row"
        '
        'tsbDeleteAll
        '
        Me.tsbDeleteAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAll.Image = CType(resources.GetObject("tsbDeleteAll.Image"), System.Drawing.Image)
        Me.tsbDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAll.Name = "tsbDeleteAll"
        Me.tsbDeleteAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteAll.Text = "ToolStripButton1"
        Me.tsbDeleteAll.ToolTipText = "Delete all rows"
        '
        'tsbUpdateRow
        '
        Me.tsbUpdateRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdateRow.Image = CType(resources.GetObject("tsbUpdateRow.Image"), System.Drawing.Image)
        Me.tsbUpdateRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdateRow.Name = "tsbUpdateRow"
        Me.tsbUpdateRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbUpdateRow.Text = "ToolStripButton3"
        Me.tsbUpdateRow.ToolTipText = "Update selected row"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearScreen.Text = "ToolStripButton1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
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
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "ToolStripButton1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions, Me.tsmWindow})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.ToolStripSeparator5, Me.tsmRefresh, Me.ToolStripSeparator11, Me.tsmEditRow, Me.tsmAddRow, Me.tsmDeleteRow, Me.tsmDeleteAll, Me.tsmUpdateRow, Me.ToolStripSeparator9, Me.tsmClearScreen, Me.tsmAutoHighlightRequiredFields, Me.ToolStripSeparator4, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator10, Me.tsmPrintScreen, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "Options"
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'tsmRefresh
        '
        Me.tsmRefresh.Name = "tsmRefresh"
        Me.tsmRefresh.ShortcutKeyDisplayString = "F3"
        Me.tsmRefresh.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmRefresh.Size = New System.Drawing.Size(274, 22)
        Me.tsmRefresh.Text = "Refresh"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(271, 6)
        '
        'tsmEditRow
        '
        Me.tsmEditRow.Name = "tsmEditRow"
        Me.tsmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmEditRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmEditRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmEditRow.Text = "Edit Selected Row"
        '
        'tsmAddRow
        '
        Me.tsmAddRow.Name = "tsmAddRow"
        Me.tsmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAddRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmAddRow.Text = "Add Row"
        '
        'tsmDeleteRow
        '
        Me.tsmDeleteRow.Name = "tsmDeleteRow"
        Me.tsmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmDeleteRow.Text = "Delete Selected Row"
        '
        'tsmDeleteAll
        '
        Me.tsmDeleteAll.Name = "tsmDeleteAll"
        Me.tsmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tsmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteAll.Size = New System.Drawing.Size(274, 22)
        Me.tsmDeleteAll.Text = "Delete All Rows"
        '
        'tsmUpdateRow
        '
        Me.tsmUpdateRow.Name = "tsmUpdateRow"
        Me.tsmUpdateRow.ShortcutKeyDisplayString = "Shift+F9"
        Me.tsmUpdateRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmUpdateRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmUpdateRow.Text = "Update Selected Row"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(271, 6)
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(274, 22)
        Me.tsmClearScreen.Text = "Clear Screen"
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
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
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(274, 22)
        Me.tsmGridOutput.Text = "Grid Output"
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
        Me.GroupBox1.Size = New System.Drawing.Size(862, 117)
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
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(180, 208)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(384, 17)
        Me.lblNote.TabIndex = 9
        Me.lblNote.Text = "Note: my|CalPERS Master is Global (not by district) "
        '
        'frmRCA002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(890, 733)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmRCA002"
        Me.Text = "Retirement Master (my|CalPERS) (CARTMP)"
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
    Friend WithEvents tsbClearScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAutoHighlightRequiredFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdateRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUpdateRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents qlRetSys As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboGender As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qtxtEmpType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRetireName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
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
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents tsbEditRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmEditRow As System.Windows.Forms.ToolStripMenuItem
End Class
