Partial Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.GroupBox15.Controls.Add(Me.mskFederalExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel71)
        Me.GroupBox15.Controls.Add(Me.cmbLocalExempt)
        Me.GroupBox15.Controls.Add(Me.txtLocalStatus)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel72)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel69)
        Me.GroupBox15.Controls.Add(Me.cmbCityExempt)
        Me.GroupBox15.Controls.Add(Me.txtCityStatus)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel70)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel67)
        Me.GroupBox15.Controls.Add(Me.cmbCountyExempt)
        Me.GroupBox15.Controls.Add(Me.txtCountyStatus)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel68)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel65)
        Me.GroupBox15.Controls.Add(Me.cmbStateExempt)
        Me.GroupBox15.Controls.Add(Me.txtStateStatus)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel66)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel64)
        Me.GroupBox15.Controls.Add(Me.cmbFederalExempt)
        Me.GroupBox15.Controls.Add(Me.txtFederalStatus)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel63)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel62)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel61)
        Me.GroupBox15.Controls.Add(Me.TeltanorLabel60)
        Me.GroupBox15.Location = New System.Drawing.Point(440, 268)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(520, 179)
        Me.GroupBox15.TabIndex = 18
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Tax Information"
        '
        'mskLocalExemptionRangeTo
        '
        Me.mskLocalExemptionRangeTo.Location = New System.Drawing.Point(232, 151)
        Me.mskLocalExemptionRangeTo.Mask = "99"
        Me.mskLocalExemptionRangeTo.Name = "mskLocalExemptionRangeTo"
        Me.mskLocalExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskLocalExemptionRangeTo.TabIndex = 18
        '
        'mskLocalExemptionRangeFrom
        '
        Me.mskLocalExemptionRangeFrom.Location = New System.Drawing.Point(189, 151)
        Me.mskLocalExemptionRangeFrom.Mask = "99"
        Me.mskLocalExemptionRangeFrom.Name = "mskLocalExemptionRangeFrom"
        Me.mskLocalExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskLocalExemptionRangeFrom.TabIndex = 17
        '
        'mskCityExemptionRangeTo
        '
        Me.mskCityExemptionRangeTo.Location = New System.Drawing.Point(232, 122)
        Me.mskCityExemptionRangeTo.Mask = "99"
        Me.mskCityExemptionRangeTo.Name = "mskCityExemptionRangeTo"
        Me.mskCityExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskCityExemptionRangeTo.TabIndex = 14
        '
        'mskCityExemptionRangeFrom
        '
        Me.mskCityExemptionRangeFrom.Location = New System.Drawing.Point(189, 122)
        Me.mskCityExemptionRangeFrom.Mask = "99"
        Me.mskCityExemptionRangeFrom.Name = "mskCityExemptionRangeFrom"
        Me.mskCityExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskCityExemptionRangeFrom.TabIndex = 13
        '
        'mskCountyExemptionRangeTo
        '
        Me.mskCountyExemptionRangeTo.Location = New System.Drawing.Point(232, 93)
        Me.mskCountyExemptionRangeTo.Mask = "99"
        Me.mskCountyExemptionRangeTo.Name = "mskCountyExemptionRangeTo"
        Me.mskCountyExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskCountyExemptionRangeTo.TabIndex = 10
        '
        'mskCountyExemptionRangeFrom
        '
        Me.mskCountyExemptionRangeFrom.Location = New System.Drawing.Point(189, 93)
        Me.mskCountyExemptionRangeFrom.Mask = "99"
        Me.mskCountyExemptionRangeFrom.Name = "mskCountyExemptionRangeFrom"
        Me.mskCountyExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskCountyExemptionRangeFrom.TabIndex = 9
        '
        'mskStateExemptionRangeTo
        '
        Me.mskStateExemptionRangeTo.Location = New System.Drawing.Point(232, 65)
        Me.mskStateExemptionRangeTo.Mask = "99"
        Me.mskStateExemptionRangeTo.Name = "mskStateExemptionRangeTo"
        Me.mskStateExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskStateExemptionRangeTo.TabIndex = 6
        '
        'mskStateExemptionRangeFrom
        '
        Me.mskStateExemptionRangeFrom.Location = New System.Drawing.Point(189, 65)
        Me.mskStateExemptionRangeFrom.Mask = "99"
        Me.mskStateExemptionRangeFrom.Name = "mskStateExemptionRangeFrom"
        Me.mskStateExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskStateExemptionRangeFrom.TabIndex = 5
        '
        'mskFederalExemptionRangeTo
        '
        Me.mskFederalExemptionRangeTo.Location = New System.Drawing.Point(232, 36)
        Me.mskFederalExemptionRangeTo.Mask = "99"
        Me.mskFederalExemptionRangeTo.Name = "mskFederalExemptionRangeTo"
        Me.mskFederalExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskFederalExemptionRangeTo.TabIndex = 2
        '
        'mskFederalExemptionRangeFrom
        '
        Me.mskFederalExemptionRangeFrom.Location = New System.Drawing.Point(189, 36)
        Me.mskFederalExemptionRangeFrom.Mask = "99"
        Me.mskFederalExemptionRangeFrom.Name = "mskFederalExemptionRangeFrom"
        Me.mskFederalExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskFederalExemptionRangeFrom.TabIndex = 1
        '
        'TeltanorLabel71
        '
        Me.TeltanorLabel71.AutoSize = True
        Me.TeltanorLabel71.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel71.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel71.BorderWidth = 1.3!
        Me.TeltanorLabel71.Location = New System.Drawing.Point(216, 154)
        Me.TeltanorLabel71.Name = "TeltanorLabel71"
        Me.TeltanorLabel71.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel71.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel71.TabIndex = 113
        Me.TeltanorLabel71.Text = "-"
        Me.TeltanorLabel71.WillDrawBorder = True
        '
        'cmbLocalExempt
        '
        Me.cmbLocalExempt.AssociateLabel = Nothing
        Me.cmbLocalExempt.AssociateLabelAutoSize = False
        Me.cmbLocalExempt.AssociateLabelHighlightOnFocus = False
        Me.cmbLocalExempt.AssociateLabelPadding = 0
        Me.cmbLocalExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbLocalExempt.AssociateLabelText = Nothing
        Me.cmbLocalExempt.BackColor = System.Drawing.Color.White
        Me.cmbLocalExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbLocalExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocalExempt.Editable = True
        Me.cmbLocalExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLocalExempt.FormattingEnabled = True
        Me.cmbLocalExempt.GrowOnGotFocus = False
        Me.cmbLocalExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbLocalExempt.HasAssociateLabel = False
        Me.cmbLocalExempt.IsMasterFile = False
        Me.cmbLocalExempt.Location = New System.Drawing.Point(307, 148)
        Me.cmbLocalExempt.Name = "cmbLocalExempt"
        Me.cmbLocalExempt.Size = New System.Drawing.Size(199, 23)
        Me.cmbLocalExempt.TabIndex = 19
        '
        'txtLocalStatus
        '
        Me.txtLocalStatus.AllowNegativeNumbers = False
        Me.txtLocalStatus.AssociateLabel = Nothing
        Me.txtLocalStatus.AssociateLabelAutoSize = False
        Me.txtLocalStatus.AssociateLabelHighlightOnFocus = False
        Me.txtLocalStatus.AssociateLabelPadding = 0
        Me.txtLocalStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtLocalStatus.AssociateLabelText = Nothing
        Me.txtLocalStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLocalStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLocalStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLocalStatus.ChangeBackColorOnFocus = True
        Me.txtLocalStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtLocalStatus.Editable = True
        Me.txtLocalStatus.EnforceLowerCase = False
        Me.txtLocalStatus.EnforceNormalCase = False
        Me.txtLocalStatus.EnforceUpperCase = False
        Me.txtLocalStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalStatus.HasAssociateLabel = False
        Me.txtLocalStatus.Location = New System.Drawing.Point(94, 151)
        Me.txtLocalStatus.MaxLength = 1
        Me.txtLocalStatus.MoneyPrecision = 2
        Me.txtLocalStatus.Name = "txtLocalStatus"
        Me.txtLocalStatus.Size = New System.Drawing.Size(16, 21)
        Me.txtLocalStatus.TabIndex = 16
        '
        'TeltanorLabel72
        '
        Me.TeltanorLabel72.AutoSize = True
        Me.TeltanorLabel72.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel72.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel72.BorderWidth = 1.3!
        Me.TeltanorLabel72.Location = New System.Drawing.Point(34, 154)
        Me.TeltanorLabel72.Name = "TeltanorLabel72"
        Me.TeltanorLabel72.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel72.Size = New System.Drawing.Size(39, 13)
        Me.TeltanorLabel72.TabIndex = 108
        Me.TeltanorLabel72.Text = "Local :"
        Me.TeltanorLabel72.WillDrawBorder = True
        '
        'TeltanorLabel69
        '
        Me.TeltanorLabel69.AutoSize = True
        Me.TeltanorLabel69.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel69.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel69.BorderWidth = 1.3!
        Me.TeltanorLabel69.Location = New System.Drawing.Point(216, 125)
        Me.TeltanorLabel69.Name = "TeltanorLabel69"
        Me.TeltanorLabel69.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel69.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel69.TabIndex = 107
        Me.TeltanorLabel69.Text = "-"
        Me.TeltanorLabel69.WillDrawBorder = True
        '
        'cmbCityExempt
        '
        Me.cmbCityExempt.AssociateLabel = Nothing
        Me.cmbCityExempt.AssociateLabelAutoSize = False
        Me.cmbCityExempt.AssociateLabelHighlightOnFocus = False
        Me.cmbCityExempt.AssociateLabelPadding = 0
        Me.cmbCityExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbCityExempt.AssociateLabelText = Nothing
        Me.cmbCityExempt.BackColor = System.Drawing.Color.White
        Me.cmbCityExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCityExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCityExempt.Editable = True
        Me.cmbCityExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCityExempt.FormattingEnabled = True
        Me.cmbCityExempt.GrowOnGotFocus = False
        Me.cmbCityExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbCityExempt.HasAssociateLabel = False
        Me.cmbCityExempt.IsMasterFile = False
        Me.cmbCityExempt.Location = New System.Drawing.Point(307, 119)
        Me.cmbCityExempt.Name = "cmbCityExempt"
        Me.cmbCityExempt.Size = New System.Drawing.Size(199, 23)
        Me.cmbCityExempt.TabIndex = 15
        '
        'txtCityStatus
        '
        Me.txtCityStatus.AllowNegativeNumbers = False
        Me.txtCityStatus.AssociateLabel = Nothing
        Me.txtCityStatus.AssociateLabelAutoSize = False
        Me.txtCityStatus.AssociateLabelHighlightOnFocus = False
        Me.txtCityStatus.AssociateLabelPadding = 0
        Me.txtCityStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCityStatus.AssociateLabelText = Nothing
        Me.txtCityStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCityStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCityStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCityStatus.ChangeBackColorOnFocus = True
        Me.txtCityStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtCityStatus.Editable = True
        Me.txtCityStatus.EnforceLowerCase = False
        Me.txtCityStatus.EnforceNormalCase = False
        Me.txtCityStatus.EnforceUpperCase = False
        Me.txtCityStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCityStatus.HasAssociateLabel = False
        Me.txtCityStatus.Location = New System.Drawing.Point(94, 122)
        Me.txtCityStatus.MaxLength = 1
        Me.txtCityStatus.MoneyPrecision = 2
        Me.txtCityStatus.Name = "txtCityStatus"
        Me.txtCityStatus.Size = New System.Drawing.Size(16, 21)
        Me.txtCityStatus.TabIndex = 12
        '
        'TeltanorLabel70
        '
        Me.TeltanorLabel70.AutoSize = True
        Me.TeltanorLabel70.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel70.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel70.BorderWidth = 1.3!
        Me.TeltanorLabel70.Location = New System.Drawing.Point(43, 125)
        Me.TeltanorLabel70.Name = "TeltanorLabel70"
        Me.TeltanorLabel70.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel70.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel70.TabIndex = 12
        Me.TeltanorLabel70.Text = "City :"
        Me.TeltanorLabel70.WillDrawBorder = True
        '
        'TeltanorLabel67
        '
        Me.TeltanorLabel67.AutoSize = True
        Me.TeltanorLabel67.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel67.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel67.BorderWidth = 1.3!
        Me.TeltanorLabel67.Location = New System.Drawing.Point(216, 96)
        Me.TeltanorLabel67.Name = "TeltanorLabel67"
        Me.TeltanorLabel67.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel67.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel67.TabIndex = 101
        Me.TeltanorLabel67.Text = "-"
        Me.TeltanorLabel67.WillDrawBorder = True
        '
        'cmbCountyExempt
        '
        Me.cmbCountyExempt.AssociateLabel = Nothing
        Me.cmbCountyExempt.AssociateLabelAutoSize = False
        Me.cmbCountyExempt.AssociateLabelHighlightOnFocus = False
        Me.cmbCountyExempt.AssociateLabelPadding = 0
        Me.cmbCountyExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbCountyExempt.AssociateLabelText = Nothing
        Me.cmbCountyExempt.BackColor = System.Drawing.Color.White
        Me.cmbCountyExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCountyExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountyExempt.Editable = True
        Me.cmbCountyExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCountyExempt.FormattingEnabled = True
        Me.cmbCountyExempt.GrowOnGotFocus = False
        Me.cmbCountyExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbCountyExempt.HasAssociateLabel = False
        Me.cmbCountyExempt.IsMasterFile = False
        Me.cmbCountyExempt.Location = New System.Drawing.Point(307, 90)
        Me.cmbCountyExempt.Name = "cmbCountyExempt"
        Me.cmbCountyExempt.Size = New System.Drawing.Size(199, 23)
        Me.cmbCountyExempt.TabIndex = 11
        '
        'txtCountyStatus
        '
        Me.txtCountyStatus.AllowNegativeNumbers = False
        Me.txtCountyStatus.AssociateLabel = Nothing
        Me.txtCountyStatus.AssociateLabelAutoSize = False
        Me.txtCountyStatus.AssociateLabelHighlightOnFocus = False
        Me.txtCountyStatus.AssociateLabelPadding = 0
        Me.txtCountyStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCountyStatus.AssociateLabelText = Nothing
        Me.txtCountyStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCountyStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCountyStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCountyStatus.ChangeBackColorOnFocus = True
        Me.txtCountyStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtCountyStatus.Editable = True
        Me.txtCountyStatus.EnforceLowerCase = False
        Me.txtCountyStatus.EnforceNormalCase = False
        Me.txtCountyStatus.EnforceUpperCase = False
        Me.txtCountyStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountyStatus.HasAssociateLabel = False
        Me.txtCountyStatus.Location = New System.Drawing.Point(94, 93)
        Me.txtCountyStatus.MaxLength = 1
        Me.txtCountyStatus.MoneyPrecision = 2
        Me.txtCountyStatus.Name = "txtCountyStatus"
        Me.txtCountyStatus.Size = New System.Drawing.Size(16, 21)
        Me.txtCountyStatus.TabIndex = 8
        '
        'TeltanorLabel68
        '
        Me.TeltanorLabel68.AutoSize = True
        Me.TeltanorLabel68.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel68.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel68.BorderWidth = 1.3!
        Me.TeltanorLabel68.Location = New System.Drawing.Point(27, 96)
        Me.TeltanorLabel68.Name = "TeltanorLabel68"
        Me.TeltanorLabel68.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel68.Size = New System.Drawing.Size(JOBCODE_BUFFER_LENGTH, 13)
        Me.TeltanorLabel68.TabIndex = 96
        Me.TeltanorLabel68.Text = "County :"
        Me.TeltanorLabel68.WillDrawBorder = True
        '
        'TeltanorLabel65
        '
        Me.TeltanorLabel65.AutoSize = True
        Me.TeltanorLabel65.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel65.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel65.BorderWidth = 1.3!
        Me.TeltanorLabel65.Location = New System.Drawing.Point(216, 67)
        Me.TeltanorLabel65.Name = "TeltanorLabel65"
        Me.TeltanorLabel65.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel65.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel65.TabIndex = 95
        Me.TeltanorLabel65.Text = "-"
        Me.TeltanorLabel65.WillDrawBorder = True
        '
        'cmbStateExempt
        '
        Me.cmbStateExempt.AssociateLabel = Nothing
        Me.cmbStateExempt.AssociateLabelAutoSize = False
        Me.cmbStateExempt.AssociateLabelHighlightOnFocus = False
        Me.cmbStateExempt.AssociateLabelPadding = 0
        Me.cmbStateExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbStateExempt.AssociateLabelText = Nothing
        Me.cmbStateExempt.BackColor = System.Drawing.Color.White
        Me.cmbStateExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStateExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateExempt.Editable = True
        Me.cmbStateExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStateExempt.FormattingEnabled = True
        Me.cmbStateExempt.GrowOnGotFocus = False
        Me.cmbStateExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbStateExempt.HasAssociateLabel = False
        Me.cmbStateExempt.IsMasterFile = False
        Me.cmbStateExempt.Location = New System.Drawing.Point(307, 61)
        Me.cmbStateExempt.Name = "cmbStateExempt"
        Me.cmbStateExempt.Size = New System.Drawing.Size(199, 23)
        Me.cmbStateExempt.TabIndex = 7
        '
        'txtStateStatus
        '
        Me.txtStateStatus.AllowNegativeNumbers = False
        Me.txtStateStatus.AssociateLabel = Nothing
        Me.txtStateStatus.AssociateLabelAutoSize = False
        Me.txtStateStatus.AssociateLabelHighlightOnFocus = False
        Me.txtStateStatus.AssociateLabelPadding = 0
        Me.txtStateStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStateStatus.AssociateLabelText = Nothing
        Me.txtStateStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStateStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStateStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStateStatus.ChangeBackColorOnFocus = True
        Me.txtStateStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtStateStatus.Editable = True
        Me.txtStateStatus.EnforceLowerCase = False
        Me.txtStateStatus.EnforceNormalCase = False
        Me.txtStateStatus.EnforceUpperCase = False
        Me.txtStateStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStateStatus.HasAssociateLabel = False
        Me.txtStateStatus.Location = New System.Drawing.Point(94, 64)
        Me.txtStateStatus.MaxLength = 1
        Me.txtStateStatus.MoneyPrecision = 2
        Me.txtStateStatus.Name = "txtStateStatus"
        Me.txtStateStatus.Size = New System.Drawing.Size(16, 21)
        Me.txtStateStatus.TabIndex = 4
        '
        'TeltanorLabel66
        '
        Me.TeltanorLabel66.AutoSize = True
        Me.TeltanorLabel66.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel66.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel66.BorderWidth = 1.3!
        Me.TeltanorLabel66.Location = New System.Drawing.Point(35, 67)
        Me.TeltanorLabel66.Name = "TeltanorLabel66"
        Me.TeltanorLabel66.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel66.Size = New System.Drawing.Size(38, 13)
        Me.TeltanorLabel66.TabIndex = 90
        Me.TeltanorLabel66.Text = "State :"
        Me.TeltanorLabel66.WillDrawBorder = True
        '
        'TeltanorLabel64
        '
        Me.TeltanorLabel64.AutoSize = True
        Me.TeltanorLabel64.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel64.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel64.BorderWidth = 1.3!
        Me.TeltanorLabel64.Location = New System.Drawing.Point(216, 38)
        Me.TeltanorLabel64.Name = "TeltanorLabel64"
        Me.TeltanorLabel64.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel64.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel64.TabIndex = 89
        Me.TeltanorLabel64.Text = "-"
        Me.TeltanorLabel64.WillDrawBorder = True
        '
        'cmbFederalExempt
        '
        Me.cmbFederalExempt.AssociateLabel = Nothing
        Me.cmbFederalExempt.AssociateLabelAutoSize = False
        Me.cmbFederalExempt.AssociateLabelHighlightOnFocus = False
        Me.cmbFederalExempt.AssociateLabelPadding = 0
        Me.cmbFederalExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbFederalExempt.AssociateLabelText = Nothing
        Me.cmbFederalExempt.BackColor = System.Drawing.Color.White
        Me.cmbFederalExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbFederalExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFederalExempt.Editable = True
        Me.cmbFederalExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFederalExempt.FormattingEnabled = True
        Me.cmbFederalExempt.GrowOnGotFocus = False
        Me.cmbFederalExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbFederalExempt.HasAssociateLabel = False
        Me.cmbFederalExempt.IsMasterFile = False
        Me.cmbFederalExempt.Location = New System.Drawing.Point(307, 32)
        Me.cmbFederalExempt.Name = "cmbFederalExempt"
        Me.cmbFederalExempt.Size = New System.Drawing.Size(199, 23)
        Me.cmbFederalExempt.TabIndex = 3
        '
        'txtFederalStatus
        '
        Me.txtFederalStatus.AllowNegativeNumbers = False
        Me.txtFederalStatus.AssociateLabel = Nothing
        Me.txtFederalStatus.AssociateLabelAutoSize = False
        Me.txtFederalStatus.AssociateLabelHighlightOnFocus = False
        Me.txtFederalStatus.AssociateLabelPadding = 0
        Me.txtFederalStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFederalStatus.AssociateLabelText = Nothing
        Me.txtFederalStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFederalStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFederalStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFederalStatus.ChangeBackColorOnFocus = True
        Me.txtFederalStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.txtFederalStatus.Editable = True
        Me.txtFederalStatus.EnforceLowerCase = False
        Me.txtFederalStatus.EnforceNormalCase = False
        Me.txtFederalStatus.EnforceUpperCase = False
        Me.txtFederalStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFederalStatus.HasAssociateLabel = False
        Me.txtFederalStatus.Location = New System.Drawing.Point(94, 35)
        Me.txtFederalStatus.MaxLength = 1
        Me.txtFederalStatus.MoneyPrecision = 2
        Me.txtFederalStatus.Name = "txtFederalStatus"
        Me.txtFederalStatus.Size = New System.Drawing.Size(16, 21)
        Me.txtFederalStatus.TabIndex = 0
        '
        'TeltanorLabel63
        '
        Me.TeltanorLabel63.AutoSize = True
        Me.TeltanorLabel63.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel63.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel63.BorderWidth = 1.3!
        Me.TeltanorLabel63.Location = New System.Drawing.Point(25, 38)
        Me.TeltanorLabel63.Name = "TeltanorLabel63"
        Me.TeltanorLabel63.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel63.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel63.TabIndex = 84
        Me.TeltanorLabel63.Text = "Federal :"
        Me.TeltanorLabel63.WillDrawBorder = True
        '
        'TeltanorLabel62
        '
        Me.TeltanorLabel62.AutoSize = True
        Me.TeltanorLabel62.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel62.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel62.BorderWidth = 1.3!
        Me.TeltanorLabel62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel62.Location = New System.Drawing.Point(383, 16)
        Me.TeltanorLabel62.Name = "TeltanorLabel62"
        Me.TeltanorLabel62.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel62.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel62.TabIndex = 83
        Me.TeltanorLabel62.Text = "Exempt"
        Me.TeltanorLabel62.WillDrawBorder = True
        '
        'TeltanorLabel61
        '
        Me.TeltanorLabel61.AutoSize = True
        Me.TeltanorLabel61.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel61.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel61.BorderWidth = 1.3!
        Me.TeltanorLabel61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel61.Location = New System.Drawing.Point(169, 16)
        Me.TeltanorLabel61.Name = "TeltanorLabel61"
        Me.TeltanorLabel61.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel61.Size = New System.Drawing.Size(106, 13)
        Me.TeltanorLabel61.TabIndex = 82
        Me.TeltanorLabel61.Text = "Exemption Range"
        Me.TeltanorLabel61.WillDrawBorder = True
        '
        'TeltanorLabel60
        '
        Me.TeltanorLabel60.AutoSize = True
        Me.TeltanorLabel60.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel60.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel60.BorderWidth = 1.3!
        Me.TeltanorLabel60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel60.Location = New System.Drawing.Point(76, 16)
        Me.TeltanorLabel60.Name = "TeltanorLabel60"
        Me.TeltanorLabel60.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel60.Size = New System.Drawing.Size(43, 13)
        Me.TeltanorLabel60.TabIndex = 81
        Me.TeltanorLabel60.Text = "Status"
        Me.TeltanorLabel60.WillDrawBorder = True
        '
        'ucDPO
        '
        Me.ucDPO.Count = 6
        Me.ucDPO.CurrDataTable = Nothing
        Me.ucDPO.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucDPO.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucDPO.Location = New System.Drawing.Point(65, 223)
        Me.ucDPO.Name = "ucDPO"
        Me.ucDPO.Size = New System.Drawing.Size(333, 26)
        Me.ucDPO.TabIndex = 16
        '
        'ucStatDedProfile
        '
        Me.ucStatDedProfile.CurrDataTable = Nothing
        Me.ucStatDedProfile.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucStatDedProfile.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucStatDedProfile.Location = New System.Drawing.Point(65, 194)
        Me.ucStatDedProfile.Name = "ucStatDedProfile"
        Me.ucStatDedProfile.Size = New System.Drawing.Size(930, 26)
        Me.ucStatDedProfile.TabIndex = 14
        '
        'ucPaySchedule
        '
        Me.ucPaySchedule.CurrDataTable = Nothing
        Me.ucPaySchedule.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucPaySchedule.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucPaySchedule.Location = New System.Drawing.Point(65, 165)
        Me.ucPaySchedule.Name = "ucPaySchedule"
        Me.ucPaySchedule.Size = New System.Drawing.Size(930, 26)
        Me.ucPaySchedule.TabIndex = 12
        '
        'ucBankTRType
        '
        Me.ucBankTRType.Count = 6
        Me.ucBankTRType.CurrDataTable = Nothing
        Me.ucBankTRType.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucBankTRType.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucBankTRType.Location = New System.Drawing.Point(65, 133)
        Me.ucBankTRType.Name = "ucBankTRType"
        Me.ucBankTRType.Size = New System.Drawing.Size(409, 26)
        Me.ucBankTRType.TabIndex = 9
        '
        'ucControlGroup
        '
        Me.ucControlGroup.CurrDataTable = Nothing
        Me.ucControlGroup.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucControlGroup.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucControlGroup.Location = New System.Drawing.Point(65, 75)
        Me.ucControlGroup.Name = "ucControlGroup"
        Me.ucControlGroup.Size = New System.Drawing.Size(711, 26)
        Me.ucControlGroup.TabIndex = 5
        '
        'ucPayLocation
        '
        Me.ucPayLocation.CurrDataTable = Nothing
        Me.ucPayLocation.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucPayLocation.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucPayLocation.Location = New System.Drawing.Point(65, 17)
        Me.ucPayLocation.Name = "ucPayLocation"
        Me.ucPayLocation.Size = New System.Drawing.Size(500, 26)
        Me.ucPayLocation.TabIndex = 1
        '
        'ucRetSys
        '
        Me.ucRetSys.CurrDataTable = Nothing
        Me.ucRetSys.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucRetSys.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucRetSys.Location = New System.Drawing.Point(65, 104)
        Me.ucRetSys.Name = "ucRetSys"
        Me.ucRetSys.Size = New System.Drawing.Size(409, 26)
        Me.ucRetSys.TabIndex = 7
        '
        'ucPayCode
        '
        Me.ucPayCode.CurrDataTable = Nothing
        Me.ucPayCode.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucPayCode.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucPayCode.Location = New System.Drawing.Point(65, JOBCODE_BUFFER_LENGTH)
        Me.ucPayCode.Name = "ucPayCode"
        Me.ucPayCode.Size = New System.Drawing.Size(409, 26)
        Me.ucPayCode.TabIndex = 3
        '
        'frmEmployeeAdvancedSearchEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1066, 649)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmEmployeeAdvancedSearchEx"
        Me.Text = "Employee Advanced Search"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.tabSearch.ResumeLayout(False)
        Me.tpGeneralInfo.ResumeLayout(False)
        Me.tpGeneralInfo.PerformLayout()
        Me.tpDates.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.grp13.ResumeLayout(False)
        Me.grp13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpPayroll.ResumeLayout(False)
        Me.tpPayroll.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
