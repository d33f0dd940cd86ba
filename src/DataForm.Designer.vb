<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataForm))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsddOtherEmps = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ssMessage = New System.Windows.Forms.StatusStrip()
        Me.tslEmployee = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.picCanvas = New System.Windows.Forms.PictureBox()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ssMessage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions, Me.tsmWindow})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(555, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(35, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(136, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator3, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator4, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(56, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(204, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(204, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(201, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(204, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(204, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(204, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(204, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(201, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(204, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsmWindow
        '
        Me.tsmWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmCloseEmp, Me.tsmMinimize, Me.tsmJumpTo, Me.ToolStripSeparator5, Me.RearrangeAllScreensToolStripMenuItem})
        Me.tsmWindow.Name = "tsmWindow"
        Me.tsmWindow.Size = New System.Drawing.Size(57, 20)
        Me.tsmWindow.Text = "Window"
        '
        'tsmShow
        '
        Me.tsmShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowThis, Me.tsmShowOthers})
        Me.tsmShow.Name = "tsmShow"
        Me.tsmShow.Size = New System.Drawing.Size(238, 22)
        Me.tsmShow.Text = "Show"
        '
        'tsmShowThis
        '
        Me.tsmShowThis.Name = "tsmShowThis"
        Me.tsmShowThis.Size = New System.Drawing.Size(266, 22)
        Me.tsmShowThis.Text = "All Open Screens for this employee"
        '
        'tsmShowOthers
        '
        Me.tsmShowOthers.Name = "tsmShowOthers"
        Me.tsmShowOthers.Size = New System.Drawing.Size(266, 22)
        Me.tsmShowOthers.Text = "All Open Screens for other employees"
        '
        'tsmCloseEmp
        '
        Me.tsmCloseEmp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCloseEmpThis, Me.tsmCloseEmpOthers})
        Me.tsmCloseEmp.Name = "tsmCloseEmp"
        Me.tsmCloseEmp.Size = New System.Drawing.Size(238, 22)
        Me.tsmCloseEmp.Text = "Close"
        '
        'tsmCloseEmpThis
        '
        Me.tsmCloseEmpThis.Name = "tsmCloseEmpThis"
        Me.tsmCloseEmpThis.Size = New System.Drawing.Size(266, 22)
        Me.tsmCloseEmpThis.Text = "All Open Screens for this employee"
        '
        'tsmCloseEmpOthers
        '
        Me.tsmCloseEmpOthers.Name = "tsmCloseEmpOthers"
        Me.tsmCloseEmpOthers.Size = New System.Drawing.Size(266, 22)
        Me.tsmCloseEmpOthers.Text = "All Open Screens for other employees"
        '
        'tsmMinimize
        '
        Me.tsmMinimize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMinimizeThis, Me.tsmMinimizeOthers})
        Me.tsmMinimize.Name = "tsmMinimize"
        Me.tsmMinimize.Size = New System.Drawing.Size(238, 22)
        Me.tsmMinimize.Text = "Minimize"
        '
        'tsmMinimizeThis
        '
        Me.tsmMinimizeThis.Name = "tsmMinimizeThis"
        Me.tsmMinimizeThis.Size = New System.Drawing.Size(266, 22)
        Me.tsmMinimizeThis.Text = "All Open Screens for this employee"
        '
        'tsmMinimizeOthers
        '
        Me.tsmMinimizeOthers.Name = "tsmMinimizeOthers"
        Me.tsmMinimizeOthers.Size = New System.Drawing.Size(266, 22)
        Me.tsmMinimizeOthers.Text = "All Open Screens for other employees"
        '
        'tsmJumpTo
        '
        Me.tsmJumpTo.Name = "tsmJumpTo"
        Me.tsmJumpTo.Size = New System.Drawing.Size(238, 22)
        Me.tsmJumpTo.Text = "Switch to"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(235, 6)
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator2, Me.tsbPrintForm, Me.ToolStripSeparator6, Me.tsddOtherEmps})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(555, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.tsbSaveClose.Size = New System.Drawing.Size(109, 28)
        Me.tsbSaveClose.Text = "Save and Close"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(61, 28)
        Me.tsbClose.Text = "Close"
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
        'tsddOtherEmps
        '
        Me.tsddOtherEmps.Image = CType(resources.GetObject("tsddOtherEmps.Image"), System.Drawing.Image)
        Me.tsddOtherEmps.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddOtherEmps.Name = "tsddOtherEmps"
        Me.tsddOtherEmps.Size = New System.Drawing.Size(92, 28)
        Me.tsddOtherEmps.Text = "Switch to:"
        '
        'ssMessage
        '
        Me.ssMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.ssMessage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslEmployee})
        Me.ssMessage.Location = New System.Drawing.Point(0, 55)
        Me.ssMessage.Name = "ssMessage"
        Me.ssMessage.Size = New System.Drawing.Size(555, 22)
        Me.ssMessage.TabIndex = 3
        Me.ssMessage.Text = "StatusStrip1"
        '
        'tslEmployee
        '
        Me.tslEmployee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslEmployee.Name = "tslEmployee"
        Me.tslEmployee.Size = New System.Drawing.Size(540, 17)
        Me.tslEmployee.Spring = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.picCanvas)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(535, 331)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(51, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(433, 42)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Make some change"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'picCanvas
        '
        Me.picCanvas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCanvas.Location = New System.Drawing.Point(18, 21)
        Me.picCanvas.Name = "picCanvas"
        Me.picCanvas.Size = New System.Drawing.Size(502, 291)
        Me.picCanvas.TabIndex = 0
        Me.picCanvas.TabStop = False
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'DataForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 466)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ssMessage)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "DataForm"
        Me.Text = "DataForm"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ssMessage.ResumeLayout(False)
        Me.ssMessage.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ssMessage As System.Windows.Forms.StatusStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents picCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
    Friend WithEvents tslEmployee As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents tsddOtherEmps As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmWindow As ToolStripMenuItem
    Friend WithEvents tsmShow As ToolStripMenuItem
    Friend WithEvents tsmShowThis As ToolStripMenuItem
    Friend WithEvents tsmCloseEmp As ToolStripMenuItem
    Friend WithEvents tsmCloseEmpThis As ToolStripMenuItem
    Friend WithEvents tsmCloseEmpOthers As ToolStripMenuItem
    Friend WithEvents tsmMinimize As ToolStripMenuItem
    Friend WithEvents tsmMinimizeThis As ToolStripMenuItem
    Friend WithEvents tsmMinimizeOthers As ToolStripMenuItem
    Friend WithEvents tsmJumpTo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsmShowOthers As ToolStripMenuItem
    Friend WithEvents RearrangeAllScreensToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsmSave As ToolStripMenuItem
    Friend WithEvents tsmSaveClose As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsmPrint As ToolStripMenuItem
End Class
