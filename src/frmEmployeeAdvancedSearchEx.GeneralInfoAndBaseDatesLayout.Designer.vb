Partial Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'cmbTerminationReasonOP
        '
        Me.cmbTerminationReasonOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerminationReasonOP.FormattingEnabled = True
        Me.cmbTerminationReasonOP.GrowOnGotFocus = False
        Me.cmbTerminationReasonOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbTerminationReasonOP.HasAssociateLabel = False
        Me.cmbTerminationReasonOP.IsMasterFile = False
        Me.cmbTerminationReasonOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbTerminationReasonOP.Location = New System.Drawing.Point(91, 384)
        Me.cmbTerminationReasonOP.Name = "cmbTerminationReasonOP"
        Me.cmbTerminationReasonOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbTerminationReasonOP.TabIndex = 30
        '
        'ucBargainingUnit
        '
        Me.ucBargainingUnit.CurrDataTable = Nothing
        Me.ucBargainingUnit.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucBargainingUnit.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucBargainingUnit.Location = New System.Drawing.Point(150, 356)
        Me.ucBargainingUnit.Name = "ucBargainingUnit"
        Me.ucBargainingUnit.Size = New System.Drawing.Size(409, 26)
        Me.ucBargainingUnit.TabIndex = 29
        '
        'cmbBargainingUnitOP
        '
        Me.cmbBargainingUnitOP.AssociateLabel = Nothing
        Me.cmbBargainingUnitOP.AssociateLabelAutoSize = False
        Me.cmbBargainingUnitOP.AssociateLabelHighlightOnFocus = False
        Me.cmbBargainingUnitOP.AssociateLabelPadding = 0
        Me.cmbBargainingUnitOP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbBargainingUnitOP.AssociateLabelText = Nothing
        Me.cmbBargainingUnitOP.BackColor = System.Drawing.Color.White
        Me.cmbBargainingUnitOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbBargainingUnitOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBargainingUnitOP.Editable = True
        Me.cmbBargainingUnitOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBargainingUnitOP.FormattingEnabled = True
        Me.cmbBargainingUnitOP.GrowOnGotFocus = False
        Me.cmbBargainingUnitOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbBargainingUnitOP.HasAssociateLabel = False
        Me.cmbBargainingUnitOP.IsMasterFile = False
        Me.cmbBargainingUnitOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbBargainingUnitOP.Location = New System.Drawing.Point(91, 358)
        Me.cmbBargainingUnitOP.Name = "cmbBargainingUnitOP"
        Me.cmbBargainingUnitOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbBargainingUnitOP.TabIndex = 28
        '
        'ucEthnicCode
        '
        Me.ucEthnicCode.CurrDataTable = Nothing
        Me.ucEthnicCode.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucEthnicCode.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucEthnicCode.Location = New System.Drawing.Point(150, 408)
        Me.ucEthnicCode.Name = "ucEthnicCode"
        Me.ucEthnicCode.Size = New System.Drawing.Size(479, 26)
        Me.ucEthnicCode.TabIndex = 33
        '
        'cmbEthnicCodeOP
        '
        Me.cmbEthnicCodeOP.AssociateLabel = Nothing
        Me.cmbEthnicCodeOP.AssociateLabelAutoSize = False
        Me.cmbEthnicCodeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbEthnicCodeOP.AssociateLabelPadding = 0
        Me.cmbEthnicCodeOP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbEthnicCodeOP.AssociateLabelText = Nothing
        Me.cmbEthnicCodeOP.BackColor = System.Drawing.Color.White
        Me.cmbEthnicCodeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbEthnicCodeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEthnicCodeOP.Editable = True
        Me.cmbEthnicCodeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEthnicCodeOP.FormattingEnabled = True
        Me.cmbEthnicCodeOP.GrowOnGotFocus = False
        Me.cmbEthnicCodeOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbEthnicCodeOP.HasAssociateLabel = False
        Me.cmbEthnicCodeOP.IsMasterFile = False
        Me.cmbEthnicCodeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbEthnicCodeOP.Location = New System.Drawing.Point(91, 410)
        Me.cmbEthnicCodeOP.Name = "cmbEthnicCodeOP"
        Me.cmbEthnicCodeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbEthnicCodeOP.TabIndex = 32
        '
        'ucLeaveGrp
        '
        Me.ucLeaveGrp.CurrDataTable = Nothing
        Me.ucLeaveGrp.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucLeaveGrp.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucLeaveGrp.Location = New System.Drawing.Point(150, 330)
        Me.ucLeaveGrp.Name = "ucLeaveGrp"
        Me.ucLeaveGrp.Size = New System.Drawing.Size(479, 26)
        Me.ucLeaveGrp.TabIndex = 27
        '
        'cmbLeaveGrpOP
        '
        Me.cmbLeaveGrpOP.AssociateLabel = Nothing
        Me.cmbLeaveGrpOP.AssociateLabelAutoSize = False
        Me.cmbLeaveGrpOP.AssociateLabelHighlightOnFocus = False
        Me.cmbLeaveGrpOP.AssociateLabelPadding = 0
        Me.cmbLeaveGrpOP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbLeaveGrpOP.AssociateLabelText = Nothing
        Me.cmbLeaveGrpOP.BackColor = System.Drawing.Color.White
        Me.cmbLeaveGrpOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbLeaveGrpOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLeaveGrpOP.Editable = True
        Me.cmbLeaveGrpOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLeaveGrpOP.FormattingEnabled = True
        Me.cmbLeaveGrpOP.GrowOnGotFocus = False
        Me.cmbLeaveGrpOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbLeaveGrpOP.HasAssociateLabel = False
        Me.cmbLeaveGrpOP.IsMasterFile = False
        Me.cmbLeaveGrpOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbLeaveGrpOP.Location = New System.Drawing.Point(91, 332)
        Me.cmbLeaveGrpOP.Name = "cmbLeaveGrpOP"
        Me.cmbLeaveGrpOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbLeaveGrpOP.TabIndex = 26
        '
        'cmbRepCodeOP
        '
        Me.cmbRepCodeOP.AssociateLabel = Nothing
        Me.cmbRepCodeOP.AssociateLabelAutoSize = False
        Me.cmbRepCodeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbRepCodeOP.AssociateLabelPadding = 0
        Me.cmbRepCodeOP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbRepCodeOP.AssociateLabelText = Nothing
        Me.cmbRepCodeOP.BackColor = System.Drawing.Color.White
        Me.cmbRepCodeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRepCodeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepCodeOP.Editable = True
        Me.cmbRepCodeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRepCodeOP.FormattingEnabled = True
        Me.cmbRepCodeOP.GrowOnGotFocus = False
        Me.cmbRepCodeOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbRepCodeOP.HasAssociateLabel = False
        Me.cmbRepCodeOP.IsMasterFile = False
        Me.cmbRepCodeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbRepCodeOP.Location = New System.Drawing.Point(91, 306)
        Me.cmbRepCodeOP.Name = "cmbRepCodeOP"
        Me.cmbRepCodeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbRepCodeOP.TabIndex = 24
        '
        'ucRepCode
        '
        Me.ucRepCode.CurrDataTable = Nothing
        Me.ucRepCode.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucRepCode.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucRepCode.Location = New System.Drawing.Point(150, 304)
        Me.ucRepCode.Name = "ucRepCode"
        Me.ucRepCode.Size = New System.Drawing.Size(409, 26)
        Me.ucRepCode.TabIndex = 25
        '
        'ucEmpType
        '
        Me.ucEmpType.CurrDataTable = Nothing
        Me.ucEmpType.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucEmpType.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucEmpType.Location = New System.Drawing.Point(150, 148)
        Me.ucEmpType.MinimumSize = New System.Drawing.Size(113, 26)
        Me.ucEmpType.Name = "ucEmpType"
        Me.ucEmpType.Size = New System.Drawing.Size(479, 26)
        Me.ucEmpType.TabIndex = 13
        '
        'cmbEmpTypeOP
        '
        Me.cmbEmpTypeOP.AssociateLabel = Nothing
        Me.cmbEmpTypeOP.AssociateLabelAutoSize = False
        Me.cmbEmpTypeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbEmpTypeOP.AssociateLabelPadding = 0
        Me.cmbEmpTypeOP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbEmpTypeOP.AssociateLabelText = Nothing
        Me.cmbEmpTypeOP.BackColor = System.Drawing.Color.White
        Me.cmbEmpTypeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbEmpTypeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpTypeOP.Editable = True
        Me.cmbEmpTypeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmpTypeOP.FormattingEnabled = True
        Me.cmbEmpTypeOP.GrowOnGotFocus = False
        Me.cmbEmpTypeOP.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbEmpTypeOP.HasAssociateLabel = False
        Me.cmbEmpTypeOP.IsMasterFile = False
        Me.cmbEmpTypeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbEmpTypeOP.Location = New System.Drawing.Point(91, 150)
        Me.cmbEmpTypeOP.Name = "cmbEmpTypeOP"
        Me.cmbEmpTypeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbEmpTypeOP.TabIndex = 12
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(44, 47)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(41, 13)
        Me.TeltanorLabel1.TabIndex = 81
        Me.TeltanorLabel1.Text = "Name :"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtName.Editable = True
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(91, 43)
        Me.txtName.MaxLength = 40
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(264, 21)
        Me.txtName.TabIndex = 2
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(10, 124)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel13.TabIndex = 68
        Me.TeltanorLabel13.Text = "Home Phone :"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'mskHomePhone
        '
        Me.mskHomePhone.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHomePhone.Location = New System.Drawing.Point(91, 120)
        Me.mskHomePhone.Mask = "(999) 000-0000"
        Me.mskHomePhone.Name = "mskHomePhone"
        Me.mskHomePhone.Size = New System.Drawing.Size(104, 21)
        Me.mskHomePhone.TabIndex = 8
        Me.mskHomePhone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmbState
        '
        Me.cmbState.AssociateLabel = Nothing
        Me.cmbState.AssociateLabelAutoSize = False
        Me.cmbState.AssociateLabelHighlightOnFocus = False
        Me.cmbState.AssociateLabelPadding = 0
        Me.cmbState.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbState.AssociateLabelText = Nothing
        Me.cmbState.BackColor = System.Drawing.Color.White
        Me.cmbState.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Editable = True
        Me.cmbState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.GrowOnGotFocus = False
        Me.cmbState.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbState.HasAssociateLabel = False
        Me.cmbState.IsMasterFile = False
        Me.cmbState.Location = New System.Drawing.Point(91, 93)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(174, 23)
        Me.cmbState.TabIndex = 6
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(47, 98)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(38, 13)
        Me.TeltanorLabel12.TabIndex = 66
        Me.TeltanorLabel12.Text = "State :"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'cmbGender
        '
        Me.cmbGender.AssociateLabel = Nothing
        Me.cmbGender.AssociateLabelAutoSize = False
        Me.cmbGender.AssociateLabelHighlightOnFocus = False
        Me.cmbGender.AssociateLabelPadding = 0
        Me.cmbGender.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbGender.AssociateLabelText = Nothing
        Me.cmbGender.BackColor = System.Drawing.Color.White
        Me.cmbGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Editable = True
        Me.cmbGender.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.GrowOnGotFocus = False
        Me.cmbGender.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbGender.HasAssociateLabel = False
        Me.cmbGender.IsMasterFile = False
        Me.cmbGender.Location = New System.Drawing.Point(453, 42)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(83, 23)
        Me.cmbGender.TabIndex = 3
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(399, 47)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel11.TabIndex = 64
        Me.TeltanorLabel11.Text = "Gender :"
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'cmbTerminated
        '
        Me.cmbTerminated.AssociateLabel = Nothing
        Me.cmbTerminated.AssociateLabelAutoSize = False
        Me.cmbTerminated.AssociateLabelHighlightOnFocus = False
        Me.cmbTerminated.AssociateLabelPadding = 0
        Me.cmbTerminated.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbTerminated.AssociateLabelText = Nothing
        Me.cmbTerminated.BackColor = System.Drawing.Color.White
        Me.cmbTerminated.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTerminated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminated.Editable = True
        Me.cmbTerminated.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerminated.FormattingEnabled = True
        Me.cmbTerminated.GrowOnGotFocus = False
        Me.cmbTerminated.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbTerminated.HasAssociateLabel = False
        Me.cmbTerminated.IsMasterFile = False
        Me.cmbTerminated.Location = New System.Drawing.Point(453, 16)
        Me.cmbTerminated.Name = "cmbTerminated"
        Me.cmbTerminated.Size = New System.Drawing.Size(164, 23)
        Me.cmbTerminated.TabIndex = 1
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(381, 21)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(66, 13)
        Me.TeltanorLabel10.TabIndex = 62
        Me.TeltanorLabel10.Text = "Terminated :"
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.AutoSize = True
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Location = New System.Drawing.Point(417, 124)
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
        Me.mskExtensionWork.Location = New System.Drawing.Point(453, 120)
        Me.mskExtensionWork.Mask = "0000"
        Me.mskExtensionWork.Name = "mskExtensionWork"
        Me.mskExtensionWork.Size = New System.Drawing.Size(37, 21)
        Me.mskExtensionWork.TabIndex = 10
        Me.mskExtensionWork.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(225, 124)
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
        Me.mskPhoneWork.Location = New System.Drawing.Point(304, 120)
        Me.mskPhoneWork.Mask = "(999) 000-0000"
        Me.mskPhoneWork.Name = "mskPhoneWork"
        Me.mskPhoneWork.Size = New System.Drawing.Size(104, 21)
        Me.mskPhoneWork.TabIndex = 9
        Me.mskPhoneWork.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtZIP
        '
        Me.txtZIP.AllowNegativeNumbers = False
        Me.txtZIP.AssociateLabel = Nothing
        Me.txtZIP.AssociateLabelAutoSize = False
        Me.txtZIP.AssociateLabelHighlightOnFocus = False
        Me.txtZIP.AssociateLabelPadding = 0
        Me.txtZIP.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.txtZIP.AssociateLabelText = Nothing
        Me.txtZIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtZIP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtZIP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtZIP.ChangeBackColorOnFocus = True
        Me.txtZIP.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtZIP.Editable = True
        Me.txtZIP.EnforceLowerCase = False
        Me.txtZIP.EnforceNormalCase = False
        Me.txtZIP.EnforceUpperCase = False
        Me.txtZIP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.HasAssociateLabel = False
        Me.txtZIP.Location = New System.Drawing.Point(453, 94)
        Me.txtZIP.MaxLength = 10
        Me.txtZIP.MoneyPrecision = 2
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(76, 21)
        Me.txtZIP.TabIndex = 7
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(391, 98)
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
        Me.txtCity.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.txtCity.AssociateLabelText = Nothing
        Me.txtCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCity.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCity.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCity.ChangeBackColorOnFocus = True
        Me.txtCity.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtCity.Editable = True
        Me.txtCity.EnforceLowerCase = False
        Me.txtCity.EnforceNormalCase = False
        Me.txtCity.EnforceUpperCase = False
        Me.txtCity.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.HasAssociateLabel = False
        Me.txtCity.Location = New System.Drawing.Point(453, 68)
        Me.txtCity.MaxLength = 18
        Me.txtCity.MoneyPrecision = 2
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(132, 21)
        Me.txtCity.TabIndex = 5
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(417, 72)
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
        Me.txtStreetAddress.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.txtStreetAddress.AssociateLabelText = Nothing
        Me.txtStreetAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStreetAddress.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStreetAddress.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStreetAddress.ChangeBackColorOnFocus = True
        Me.txtStreetAddress.ContentSpec = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtStreetAddress.Editable = True
        Me.txtStreetAddress.EnforceLowerCase = False
        Me.txtStreetAddress.EnforceNormalCase = False
        Me.txtStreetAddress.EnforceUpperCase = False
        Me.txtStreetAddress.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetAddress.HasAssociateLabel = False
        Me.txtStreetAddress.Location = New System.Drawing.Point(91, 68)
        Me.txtStreetAddress.MaxLength = 30
        Me.txtStreetAddress.MoneyPrecision = 2
        Me.txtStreetAddress.Name = "txtStreetAddress"
        Me.txtStreetAddress.Size = New System.Drawing.Size(264, 21)
        Me.txtStreetAddress.TabIndex = 4
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(3, 72)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(82, 13)
        Me.TeltanorLabel3.TabIndex = 5
        Me.TeltanorLabel3.Text = "Street Address :"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'cmbDistrict
        '
        Me.cmbDistrict.AssociateLabel = Nothing
        Me.cmbDistrict.AssociateLabelAutoSize = False
        Me.cmbDistrict.AssociateLabelHighlightOnFocus = False
        Me.cmbDistrict.AssociateLabelPadding = 0
        Me.cmbDistrict.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.cmbDistrict.AssociateLabelText = Nothing
        Me.cmbDistrict.BackColor = System.Drawing.Color.White
        Me.cmbDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDistrict.Editable = True
        Me.cmbDistrict.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDistrict.FormattingEnabled = True
        Me.cmbDistrict.GrowOnGotFocus = False
        Me.cmbDistrict.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbDistrict.HasAssociateLabel = False
        Me.cmbDistrict.IsMasterFile = False
        Me.cmbDistrict.Location = New System.Drawing.Point(91, 16)
        Me.cmbDistrict.Name = "cmbDistrict"
        Me.cmbDistrict.Size = New System.Drawing.Size(281, 23)
        Me.cmbDistrict.TabIndex = 0
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(40, 20)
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
        Me.tpDates.Size = New System.Drawing.Size(1022, 492)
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
        Me.dtpAnnBaseDateStart.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.dtpAnnBaseDateStart.AssociateLabelText = Nothing
        Me.dtpAnnBaseDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAnnBaseDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpAnnBaseDateStart.DateOnError = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs)
        Me.dtpAnnBaseDateStart.DateTimeFormat = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat)
        Me.dtpAnnBaseDateStart.Editable = True
        Me.dtpAnnBaseDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnnBaseDateStart.HasAssociateLabel = False
        Me.dtpAnnBaseDateStart.Location = New System.Drawing.Point(47, 22)
        Me.dtpAnnBaseDateStart.Name = "dtpAnnBaseDateStart"
        Me.dtpAnnBaseDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpAnnBaseDateStart.Style = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle)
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
        Me.dtpAnnBaseDateEnd.AssociateLabelPosition = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.dtpAnnBaseDateEnd.AssociateLabelText = Nothing
        Me.dtpAnnBaseDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAnnBaseDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpAnnBaseDateEnd.DateOnError = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs)
        Me.dtpAnnBaseDateEnd.DateTimeFormat = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat)
        Me.dtpAnnBaseDateEnd.Editable = True
        Me.dtpAnnBaseDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAnnBaseDateEnd.HasAssociateLabel = False
        Me.dtpAnnBaseDateEnd.Location = New System.Drawing.Point(47, 48)
        Me.dtpAnnBaseDateEnd.Name = "dtpAnnBaseDateEnd"
        Me.dtpAnnBaseDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpAnnBaseDateEnd.Style = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle)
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
    End Sub

End Class
