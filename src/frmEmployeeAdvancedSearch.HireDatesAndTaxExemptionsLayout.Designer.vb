Partial Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TeltanorLabel28
        '
        Me.TeltanorLabel28.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel28.BorderWidth = 1.3!
        Me.TeltanorLabel28.Location = New System.Drawing.Point(6, 20)
        Me.TeltanorLabel28.Name = "TeltanorLabel28"
        Me.TeltanorLabel28.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel28.TabIndex = 2
        Me.TeltanorLabel28.Text = "Start :"
        Me.TeltanorLabel28.WillDrawBorder = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtpOriginalHireDateStart)
        Me.GroupBox2.Controls.Add(Me.dtpOriginalHireDateEnd)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel23)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel24)
        Me.GroupBox2.Location = New System.Drawing.Point(203, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Original Hire Date"
        '
        'dtpOriginalHireDateStart
        '
        Me.dtpOriginalHireDateStart.AssociateLabel = Nothing
        Me.dtpOriginalHireDateStart.AssociateLabelAutoSize = False
        Me.dtpOriginalHireDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpOriginalHireDateStart.AssociateLabelPadding = 0
        Me.dtpOriginalHireDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpOriginalHireDateStart.AssociateLabelText = Nothing
        Me.dtpOriginalHireDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpOriginalHireDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpOriginalHireDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetCurrentDate
        Me.dtpOriginalHireDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDefaultDateFormat
        Me.dtpOriginalHireDateStart.Editable = True
        Me.dtpOriginalHireDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOriginalHireDateStart.HasAssociateLabel = False
        Me.dtpOriginalHireDateStart.Location = New System.Drawing.Point(47, 16)
        Me.dtpOriginalHireDateStart.Name = "dtpOriginalHireDateStart"
        Me.dtpOriginalHireDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpOriginalHireDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.SpinButton
        Me.dtpOriginalHireDateStart.TabIndex = 0
        Me.dtpOriginalHireDateStart.TabStop = False
        Me.dtpOriginalHireDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'dtpOriginalHireDateEnd
        '
        Me.dtpOriginalHireDateEnd.AssociateLabel = Nothing
        Me.dtpOriginalHireDateEnd.AssociateLabelAutoSize = False
        Me.dtpOriginalHireDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpOriginalHireDateEnd.AssociateLabelPadding = 0
        Me.dtpOriginalHireDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpOriginalHireDateEnd.AssociateLabelText = Nothing
        Me.dtpOriginalHireDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpOriginalHireDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpOriginalHireDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetCurrentDate
        Me.dtpOriginalHireDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDefaultDateFormat
        Me.dtpOriginalHireDateEnd.Editable = True
        Me.dtpOriginalHireDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOriginalHireDateEnd.HasAssociateLabel = False
        Me.dtpOriginalHireDateEnd.Location = New System.Drawing.Point(47, 42)
        Me.dtpOriginalHireDateEnd.Name = "dtpOriginalHireDateEnd"
        Me.dtpOriginalHireDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpOriginalHireDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.SpinButton
        Me.dtpOriginalHireDateEnd.TabIndex = 1
        Me.dtpOriginalHireDateEnd.TabStop = False
        Me.dtpOriginalHireDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(9, JOBCODE_BUFFER_LENGTH)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel23.TabIndex = 5
        Me.TeltanorLabel23.Text = "End :"
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'TeltanorLabel24
        '
        Me.TeltanorLabel24.AutoSize = True
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = 1.3!
        Me.TeltanorLabel24.Location = New System.Drawing.Point(6, 20)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel24.TabIndex = 2
        Me.TeltanorLabel24.Text = "Start :"
        Me.TeltanorLabel24.WillDrawBorder = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel22)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel21)
        Me.GroupBox1.Controls.Add(Me.dtpHireDateStart)
        Me.GroupBox1.Controls.Add(Me.dtpHireDateEnd)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Hire Date"
        '
        'TeltanorLabel22
        '
        Me.TeltanorLabel22.AutoSize = True
        Me.TeltanorLabel22.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel22.BorderWidth = 1.3!
        Me.TeltanorLabel22.Location = New System.Drawing.Point(9, 49)
        Me.TeltanorLabel22.Name = "TeltanorLabel22"
        Me.TeltanorLabel22.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel22.TabIndex = 5
        Me.TeltanorLabel22.Text = "End :"
        Me.TeltanorLabel22.WillDrawBorder = True
        '
        'TeltanorLabel21
        '
        Me.TeltanorLabel21.AutoSize = True
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = 1.3!
        Me.TeltanorLabel21.Location = New System.Drawing.Point(6, 23)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel21.TabIndex = 2
        Me.TeltanorLabel21.Text = "Start :"
        Me.TeltanorLabel21.WillDrawBorder = True
        '
        'dtpHireDateStart
        '
        Me.dtpHireDateStart.AssociateLabel = Nothing
        Me.dtpHireDateStart.AssociateLabelAutoSize = False
        Me.dtpHireDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpHireDateStart.AssociateLabelPadding = 0
        Me.dtpHireDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpHireDateStart.AssociateLabelText = Nothing
        Me.dtpHireDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpHireDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpHireDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetCurrentDate
        Me.dtpHireDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDefaultDateFormat
        Me.dtpHireDateStart.Editable = True
        Me.dtpHireDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHireDateStart.HasAssociateLabel = False
        Me.dtpHireDateStart.Location = New System.Drawing.Point(47, 19)
        Me.dtpHireDateStart.Name = "dtpHireDateStart"
        Me.dtpHireDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpHireDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.SpinButton
        Me.dtpHireDateStart.TabIndex = 0
        Me.dtpHireDateStart.TabStop = False
        Me.dtpHireDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'dtpHireDateEnd
        '
        Me.dtpHireDateEnd.AssociateLabel = Nothing
        Me.dtpHireDateEnd.AssociateLabelAutoSize = False
        Me.dtpHireDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpHireDateEnd.AssociateLabelPadding = 0
        Me.dtpHireDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.dtpHireDateEnd.AssociateLabelText = Nothing
        Me.dtpHireDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpHireDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpHireDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TELTANORSetCurrentDate
        Me.dtpHireDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.TELTANORDefaultDateFormat
        Me.dtpHireDateEnd.Editable = True
        Me.dtpHireDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHireDateEnd.HasAssociateLabel = False
        Me.dtpHireDateEnd.Location = New System.Drawing.Point(47, 45)
        Me.dtpHireDateEnd.Name = "dtpHireDateEnd"
        Me.dtpHireDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpHireDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.SpinButton
        Me.dtpHireDateEnd.TabIndex = 1
        Me.dtpHireDateEnd.TabStop = False
        Me.dtpHireDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'tpPayroll
        '
        Me.tpPayroll.BackColor = System.Drawing.SystemColors.Control
        Me.tpPayroll.Controls.Add(Me.txtBankABANumber)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel73)
        Me.tpPayroll.Controls.Add(Me.GroupBox15)
        Me.tpPayroll.Controls.Add(Me.cmbBankTransactionType)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel55)
        Me.tpPayroll.Controls.Add(Me.cmbRetirementSystem)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel56)
        Me.tpPayroll.Controls.Add(Me.cmbControlGroup)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel57)
        Me.tpPayroll.Controls.Add(Me.cmbPayCode)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel58)
        Me.tpPayroll.Controls.Add(Me.cmbPayLocation)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel59)
        Me.tpPayroll.Location = New System.Drawing.Point(4, 22)
        Me.tpPayroll.Name = "tpPayroll"
        Me.tpPayroll.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPayroll.Size = New System.Drawing.Size(754, 424)
        Me.tpPayroll.TabIndex = 2
        Me.tpPayroll.Text = "Payroll"
        '
        'txtBankABANumber
        '
        Me.txtBankABANumber.AllowNegativeNumbers = False
        Me.txtBankABANumber.AssociateLabel = Nothing
        Me.txtBankABANumber.AssociateLabelAutoSize = False
        Me.txtBankABANumber.AssociateLabelHighlightOnFocus = False
        Me.txtBankABANumber.AssociateLabelPadding = 0
        Me.txtBankABANumber.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtBankABANumber.AssociateLabelText = Nothing
        Me.txtBankABANumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBankABANumber.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBankABANumber.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBankABANumber.ChangeBackColorOnFocus = True
        Me.txtBankABANumber.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtBankABANumber.Editable = True
        Me.txtBankABANumber.EnforceLowerCase = False
        Me.txtBankABANumber.EnforceNormalCase = False
        Me.txtBankABANumber.EnforceUpperCase = False
        Me.txtBankABANumber.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankABANumber.HasAssociateLabel = False
        Me.txtBankABANumber.Location = New System.Drawing.Point(248, 164)
        Me.txtBankABANumber.MaxLength = 10
        Me.txtBankABANumber.MoneyPrecision = 2
        Me.txtBankABANumber.Name = "txtBankABANumber"
        Me.txtBankABANumber.Size = New System.Drawing.Size(76, 21)
        Me.txtBankABANumber.TabIndex = 5
        '
        'TeltanorLabel73
        '
        Me.TeltanorLabel73.AutoSize = True
        Me.TeltanorLabel73.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel73.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel73.BorderWidth = 1.3!
        Me.TeltanorLabel73.Location = New System.Drawing.Point(140, 168)
        Me.TeltanorLabel73.Name = "TeltanorLabel73"
        Me.TeltanorLabel73.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel73.Size = New System.Drawing.Size(102, 13)
        Me.TeltanorLabel73.TabIndex = 91
        Me.TeltanorLabel73.Text = "Bank ABA Number :"
        Me.TeltanorLabel73.WillDrawBorder = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.mskLocalExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskLocalExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskCityExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskCityExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskCountyExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskCountyExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskStateExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskStateExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskFederalExemptionRangeTo)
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
        Me.GroupBox15.Location = New System.Drawing.Point(65, 192)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(550, 207)
        Me.GroupBox15.TabIndex = 90
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Tax Information"
        '
        'mskLocalExemptionRangeTo
        '
        Me.mskLocalExemptionRangeTo.Location = New System.Drawing.Point(226, 175)
        Me.mskLocalExemptionRangeTo.Mask = "99"
        Me.mskLocalExemptionRangeTo.Name = "mskLocalExemptionRangeTo"
        Me.mskLocalExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskLocalExemptionRangeTo.TabIndex = 18
        '
        'mskLocalExemptionRangeFrom
        '
        Me.mskLocalExemptionRangeFrom.Location = New System.Drawing.Point(183, 175)
        Me.mskLocalExemptionRangeFrom.Mask = "99"
        Me.mskLocalExemptionRangeFrom.Name = "mskLocalExemptionRangeFrom"
        Me.mskLocalExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskLocalExemptionRangeFrom.TabIndex = 17
        '
        'mskCityExemptionRangeTo
        '
        Me.mskCityExemptionRangeTo.Location = New System.Drawing.Point(226, 146)
        Me.mskCityExemptionRangeTo.Mask = "99"
        Me.mskCityExemptionRangeTo.Name = "mskCityExemptionRangeTo"
        Me.mskCityExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskCityExemptionRangeTo.TabIndex = 14
        '
        'mskCityExemptionRangeFrom
        '
        Me.mskCityExemptionRangeFrom.Location = New System.Drawing.Point(183, 146)
        Me.mskCityExemptionRangeFrom.Mask = "99"
        Me.mskCityExemptionRangeFrom.Name = "mskCityExemptionRangeFrom"
        Me.mskCityExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskCityExemptionRangeFrom.TabIndex = 13
        '
        'mskCountyExemptionRangeTo
        '
        Me.mskCountyExemptionRangeTo.Location = New System.Drawing.Point(226, 117)
        Me.mskCountyExemptionRangeTo.Mask = "99"
        Me.mskCountyExemptionRangeTo.Name = "mskCountyExemptionRangeTo"
        Me.mskCountyExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskCountyExemptionRangeTo.TabIndex = 10
        '
        'mskCountyExemptionRangeFrom
        '
        Me.mskCountyExemptionRangeFrom.Location = New System.Drawing.Point(183, 117)
        Me.mskCountyExemptionRangeFrom.Mask = "99"
        Me.mskCountyExemptionRangeFrom.Name = "mskCountyExemptionRangeFrom"
        Me.mskCountyExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskCountyExemptionRangeFrom.TabIndex = 9
        '
        'mskStateExemptionRangeTo
        '
        Me.mskStateExemptionRangeTo.Location = New System.Drawing.Point(226, 89)
        Me.mskStateExemptionRangeTo.Mask = "99"
        Me.mskStateExemptionRangeTo.Name = "mskStateExemptionRangeTo"
        Me.mskStateExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskStateExemptionRangeTo.TabIndex = 6
        '
        'mskStateExemptionRangeFrom
        '
        Me.mskStateExemptionRangeFrom.Location = New System.Drawing.Point(183, 89)
        Me.mskStateExemptionRangeFrom.Mask = "99"
        Me.mskStateExemptionRangeFrom.Name = "mskStateExemptionRangeFrom"
        Me.mskStateExemptionRangeFrom.Size = New System.Drawing.Size(21, 20)
        Me.mskStateExemptionRangeFrom.TabIndex = 5
        '
        'mskFederalExemptionRangeTo
        '
        Me.mskFederalExemptionRangeTo.Location = New System.Drawing.Point(226, 60)
        Me.mskFederalExemptionRangeTo.Mask = "99"
        Me.mskFederalExemptionRangeTo.Name = "mskFederalExemptionRangeTo"
        Me.mskFederalExemptionRangeTo.Size = New System.Drawing.Size(21, 20)
        Me.mskFederalExemptionRangeTo.TabIndex = 2
        '
        'mskFederalExemptionRangeFrom
        '
        Me.mskFederalExemptionRangeFrom.Location = New System.Drawing.Point(183, 60)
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
        Me.TeltanorLabel71.Location = New System.Drawing.Point(210, 178)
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
        Me.cmbLocalExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbLocalExempt.AssociateLabelText = Nothing
        Me.cmbLocalExempt.BackColor = System.Drawing.Color.White
        Me.cmbLocalExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbLocalExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocalExempt.Editable = True
        Me.cmbLocalExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLocalExempt.FormattingEnabled = True
        Me.cmbLocalExempt.GrowOnGotFocus = False
        Me.cmbLocalExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORNoGrow
        Me.cmbLocalExempt.HasAssociateLabel = False
        Me.cmbLocalExempt.IsMasterFile = False
        Me.cmbLocalExempt.Location = New System.Drawing.Point(326, 172)
        Me.cmbLocalExempt.Name = "cmbLocalExempt"
        Me.cmbLocalExempt.Size = New System.Drawing.Size(174, 23)
        Me.cmbLocalExempt.TabIndex = 19
        '
        'txtLocalStatus
        '
        Me.txtLocalStatus.AllowNegativeNumbers = False
        Me.txtLocalStatus.AssociateLabel = Nothing
        Me.txtLocalStatus.AssociateLabelAutoSize = False
        Me.txtLocalStatus.AssociateLabelHighlightOnFocus = False
        Me.txtLocalStatus.AssociateLabelPadding = 0
        Me.txtLocalStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtLocalStatus.AssociateLabelText = Nothing
        Me.txtLocalStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLocalStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLocalStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLocalStatus.ChangeBackColorOnFocus = True
        Me.txtLocalStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtLocalStatus.Editable = True
        Me.txtLocalStatus.EnforceLowerCase = False
        Me.txtLocalStatus.EnforceNormalCase = False
        Me.txtLocalStatus.EnforceUpperCase = False
        Me.txtLocalStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalStatus.HasAssociateLabel = False
        Me.txtLocalStatus.Location = New System.Drawing.Point(88, 175)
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
        Me.TeltanorLabel72.Location = New System.Drawing.Point(28, 178)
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
        Me.TeltanorLabel69.Location = New System.Drawing.Point(210, 149)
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
        Me.cmbCityExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbCityExempt.AssociateLabelText = Nothing
        Me.cmbCityExempt.BackColor = System.Drawing.Color.White
        Me.cmbCityExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCityExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCityExempt.Editable = True
        Me.cmbCityExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCityExempt.FormattingEnabled = True
        Me.cmbCityExempt.GrowOnGotFocus = False
        Me.cmbCityExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORNoGrow
        Me.cmbCityExempt.HasAssociateLabel = False
        Me.cmbCityExempt.IsMasterFile = False
        Me.cmbCityExempt.Location = New System.Drawing.Point(326, 143)
        Me.cmbCityExempt.Name = "cmbCityExempt"
        Me.cmbCityExempt.Size = New System.Drawing.Size(174, 23)
        Me.cmbCityExempt.TabIndex = 15
        '
        'txtCityStatus
        '
        Me.txtCityStatus.AllowNegativeNumbers = False
        Me.txtCityStatus.AssociateLabel = Nothing
        Me.txtCityStatus.AssociateLabelAutoSize = False
        Me.txtCityStatus.AssociateLabelHighlightOnFocus = False
        Me.txtCityStatus.AssociateLabelPadding = 0
        Me.txtCityStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtCityStatus.AssociateLabelText = Nothing
        Me.txtCityStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCityStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCityStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCityStatus.ChangeBackColorOnFocus = True
        Me.txtCityStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtCityStatus.Editable = True
        Me.txtCityStatus.EnforceLowerCase = False
        Me.txtCityStatus.EnforceNormalCase = False
        Me.txtCityStatus.EnforceUpperCase = False
        Me.txtCityStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCityStatus.HasAssociateLabel = False
        Me.txtCityStatus.Location = New System.Drawing.Point(88, 146)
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
        Me.TeltanorLabel70.Location = New System.Drawing.Point(37, 149)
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
        Me.TeltanorLabel67.Location = New System.Drawing.Point(210, 120)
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
        Me.cmbCountyExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbCountyExempt.AssociateLabelText = Nothing
        Me.cmbCountyExempt.BackColor = System.Drawing.Color.White
        Me.cmbCountyExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCountyExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountyExempt.Editable = True
        Me.cmbCountyExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCountyExempt.FormattingEnabled = True
        Me.cmbCountyExempt.GrowOnGotFocus = False
        Me.cmbCountyExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORNoGrow
        Me.cmbCountyExempt.HasAssociateLabel = False
        Me.cmbCountyExempt.IsMasterFile = False
        Me.cmbCountyExempt.Location = New System.Drawing.Point(326, 114)
        Me.cmbCountyExempt.Name = "cmbCountyExempt"
        Me.cmbCountyExempt.Size = New System.Drawing.Size(174, 23)
        Me.cmbCountyExempt.TabIndex = 11
        '
        'txtCountyStatus
        '
        Me.txtCountyStatus.AllowNegativeNumbers = False
        Me.txtCountyStatus.AssociateLabel = Nothing
        Me.txtCountyStatus.AssociateLabelAutoSize = False
        Me.txtCountyStatus.AssociateLabelHighlightOnFocus = False
        Me.txtCountyStatus.AssociateLabelPadding = 0
        Me.txtCountyStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtCountyStatus.AssociateLabelText = Nothing
        Me.txtCountyStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCountyStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCountyStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCountyStatus.ChangeBackColorOnFocus = True
        Me.txtCountyStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtCountyStatus.Editable = True
        Me.txtCountyStatus.EnforceLowerCase = False
        Me.txtCountyStatus.EnforceNormalCase = False
        Me.txtCountyStatus.EnforceUpperCase = False
        Me.txtCountyStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountyStatus.HasAssociateLabel = False
        Me.txtCountyStatus.Location = New System.Drawing.Point(88, 117)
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
        Me.TeltanorLabel68.Location = New System.Drawing.Point(21, 120)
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
        Me.TeltanorLabel65.Location = New System.Drawing.Point(210, 91)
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
        Me.cmbStateExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbStateExempt.AssociateLabelText = Nothing
        Me.cmbStateExempt.BackColor = System.Drawing.Color.White
        Me.cmbStateExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStateExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStateExempt.Editable = True
        Me.cmbStateExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStateExempt.FormattingEnabled = True
        Me.cmbStateExempt.GrowOnGotFocus = False
        Me.cmbStateExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORNoGrow
        Me.cmbStateExempt.HasAssociateLabel = False
        Me.cmbStateExempt.IsMasterFile = False
        Me.cmbStateExempt.Location = New System.Drawing.Point(326, 85)
        Me.cmbStateExempt.Name = "cmbStateExempt"
        Me.cmbStateExempt.Size = New System.Drawing.Size(174, 23)
        Me.cmbStateExempt.TabIndex = 7
        '
        'txtStateStatus
        '
        Me.txtStateStatus.AllowNegativeNumbers = False
        Me.txtStateStatus.AssociateLabel = Nothing
        Me.txtStateStatus.AssociateLabelAutoSize = False
        Me.txtStateStatus.AssociateLabelHighlightOnFocus = False
        Me.txtStateStatus.AssociateLabelPadding = 0
        Me.txtStateStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtStateStatus.AssociateLabelText = Nothing
        Me.txtStateStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStateStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStateStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStateStatus.ChangeBackColorOnFocus = True
        Me.txtStateStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtStateStatus.Editable = True
        Me.txtStateStatus.EnforceLowerCase = False
        Me.txtStateStatus.EnforceNormalCase = False
        Me.txtStateStatus.EnforceUpperCase = False
        Me.txtStateStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStateStatus.HasAssociateLabel = False
        Me.txtStateStatus.Location = New System.Drawing.Point(88, 88)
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
        Me.TeltanorLabel66.Location = New System.Drawing.Point(29, 91)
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
        Me.TeltanorLabel64.Location = New System.Drawing.Point(210, 62)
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
        Me.cmbFederalExempt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.cmbFederalExempt.AssociateLabelText = Nothing
        Me.cmbFederalExempt.BackColor = System.Drawing.Color.White
        Me.cmbFederalExempt.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbFederalExempt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFederalExempt.Editable = True
        Me.cmbFederalExempt.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFederalExempt.FormattingEnabled = True
        Me.cmbFederalExempt.GrowOnGotFocus = False
        Me.cmbFederalExempt.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.TELTANORNoGrow
        Me.cmbFederalExempt.HasAssociateLabel = False
        Me.cmbFederalExempt.IsMasterFile = False
        Me.cmbFederalExempt.Location = New System.Drawing.Point(326, 56)
        Me.cmbFederalExempt.Name = "cmbFederalExempt"
        Me.cmbFederalExempt.Size = New System.Drawing.Size(174, 23)
        Me.cmbFederalExempt.TabIndex = 3
        '
        'txtFederalStatus
        '
        Me.txtFederalStatus.AllowNegativeNumbers = False
        Me.txtFederalStatus.AssociateLabel = Nothing
        Me.txtFederalStatus.AssociateLabelAutoSize = False
        Me.txtFederalStatus.AssociateLabelHighlightOnFocus = False
        Me.txtFederalStatus.AssociateLabelPadding = 0
        Me.txtFederalStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.txtFederalStatus.AssociateLabelText = Nothing
        Me.txtFederalStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFederalStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFederalStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFederalStatus.ChangeBackColorOnFocus = True
        Me.txtFederalStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.txtFederalStatus.Editable = True
        Me.txtFederalStatus.EnforceLowerCase = False
        Me.txtFederalStatus.EnforceNormalCase = False
        Me.txtFederalStatus.EnforceUpperCase = False
        Me.txtFederalStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFederalStatus.HasAssociateLabel = False
        Me.txtFederalStatus.Location = New System.Drawing.Point(88, 59)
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
        Me.TeltanorLabel63.Location = New System.Drawing.Point(19, 62)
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
        Me.TeltanorLabel62.Location = New System.Drawing.Point(377, 25)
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
        Me.TeltanorLabel61.Location = New System.Drawing.Point(163, 25)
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
        Me.TeltanorLabel60.Location = New System.Drawing.Point(70, 25)
        Me.TeltanorLabel60.Name = "TeltanorLabel60"
    End Sub
End Class
