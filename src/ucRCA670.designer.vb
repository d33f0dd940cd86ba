<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA670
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
        Me.qchkEmpNewPage = New QSSSystem.GUI.Controls.QSSCheckBox
        Me.lblSep = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.qcbPERSWorkSchedule = New QSSSystem.GUI.Controls.QSSComboBox
        Me.qcbPERSCoverageCode = New QSSSystem.GUI.Controls.QSSComboBox
        Me.qcbStatus = New QSSSystem.GUI.Controls.QSSComboBox
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel
        Me.qcbDistricts = New QSSSystem.GUI.Controls.QSSComboBox
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel
        Me.qtbReportingPeriodTo = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qtbReportingPeriodFrom = New QSSSystem.GUI.Controls.QSSTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRetCode = New System.Windows.Forms.Label
        Me.qlDiName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRetSys = New System.Windows.Forms.Label
        Me.lblSortBy = New System.Windows.Forms.Label
        Me.lblReptName = New System.Windows.Forms.Label
        Me.qtxtReportName = New QSSSystem.GUI.Controls.QSSTextBox
        Me.qcboSortBy = New QSSSystem.GUI.Controls.QSSComboBox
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
        Me.grpGroupBox.Controls.Add(Me.qcbPERSWorkSchedule)
        Me.grpGroupBox.Controls.Add(Me.qcbPERSCoverageCode)
        Me.grpGroupBox.Controls.Add(Me.qcbStatus)
        Me.grpGroupBox.Controls.Add(Me.QssLabel1)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.QssLabel2)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingPeriodTo)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingPeriodFrom)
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
        Me.grpGroupBox.Size = New System.Drawing.Size(627, 348)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qchkEmpNewPage
        '
        Me.qchkEmpNewPage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkEmpNewPage.Editable = True
        Me.qchkEmpNewPage.Location = New System.Drawing.Point(1, 212)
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
        Me.mskSSN5.Location = New System.Drawing.Point(538, 307)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 26
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(454, 307)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 25
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(370, 307)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 24
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(286, 307)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 23
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(202, 307)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 22
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(115, 310)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Employees:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qcbPERSWorkSchedule
        '
        Me.qcbPERSWorkSchedule.AssociateLabel = Nothing
        Me.qcbPERSWorkSchedule.AssociateLabelAutoSize = False
        Me.qcbPERSWorkSchedule.AssociateLabelHighlightOnFocus = False
        Me.qcbPERSWorkSchedule.AssociateLabelPadding = 0
        Me.qcbPERSWorkSchedule.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qcbPERSWorkSchedule.AssociateLabelText = Nothing
        Me.qcbPERSWorkSchedule.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbPERSWorkSchedule.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbPERSWorkSchedule.BackColor = System.Drawing.Color.White
        Me.qcbPERSWorkSchedule.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbPERSWorkSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbPERSWorkSchedule.Editable = True
        Me.qcbPERSWorkSchedule.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbPERSWorkSchedule.FormattingEnabled = True
        Me.qcbPERSWorkSchedule.GrowOnGotFocus = False
        Me.qcbPERSWorkSchedule.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.Ungrowable
        Me.qcbPERSWorkSchedule.HasAssociateLabel = False
        Me.qcbPERSWorkSchedule.IsMasterFile = False
        Me.qcbPERSWorkSchedule.Items.AddRange(New Object() {" ", "M - Monthly", "D - Daily", "H - Hourly"})
        Me.qcbPERSWorkSchedule.Location = New System.Drawing.Point(202, 268)
        Me.qcbPERSWorkSchedule.Name = "qcbPERSWorkSchedule"
        Me.qcbPERSWorkSchedule.Size = New System.Drawing.Size(143, 23)
        Me.qcbPERSWorkSchedule.TabIndex = 20
        '
        'qcbPERSCoverageCode
        '
        Me.qcbPERSCoverageCode.AssociateLabel = Nothing
        Me.qcbPERSCoverageCode.AssociateLabelAutoSize = False
        Me.qcbPERSCoverageCode.AssociateLabelHighlightOnFocus = False
        Me.qcbPERSCoverageCode.AssociateLabelPadding = 0
        Me.qcbPERSCoverageCode.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qcbPERSCoverageCode.AssociateLabelText = Nothing
        Me.qcbPERSCoverageCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbPERSCoverageCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbPERSCoverageCode.BackColor = System.Drawing.Color.White
        Me.qcbPERSCoverageCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbPERSCoverageCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbPERSCoverageCode.Editable = True
        Me.qcbPERSCoverageCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbPERSCoverageCode.FormattingEnabled = True
        Me.qcbPERSCoverageCode.GrowOnGotFocus = False
        Me.qcbPERSCoverageCode.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.Ungrowable
        Me.qcbPERSCoverageCode.HasAssociateLabel = False
        Me.qcbPERSCoverageCode.IsMasterFile = False
        Me.qcbPERSCoverageCode.Items.AddRange(New Object() {" ", "M - Modified", "R - Regular"})
        Me.qcbPERSCoverageCode.Location = New System.Drawing.Point(202, 239)
        Me.qcbPERSCoverageCode.Name = "qcbPERSCoverageCode"
        Me.qcbPERSCoverageCode.Size = New System.Drawing.Size(143, 23)
        Me.qcbPERSCoverageCode.TabIndex = 18
        '
        'qcbStatus
        '
        Me.qcbStatus.AssociateLabel = Nothing
        Me.qcbStatus.AssociateLabelAutoSize = False
        Me.qcbStatus.AssociateLabelHighlightOnFocus = False
        Me.qcbStatus.AssociateLabelPadding = 0
        Me.qcbStatus.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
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
        Me.qcbStatus.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.Ungrowable
        Me.qcbStatus.HasAssociateLabel = False
        Me.qcbStatus.IsMasterFile = False
        Me.qcbStatus.Items.AddRange(New Object() {" ", "A - Active records", "I - Inactive records", "X - Examine"})
        Me.qcbStatus.Location = New System.Drawing.Point(202, 180)
        Me.qcbStatus.Name = "qcbStatus"
        Me.qcbStatus.Size = New System.Drawing.Size(143, 23)
        Me.qcbStatus.TabIndex = 15
        '
        'QssLabel1
        '
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(51, 184)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(150, 13)
        Me.QssLabel1.TabIndex = 14
        Me.QssLabel1.Text = "Status:"
        Me.QssLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.QssLabel1.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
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
        Me.qcbDistricts.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.Ungrowable
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(202, 117)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
        Me.qcbDistricts.TabIndex = 7
        '
        'QssLabel2
        '
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(51, 121)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(150, 13)
        Me.QssLabel2.TabIndex = 6
        Me.QssLabel2.Text = "District:"
        Me.QssLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.QssLabel2.WillDrawBorder = True
        '
        'qtbReportingPeriodTo
        '
        Me.qtbReportingPeriodTo.AllowNegativeNumbers = False
        Me.qtbReportingPeriodTo.AssociateLabel = Nothing
        Me.qtbReportingPeriodTo.AssociateLabelAutoSize = False
        Me.qtbReportingPeriodTo.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingPeriodTo.AssociateLabelPadding = 0
        Me.qtbReportingPeriodTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qtbReportingPeriodTo.AssociateLabelText = Nothing
        Me.qtbReportingPeriodTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingPeriodTo.ChangeBackColorOnFocus = True
        Me.qtbReportingPeriodTo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtbReportingPeriodTo.Editable = True
        Me.qtbReportingPeriodTo.EnforceLowerCase = False
        Me.qtbReportingPeriodTo.EnforceNormalCase = False
        Me.qtbReportingPeriodTo.EnforceUpperCase = True
        Me.qtbReportingPeriodTo.HasAssociateLabel = False
        Me.qtbReportingPeriodTo.Location = New System.Drawing.Point(262, 149)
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
        Me.qtbReportingPeriodFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qtbReportingPeriodFrom.AssociateLabelText = Nothing
        Me.qtbReportingPeriodFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingPeriodFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingPeriodFrom.ChangeBackColorOnFocus = True
        Me.qtbReportingPeriodFrom.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtbReportingPeriodFrom.Editable = True
        Me.qtbReportingPeriodFrom.EnforceLowerCase = False
        Me.qtbReportingPeriodFrom.EnforceNormalCase = False
        Me.qtbReportingPeriodFrom.EnforceUpperCase = True
        Me.qtbReportingPeriodFrom.HasAssociateLabel = False
        Me.qtbReportingPeriodFrom.Location = New System.Drawing.Point(202, 149)
        Me.qtbReportingPeriodFrom.MaxLength = 4
        Me.qtbReportingPeriodFrom.MoneyPrecision = 2
        Me.qtbReportingPeriodFrom.Name = "qtbReportingPeriodFrom"
        Me.qtbReportingPeriodFrom.Size = New System.Drawing.Size(32, 20)
        Me.qtbReportingPeriodFrom.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(51, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "PERS Work Schedule:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRetCode
        '
        Me.lblRetCode.Location = New System.Drawing.Point(51, 243)
        Me.lblRetCode.Name = "lblRetCode"
        Me.lblRetCode.Size = New System.Drawing.Size(150, 13)
        Me.lblRetCode.TabIndex = 17
        Me.lblRetCode.Text = "PERS Coverage Code:"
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
        Me.Label5.Location = New System.Drawing.Point(300, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "(YYMM)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "to"
        '
        'lblRetSys
        '
        Me.lblRetSys.Location = New System.Drawing.Point(51, 154)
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
        Me.qtxtReportName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qtxtReportName.AssociateLabelText = Nothing
        Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportName.ChangeBackColorOnFocus = True
        Me.qtxtReportName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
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
        Me.qcboSortBy.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Even
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.Ungrowable
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - Reporting Period/ District/ Name", "2 - Reporting Period/ Name/ District", "3 - District/ Name/ Reporting Period", "4 - Name/ Reporting Period/ District"})
        Me.qcboSortBy.Location = New System.Drawing.Point(202, 51)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(303, 21)
        Me.qcboSortBy.TabIndex = 3
        '
        'ucRCA670
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA670"
        Me.Size = New System.Drawing.Size(655, 376)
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
    Friend WithEvents qcbDistricts As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents lblRetCode As System.Windows.Forms.Label
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents lblRetSys As System.Windows.Forms.Label
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qcboSortBy As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qcbStatus As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtbReportingPeriodTo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtbReportingPeriodFrom As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qcbPERSWorkSchedule As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents qcbPERSCoverageCode As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents qchkEmpNewPage As QSSSystem.GUI.Controls.QSSCheckBox
End Class
