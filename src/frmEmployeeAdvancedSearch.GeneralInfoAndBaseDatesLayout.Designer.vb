Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.Location = New System.Drawing.Point(402, 73)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(66, 13)
        Me.TeltanorLabel10.TabIndex = 62
        Me.TeltanorLabel10.Text = "Terminated :"
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'cmbLeaveGroup
        '
        Me.cmbLeaveGroup.AssociateLabel = Nothing
        Me.cmbLeaveGroup.AssociateLabelAutoSize = False
        Me.cmbLeaveGroup.AssociateLabelHighlightOnFocus = False
        Me.cmbLeaveGroup.AssociateLabelPadding = 0
        Me.cmbLeaveGroup.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbLeaveGroup.AssociateLabelText = Nothing
        Me.cmbLeaveGroup.BackColor = System.Drawing.Color.White
        Me.cmbLeaveGroup.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbLeaveGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeaveGroup.Editable = True
        Me.cmbLeaveGroup.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLeaveGroup.FormattingEnabled = True
        Me.cmbLeaveGroup.GrowOnGotFocus = False
        Me.cmbLeaveGroup.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.cmbLeaveGroup.HasAssociateLabel = False
        Me.cmbLeaveGroup.IsMasterFile = False
        Me.cmbLeaveGroup.Location = New System.Drawing.Point(96, 295)
        Me.cmbLeaveGroup.Name = "cmbLeaveGroup"
        Me.cmbLeaveGroup.Size = New System.Drawing.Size(264, 23)
        Me.cmbLeaveGroup.TabIndex = 10
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(15, 299)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel9.TabIndex = 60
        Me.TeltanorLabel9.Text = "Leave Group :"
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'cmbReportCode
        '
        Me.cmbReportCode.AssociateLabel = Nothing
        Me.cmbReportCode.AssociateLabelAutoSize = False
        Me.cmbReportCode.AssociateLabelHighlightOnFocus = False
        Me.cmbReportCode.AssociateLabelPadding = 0
        Me.cmbReportCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbReportCode.AssociateLabelText = Nothing
        Me.cmbReportCode.BackColor = System.Drawing.Color.White
        Me.cmbReportCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbReportCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportCode.Editable = True
        Me.cmbReportCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportCode.FormattingEnabled = True
        Me.cmbReportCode.GrowOnGotFocus = False
        Me.cmbReportCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.cmbReportCode.HasAssociateLabel = False
        Me.cmbReportCode.IsMasterFile = False
        Me.cmbReportCode.Location = New System.Drawing.Point(96, 266)
        Me.cmbReportCode.Name = "cmbReportCode"
        Me.cmbReportCode.Size = New System.Drawing.Size(264, 23)
        Me.cmbReportCode.TabIndex = 9
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(17, 270)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel8.TabIndex = 58
        Me.TeltanorLabel8.Text = "Report Code :"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'cmbJobCode
        '
        Me.cmbJobCode.AssociateLabel = Nothing
        Me.cmbJobCode.AssociateLabelAutoSize = False
        Me.cmbJobCode.AssociateLabelHighlightOnFocus = False
        Me.cmbJobCode.AssociateLabelPadding = 0
        Me.cmbJobCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbJobCode.AssociateLabelText = Nothing
        Me.cmbJobCode.BackColor = System.Drawing.Color.White
        Me.cmbJobCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbJobCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobCode.Editable = True
        Me.cmbJobCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobCode.FormattingEnabled = True
        Me.cmbJobCode.GrowOnGotFocus = False
        Me.cmbJobCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.cmbJobCode.HasAssociateLabel = False
        Me.cmbJobCode.IsMasterFile = False
        Me.cmbJobCode.Location = New System.Drawing.Point(96, 237)
        Me.cmbJobCode.Name = "cmbJobCode"
        Me.cmbJobCode.Size = New System.Drawing.Size(264, 23)
        Me.cmbJobCode.TabIndex = 8
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(32, 241)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(58, 13)
        Me.TeltanorLabel7.TabIndex = 56
        Me.TeltanorLabel7.Text = "Job Code :"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'cmbEmpType
        '
        Me.cmbEmpType.AssociateLabel = Nothing
        Me.cmbEmpType.AssociateLabelAutoSize = False
        Me.cmbEmpType.AssociateLabelHighlightOnFocus = False
        Me.cmbEmpType.AssociateLabelPadding = 0
        Me.cmbEmpType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbEmpType.AssociateLabelText = Nothing
        Me.cmbEmpType.BackColor = System.Drawing.Color.White
        Me.cmbEmpType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbEmpType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpType.Editable = True
        Me.cmbEmpType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmpType.FormattingEnabled = True
        Me.cmbEmpType.GrowOnGotFocus = False
        Me.cmbEmpType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.cmbEmpType.HasAssociateLabel = False
        Me.cmbEmpType.IsMasterFile = False
        Me.cmbEmpType.Location = New System.Drawing.Point(96, 208)
        Me.cmbEmpType.Name = "cmbEmpType"
        Me.cmbEmpType.Size = New System.Drawing.Size(264, 23)
        Me.cmbEmpType.TabIndex = 7
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(4, 212)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(86, 13)
        Me.TeltanorLabel6.TabIndex = 54
        Me.TeltanorLabel6.Text = "Employee Type :"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.AutoSize = True
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Location = New System.Drawing.Point(202, 185)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel19.TabIndex = 53
        Me.TeltanorLabel19.Text = "Ex :"
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'mskExtensionWork
        '
        Me.mskExtensionWork.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskExtensionWork.Location = New System.Drawing.Point(233, 181)
        Me.mskExtensionWork.Mask = "0000"
        Me.mskExtensionWork.Name = "mskExtensionWork"
        Me.mskExtensionWork.Size = New System.Drawing.Size(37, 21)
        Me.mskExtensionWork.TabIndex = 6
        Me.mskExtensionWork.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(17, 185)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel18.TabIndex = 50
        Me.TeltanorLabel18.Text = "Work Phone :"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'mskPhoneWork
        '
        Me.mskPhoneWork.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPhoneWork.Location = New System.Drawing.Point(96, 181)
        Me.mskPhoneWork.Mask = "(999) 000-0000"
        Me.mskPhoneWork.Name = "mskPhoneWork"
        Me.mskPhoneWork.Size = New System.Drawing.Size(104, 21)
        Me.mskPhoneWork.TabIndex = 5
        Me.mskPhoneWork.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtZIP
        '
        Me.txtZIP.AllowNegativeNumbers = False
        Me.txtZIP.AssociateLabel = Nothing
        Me.txtZIP.AssociateLabelAutoSize = False
        Me.txtZIP.AssociateLabelHighlightOnFocus = False
        Me.txtZIP.AssociateLabelPadding = 0
        Me.txtZIP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtZIP.AssociateLabelText = Nothing
        Me.txtZIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtZIP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtZIP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtZIP.ChangeBackColorOnFocus = True
        Me.txtZIP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtZIP.Editable = True
        Me.txtZIP.EnforceLowerCase = False
        Me.txtZIP.EnforceNormalCase = False
        Me.txtZIP.EnforceUpperCase = False
        Me.txtZIP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.HasAssociateLabel = False
        Me.txtZIP.Location = New System.Drawing.Point(96, 153)
        Me.txtZIP.MaxLength = 10
        Me.txtZIP.MoneyPrecision = 2
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(76, 21)
        Me.txtZIP.TabIndex = 4
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(34, 157)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(56, 13)
        Me.TeltanorLabel5.TabIndex = 9
        Me.TeltanorLabel5.Text = "Zip Code :"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'txtCity
        '
        Me.txtCity.AllowNegativeNumbers = False
        Me.txtCity.AssociateLabel = Nothing
        Me.txtCity.AssociateLabelAutoSize = False
        Me.txtCity.AssociateLabelHighlightOnFocus = False
        Me.txtCity.AssociateLabelPadding = 0
        Me.txtCity.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCity.AssociateLabelText = Nothing
        Me.txtCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCity.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCity.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCity.ChangeBackColorOnFocus = True
        Me.txtCity.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtCity.Editable = True
        Me.txtCity.EnforceLowerCase = False
        Me.txtCity.EnforceNormalCase = False
        Me.txtCity.EnforceUpperCase = False
        Me.txtCity.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.HasAssociateLabel = False
        Me.txtCity.Location = New System.Drawing.Point(96, 126)
        Me.txtCity.MaxLength = 18
        Me.txtCity.MoneyPrecision = 2
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(132, 21)
        Me.txtCity.TabIndex = 3
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(60, 130)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel4.TabIndex = 7
        Me.TeltanorLabel4.Text = "City :"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'txtStreetAddress
        '
        Me.txtStreetAddress.AllowNegativeNumbers = False
        Me.txtStreetAddress.AssociateLabel = Nothing
        Me.txtStreetAddress.AssociateLabelAutoSize = False
        Me.txtStreetAddress.AssociateLabelHighlightOnFocus = False
        Me.txtStreetAddress.AssociateLabelPadding = 0
        Me.txtStreetAddress.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStreetAddress.AssociateLabelText = Nothing
        Me.txtStreetAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStreetAddress.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStreetAddress.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStreetAddress.ChangeBackColorOnFocus = True
        Me.txtStreetAddress.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtStreetAddress.Editable = True
        Me.txtStreetAddress.EnforceLowerCase = False
        Me.txtStreetAddress.EnforceNormalCase = False
        Me.txtStreetAddress.EnforceUpperCase = False
        Me.txtStreetAddress.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetAddress.HasAssociateLabel = False
        Me.txtStreetAddress.Location = New System.Drawing.Point(96, 99)
        Me.txtStreetAddress.MaxLength = 30
        Me.txtStreetAddress.MoneyPrecision = 2
        Me.txtStreetAddress.Name = "txtStreetAddress"
        Me.txtStreetAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtStreetAddress.TabIndex = 2
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(8, 103)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(82, 13)
        Me.TeltanorLabel3.TabIndex = 5
        Me.TeltanorLabel3.Text = "Street Address :"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(96, 44)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(264, 23)
        Me.qcbDistricts.TabIndex = 0
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(45, 48)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel2.TabIndex = 1
        Me.TeltanorLabel2.Text = "District :"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'tpDates
        '
        Me.tpDates.BackColor = System.Drawing.SystemColors.Control
        Me.tpDates.Controls.Add(Me.GroupBox14)
        Me.tpDates.Controls.Add(Me.grp13)
        Me.tpDates.Controls.Add(Me.GroupBox9)
        Me.tpDates.Controls.Add(Me.GroupBox10)
        Me.tpDates.Controls.Add(Me.GroupBox11)
        Me.tpDates.Controls.Add(Me.GroupBox12)
        Me.tpDates.Controls.Add(Me.GroupBox5)
        Me.tpDates.Controls.Add(Me.GroupBox6)
        Me.tpDates.Controls.Add(Me.GroupBox7)
        Me.tpDates.Controls.Add(Me.GroupBox8)
        Me.tpDates.Controls.Add(Me.GroupBox3)
        Me.tpDates.Controls.Add(Me.GroupBox4)
        Me.tpDates.Controls.Add(Me.GroupBox2)
        Me.tpDates.Controls.Add(Me.GroupBox1)
        Me.tpDates.Location = New System.Drawing.Point(4, 22)
        Me.tpDates.Name = "tpDates"
        Me.tpDates.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDates.Size = New System.Drawing.Size(754, 424)
        Me.tpDates.TabIndex = 1
        Me.tpDates.Text = "Dates"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.mskAnnBaseDateMDEnd)
        Me.GroupBox14.Controls.Add(Me.mskAnnBaseDateMDStart)
        Me.GroupBox14.Controls.Add(Me.TeltanorLabel51)
        Me.GroupBox14.Controls.Add(Me.TeltanorLabel52)
        Me.GroupBox14.Controls.Add(Me.TeltanorLabel53)
        Me.GroupBox14.Controls.Add(Me.TeltanorLabel54)
        Me.GroupBox14.Controls.Add(Me.dtpAnnBaseDateStart)
        Me.GroupBox14.Controls.Add(Me.dtpAnnBaseDateEnd)
        Me.GroupBox14.Location = New System.Drawing.Point(13, 331)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(357, 79)
        Me.GroupBox14.TabIndex = 13
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Anniversary Base Date"
        '
        'mskAnnBaseDateMDEnd
        '
        Me.mskAnnBaseDateMDEnd.AllowPromptAsInput = False
        Me.mskAnnBaseDateMDEnd.Location = New System.Drawing.Point(252, 48)
        Me.mskAnnBaseDateMDEnd.Mask = "00/00"
        Me.mskAnnBaseDateMDEnd.Name = "mskAnnBaseDateMDEnd"
        Me.mskAnnBaseDateMDEnd.Size = New System.Drawing.Size(95, 20)
        Me.mskAnnBaseDateMDEnd.TabIndex = 3
        '
        'mskAnnBaseDateMDStart
        '
        Me.mskAnnBaseDateMDStart.AllowPromptAsInput = False
        Me.mskAnnBaseDateMDStart.Location = New System.Drawing.Point(252, 22)
        Me.mskAnnBaseDateMDStart.Mask = "00/00"
        Me.mskAnnBaseDateMDStart.Name = "mskAnnBaseDateMDStart"
        Me.mskAnnBaseDateMDStart.Size = New System.Drawing.Size(95, 20)
        Me.mskAnnBaseDateMDStart.TabIndex = 2
        '
        'TeltanorLabel51
        '
        Me.TeltanorLabel51.AutoSize = True
        Me.TeltanorLabel51.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel51.BorderWidth = 1.3!
        Me.TeltanorLabel51.Location = New System.Drawing.Point(162, 49)
        Me.TeltanorLabel51.Name = "TeltanorLabel51"
        Me.TeltanorLabel51.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel51.TabIndex = 13
        Me.TeltanorLabel51.Text = "End Month/Day :"
        Me.TeltanorLabel51.WillDrawBorder = True
        '
        'TeltanorLabel52
        '
        Me.TeltanorLabel52.AutoSize = True
        Me.TeltanorLabel52.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel52.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel52.BorderWidth = 1.3!
        Me.TeltanorLabel52.Location = New System.Drawing.Point(159, 26)
        Me.TeltanorLabel52.Name = "TeltanorLabel52"
        Me.TeltanorLabel52.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel52.Size = New System.Drawing.Size(92, 13)
        Me.TeltanorLabel52.TabIndex = 12
        Me.TeltanorLabel52.Text = "Start Month/Day :"
        Me.TeltanorLabel52.WillDrawBorder = True
        '
        'TeltanorLabel53
        '
        Me.TeltanorLabel53.AutoSize = True
        Me.TeltanorLabel53.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel53.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel53.BorderWidth = 1.3!
        Me.TeltanorLabel53.Location = New System.Drawing.Point(6, 52)
        Me.TeltanorLabel53.Name = "TeltanorLabel53"
        Me.TeltanorLabel53.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel53.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel53.TabIndex = 7
        Me.TeltanorLabel53.Text = "End :"
        Me.TeltanorLabel53.WillDrawBorder = True
        '
        'TeltanorLabel54
        '
        Me.TeltanorLabel54.AutoSize = True
        Me.TeltanorLabel54.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel54.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel54.BorderWidth = 1.3!
        Me.TeltanorLabel54.Location = New System.Drawing.Point(6, 26)
        Me.TeltanorLabel54.Name = "TeltanorLabel54"
        Me.TeltanorLabel54.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel54.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel54.TabIndex = 6
        Me.TeltanorLabel54.Text = "Start :"
        Me.TeltanorLabel54.WillDrawBorder = True
        '
        'dtpAnnBaseDateStart
        '
        Me.dtpAnnBaseDateStart.AssociateLabel = Nothing
        Me.dtpAnnBaseDateStart.AssociateLabelAutoSize = False
        Me.dtpAnnBaseDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpAnnBaseDateStart.AssociateLabelPadding = 0
        Me.dtpAnnBaseDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpAnnBaseDateStart.AssociateLabelText = Nothing
        Me.dtpAnnBaseDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAnnBaseDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpAnnBaseDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpAnnBaseDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpAnnBaseDateStart.Editable = True
        Me.dtpAnnBaseDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnnBaseDateStart.HasAssociateLabel = False
        Me.dtpAnnBaseDateStart.Location = New System.Drawing.Point(47, 22)
        Me.dtpAnnBaseDateStart.Name = "dtpAnnBaseDateStart"
        Me.dtpAnnBaseDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpAnnBaseDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpAnnBaseDateStart.TabIndex = 0
        Me.dtpAnnBaseDateStart.TabStop = False
        Me.dtpAnnBaseDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'dtpAnnBaseDateEnd
        '
        Me.dtpAnnBaseDateEnd.AssociateLabel = Nothing
        Me.dtpAnnBaseDateEnd.AssociateLabelAutoSize = False
        Me.dtpAnnBaseDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpAnnBaseDateEnd.AssociateLabelPadding = 0
        Me.dtpAnnBaseDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpAnnBaseDateEnd.AssociateLabelText = Nothing
        Me.dtpAnnBaseDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAnnBaseDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpAnnBaseDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpAnnBaseDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpAnnBaseDateEnd.Editable = True
        Me.dtpAnnBaseDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnnBaseDateEnd.HasAssociateLabel = False
        Me.dtpAnnBaseDateEnd.Location = New System.Drawing.Point(47, 48)
        Me.dtpAnnBaseDateEnd.Name = "dtpAnnBaseDateEnd"
        Me.dtpAnnBaseDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpAnnBaseDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpAnnBaseDateEnd.TabIndex = 1
        Me.dtpAnnBaseDateEnd.TabStop = False
        Me.dtpAnnBaseDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'grp13
        '
        Me.grp13.Controls.Add(Me.mskLongBaseDateMDEnd)
        Me.grp13.Controls.Add(Me.mskLongBaseDateMDStart)
        Me.grp13.Controls.Add(Me.TeltanorLabel47)
        Me.grp13.Controls.Add(Me.TeltanorLabel48)
        Me.grp13.Controls.Add(Me.TeltanorLabel49)
        Me.grp13.Controls.Add(Me.TeltanorLabel50)
        Me.grp13.Controls.Add(Me.dtpLongBaseDateStart)
        Me.grp13.Controls.Add(Me.dtpLongBaseDateEnd)
        Me.grp13.Location = New System.Drawing.Point(386, 246)
        Me.grp13.Name = "grp13"
        Me.grp13.Size = New System.Drawing.Size(357, 79)
        Me.grp13.TabIndex = 12
        Me.grp13.TabStop = False
        Me.grp13.Text = "Longevity Base Date"
        '
        'mskLongBaseDateMDEnd
        '
        Me.mskLongBaseDateMDEnd.AllowPromptAsInput = False
        Me.mskLongBaseDateMDEnd.Location = New System.Drawing.Point(252, 48)
        Me.mskLongBaseDateMDEnd.Mask = "00/00"
        Me.mskLongBaseDateMDEnd.Name = "mskLongBaseDateMDEnd"
        Me.mskLongBaseDateMDEnd.Size = New System.Drawing.Size(95, 20)
        Me.mskLongBaseDateMDEnd.TabIndex = 3
        '
        'mskLongBaseDateMDStart
        '
        Me.mskLongBaseDateMDStart.AllowPromptAsInput = False
        Me.mskLongBaseDateMDStart.Location = New System.Drawing.Point(252, 22)
        Me.mskLongBaseDateMDStart.Mask = "00/00"
        Me.mskLongBaseDateMDStart.Name = "mskLongBaseDateMDStart"
        Me.mskLongBaseDateMDStart.Size = New System.Drawing.Size(95, 20)
        Me.mskLongBaseDateMDStart.TabIndex = 2
        '
        'TeltanorLabel47
        '
        Me.TeltanorLabel47.AutoSize = True
        Me.TeltanorLabel47.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel47.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel47.BorderWidth = 1.3!
        Me.TeltanorLabel47.Location = New System.Drawing.Point(162, 49)
        Me.TeltanorLabel47.Name = "TeltanorLabel47"
        Me.TeltanorLabel47.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel47.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel47.TabIndex = 13
        Me.TeltanorLabel47.Text = "End Month/Day :"
        Me.TeltanorLabel47.WillDrawBorder = True
        '
        'TeltanorLabel48
        '
        Me.TeltanorLabel48.AutoSize = True
        Me.TeltanorLabel48.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel48.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel48.BorderWidth = 1.3!
        Me.TeltanorLabel48.Location = New System.Drawing.Point(159, 26)
        Me.TeltanorLabel48.Name = "TeltanorLabel48"
        Me.TeltanorLabel48.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel48.Size = New System.Drawing.Size(92, 13)
        Me.TeltanorLabel48.TabIndex = 12
        Me.TeltanorLabel48.Text = "Start Month/Day :"
        Me.TeltanorLabel48.WillDrawBorder = True
        '
        'TeltanorLabel49
        '
        Me.TeltanorLabel49.AutoSize = True
        Me.TeltanorLabel49.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel49.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel49.BorderWidth = 1.3!
        Me.TeltanorLabel49.Location = New System.Drawing.Point(6, 52)
        Me.TeltanorLabel49.Name = "TeltanorLabel49"
        Me.TeltanorLabel49.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel49.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel49.TabIndex = 7
        Me.TeltanorLabel49.Text = "End :"
        Me.TeltanorLabel49.WillDrawBorder = True
        '
        'TeltanorLabel50
        '
        Me.TeltanorLabel50.AutoSize = True
        Me.TeltanorLabel50.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel50.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel50.BorderWidth = 1.3!
        Me.TeltanorLabel50.Location = New System.Drawing.Point(6, 26)
        Me.TeltanorLabel50.Name = "TeltanorLabel50"
        Me.TeltanorLabel50.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel50.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel50.TabIndex = 6
        Me.TeltanorLabel50.Text = "Start :"
        Me.TeltanorLabel50.WillDrawBorder = True
        '
        'dtpLongBaseDateStart
        '
        Me.dtpLongBaseDateStart.AssociateLabel = Nothing
        Me.dtpLongBaseDateStart.AssociateLabelAutoSize = False
        Me.dtpLongBaseDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpLongBaseDateStart.AssociateLabelPadding = 0
        Me.dtpLongBaseDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpLongBaseDateStart.AssociateLabelText = Nothing
        Me.dtpLongBaseDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpLongBaseDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpLongBaseDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpLongBaseDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpLongBaseDateStart.Editable = True
        Me.dtpLongBaseDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLongBaseDateStart.HasAssociateLabel = False
        Me.dtpLongBaseDateStart.Location = New System.Drawing.Point(47, 22)
        Me.dtpLongBaseDateStart.Name = "dtpLongBaseDateStart"
        Me.dtpLongBaseDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpLongBaseDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpLongBaseDateStart.TabIndex = 0
        Me.dtpLongBaseDateStart.TabStop = False
        Me.dtpLongBaseDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'dtpLongBaseDateEnd
        '
        Me.dtpLongBaseDateEnd.AssociateLabel = Nothing
        Me.dtpLongBaseDateEnd.AssociateLabelAutoSize = False
        Me.dtpLongBaseDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpLongBaseDateEnd.AssociateLabelPadding = 0
        Me.dtpLongBaseDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpLongBaseDateEnd.AssociateLabelText = Nothing
        Me.dtpLongBaseDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpLongBaseDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpLongBaseDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpLongBaseDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpLongBaseDateEnd.Editable = True
        Me.dtpLongBaseDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLongBaseDateEnd.HasAssociateLabel = False
        Me.dtpLongBaseDateEnd.Location = New System.Drawing.Point(47, 48)
        Me.dtpLongBaseDateEnd.Name = "dtpLongBaseDateEnd"
        Me.dtpLongBaseDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpLongBaseDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpLongBaseDateEnd.TabIndex = 1
        Me.dtpLongBaseDateEnd.TabStop = False
        Me.dtpLongBaseDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.mskBirthDateMDEnd)
        Me.GroupBox9.Controls.Add(Me.TeltanorLabel45)
        Me.GroupBox9.Controls.Add(Me.TeltanorLabel46)
        Me.GroupBox9.Controls.Add(Me.mskBirthDateMDStart)
        Me.GroupBox9.Controls.Add(Me.TeltanorLabel37)
        Me.GroupBox9.Controls.Add(Me.TeltanorLabel38)
        Me.GroupBox9.Controls.Add(Me.dtpBirthDateStart)
        Me.GroupBox9.Controls.Add(Me.dtpBirthDateEnd)
        Me.GroupBox9.Location = New System.Drawing.Point(13, 246)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(357, 79)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Birth Date"
        '
        'mskBirthDateMDEnd
        '
        Me.mskBirthDateMDEnd.AllowPromptAsInput = False
        Me.mskBirthDateMDEnd.Location = New System.Drawing.Point(252, JOBCODE_BUFFER_LENGTH)
        Me.mskBirthDateMDEnd.Mask = "00/00"
        Me.mskBirthDateMDEnd.Name = "mskBirthDateMDEnd"
        Me.mskBirthDateMDEnd.Size = New System.Drawing.Size(95, 20)
        Me.mskBirthDateMDEnd.TabIndex = 3
        '
        'TeltanorLabel45
        '
        Me.TeltanorLabel45.AutoSize = True
        Me.TeltanorLabel45.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel45.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel45.BorderWidth = 1.3!
        Me.TeltanorLabel45.Location = New System.Drawing.Point(162, 49)
        Me.TeltanorLabel45.Name = "TeltanorLabel45"
        Me.TeltanorLabel45.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel45.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel45.TabIndex = 13
        Me.TeltanorLabel45.Text = "End Month/Day :"
        Me.TeltanorLabel45.WillDrawBorder = True
        '
        'TeltanorLabel46
        '
        Me.TeltanorLabel46.AutoSize = True
        Me.TeltanorLabel46.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel46.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel46.BorderWidth = 1.3!
        Me.TeltanorLabel46.Location = New System.Drawing.Point(159, 26)
        Me.TeltanorLabel46.Name = "TeltanorLabel46"
        Me.TeltanorLabel46.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel46.Size = New System.Drawing.Size(92, 13)
        Me.TeltanorLabel46.TabIndex = 12
        Me.TeltanorLabel46.Text = "Start Month/Day :"
        Me.TeltanorLabel46.WillDrawBorder = True
        '
        'mskBirthDateMDStart
        '
        Me.mskBirthDateMDStart.AllowPromptAsInput = False
        Me.mskBirthDateMDStart.Location = New System.Drawing.Point(252, 19)
        Me.mskBirthDateMDStart.Mask = "00/00"
        Me.mskBirthDateMDStart.Name = "mskBirthDateMDStart"
        Me.mskBirthDateMDStart.Size = New System.Drawing.Size(95, 20)
        Me.mskBirthDateMDStart.TabIndex = 2
        '
        'TeltanorLabel37
        '
        Me.TeltanorLabel37.AutoSize = True
        Me.TeltanorLabel37.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel37.BorderWidth = 1.3!
        Me.TeltanorLabel37.Location = New System.Drawing.Point(6, 52)
        Me.TeltanorLabel37.Name = "TeltanorLabel37"
        Me.TeltanorLabel37.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel37.TabIndex = 7
        Me.TeltanorLabel37.Text = "End :"
        Me.TeltanorLabel37.WillDrawBorder = True
        '
        'TeltanorLabel38
        '
        Me.TeltanorLabel38.AutoSize = True
        Me.TeltanorLabel38.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel38.BorderWidth = 1.3!
        Me.TeltanorLabel38.Location = New System.Drawing.Point(6, 26)
        Me.TeltanorLabel38.Name = "TeltanorLabel38"
        Me.TeltanorLabel38.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel38.TabIndex = 6
        Me.TeltanorLabel38.Text = "Start :"
        Me.TeltanorLabel38.WillDrawBorder = True
        '
        'dtpBirthDateStart
        '
        Me.dtpBirthDateStart.AssociateLabel = Nothing
        Me.dtpBirthDateStart.AssociateLabelAutoSize = False
        Me.dtpBirthDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpBirthDateStart.AssociateLabelPadding = 0
        Me.dtpBirthDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpBirthDateStart.AssociateLabelText = Nothing
        Me.dtpBirthDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpBirthDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpBirthDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpBirthDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpBirthDateStart.Editable = True
        Me.dtpBirthDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirthDateStart.HasAssociateLabel = False
        Me.dtpBirthDateStart.Location = New System.Drawing.Point(47, 22)
        Me.dtpBirthDateStart.Name = "dtpBirthDateStart"
        Me.dtpBirthDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpBirthDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpBirthDateStart.TabIndex = 0
        Me.dtpBirthDateStart.TabStop = False
        Me.dtpBirthDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'dtpBirthDateEnd
        '
        Me.dtpBirthDateEnd.AssociateLabel = Nothing
        Me.dtpBirthDateEnd.AssociateLabelAutoSize = False
        Me.dtpBirthDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpBirthDateEnd.AssociateLabelPadding = 0
        Me.dtpBirthDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpBirthDateEnd.AssociateLabelText = Nothing
        Me.dtpBirthDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpBirthDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpBirthDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.dtpBirthDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ddMMyyyy
        Me.dtpBirthDateEnd.Editable = True
        Me.dtpBirthDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirthDateEnd.HasAssociateLabel = False
        Me.dtpBirthDateEnd.Location = New System.Drawing.Point(47, 48)
        Me.dtpBirthDateEnd.Name = "dtpBirthDateEnd"
        Me.dtpBirthDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpBirthDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
        Me.dtpBirthDateEnd.TabIndex = 1
        Me.dtpBirthDateEnd.TabStop = False
        Me.dtpBirthDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.dtpMiscDateStart)
        Me.GroupBox10.Controls.Add(Me.dtpMiscDateEnd)
        Me.GroupBox10.Controls.Add(Me.TeltanorLabel39)
        Me.GroupBox10.Controls.Add(Me.TeltanorLabel40)
        Me.GroupBox10.Location = New System.Drawing.Point(386, 170)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox10.TabIndex = 10
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Miscellaneous Date"
        '
        'dtpMiscDateStart
        '
        Me.dtpMiscDateStart.AssociateLabel = Nothing
        Me.dtpMiscDateStart.AssociateLabelAutoSize = False
        Me.dtpMiscDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpMiscDateStart.AssociateLabelPadding = 0
        Me.dtpMiscDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpMiscDateStart.AssociateLabelText = Nothing
        Me.dtpMiscDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpMiscDateStart.CustomFormat = "MM/dd/yyyy"
    End Sub

End Class
