<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA820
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
        Me.grpGroupBox = New System.Windows.Forms.GroupBox
        Me.qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qlDiName = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlDistrict = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qlReportingPeriod = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlReportingPeriodYear = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlReportingPeriodMonth = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbMonth = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qlReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qtbReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qlDistrict)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriod)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriodYear)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriodMonth)
        Me.grpGroupBox.Controls.Add(Me.qtbYear)
        Me.grpGroupBox.Controls.Add(Me.qtbMonth)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(471, 170)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qlReportTitle
        '
        Me.qlReportTitle.BorderColor = System.Drawing.Color.Blue
        Me.qlReportTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportTitle.BorderWidth = 1.3!
        Me.qlReportTitle.Location = New System.Drawing.Point(3, 25)
        Me.qlReportTitle.Name = "qlReportTitle"
        Me.qlReportTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportTitle.Size = New System.Drawing.Size(99, 13)
        Me.qlReportTitle.TabIndex = 1
        Me.qlReportTitle.Text = "Report Title:"
        Me.qlReportTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportTitle.WillDrawBorder = True
        '
        'qtbReportTitle
        '
        Me.qtbReportTitle.AllowNegativeNumbers = False
        Me.qtbReportTitle.AssociateLabel = Nothing
        Me.qtbReportTitle.AssociateLabelAutoSize = False
        Me.qtbReportTitle.AssociateLabelHighlightOnFocus = False
        Me.qtbReportTitle.AssociateLabelPadding = 0
        Me.qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportTitle.AssociateLabelText = Nothing
        Me.qtbReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportTitle.ChangeBackColorOnFocus = True
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text_CAN_contain_all_characters
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = True
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(102, 22)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(341, 20)
        Me.qtbReportTitle.TabIndex = 2
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.BorderColor = System.Drawing.Color.Blue
        Me.qlDiName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDiName.BorderWidth = 1.3!
        Me.qlDiName.Location = New System.Drawing.Point(153, 65)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 3
        Me.qlDiName.Text = "<district not selected>"
        Me.qlDiName.WillDrawBorder = True
        '
        'qlDistrict
        '
        Me.qlDistrict.BorderColor = System.Drawing.Color.Blue
        Me.qlDistrict.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDistrict.BorderWidth = 1.3!
        Me.qlDistrict.Location = New System.Drawing.Point(3, 65)
        Me.qlDistrict.Name = "qlDistrict"
        Me.qlDistrict.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDistrict.Size = New System.Drawing.Size(99, 13)
        Me.qlDistrict.TabIndex = 3
        Me.qlDistrict.Text = "District:"
        Me.qlDistrict.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlDistrict.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Items.AddRange(New Object() {"1 - Reference (PO) Number, Payables Number", "2 - Reference (PO) Number, Vendor Name", "3 - Payable Number Only", "4 - Vendor Name Only"})
        Me.qcbDistricts.Location = New System.Drawing.Point(102, 62)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(45, 21)
        Me.qcbDistricts.TabIndex = 4
        Me.qcbDistricts.Tag = "R"
        '
        'qlReportingPeriod
        '
        Me.qlReportingPeriod.AutoSize = True
        Me.qlReportingPeriod.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriod.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriod.BorderWidth = 1.3!
        Me.qlReportingPeriod.Location = New System.Drawing.Point(102, 100)
        Me.qlReportingPeriod.Name = "qlReportingPeriod"
        Me.qlReportingPeriod.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriod.Size = New System.Drawing.Size(86, 13)
        Me.qlReportingPeriod.TabIndex = 5
        Me.qlReportingPeriod.Text = "Reporting Period"
        Me.qlReportingPeriod.WillDrawBorder = True
        '
        'qlReportingPeriodYear
        '
        Me.qlReportingPeriodYear.AutoSize = True
        Me.qlReportingPeriodYear.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodYear.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriodYear.BorderWidth = 1.3!
        Me.qlReportingPeriodYear.Location = New System.Drawing.Point(100, 116)
        Me.qlReportingPeriodYear.Name = "qlReportingPeriodYear"
        Me.qlReportingPeriodYear.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodYear.Size = New System.Drawing.Size(29, 13)
        Me.qlReportingPeriodYear.TabIndex = 6
        Me.qlReportingPeriodYear.Text = "Year"
        Me.qlReportingPeriodYear.WillDrawBorder = True
        '
        'qlReportingPeriodMonth
        '
        Me.qlReportingPeriodMonth.AutoSize = True
        Me.qlReportingPeriodMonth.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodMonth.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriodMonth.BorderWidth = 1.3!
        Me.qlReportingPeriodMonth.Location = New System.Drawing.Point(148, 116)
        Me.qlReportingPeriodMonth.Name = "qlReportingPeriodMonth"
        Me.qlReportingPeriodMonth.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodMonth.Size = New System.Drawing.Size(37, 13)
        Me.qlReportingPeriodMonth.TabIndex = 7
        Me.qlReportingPeriodMonth.Text = "Month"
        Me.qlReportingPeriodMonth.WillDrawBorder = True
        '
        'qtbYear
        '
        Me.qtbYear.AllowNegativeNumbers = False
        Me.qtbYear.AssociateLabel = Nothing
        Me.qtbYear.AssociateLabelAutoSize = False
        Me.qtbYear.AssociateLabelHighlightOnFocus = False
        Me.qtbYear.AssociateLabelPadding = 0
        Me.qtbYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbYear.AssociateLabelText = Nothing
        Me.qtbYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbYear.ChangeBackColorOnFocus = True
        Me.qtbYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric_ONLY_can_entered
        Me.qtbYear.Editable = True
        Me.qtbYear.EnforceLowerCase = False
        Me.qtbYear.EnforceNormalCase = False
        Me.qtbYear.EnforceUpperCase = False
        Me.qtbYear.HasAssociateLabel = False
        Me.qtbYear.Location = New System.Drawing.Point(102, 133)
        Me.qtbYear.MaxLength = 2
        Me.qtbYear.MoneyPrecision = 2
        Me.qtbYear.Name = "qtbYear"
        Me.qtbYear.Size = New System.Drawing.Size(30, 20)
        Me.qtbYear.TabIndex = 8
        Me.qtbYear.Tag = "R"
        '
        'qtbMonth
        '
        Me.qtbMonth.AllowNegativeNumbers = False
        Me.qtbMonth.AssociateLabel = Nothing
        Me.qtbMonth.AssociateLabelAutoSize = False
        Me.qtbMonth.AssociateLabelHighlightOnFocus = False
        Me.qtbMonth.AssociateLabelPadding = 0
        Me.qtbMonth.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbMonth.AssociateLabelText = Nothing
        Me.qtbMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbMonth.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbMonth.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbMonth.ChangeBackColorOnFocus = True
        Me.qtbMonth.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric_ONLY_can_entered
        Me.qtbMonth.Editable = True
        Me.qtbMonth.EnforceLowerCase = False
        Me.qtbMonth.EnforceNormalCase = False
        Me.qtbMonth.EnforceUpperCase = False
        Me.qtbMonth.HasAssociateLabel = False
        Me.qtbMonth.Location = New System.Drawing.Point(151, 133)
        Me.qtbMonth.MaxLength = 2
        Me.qtbMonth.MoneyPrecision = 2
        Me.qtbMonth.Name = "qtbMonth"
        Me.qtbMonth.Size = New System.Drawing.Size(30, 20)
        Me.qtbMonth.TabIndex = 9
        Me.qtbMonth.Tag = "R"
        '
        'ucRCA820
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA820"
        Me.Size = New System.Drawing.Size(500, 200)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlReportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlDistrict As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlReportingPeriod As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlReportingPeriodYear As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlReportingPeriodMonth As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlDiName As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
