<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA900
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
        Me.UcPaySchedule1 = New TELNEZA.ucPayScheduleOrig()
        Me.UcPayType1 = New TELNEZA.ucPayType()
        Me.UcRetAC1 = New TELNEZA.ucRetAC()
        Me.lblSep2 = New System.Windows.Forms.Label()
        Me.lblSep1 = New System.Windows.Forms.Label()
        Me.optDIErrorCode = New System.Windows.Forms.RadioButton()
        Me.optDIName = New System.Windows.Forms.RadioButton()
        Me.qlDiNo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlDiName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkReportZeroUnits = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qlSortOption = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkCreateRetControlRecords = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qlINCLUDE = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlStartingPayrollsBefore = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbStartingPayrollsBefore = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlEndingPayrollsAfter = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbEndingPayrollsAfter = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ucRetSys1 = New TELNEZA.ucRetSysOrig()
        Me.qlEXCLUDE = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcPaySchedule1)
        Me.grpGroupBox.Controls.Add(Me.UcPayType1)
        Me.grpGroupBox.Controls.Add(Me.UcRetAC1)
        Me.grpGroupBox.Controls.Add(Me.lblSep2)
        Me.grpGroupBox.Controls.Add(Me.lblSep1)
        Me.grpGroupBox.Controls.Add(Me.optDIErrorCode)
        Me.grpGroupBox.Controls.Add(Me.optDIName)
        Me.grpGroupBox.Controls.Add(Me.qlDiNo)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qchkReportZeroUnits)
        Me.grpGroupBox.Controls.Add(Me.qlSortOption)
        Me.grpGroupBox.Controls.Add(Me.qchkCreateRetControlRecords)
        Me.grpGroupBox.Controls.Add(Me.qlINCLUDE)
        Me.grpGroupBox.Controls.Add(Me.qlStartingPayrollsBefore)
        Me.grpGroupBox.Controls.Add(Me.qtbStartingPayrollsBefore)
        Me.grpGroupBox.Controls.Add(Me.qlEndingPayrollsAfter)
        Me.grpGroupBox.Controls.Add(Me.qtbEndingPayrollsAfter)
        Me.grpGroupBox.Controls.Add(Me.ucRetSys1)
        Me.grpGroupBox.Controls.Add(Me.qlEXCLUDE)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(604, 455)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcPaySchedule1
        '
        Me.UcPaySchedule1.Location = New System.Drawing.Point(76, 335)
        Me.UcPaySchedule1.Name = "UcPaySchedule1"
        Me.UcPaySchedule1.Size = New System.Drawing.Size(513, 52)
        Me.UcPaySchedule1.TabIndex = 18
        '
        'UcPayType1
        '
        Me.UcPayType1.Location = New System.Drawing.Point(96, 393)
        Me.UcPayType1.Name = "UcPayType1"
        Me.UcPayType1.Size = New System.Drawing.Size(368, 52)
        Me.UcPayType1.TabIndex = 19
        '
        'UcRetAC1
        '
        Me.UcRetAC1.Location = New System.Drawing.Point(19, 303)
        Me.UcRetAC1.Name = "UcRetAC1"
        Me.UcRetAC1.Size = New System.Drawing.Size(435, 26)
        Me.UcRetAC1.TabIndex = 17
        '
        'lblSep2
        '
        Me.lblSep2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep2.Location = New System.Drawing.Point(1, 273)
        Me.lblSep2.Name = "lblSep2"
        Me.lblSep2.Size = New System.Drawing.Size(602, 1)
        Me.lblSep2.TabIndex = 15
        Me.lblSep2.Text = "Label1"
        '
        'lblSep1
        '
        Me.lblSep1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep1.Location = New System.Drawing.Point(-1, 171)
        Me.lblSep1.Name = "lblSep1"
        Me.lblSep1.Size = New System.Drawing.Size(604, 1)
        Me.lblSep1.TabIndex = 8
        Me.lblSep1.Text = "Label1"
        '
        'optDIErrorCode
        '
        Me.optDIErrorCode.AutoSize = True
        Me.optDIErrorCode.Location = New System.Drawing.Point(187, 108)
        Me.optDIErrorCode.Name = "optDIErrorCode"
        Me.optDIErrorCode.Size = New System.Drawing.Size(90, 17)
        Me.optDIErrorCode.TabIndex = 6
        Me.optDIErrorCode.Text = "DI/Error code"
        Me.optDIErrorCode.UseVisualStyleBackColor = True
        '
        'optDIName
        '
        Me.optDIName.AutoSize = True
        Me.optDIName.Checked = True
        Me.optDIName.Location = New System.Drawing.Point(187, 90)
        Me.optDIName.Name = "optDIName"
        Me.optDIName.Size = New System.Drawing.Size(69, 17)
        Me.optDIName.TabIndex = 5
        Me.optDIName.TabStop = True
        Me.optDIName.Text = "DI/Name"
        Me.optDIName.UseVisualStyleBackColor = True
        '
        'qlDiNo
        '
        Me.qlDiNo.BorderColor = System.Drawing.Color.Blue
        Me.qlDiNo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDiNo.BorderWidth = 1.3!
        Me.qlDiNo.Location = New System.Drawing.Point(134, 33)
        Me.qlDiNo.Name = "qlDiNo"
        Me.qlDiNo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDiNo.Size = New System.Drawing.Size(52, 13)
        Me.qlDiNo.TabIndex = 0
        Me.qlDiNo.Text = "District:"
        Me.qlDiNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlDiNo.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AssociateLabelPositionLeft
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORControlDoNotGrowControl
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Items.AddRange(New Object() {"1 - Reference (PO) Number, Payables Number", "2 - Reference (PO) Number, Vendor Name", "3 - Payable Number Only", "4 - Vendor Name Only"})
        Me.qcbDistricts.Location = New System.Drawing.Point(187, 30)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(40, 21)
        Me.qcbDistricts.TabIndex = 1
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.BorderColor = System.Drawing.Color.Blue
        Me.qlDiName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDiName.BorderWidth = 1.3!
        Me.qlDiName.Location = New System.Drawing.Point(232, 33)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 2
        Me.qlDiName.Text = "<district not selected>"
        Me.qlDiName.WillDrawBorder = True
        '
        'qchkReportZeroUnits
        '
        Me.qchkReportZeroUnits.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkReportZeroUnits.Editable = True
        Me.qchkReportZeroUnits.Location = New System.Drawing.Point(71, 63)
        Me.qchkReportZeroUnits.Name = "qchkReportZeroUnits"
        Me.qchkReportZeroUnits.Size = New System.Drawing.Size(130, 17)
        Me.qchkReportZeroUnits.TabIndex = 3
        Me.qchkReportZeroUnits.Text = "Report zero units?"
        Me.qchkReportZeroUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkReportZeroUnits.UseVisualStyleBackColor = True
        '
        'qlSortOption
        '
        Me.qlSortOption.BorderColor = System.Drawing.Color.Blue
        Me.qlSortOption.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSortOption.BorderWidth = 1.3!
        Me.qlSortOption.Location = New System.Drawing.Point(58, 92)
        Me.qlSortOption.Name = "qlSortOption"
        Me.qlSortOption.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSortOption.Size = New System.Drawing.Size(128, 13)
        Me.qlSortOption.TabIndex = 4
        Me.qlSortOption.Text = "Sort Exception Report by:"
        Me.qlSortOption.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSortOption.WillDrawBorder = True
        '
        'qchkCreateRetControlRecords
        '
        Me.qchkCreateRetControlRecords.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkCreateRetControlRecords.Editable = True
        Me.qchkCreateRetControlRecords.Location = New System.Drawing.Point(1, 132)
        Me.qchkCreateRetControlRecords.Name = "qchkCreateRetControlRecords"
        Me.qchkCreateRetControlRecords.Size = New System.Drawing.Size(200, 34)
        Me.qchkCreateRetControlRecords.TabIndex = 7
        Me.qchkCreateRetControlRecords.Text = "Create Ret Control Records " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "even if pseudo-code errors exist?"
        Me.qchkCreateRetControlRecords.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkCreateRetControlRecords.UseVisualStyleBackColor = True
        '
        'qlINCLUDE
        '
        Me.qlINCLUDE.AutoSize = True
        Me.qlINCLUDE.BorderColor = System.Drawing.Color.Blue
        Me.qlINCLUDE.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlINCLUDE.BorderWidth = 1.3!
        Me.qlINCLUDE.Location = New System.Drawing.Point(5, 176)
        Me.qlINCLUDE.Name = "qlINCLUDE"
        Me.qlINCLUDE.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlINCLUDE.Size = New System.Drawing.Size(57, 13)
        Me.qlINCLUDE.TabIndex = 9
        Me.qlINCLUDE.Text = "INCLUDE:"
        Me.qlINCLUDE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.qlINCLUDE.WillDrawBorder = True
        '
        'qlStartingPayrollsBefore
        '
        Me.qlStartingPayrollsBefore.BorderColor = System.Drawing.Color.Blue
        Me.qlStartingPayrollsBefore.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStartingPayrollsBefore.BorderWidth = 1.3!
        Me.qlStartingPayrollsBefore.Location = New System.Drawing.Point(38, 204)
        Me.qlStartingPayrollsBefore.Name = "qlStartingPayrollsBefore"
        Me.qlStartingPayrollsBefore.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStartingPayrollsBefore.Size = New System.Drawing.Size(147, 13)
        Me.qlStartingPayrollsBefore.TabIndex = 10
        Me.qlStartingPayrollsBefore.Text = "Starting Payrolls before:"
        Me.qlStartingPayrollsBefore.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStartingPayrollsBefore.WillDrawBorder = True
        '
        'qtbStartingPayrollsBefore
        '
        Me.qtbStartingPayrollsBefore.AllowNegativeNumbers = False
        Me.qtbStartingPayrollsBefore.AssociateLabel = Nothing
        Me.qtbStartingPayrollsBefore.AssociateLabelAutoSize = False
        Me.qtbStartingPayrollsBefore.AssociateLabelHighlightOnFocus = False
        Me.qtbStartingPayrollsBefore.AssociateLabelPadding = 0
        Me.qtbStartingPayrollsBefore.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AssociateLabelPositionLeft
        Me.qtbStartingPayrollsBefore.AssociateLabelText = Nothing
        Me.qtbStartingPayrollsBefore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbStartingPayrollsBefore.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbStartingPayrollsBefore.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbStartingPayrollsBefore.ChangeBackColorOnFocus = True
        Me.qtbStartingPayrollsBefore.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORTextSpecAny
        Me.qtbStartingPayrollsBefore.Editable = True
        Me.qtbStartingPayrollsBefore.EnforceLowerCase = False
        Me.qtbStartingPayrollsBefore.EnforceNormalCase = False
        Me.qtbStartingPayrollsBefore.EnforceUpperCase = True
        Me.qtbStartingPayrollsBefore.HasAssociateLabel = False
        Me.qtbStartingPayrollsBefore.Location = New System.Drawing.Point(187, 201)
        Me.qtbStartingPayrollsBefore.MaxLength = 2
        Me.qtbStartingPayrollsBefore.MoneyPrecision = 2
        Me.qtbStartingPayrollsBefore.Name = "qtbStartingPayrollsBefore"
        Me.qtbStartingPayrollsBefore.Size = New System.Drawing.Size(21, 20)
        Me.qtbStartingPayrollsBefore.TabIndex = 11
        '
        'qlEndingPayrollsAfter
        '
        Me.qlEndingPayrollsAfter.BorderColor = System.Drawing.Color.Blue
        Me.qlEndingPayrollsAfter.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlEndingPayrollsAfter.BorderWidth = 1.3!
        Me.qlEndingPayrollsAfter.Location = New System.Drawing.Point(210, 204)
        Me.qlEndingPayrollsAfter.Name = "qlEndingPayrollsAfter"
        Me.qlEndingPayrollsAfter.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlEndingPayrollsAfter.Size = New System.Drawing.Size(116, 13)
        Me.qlEndingPayrollsAfter.TabIndex = 12
        Me.qlEndingPayrollsAfter.Text = "Ending Payrolls after:"
        Me.qlEndingPayrollsAfter.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlEndingPayrollsAfter.WillDrawBorder = True
        '
        'qtbEndingPayrollsAfter
        '
        Me.qtbEndingPayrollsAfter.AllowNegativeNumbers = False
        Me.qtbEndingPayrollsAfter.AssociateLabel = Nothing
        Me.qtbEndingPayrollsAfter.AssociateLabelAutoSize = False
        Me.qtbEndingPayrollsAfter.AssociateLabelHighlightOnFocus = False
        Me.qtbEndingPayrollsAfter.AssociateLabelPadding = 0
        Me.qtbEndingPayrollsAfter.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AssociateLabelPositionLeft
        Me.qtbEndingPayrollsAfter.AssociateLabelText = Nothing
        Me.qtbEndingPayrollsAfter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEndingPayrollsAfter.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEndingPayrollsAfter.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEndingPayrollsAfter.ChangeBackColorOnFocus = True
        Me.qtbEndingPayrollsAfter.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORTextSpecAny
        Me.qtbEndingPayrollsAfter.Editable = True
        Me.qtbEndingPayrollsAfter.EnforceLowerCase = False
        Me.qtbEndingPayrollsAfter.EnforceNormalCase = False
        Me.qtbEndingPayrollsAfter.EnforceUpperCase = True
        Me.qtbEndingPayrollsAfter.HasAssociateLabel = False
        Me.qtbEndingPayrollsAfter.Location = New System.Drawing.Point(328, 201)
        Me.qtbEndingPayrollsAfter.MaxLength = 2
        Me.qtbEndingPayrollsAfter.MoneyPrecision = 2
        Me.qtbEndingPayrollsAfter.Name = "qtbEndingPayrollsAfter"
        Me.qtbEndingPayrollsAfter.Size = New System.Drawing.Size(21, 20)
        Me.qtbEndingPayrollsAfter.TabIndex = 13
        '
        'ucRetSys1
        '
        Me.ucRetSys1.Location = New System.Drawing.Point(54, 233)
        Me.ucRetSys1.Margin = New System.Windows.Forms.Padding(5)
        Me.ucRetSys1.Name = "ucRetSys1"
        Me.ucRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.ucRetSys1.TabIndex = 14
        '
        'qlEXCLUDE
        '
        Me.qlEXCLUDE.AutoSize = True
        Me.qlEXCLUDE.BorderColor = System.Drawing.Color.Blue
        Me.qlEXCLUDE.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlEXCLUDE.BorderWidth = 1.3!
        Me.qlEXCLUDE.Location = New System.Drawing.Point(5, 278)
        Me.qlEXCLUDE.Name = "qlEXCLUDE"
        Me.qlEXCLUDE.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlEXCLUDE.Size = New System.Drawing.Size(60, 13)
        Me.qlEXCLUDE.TabIndex = 16
        Me.qlEXCLUDE.Text = "EXCLUDE:"
        Me.qlEXCLUDE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.qlEXCLUDE.WillDrawBorder = True
        '
        'ucRCA900
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA900"
        Me.Size = New System.Drawing.Size(632, 483)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlDiNo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlDiName As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qchkReportZeroUnits As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlSortOption As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qchkCreateRetControlRecords As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlINCLUDE As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlStartingPayrollsBefore As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbStartingPayrollsBefore As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlEndingPayrollsAfter As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbEndingPayrollsAfter As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ucRetSys1 As TELNEZA.ucRetSysOrig
    Friend WithEvents qlEXCLUDE As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents optDIErrorCode As System.Windows.Forms.RadioButton
    Friend WithEvents optDIName As System.Windows.Forms.RadioButton
    Friend WithEvents lblSep2 As System.Windows.Forms.Label
    Friend WithEvents lblSep1 As System.Windows.Forms.Label
    Friend WithEvents UcRetAC1 As TELNEZA.ucRetAC
    Friend WithEvents UcPayType1 As TELNEZA.ucPayType
    Friend WithEvents UcPaySchedule1 As TELNEZA.ucPayScheduleOrig

End Class
