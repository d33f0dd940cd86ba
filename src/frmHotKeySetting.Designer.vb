<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHotKeySetting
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbKeys = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAlt = New System.Windows.Forms.CheckBox
        Me.chkShift = New System.Windows.Forms.CheckBox
        Me.chkCtrl = New System.Windows.Forms.CheckBox
        Me.btnOK = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.btnCancel = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbKeys)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 51)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Key"
        '
        'cmbKeys
        '
        Me.cmbKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKeys.FormattingEnabled = True
        Me.cmbKeys.Location = New System.Drawing.Point(11, 19)
        Me.cmbKeys.Name = "cmbKeys"
        Me.cmbKeys.Size = New System.Drawing.Size(65, 21)
        Me.cmbKeys.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAlt)
        Me.GroupBox1.Controls.Add(Me.chkShift)
        Me.GroupBox1.Controls.Add(Me.chkCtrl)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 45)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modifier"
        '
        'chkAlt
        '
        Me.chkAlt.AutoSize = True
        Me.chkAlt.Location = New System.Drawing.Point(72, 19)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(38, 17)
        Me.chkAlt.TabIndex = 1
        Me.chkAlt.Text = "Alt"
        Me.chkAlt.UseVisualStyleBackColor = True
        '
        'chkShift
        '
        Me.chkShift.AutoSize = True
        Me.chkShift.Location = New System.Drawing.Point(131, 18)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(47, 17)
        Me.chkShift.TabIndex = 2
        Me.chkShift.Text = "Shift"
        Me.chkShift.UseVisualStyleBackColor = True
        '
        'chkCtrl
        '
        Me.chkCtrl.AutoSize = True
        Me.chkCtrl.Location = New System.Drawing.Point(11, 18)
        Me.chkCtrl.Name = "chkCtrl"
        Me.chkCtrl.Size = New System.Drawing.Size(41, 17)
        Me.chkCtrl.TabIndex = 0
        Me.chkCtrl.Text = "Ctrl"
        Me.chkCtrl.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DisabledImage = Nothing
        Me.btnOK.DisabledImageFileName = Nothing
        Me.btnOK.EnabledImage = Nothing
        Me.btnOK.EnabledImageFileName = Nothing
        Me.btnOK.HighlightColor = System.Drawing.Color.Blue
        Me.btnOK.HighlightOnMouseHover = True
        Me.btnOK.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.btnOK.HighlightRectOffset = 5
        Me.btnOK.HighlightWidth = 1.0!
        Me.btnOK.Location = New System.Drawing.Point(178, 144)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(50, 30)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.DisabledImage = Nothing
        Me.btnCancel.DisabledImageFileName = Nothing
        Me.btnCancel.EnabledImage = Nothing
        Me.btnCancel.EnabledImageFileName = Nothing
        Me.btnCancel.HighlightColor = System.Drawing.Color.Blue
        Me.btnCancel.HighlightOnMouseHover = True
        Me.btnCancel.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.btnCancel.HighlightRectOffset = 5
        Me.btnCancel.HighlightWidth = 1.0!
        Me.btnCancel.Location = New System.Drawing.Point(234, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 30)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmHotKeySetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(310, 181)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimumSize = New System.Drawing.Size(316, 205)
        Me.Name = "frmHotKeySetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hot Key Setting"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbKeys As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAlt As System.Windows.Forms.CheckBox
    Friend WithEvents chkShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As TELTANORSystem.GUI.Controls.TELTANORCommandButton
    Friend WithEvents btnCancel As TELTANORSystem.GUI.Controls.TELTANORCommandButton
End Class
