<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA681
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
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
		Me.grpGroupBox = New System.Windows.Forms.GroupBox()
		Me.qlBatchNo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
		Me.qtbBatchNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
		Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
		Me.grpGroupBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'grpGroupBox
		'
		Me.grpGroupBox.Controls.Add(Me.qlBatchNo)
		Me.grpGroupBox.Controls.Add(Me.qtbBatchNo)
		Me.grpGroupBox.Location = New System.Drawing.Point(59, 15)
		Me.grpGroupBox.Name = "grpGroupBox"
		Me.grpGroupBox.Size = New System.Drawing.Size(142, 51)
		Me.grpGroupBox.TabIndex = 0
		Me.grpGroupBox.TabStop = False
		'
		'qlBatchNo
		'
		Me.qlBatchNo.BorderColor = System.Drawing.Color.Blue
		Me.qlBatchNo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
		Me.qlBatchNo.BorderWidth = 1.3!
		Me.qlBatchNo.Location = New System.Drawing.Point(14, 23)
		Me.qlBatchNo.Name = "qlBatchNo"
		Me.qlBatchNo.OnFocusForeColor = System.Drawing.Color.Blue
		Me.qlBatchNo.Size = New System.Drawing.Size(60, 13)
		Me.qlBatchNo.TabIndex = 1
		Me.qlBatchNo.Text = "Batch #"
		Me.qlBatchNo.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.qlBatchNo.WillDrawBorder = True
		'
		'qtbBatchNo
		'
		Me.qtbBatchNo.AllowNegativeNumbers = False
		Me.qtbBatchNo.AssociateLabel = Nothing
		Me.qtbBatchNo.AssociateLabelAutoSize = False
		Me.qtbBatchNo.AssociateLabelHighlightOnFocus = False
		Me.qtbBatchNo.AssociateLabelPadding = 0
		Me.qtbBatchNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
		Me.qtbBatchNo.AssociateLabelText = Nothing
		Me.qtbBatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.qtbBatchNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.qtbBatchNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.qtbBatchNo.ChangeBackColorOnFocus = True
		Me.qtbBatchNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
		Me.qtbBatchNo.Editable = True
		Me.qtbBatchNo.EnforceLowerCase = False
		Me.qtbBatchNo.EnforceNormalCase = False
		Me.qtbBatchNo.EnforceUpperCase = False
		Me.qtbBatchNo.HasAssociateLabel = False
		Me.qtbBatchNo.Location = New System.Drawing.Point(75, 20)
		Me.qtbBatchNo.MaxLength = 3
		Me.qtbBatchNo.MoneyPrecision = 0
		Me.qtbBatchNo.Name = "qtbBatchNo"
		Me.qtbBatchNo.Size = New System.Drawing.Size(50, 20)
		Me.qtbBatchNo.TabIndex = 2
		'
		'TeltanorLabel1
		'
		Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
		Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
		Me.TeltanorLabel1.BorderWidth = 1.3!
		Me.TeltanorLabel1.Location = New System.Drawing.Point(0, 87)
		Me.TeltanorLabel1.Name = "TeltanorLabel1"
		Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
		Me.TeltanorLabel1.Size = New System.Drawing.Size(260, 59)
		Me.TeltanorLabel1.TabIndex = 1
		Me.TeltanorLabel1.Text = "Clicking the Submit button will generate the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MR87 Final Report and Tape." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & _
			"ll Pending transactions will be included."
		Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.TeltanorLabel1.WillDrawBorder = True
		'
		'ucRCA681
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.TeltanorLabel1)
		Me.Controls.Add(Me.grpGroupBox)
		Me.Name = "ucRCA681"
		Me.Size = New System.Drawing.Size(260, 150)
		Me.grpGroupBox.ResumeLayout(False)
		Me.grpGroupBox.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents qlBatchNo As TELTANORSystem.GUI.Controls.TELTANORLabel
	Friend WithEvents qtbBatchNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
