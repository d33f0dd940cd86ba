<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeSettings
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbMaxEmployees = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnEmpFC6 = New System.Windows.Forms.Button()
        Me.btnEmpFC7 = New System.Windows.Forms.Button()
        Me.btnEmpFC8 = New System.Windows.Forms.Button()
        Me.btnEmpFC9 = New System.Windows.Forms.Button()
        Me.btnEmpFC10 = New System.Windows.Forms.Button()
        Me.btnEmpFC5 = New System.Windows.Forms.Button()
        Me.btnEmpFC4 = New System.Windows.Forms.Button()
        Me.btnEmpFC3 = New System.Windows.Forms.Button()
        Me.btnEmpFC2 = New System.Windows.Forms.Button()
        Me.btnEmpFC1 = New System.Windows.Forms.Button()
        Me.btnEmp10 = New System.Windows.Forms.Button()
        Me.btnEmp9 = New System.Windows.Forms.Button()
        Me.btnEmp8 = New System.Windows.Forms.Button()
        Me.btnEmp7 = New System.Windows.Forms.Button()
        Me.btnEmp6 = New System.Windows.Forms.Button()
        Me.btnEmp5 = New System.Windows.Forms.Button()
        Me.btnEmp4 = New System.Windows.Forms.Button()
        Me.btnEmp3 = New System.Windows.Forms.Button()
        Me.btnEmp2 = New System.Windows.Forms.Button()
        Me.btnEmp1 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.btnHighlightForeColor = New System.Windows.Forms.Button()
        Me.btnHighlightBackColor = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.optWindows = New System.Windows.Forms.RadioButton()
        Me.optBasic = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMaxEmployees)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 77)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configure Maximum number of Open employees"
        '
        'cmbMaxEmployees
        '
        Me.cmbMaxEmployees.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaxEmployees.FormattingEnabled = True
        Me.cmbMaxEmployees.Location = New System.Drawing.Point(343, 34)
        Me.cmbMaxEmployees.Name = "cmbMaxEmployees"
        Me.cmbMaxEmployees.Size = New System.Drawing.Size(68, 21)
        Me.cmbMaxEmployees.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Choose the maximum number of employees that can be opened :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnEmpFC6)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC7)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC8)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC9)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC10)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC5)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC4)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC3)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC2)
        Me.GroupBox2.Controls.Add(Me.btnEmpFC1)
        Me.GroupBox2.Controls.Add(Me.btnEmp10)
        Me.GroupBox2.Controls.Add(Me.btnEmp9)
        Me.GroupBox2.Controls.Add(Me.btnEmp8)
        Me.GroupBox2.Controls.Add(Me.btnEmp7)
        Me.GroupBox2.Controls.Add(Me.btnEmp6)
        Me.GroupBox2.Controls.Add(Me.btnEmp5)
        Me.GroupBox2.Controls.Add(Me.btnEmp4)
        Me.GroupBox2.Controls.Add(Me.btnEmp3)
        Me.GroupBox2.Controls.Add(Me.btnEmp2)
        Me.GroupBox2.Controls.Add(Me.btnEmp1)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 129)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(509, 168)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Configure Employee Color Identification"
        '
        'btnEmpFC6
        '
        Me.btnEmpFC6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC6.Location = New System.Drawing.Point(14, 133)
        Me.btnEmpFC6.Name = "btnEmpFC6"
        Me.btnEmpFC6.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC6.TabIndex = 21
        Me.btnEmpFC6.Tag = "6"
        Me.btnEmpFC6.Text = "Font Color"
        Me.btnEmpFC6.UseVisualStyleBackColor = True
        '
        'btnEmpFC7
        '
        Me.btnEmpFC7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC7.Location = New System.Drawing.Point(114, 133)
        Me.btnEmpFC7.Name = "btnEmpFC7"
        Me.btnEmpFC7.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC7.TabIndex = 20
        Me.btnEmpFC7.Tag = "7"
        Me.btnEmpFC7.Text = "Font Color"
        Me.btnEmpFC7.UseVisualStyleBackColor = True
        '
        'btnEmpFC8
        '
        Me.btnEmpFC8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC8.Location = New System.Drawing.Point(214, 133)
        Me.btnEmpFC8.Name = "btnEmpFC8"
        Me.btnEmpFC8.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC8.TabIndex = 19
        Me.btnEmpFC8.Tag = "8"
        Me.btnEmpFC8.Text = "Font Color"
        Me.btnEmpFC8.UseVisualStyleBackColor = True
        '
        'btnEmpFC9
        '
        Me.btnEmpFC9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC9.Location = New System.Drawing.Point(314, 133)
        Me.btnEmpFC9.Name = "btnEmpFC9"
        Me.btnEmpFC9.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC9.TabIndex = 18
        Me.btnEmpFC9.Tag = "9"
        Me.btnEmpFC9.Text = "Font Color"
        Me.btnEmpFC9.UseVisualStyleBackColor = True
        '
        'btnEmpFC10
        '
        Me.btnEmpFC10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC10.Location = New System.Drawing.Point(414, 133)
        Me.btnEmpFC10.Name = "btnEmpFC10"
        Me.btnEmpFC10.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC10.TabIndex = 17
        Me.btnEmpFC10.Tag = "10"
        Me.btnEmpFC10.Text = "Font Color"
        Me.btnEmpFC10.UseVisualStyleBackColor = True
        '
        'btnEmpFC5
        '
        Me.btnEmpFC5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC5.Location = New System.Drawing.Point(414, 61)
        Me.btnEmpFC5.Name = "btnEmpFC5"
        Me.btnEmpFC5.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC5.TabIndex = 16
        Me.btnEmpFC5.Tag = "5"
        Me.btnEmpFC5.Text = "Font Color"
        Me.btnEmpFC5.UseVisualStyleBackColor = True
        '
        'btnEmpFC4
        '
        Me.btnEmpFC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC4.Location = New System.Drawing.Point(314, 61)
        Me.btnEmpFC4.Name = "btnEmpFC4"
        Me.btnEmpFC4.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC4.TabIndex = 15
        Me.btnEmpFC4.Tag = "4"
        Me.btnEmpFC4.Text = "Font Color"
        Me.btnEmpFC4.UseVisualStyleBackColor = True
        '
        'btnEmpFC3
        '
        Me.btnEmpFC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC3.Location = New System.Drawing.Point(214, 61)
        Me.btnEmpFC3.Name = "btnEmpFC3"
        Me.btnEmpFC3.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC3.TabIndex = 14
        Me.btnEmpFC3.Tag = "3"
        Me.btnEmpFC3.Text = "Font Color"
        Me.btnEmpFC3.UseVisualStyleBackColor = True
        '
        'btnEmpFC2
        '
        Me.btnEmpFC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC2.Location = New System.Drawing.Point(114, 61)
        Me.btnEmpFC2.Name = "btnEmpFC2"
        Me.btnEmpFC2.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC2.TabIndex = 13
        Me.btnEmpFC2.Tag = "2"
        Me.btnEmpFC2.Text = "Font Color"
        Me.btnEmpFC2.UseVisualStyleBackColor = True
        '
        'btnEmpFC1
        '
        Me.btnEmpFC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpFC1.Location = New System.Drawing.Point(14, 61)
        Me.btnEmpFC1.Name = "btnEmpFC1"
        Me.btnEmpFC1.Size = New System.Drawing.Size(79, 25)
        Me.btnEmpFC1.TabIndex = 12
        Me.btnEmpFC1.Tag = "1"
        Me.btnEmpFC1.Text = "Font Color"
        Me.btnEmpFC1.UseVisualStyleBackColor = True
        '
        'btnEmp10
        '
        Me.btnEmp10.Location = New System.Drawing.Point(414, 102)
        Me.btnEmp10.Name = "btnEmp10"
        Me.btnEmp10.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp10.TabIndex = 11
        Me.btnEmp10.Tag = "10"
        Me.btnEmp10.Text = "Employee 10"
        Me.btnEmp10.UseVisualStyleBackColor = True
        '
        'btnEmp9
        '
        Me.btnEmp9.Location = New System.Drawing.Point(314, 102)
        Me.btnEmp9.Name = "btnEmp9"
        Me.btnEmp9.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp9.TabIndex = 10
        Me.btnEmp9.Tag = "9"
        Me.btnEmp9.Text = "Employee 9"
        Me.btnEmp9.UseVisualStyleBackColor = True
        '
        'btnEmp8
        '
        Me.btnEmp8.Location = New System.Drawing.Point(214, 102)
        Me.btnEmp8.Name = "btnEmp8"
        Me.btnEmp8.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp8.TabIndex = 9
        Me.btnEmp8.Tag = "8"
        Me.btnEmp8.Text = "Employee 8"
        Me.btnEmp8.UseVisualStyleBackColor = True
        '
        'btnEmp7
        '
        Me.btnEmp7.Location = New System.Drawing.Point(114, 102)
        Me.btnEmp7.Name = "btnEmp7"
        Me.btnEmp7.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp7.TabIndex = 8
        Me.btnEmp7.Tag = "7"
        Me.btnEmp7.Text = "Employee 7"
        Me.btnEmp7.UseVisualStyleBackColor = True
        '
        'btnEmp6
        '
        Me.btnEmp6.Location = New System.Drawing.Point(14, 102)
        Me.btnEmp6.Name = "btnEmp6"
        Me.btnEmp6.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp6.TabIndex = 7
        Me.btnEmp6.Tag = "6"
        Me.btnEmp6.Text = "Employee 6"
        Me.btnEmp6.UseVisualStyleBackColor = True
        '
        'btnEmp5
        '
        Me.btnEmp5.Location = New System.Drawing.Point(414, 30)
        Me.btnEmp5.Name = "btnEmp5"
        Me.btnEmp5.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp5.TabIndex = 6
        Me.btnEmp5.Tag = "5"
        Me.btnEmp5.Text = "Employee 5"
        Me.btnEmp5.UseVisualStyleBackColor = True
        '
        'btnEmp4
        '
        Me.btnEmp4.Location = New System.Drawing.Point(314, 30)
        Me.btnEmp4.Name = "btnEmp4"
        Me.btnEmp4.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp4.TabIndex = 5
        Me.btnEmp4.Tag = "4"
        Me.btnEmp4.Text = "Employee 4"
        Me.btnEmp4.UseVisualStyleBackColor = True
        '
        'btnEmp3
        '
        Me.btnEmp3.Location = New System.Drawing.Point(214, 30)
        Me.btnEmp3.Name = "btnEmp3"
        Me.btnEmp3.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp3.TabIndex = 4
        Me.btnEmp3.Tag = "3"
        Me.btnEmp3.Text = "Employee 3"
        Me.btnEmp3.UseVisualStyleBackColor = True
        '
        'btnEmp2
        '
        Me.btnEmp2.Location = New System.Drawing.Point(114, 30)
        Me.btnEmp2.Name = "btnEmp2"
        Me.btnEmp2.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp2.TabIndex = 3
        Me.btnEmp2.Tag = "2"
        Me.btnEmp2.Text = "Employee 2"
        Me.btnEmp2.UseVisualStyleBackColor = True
        '
        'btnEmp1
        '
        Me.btnEmp1.Location = New System.Drawing.Point(14, 30)
        Me.btnEmp1.Name = "btnEmp1"
        Me.btnEmp1.Size = New System.Drawing.Size(79, 25)
        Me.btnEmp1.TabIndex = 2
        Me.btnEmp1.Tag = "1"
        Me.btnEmp1.Text = "Employee 1"
        Me.btnEmp1.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(318, 406)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(95, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(432, 406)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.lblPreview)
        Me.GroupBox3.Controls.Add(Me.btnHighlightForeColor)
        Me.GroupBox3.Controls.Add(Me.btnHighlightBackColor)
        Me.GroupBox3.Location = New System.Drawing.Point(25, 303)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(501, 77)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Choose Employee Grid Colors"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(130, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Font Color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Row Color"
        '
        'lblPreview
        '
        Me.lblPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPreview.Location = New System.Drawing.Point(241, 34)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(245, 34)
        Me.lblPreview.TabIndex = 5
        Me.lblPreview.Text = "Sample Grid Row"
        Me.lblPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHighlightForeColor
        '
        Me.btnHighlightForeColor.Location = New System.Drawing.Point(124, 43)
        Me.btnHighlightForeColor.Name = "btnHighlightForeColor"
        Me.btnHighlightForeColor.Size = New System.Drawing.Size(79, 25)
        Me.btnHighlightForeColor.TabIndex = 4
        Me.btnHighlightForeColor.Tag = "1"
        Me.btnHighlightForeColor.UseVisualStyleBackColor = True
        '
        'btnHighlightBackColor
        '
        Me.btnHighlightBackColor.Location = New System.Drawing.Point(18, 43)
        Me.btnHighlightBackColor.Name = "btnHighlightBackColor"
        Me.btnHighlightBackColor.Size = New System.Drawing.Size(79, 25)
        Me.btnHighlightBackColor.TabIndex = 3
        Me.btnHighlightBackColor.Tag = "1"
        Me.btnHighlightBackColor.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'optWindows
        '
        Me.optWindows.AutoSize = True
        Me.optWindows.Location = New System.Drawing.Point(310, 108)
        Me.optWindows.Name = "optWindows"
        Me.optWindows.Size = New System.Drawing.Size(101, 17)
        Me.optWindows.TabIndex = 6
        Me.optWindows.TabStop = True
        Me.optWindows.Text = "Windows Colors"
        Me.optWindows.UseVisualStyleBackColor = True
        '
        'optBasic
        '
        Me.optBasic.AutoSize = True
        Me.optBasic.Location = New System.Drawing.Point(421, 108)
        Me.optBasic.Name = "optBasic"
        Me.optBasic.Size = New System.Drawing.Size(83, 17)
        Me.optBasic.TabIndex = 7
        Me.optBasic.TabStop = True
        Me.optBasic.Text = "Basic Colors"
        Me.optBasic.UseVisualStyleBackColor = True
        '
        'frmEmployeeSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(555, 443)
        Me.Controls.Add(Me.optBasic)
        Me.Controls.Add(Me.optWindows)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(565, 475)
        Me.Name = "frmEmployeeSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Employee Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMaxEmployees As System.Windows.Forms.ComboBox
    Friend WithEvents btnEmp1 As System.Windows.Forms.Button
    Friend WithEvents btnEmp3 As System.Windows.Forms.Button
    Friend WithEvents btnEmp2 As System.Windows.Forms.Button
    Friend WithEvents btnEmp10 As System.Windows.Forms.Button
    Friend WithEvents btnEmp9 As System.Windows.Forms.Button
    Friend WithEvents btnEmp8 As System.Windows.Forms.Button
    Friend WithEvents btnEmp7 As System.Windows.Forms.Button
    Friend WithEvents btnEmp6 As System.Windows.Forms.Button
    Friend WithEvents btnEmp5 As System.Windows.Forms.Button
    Friend WithEvents btnEmp4 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPreview As System.Windows.Forms.Label
    Friend WithEvents btnHighlightForeColor As System.Windows.Forms.Button
    Friend WithEvents btnHighlightBackColor As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optBasic As System.Windows.Forms.RadioButton
    Friend WithEvents optWindows As System.Windows.Forms.RadioButton
    Friend WithEvents btnEmpFC5 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC4 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC3 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC2 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC1 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC6 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC7 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC8 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC9 As System.Windows.Forms.Button
    Friend WithEvents btnEmpFC10 As System.Windows.Forms.Button
End Class
