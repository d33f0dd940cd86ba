<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPCL100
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
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.qtxtPayTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
    Me.qtxtPayFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
    Me.qtxtRefTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
    Me.qtxtRefFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
    Me.lblEmployer = New System.Windows.Forms.Label()
    Me.lblEmployee = New System.Windows.Forms.Label()
    Me.lblSortBy = New System.Windows.Forms.Label()
    Me.lblReptName = New System.Windows.Forms.Label()
    Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
    Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
    Me.grpGroupBox.SuspendLayout()
    Me.SuspendLayout()
    '
    'grpGroupBox
    '
    Me.grpGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.grpGroupBox.Controls.Add(Me.Label2)
    Me.grpGroupBox.Controls.Add(Me.Label1)
    Me.grpGroupBox.Controls.Add(Me.qtxtPayTo)
    Me.grpGroupBox.Controls.Add(Me.qtxtPayFrom)
    Me.grpGroupBox.Controls.Add(Me.qtxtRefTo)
    Me.grpGroupBox.Controls.Add(Me.qtxtRefFrom)
    Me.grpGroupBox.Controls.Add(Me.lblEmployer)
    Me.grpGroupBox.Controls.Add(Me.lblEmployee)
    Me.grpGroupBox.Controls.Add(Me.lblSortBy)
    Me.grpGroupBox.Controls.Add(Me.lblReptName)
    Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
    Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
    Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
    Me.grpGroupBox.Name = "grpGroupBox"
    Me.grpGroupBox.Size = New System.Drawing.Size(515, 140)
    Me.grpGroupBox.TabIndex = 2
    Me.grpGroupBox.TabStop = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(294, 77)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(10, 13)
    Me.Label2.TabIndex = 181
    Me.Label2.Text = "-"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(294, 52)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(10, 13)
    Me.Label1.TabIndex = 180
    Me.Label1.Text = "-"
    '
    'qtxtPayTo
    '
    Me.qtxtPayTo.AllowNegativeNumbers = False
    Me.qtxtPayTo.AssociateLabel = Nothing
    Me.qtxtPayTo.AssociateLabelAutoSize = False
    Me.qtxtPayTo.AssociateLabelHighlightOnFocus = False
    Me.qtxtPayTo.AssociateLabelPadding = 0
    Me.qtxtPayTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qtxtPayTo.AssociateLabelText = Nothing
    Me.qtxtPayTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtPayTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtPayTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.qtxtPayTo.ChangeBackColorOnFocus = True
    Me.qtxtPayTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
    Me.qtxtPayTo.Editable = True
    Me.qtxtPayTo.EnforceLowerCase = False
    Me.qtxtPayTo.EnforceNormalCase = False
    Me.qtxtPayTo.EnforceUpperCase = False
    Me.qtxtPayTo.HasAssociateLabel = False
    Me.qtxtPayTo.Location = New System.Drawing.Point(310, 77)
    Me.qtxtPayTo.MaxLength = 6
    Me.qtxtPayTo.MoneyPrecision = 2
    Me.qtxtPayTo.Name = "qtxtPayTo"
    Me.qtxtPayTo.Size = New System.Drawing.Size(86, 20)
    Me.qtxtPayTo.TabIndex = 5
    '
    'qtxtPayFrom
    '
    Me.qtxtPayFrom.AllowNegativeNumbers = False
    Me.qtxtPayFrom.AssociateLabel = Nothing
    Me.qtxtPayFrom.AssociateLabelAutoSize = False
    Me.qtxtPayFrom.AssociateLabelHighlightOnFocus = False
    Me.qtxtPayFrom.AssociateLabelPadding = 0
    Me.qtxtPayFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qtxtPayFrom.AssociateLabelText = Nothing
    Me.qtxtPayFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtPayFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtPayFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.qtxtPayFrom.ChangeBackColorOnFocus = True
    Me.qtxtPayFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
    Me.qtxtPayFrom.Editable = True
    Me.qtxtPayFrom.EnforceLowerCase = False
    Me.qtxtPayFrom.EnforceNormalCase = False
    Me.qtxtPayFrom.EnforceUpperCase = False
    Me.qtxtPayFrom.HasAssociateLabel = False
    Me.qtxtPayFrom.Location = New System.Drawing.Point(202, 77)
    Me.qtxtPayFrom.MaxLength = 6
    Me.qtxtPayFrom.MoneyPrecision = 2
    Me.qtxtPayFrom.Name = "qtxtPayFrom"
    Me.qtxtPayFrom.Size = New System.Drawing.Size(86, 20)
    Me.qtxtPayFrom.TabIndex = 4
    '
    'qtxtRefTo
    '
    Me.qtxtRefTo.AllowNegativeNumbers = False
    Me.qtxtRefTo.AssociateLabel = Nothing
    Me.qtxtRefTo.AssociateLabelAutoSize = False
    Me.qtxtRefTo.AssociateLabelHighlightOnFocus = False
    Me.qtxtRefTo.AssociateLabelPadding = 0
    Me.qtxtRefTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qtxtRefTo.AssociateLabelText = Nothing
    Me.qtxtRefTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtRefTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtRefTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.qtxtRefTo.ChangeBackColorOnFocus = True
    Me.qtxtRefTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
    Me.qtxtRefTo.Editable = True
    Me.qtxtRefTo.EnforceLowerCase = False
    Me.qtxtRefTo.EnforceNormalCase = False
    Me.qtxtRefTo.EnforceUpperCase = False
    Me.qtxtRefTo.HasAssociateLabel = False
    Me.qtxtRefTo.Location = New System.Drawing.Point(310, 49)
    Me.qtxtRefTo.MaxLength = 6
    Me.qtxtRefTo.MoneyPrecision = 2
    Me.qtxtRefTo.Name = "qtxtRefTo"
    Me.qtxtRefTo.Size = New System.Drawing.Size(86, 20)
    Me.qtxtRefTo.TabIndex = 3
    '
    'qtxtRefFrom
    '
    Me.qtxtRefFrom.AllowNegativeNumbers = False
    Me.qtxtRefFrom.AssociateLabel = Nothing
    Me.qtxtRefFrom.AssociateLabelAutoSize = False
    Me.qtxtRefFrom.AssociateLabelHighlightOnFocus = False
    Me.qtxtRefFrom.AssociateLabelPadding = 0
    Me.qtxtRefFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qtxtRefFrom.AssociateLabelText = Nothing
    Me.qtxtRefFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtRefFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtRefFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.qtxtRefFrom.ChangeBackColorOnFocus = True
    Me.qtxtRefFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
    Me.qtxtRefFrom.Editable = True
    Me.qtxtRefFrom.EnforceLowerCase = False
    Me.qtxtRefFrom.EnforceNormalCase = False
    Me.qtxtRefFrom.EnforceUpperCase = False
    Me.qtxtRefFrom.HasAssociateLabel = False
    Me.qtxtRefFrom.Location = New System.Drawing.Point(202, 49)
    Me.qtxtRefFrom.MaxLength = 6
    Me.qtxtRefFrom.MoneyPrecision = 2
    Me.qtxtRefFrom.Name = "qtxtRefFrom"
    Me.qtxtRefFrom.Size = New System.Drawing.Size(86, 20)
    Me.qtxtRefFrom.TabIndex = 2
    '
    'lblEmployer
    '
    Me.lblEmployer.AutoSize = True
    Me.lblEmployer.Location = New System.Drawing.Point(60, 81)
    Me.lblEmployer.Name = "lblEmployer"
    Me.lblEmployer.Size = New System.Drawing.Size(126, 13)
    Me.lblEmployer.TabIndex = 175
    Me.lblEmployer.Text = "Payable Number Range :"
    '
    'lblEmployee
    '
    Me.lblEmployee.AutoSize = True
    Me.lblEmployee.Location = New System.Drawing.Point(24, 53)
    Me.lblEmployee.Name = "lblEmployee"
    Me.lblEmployee.Size = New System.Drawing.Size(162, 13)
    Me.lblEmployee.TabIndex = 174
    Me.lblEmployee.Text = "Reference (PO) Number Range :"
    '
    'lblSortBy
    '
    Me.lblSortBy.AutoSize = True
    Me.lblSortBy.Location = New System.Drawing.Point(139, 109)
    Me.lblSortBy.Name = "lblSortBy"
    Me.lblSortBy.Size = New System.Drawing.Size(47, 13)
    Me.lblSortBy.TabIndex = 63
    Me.lblSortBy.Text = "Sort By :"
    '
    'lblReptName
    '
    Me.lblReptName.AutoSize = True
    Me.lblReptName.Location = New System.Drawing.Point(118, 25)
    Me.lblReptName.Name = "lblReptName"
    Me.lblReptName.Size = New System.Drawing.Size(68, 13)
    Me.lblReptName.TabIndex = 62
    Me.lblReptName.Text = "Report Title :"
    '
    'qtxtReportName
    '
    Me.qtxtReportName.AllowNegativeNumbers = False
    Me.qtxtReportName.AssociateLabel = Nothing
    Me.qtxtReportName.AssociateLabelAutoSize = False
    Me.qtxtReportName.AssociateLabelHighlightOnFocus = False
    Me.qtxtReportName.AssociateLabelPadding = 0
    Me.qtxtReportName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qtxtReportName.AssociateLabelText = Nothing
    Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.qtxtReportName.ChangeBackColorOnFocus = True
    Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
    Me.qtxtReportName.Editable = True
    Me.qtxtReportName.EnforceLowerCase = False
    Me.qtxtReportName.EnforceNormalCase = False
    Me.qtxtReportName.EnforceUpperCase = False
    Me.qtxtReportName.HasAssociateLabel = False
    Me.qtxtReportName.Location = New System.Drawing.Point(202, 21)
    Me.qtxtReportName.MaxLength = 30
    Me.qtxtReportName.MoneyPrecision = 2
    Me.qtxtReportName.Name = "qtxtReportName"
    Me.qtxtReportName.Size = New System.Drawing.Size(288, 20)
    Me.qtxtReportName.TabIndex = 1
    '
    'qcboSortBy
    '
    Me.qcboSortBy.AssociateLabel = Nothing
    Me.qcboSortBy.AssociateLabelAutoSize = False
    Me.qcboSortBy.AssociateLabelHighlightOnFocus = False
    Me.qcboSortBy.AssociateLabelPadding = 0
    Me.qcboSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
    Me.qcboSortBy.AssociateLabelText = Nothing
    Me.qcboSortBy.BackColor = System.Drawing.Color.White
    Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
    Me.qcboSortBy.Editable = True
    Me.qcboSortBy.FormattingEnabled = True
    Me.qcboSortBy.GrowOnGotFocus = False
    Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.[Default]
    Me.qcboSortBy.HasAssociateLabel = False
    Me.qcboSortBy.IsMasterFile = False
    Me.qcboSortBy.Items.AddRange(New Object() {"1 - Reference (PO) Number, Payables Number", "2 - Reference (PO) Number, Vendor Name", "3 - Payable Number Only", "4 - Vendor Name Only"})
    Me.qcboSortBy.Location = New System.Drawing.Point(202, 105)
    Me.qcboSortBy.Name = "qcboSortBy"
    Me.qcboSortBy.Size = New System.Drawing.Size(298, 21)
    Me.qcboSortBy.TabIndex = 6
    '
    'ucPCL100
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.grpGroupBox)
    Me.Name = "ucPCL100"
    Me.Size = New System.Drawing.Size(543, 168)
    Me.grpGroupBox.ResumeLayout(false)
    Me.grpGroupBox.PerformLayout
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtxtPayTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPayFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRefTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRefFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
End Class
