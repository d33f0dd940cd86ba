<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA660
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
        Me.qchkEmpNewPage = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.lblSep = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.qcbStatus = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbSTRSAccountCode5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSMembershipCode5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSAccountCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSMembershipCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSAccountCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSMembershipCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSAccountCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSMembershipCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSAccountCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingPeriodTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingPeriodFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbSTRSMembershipCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRetCode = New System.Windows.Forms.Label
        Me.qlDiName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRetSys = New System.Windows.Forms.Label
        Me.lblSortBy = New System.Windows.Forms.Label
        Me.lblReptName = New System.Windows.Forms.Label
        Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qchkEmpNewPage)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.Label2)
        Me.grpGroupBox.Controls.Add(Me.qcbStatus)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel1)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSAccountCode5)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSMembershipCode5)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSAccountCode4)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSMembershipCode4)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSAccountCode3)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSMembershipCode3)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSAccountCode2)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSMembershipCode2)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSAccountCode1)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingPeriodTo)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingPeriodFrom)
        Me.grpGroupBox.Controls.Add(Me.qtbSTRSMembershipCode1)
        Me.grpGroupBox.Controls.Add(Me.Label1)
        Me.grpGroupBox.Controls.Add(Me.lblRetCode)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.Label5)
        Me.grpGroupBox.Controls.Add(Me.Label4)
        Me.grpGroupBox.Controls.Add(Me.lblRetSys)
        Me.grpGroupBox.Controls.Add(Me.lblSortBy)
        Me.grpGroupBox.Controls.Add(Me.lblReptName)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(627, 368)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qchkEmpNewPage
        '
        Me.qchkEmpNewPage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkEmpNewPage.Editable = True
        Me.qchkEmpNewPage.Location = New System.Drawing.Point(1, 224)
        Me.qchkEmpNewPage.Name = "qchkEmpNewPage"
        Me.qchkEmpNewPage.Size = New System.Drawing.Size(215, 18)
        Me.qchkEmpNewPage.TabIndex = 16
        Me.qchkEmpNewPage.Text = "Each Employee on a New Page"
        Me.qchkEmpNewPage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkEmpNewPage.UseVisualStyleBackColor = True
        '
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(0, 88)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(627, 1)
        Me.lblSep.TabIndex = 4
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Optional Selection Criteria (Blank for all):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mskSSN5
        '
        Me.mskSSN5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskSSN5.Location = New System.Drawing.Point(538, 327)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 34
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskSSN4.Location = New System.Drawing.Point(454, 327)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 33
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskSSN3.Location = New System.Drawing.Point(370, 327)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 32
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskSSN2.Location = New System.Drawing.Point(286, 327)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 31
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN1
        '
        Me.mskSSN1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskSSN1.Location = New System.Drawing.Point(202, 327)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 30
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(115, 330)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Employees:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qcbStatus
        '
        Me.qcbStatus.AssociateLabel = Nothing
        Me.qcbStatus.AssociateLabelAutoSize = False
        Me.qcbStatus.AssociateLabelHighlightOnFocus = False
        Me.qcbStatus.AssociateLabelPadding = 0
        Me.qcbStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbStatus.AssociateLabelText = Nothing
        Me.qcbStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbStatus.BackColor = System.Drawing.Color.White
        Me.qcbStatus.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbStatus.Editable = True
        Me.qcbStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbStatus.FormattingEnabled = True
        Me.qcbStatus.GrowOnGotFocus = False
        Me.qcbStatus.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbStatus.HasAssociateLabel = False
        Me.qcbStatus.IsMasterFile = False
        Me.qcbStatus.Items.AddRange(New Object() {" ", "A - Active records", "I - Inactive records", "X - Examine"})
        Me.qcbStatus.Location = New System.Drawing.Point(202, 187)
        Me.qcbStatus.Name = "qcbStatus"
        Me.qcbStatus.Size = New System.Drawing.Size(143, 23)
        Me.qcbStatus.TabIndex = 15
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(51, 191)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(150, 13)
        Me.TeltanorLabel1.TabIndex = 14
        Me.TeltanorLabel1.Text = "Status:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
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
        Me.qcbDistricts.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(202, 117)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
        Me.qcbDistricts.TabIndex = 7
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(51, 121)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(150, 13)
        Me.TeltanorLabel2.TabIndex = 6
        Me.TeltanorLabel2.Text = "District:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtbSTRSAccountCode5
        '
        Me.qtbSTRSAccountCode5.AllowNegativeNumbers = False
        Me.qtbSTRSAccountCode5.AssociateLabel = Nothing
        Me.qtbSTRSAccountCode5.AssociateLabelAutoSize = False
        Me.qtbSTRSAccountCode5.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSAccountCode5.AssociateLabelPadding = 0
        Me.qtbSTRSAccountCode5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSAccountCode5.AssociateLabelText = Nothing
        Me.qtbSTRSAccountCode5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSAccountCode5.ChangeBackColorOnFocus = True
        Me.qtbSTRSAccountCode5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSAccountCode5.Editable = True
        Me.qtbSTRSAccountCode5.EnforceLowerCase = False
        Me.qtbSTRSAccountCode5.EnforceNormalCase = False
        Me.qtbSTRSAccountCode5.EnforceUpperCase = True
        Me.qtbSTRSAccountCode5.HasAssociateLabel = False
        Me.qtbSTRSAccountCode5.Location = New System.Drawing.Point(370, 292)
        Me.qtbSTRSAccountCode5.MaxLength = 2
        Me.qtbSTRSAccountCode5.MoneyPrecision = 2
        Me.qtbSTRSAccountCode5.Name = "qtbSTRSAccountCode5"
        Me.qtbSTRSAccountCode5.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSAccountCode5.TabIndex = 28
        '
        'qtbSTRSMembershipCode5
        '
        Me.qtbSTRSMembershipCode5.AllowNegativeNumbers = False
        Me.qtbSTRSMembershipCode5.AssociateLabel = Nothing
        Me.qtbSTRSMembershipCode5.AssociateLabelAutoSize = False
        Me.qtbSTRSMembershipCode5.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSMembershipCode5.AssociateLabelPadding = 0
        Me.qtbSTRSMembershipCode5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSMembershipCode5.AssociateLabelText = Nothing
        Me.qtbSTRSMembershipCode5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSMembershipCode5.ChangeBackColorOnFocus = True
        Me.qtbSTRSMembershipCode5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSMembershipCode5.Editable = True
        Me.qtbSTRSMembershipCode5.EnforceLowerCase = False
        Me.qtbSTRSMembershipCode5.EnforceNormalCase = False
        Me.qtbSTRSMembershipCode5.EnforceUpperCase = True
        Me.qtbSTRSMembershipCode5.HasAssociateLabel = False
        Me.qtbSTRSMembershipCode5.Location = New System.Drawing.Point(370, 257)
        Me.qtbSTRSMembershipCode5.MaxLength = 2
        Me.qtbSTRSMembershipCode5.MoneyPrecision = 2
        Me.qtbSTRSMembershipCode5.Name = "qtbSTRSMembershipCode5"
        Me.qtbSTRSMembershipCode5.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSMembershipCode5.TabIndex = 22
        '
        'qtbSTRSAccountCode4
        '
        Me.qtbSTRSAccountCode4.AllowNegativeNumbers = False
        Me.qtbSTRSAccountCode4.AssociateLabel = Nothing
        Me.qtbSTRSAccountCode4.AssociateLabelAutoSize = False
        Me.qtbSTRSAccountCode4.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSAccountCode4.AssociateLabelPadding = 0
        Me.qtbSTRSAccountCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSAccountCode4.AssociateLabelText = Nothing
        Me.qtbSTRSAccountCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSAccountCode4.ChangeBackColorOnFocus = True
        Me.qtbSTRSAccountCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSAccountCode4.Editable = True
        Me.qtbSTRSAccountCode4.EnforceLowerCase = False
        Me.qtbSTRSAccountCode4.EnforceNormalCase = False
        Me.qtbSTRSAccountCode4.EnforceUpperCase = True
        Me.qtbSTRSAccountCode4.HasAssociateLabel = False
        Me.qtbSTRSAccountCode4.Location = New System.Drawing.Point(328, 292)
        Me.qtbSTRSAccountCode4.MaxLength = 2
        Me.qtbSTRSAccountCode4.MoneyPrecision = 2
        Me.qtbSTRSAccountCode4.Name = "qtbSTRSAccountCode4"
        Me.qtbSTRSAccountCode4.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSAccountCode4.TabIndex = 27
        '
        'qtbSTRSMembershipCode4
        '
        Me.qtbSTRSMembershipCode4.AllowNegativeNumbers = False
        Me.qtbSTRSMembershipCode4.AssociateLabel = Nothing
        Me.qtbSTRSMembershipCode4.AssociateLabelAutoSize = False
        Me.qtbSTRSMembershipCode4.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSMembershipCode4.AssociateLabelPadding = 0
        Me.qtbSTRSMembershipCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSMembershipCode4.AssociateLabelText = Nothing
        Me.qtbSTRSMembershipCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSMembershipCode4.ChangeBackColorOnFocus = True
        Me.qtbSTRSMembershipCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSMembershipCode4.Editable = True
        Me.qtbSTRSMembershipCode4.EnforceLowerCase = False
        Me.qtbSTRSMembershipCode4.EnforceNormalCase = False
        Me.qtbSTRSMembershipCode4.EnforceUpperCase = True
        Me.qtbSTRSMembershipCode4.HasAssociateLabel = False
        Me.qtbSTRSMembershipCode4.Location = New System.Drawing.Point(328, 257)
        Me.qtbSTRSMembershipCode4.MaxLength = 2
        Me.qtbSTRSMembershipCode4.MoneyPrecision = 2
        Me.qtbSTRSMembershipCode4.Name = "qtbSTRSMembershipCode4"
        Me.qtbSTRSMembershipCode4.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSMembershipCode4.TabIndex = 21
        '
        'qtbSTRSAccountCode3
        '
        Me.qtbSTRSAccountCode3.AllowNegativeNumbers = False
        Me.qtbSTRSAccountCode3.AssociateLabel = Nothing
        Me.qtbSTRSAccountCode3.AssociateLabelAutoSize = False
        Me.qtbSTRSAccountCode3.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSAccountCode3.AssociateLabelPadding = 0
        Me.qtbSTRSAccountCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSAccountCode3.AssociateLabelText = Nothing
        Me.qtbSTRSAccountCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSAccountCode3.ChangeBackColorOnFocus = True
        Me.qtbSTRSAccountCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSAccountCode3.Editable = True
        Me.qtbSTRSAccountCode3.EnforceLowerCase = False
        Me.qtbSTRSAccountCode3.EnforceNormalCase = False
        Me.qtbSTRSAccountCode3.EnforceUpperCase = True
        Me.qtbSTRSAccountCode3.HasAssociateLabel = False
        Me.qtbSTRSAccountCode3.Location = New System.Drawing.Point(286, 292)
        Me.qtbSTRSAccountCode3.MaxLength = 2
        Me.qtbSTRSAccountCode3.MoneyPrecision = 2
        Me.qtbSTRSAccountCode3.Name = "qtbSTRSAccountCode3"
        Me.qtbSTRSAccountCode3.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSAccountCode3.TabIndex = 26
        '
        'qtbSTRSMembershipCode3
        '
        Me.qtbSTRSMembershipCode3.AllowNegativeNumbers = False
        Me.qtbSTRSMembershipCode3.AssociateLabel = Nothing
        Me.qtbSTRSMembershipCode3.AssociateLabelAutoSize = False
        Me.qtbSTRSMembershipCode3.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSMembershipCode3.AssociateLabelPadding = 0
        Me.qtbSTRSMembershipCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSMembershipCode3.AssociateLabelText = Nothing
        Me.qtbSTRSMembershipCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSMembershipCode3.ChangeBackColorOnFocus = True
        Me.qtbSTRSMembershipCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSMembershipCode3.Editable = True
        Me.qtbSTRSMembershipCode3.EnforceLowerCase = False
        Me.qtbSTRSMembershipCode3.EnforceNormalCase = False
        Me.qtbSTRSMembershipCode3.EnforceUpperCase = True
        Me.qtbSTRSMembershipCode3.HasAssociateLabel = False
        Me.qtbSTRSMembershipCode3.Location = New System.Drawing.Point(286, 257)
        Me.qtbSTRSMembershipCode3.MaxLength = 2
        Me.qtbSTRSMembershipCode3.MoneyPrecision = 2
        Me.qtbSTRSMembershipCode3.Name = "qtbSTRSMembershipCode3"
        Me.qtbSTRSMembershipCode3.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSMembershipCode3.TabIndex = 20
        '
        'qtbSTRSAccountCode2
        '
        Me.qtbSTRSAccountCode2.AllowNegativeNumbers = False
        Me.qtbSTRSAccountCode2.AssociateLabel = Nothing
        Me.qtbSTRSAccountCode2.AssociateLabelAutoSize = False
        Me.qtbSTRSAccountCode2.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSAccountCode2.AssociateLabelPadding = 0
        Me.qtbSTRSAccountCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSAccountCode2.AssociateLabelText = Nothing
        Me.qtbSTRSAccountCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSAccountCode2.ChangeBackColorOnFocus = True
        Me.qtbSTRSAccountCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSAccountCode2.Editable = True
        Me.qtbSTRSAccountCode2.EnforceLowerCase = False
        Me.qtbSTRSAccountCode2.EnforceNormalCase = False
        Me.qtbSTRSAccountCode2.EnforceUpperCase = True
        Me.qtbSTRSAccountCode2.HasAssociateLabel = False
        Me.qtbSTRSAccountCode2.Location = New System.Drawing.Point(244, 292)
        Me.qtbSTRSAccountCode2.MaxLength = 2
        Me.qtbSTRSAccountCode2.MoneyPrecision = 2
        Me.qtbSTRSAccountCode2.Name = "qtbSTRSAccountCode2"
        Me.qtbSTRSAccountCode2.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSAccountCode2.TabIndex = 25
        '
        'qtbSTRSMembershipCode2
        '
        Me.qtbSTRSMembershipCode2.AllowNegativeNumbers = False
        Me.qtbSTRSMembershipCode2.AssociateLabel = Nothing
        Me.qtbSTRSMembershipCode2.AssociateLabelAutoSize = False
        Me.qtbSTRSMembershipCode2.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSMembershipCode2.AssociateLabelPadding = 0
        Me.qtbSTRSMembershipCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSMembershipCode2.AssociateLabelText = Nothing
        Me.qtbSTRSMembershipCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSMembershipCode2.ChangeBackColorOnFocus = True
        Me.qtbSTRSMembershipCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSMembershipCode2.Editable = True
        Me.qtbSTRSMembershipCode2.EnforceLowerCase = False
        Me.qtbSTRSMembershipCode2.EnforceNormalCase = False
        Me.qtbSTRSMembershipCode2.EnforceUpperCase = True
        Me.qtbSTRSMembershipCode2.HasAssociateLabel = False
        Me.qtbSTRSMembershipCode2.Location = New System.Drawing.Point(244, 257)
        Me.qtbSTRSMembershipCode2.MaxLength = 2
        Me.qtbSTRSMembershipCode2.MoneyPrecision = 2
        Me.qtbSTRSMembershipCode2.Name = "qtbSTRSMembershipCode2"
        Me.qtbSTRSMembershipCode2.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSMembershipCode2.TabIndex = 19
        '
        'qtbSTRSAccountCode1
        '
        Me.qtbSTRSAccountCode1.AllowNegativeNumbers = False
        Me.qtbSTRSAccountCode1.AssociateLabel = Nothing
        Me.qtbSTRSAccountCode1.AssociateLabelAutoSize = False
        Me.qtbSTRSAccountCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSAccountCode1.AssociateLabelPadding = 0
        Me.qtbSTRSAccountCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSAccountCode1.AssociateLabelText = Nothing
        Me.qtbSTRSAccountCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSAccountCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSAccountCode1.ChangeBackColorOnFocus = True
        Me.qtbSTRSAccountCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSAccountCode1.Editable = True
        Me.qtbSTRSAccountCode1.EnforceLowerCase = False
        Me.qtbSTRSAccountCode1.EnforceNormalCase = False
        Me.qtbSTRSAccountCode1.EnforceUpperCase = True
        Me.qtbSTRSAccountCode1.HasAssociateLabel = False
        Me.qtbSTRSAccountCode1.Location = New System.Drawing.Point(202, 292)
        Me.qtbSTRSAccountCode1.MaxLength = 2
        Me.qtbSTRSAccountCode1.MoneyPrecision = 2
        Me.qtbSTRSAccountCode1.Name = "qtbSTRSAccountCode1"
        Me.qtbSTRSAccountCode1.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSAccountCode1.TabIndex = 24
        '
        'qtbReportingPeriodTo
        '
        Me.qtbReportingPeriodTo.AllowNegativeNumbers = False
        Me.qtbReportingPeriodTo.AssociateLabel = Nothing
        Me.qtbReportingPeriodTo.AssociateLabelAutoSize = False
        Me.qtbReportingPeriodTo.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingPeriodTo.AssociateLabelPadding = 0
        Me.qtbReportingPeriodTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingPeriodTo.AssociateLabelText = Nothing
        Me.qtbReportingPeriodTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingPeriodTo.ChangeBackColorOnFocus = True
        Me.qtbReportingPeriodTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbReportingPeriodTo.Editable = True
        Me.qtbReportingPeriodTo.EnforceLowerCase = False
        Me.qtbReportingPeriodTo.EnforceNormalCase = False
        Me.qtbReportingPeriodTo.EnforceUpperCase = True
        Me.qtbReportingPeriodTo.HasAssociateLabel = False
        Me.qtbReportingPeriodTo.Location = New System.Drawing.Point(262, 152)
        Me.qtbReportingPeriodTo.MaxLength = 4
        Me.qtbReportingPeriodTo.MoneyPrecision = 2
        Me.qtbReportingPeriodTo.Name = "qtbReportingPeriodTo"
        Me.qtbReportingPeriodTo.Size = New System.Drawing.Size(32, 20)
        Me.qtbReportingPeriodTo.TabIndex = 12
        '
        'qtbReportingPeriodFrom
        '
        Me.qtbReportingPeriodFrom.AllowNegativeNumbers = False
        Me.qtbReportingPeriodFrom.AssociateLabel = Nothing
        Me.qtbReportingPeriodFrom.AssociateLabelAutoSize = False
        Me.qtbReportingPeriodFrom.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingPeriodFrom.AssociateLabelPadding = 0
        Me.qtbReportingPeriodFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingPeriodFrom.AssociateLabelText = Nothing
        Me.qtbReportingPeriodFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingPeriodFrom.ChangeBackColorOnFocus = True
        Me.qtbReportingPeriodFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbReportingPeriodFrom.Editable = True
        Me.qtbReportingPeriodFrom.EnforceLowerCase = False
        Me.qtbReportingPeriodFrom.EnforceNormalCase = False
        Me.qtbReportingPeriodFrom.EnforceUpperCase = True
        Me.qtbReportingPeriodFrom.HasAssociateLabel = False
        Me.qtbReportingPeriodFrom.Location = New System.Drawing.Point(202, 152)
        Me.qtbReportingPeriodFrom.MaxLength = 4
        Me.qtbReportingPeriodFrom.MoneyPrecision = 2
        Me.qtbReportingPeriodFrom.Name = "qtbReportingPeriodFrom"
        Me.qtbReportingPeriodFrom.Size = New System.Drawing.Size(32, 20)
        Me.qtbReportingPeriodFrom.TabIndex = 10
        '
        'qtbSTRSMembershipCode1
        '
        Me.qtbSTRSMembershipCode1.AllowNegativeNumbers = False
        Me.qtbSTRSMembershipCode1.AssociateLabel = Nothing
        Me.qtbSTRSMembershipCode1.AssociateLabelAutoSize = False
        Me.qtbSTRSMembershipCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbSTRSMembershipCode1.AssociateLabelPadding = 0
        Me.qtbSTRSMembershipCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbSTRSMembershipCode1.AssociateLabelText = Nothing
        Me.qtbSTRSMembershipCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSTRSMembershipCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSTRSMembershipCode1.ChangeBackColorOnFocus = True
        Me.qtbSTRSMembershipCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbSTRSMembershipCode1.Editable = True
        Me.qtbSTRSMembershipCode1.EnforceLowerCase = False
        Me.qtbSTRSMembershipCode1.EnforceNormalCase = False
        Me.qtbSTRSMembershipCode1.EnforceUpperCase = True
        Me.qtbSTRSMembershipCode1.HasAssociateLabel = False
        Me.qtbSTRSMembershipCode1.Location = New System.Drawing.Point(202, 257)
        Me.qtbSTRSMembershipCode1.MaxLength = 2
        Me.qtbSTRSMembershipCode1.MoneyPrecision = 2
        Me.qtbSTRSMembershipCode1.Name = "qtbSTRSMembershipCode1"
        Me.qtbSTRSMembershipCode1.Size = New System.Drawing.Size(30, 20)
        Me.qtbSTRSMembershipCode1.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(51, 295)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "STRS Account Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRetCode
        '
        Me.lblRetCode.Location = New System.Drawing.Point(51, 260)
        Me.lblRetCode.Name = "lblRetCode"
        Me.lblRetCode.Size = New System.Drawing.Size(150, 13)
        Me.lblRetCode.TabIndex = 17
        Me.lblRetCode.Text = "STRS Membership Code:"
        Me.lblRetCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(250, 121)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 8
        Me.qlDiName.Text = "<district not selected>"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(300, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "(YYMM)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "to"
        '
        'lblRetSys
        '
        Me.lblRetSys.Location = New System.Drawing.Point(51, 157)
        Me.lblRetSys.Name = "lblRetSys"
        Me.lblRetSys.Size = New System.Drawing.Size(150, 13)
        Me.lblRetSys.TabIndex = 9
        Me.lblRetSys.Text = "Reporting Period:"
        Me.lblRetSys.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSortBy
        '
        Me.lblSortBy.Location = New System.Drawing.Point(51, 55)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(150, 13)
        Me.lblSortBy.TabIndex = 2
        Me.lblSortBy.Text = "Sort By:"
        Me.lblSortBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReptName
        '
        Me.lblReptName.Location = New System.Drawing.Point(51, 25)
        Me.lblReptName.Name = "lblReptName"
        Me.lblReptName.Size = New System.Drawing.Size(150, 13)
        Me.lblReptName.TabIndex = 0
        Me.lblReptName.Text = "Report Title:"
        Me.lblReptName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtReportName
        '
        Me.qtxtReportName.AllowNegativeNumbers = False
        Me.qtxtReportName.AssociateLabel = Nothing
        Me.qtxtReportName.AssociateLabelAutoSize = False
        Me.qtxtReportName.AssociateLabelHighlightOnFocus = False
        Me.qtxtReportName.AssociateLabelPadding = 0
        Me.qtxtReportName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtReportName.AssociateLabelText = Nothing
        Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportName.ChangeBackColorOnFocus = True
        Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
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
        Me.qcboSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - Reporting Period/ District/ Name", "2 - Reporting Period/ Name/ District", "3 - District/ Name/ Reporting Period", "4 - Name/ Reporting Period/ District"})
        Me.qcboSortBy.Location = New System.Drawing.Point(202, 51)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(303, 21)
        Me.qcboSortBy.TabIndex = 3
        '
        'ucRCA660
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA660"
        Me.Size = New System.Drawing.Size(655, 396)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbSTRSAccountCode5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSMembershipCode5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSAccountCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSMembershipCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSAccountCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSMembershipCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSAccountCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSMembershipCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSAccountCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbSTRSMembershipCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblRetCode As System.Windows.Forms.Label
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents lblRetSys As System.Windows.Forms.Label
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qcbStatus As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtbReportingPeriodTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingPeriodFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qchkEmpNewPage As TELTANORSystem.GUI.Controls.TELTANORCheckBox

End Class
