<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA810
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
        Me.UcCommentTypes1 = New TELNEZA.ucCommentTypes
        Me.qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qlSortOption = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbSortOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qlComments = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbComments = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qlOptSelCriteria = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlErrorCodes = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbErrorCodes1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbErrorCodes10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qlFromCommentDate = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdpCommentDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qdpCommentDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qlCommentDateTo = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcCommentTypes1)
        Me.grpGroupBox.Controls.Add(Me.qlReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qtbReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qlSortOption)
        Me.grpGroupBox.Controls.Add(Me.qcbSortOption)
        Me.grpGroupBox.Controls.Add(Me.qlComments)
        Me.grpGroupBox.Controls.Add(Me.qcbComments)
        Me.grpGroupBox.Controls.Add(Me.qlOptSelCriteria)
        Me.grpGroupBox.Controls.Add(Me.qlErrorCodes)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes1)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes2)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes3)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes4)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes5)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes6)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes7)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes8)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes9)
        Me.grpGroupBox.Controls.Add(Me.qtbErrorCodes10)
        Me.grpGroupBox.Controls.Add(Me.qlFromCommentDate)
        Me.grpGroupBox.Controls.Add(Me.qdpCommentDateFrom)
        Me.grpGroupBox.Controls.Add(Me.qdpCommentDateTo)
        Me.grpGroupBox.Controls.Add(Me.qlCommentDateTo)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(605, 260)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcCommentTypes1
        '
        Me.UcCommentTypes1.Location = New System.Drawing.Point(8, 165)
        Me.UcCommentTypes1.Name = "UcCommentTypes1"
        Me.UcCommentTypes1.Size = New System.Drawing.Size(486, 26)
        Me.UcCommentTypes1.TabIndex = 34
        '
        'qlReportTitle
        '
        Me.qlReportTitle.BorderColor = System.Drawing.Color.Blue
        Me.qlReportTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportTitle.BorderWidth = 1.3!
        Me.qlReportTitle.Location = New System.Drawing.Point(15, 13)
        Me.qlReportTitle.Name = "qlReportTitle"
        Me.qlReportTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportTitle.Size = New System.Drawing.Size(110, 13)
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
        Me.qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbReportTitle.AssociateLabelText = Nothing
        Me.qtbReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportTitle.ChangeBackColorOnFocus = True
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esAlphaNumeric
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = False
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(127, 10)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(340, 20)
        Me.qtbReportTitle.TabIndex = 2
        '
        'qlSortOption
        '
        Me.qlSortOption.BorderColor = System.Drawing.Color.Blue
        Me.qlSortOption.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSortOption.BorderWidth = 1.3!
        Me.qlSortOption.Location = New System.Drawing.Point(15, 43)
        Me.qlSortOption.Name = "qlSortOption"
        Me.qlSortOption.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSortOption.Size = New System.Drawing.Size(110, 13)
        Me.qlSortOption.TabIndex = 3
        Me.qlSortOption.Text = "Sort Option:"
        Me.qlSortOption.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSortOption.WillDrawBorder = True
        '
        'qcbSortOption
        '
        Me.qcbSortOption.AssociateLabel = Nothing
        Me.qcbSortOption.AssociateLabelAutoSize = False
        Me.qcbSortOption.AssociateLabelHighlightOnFocus = False
        Me.qcbSortOption.AssociateLabelPadding = 0
        Me.qcbSortOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qcbSortOption.AssociateLabelText = Nothing
        Me.qcbSortOption.BackColor = System.Drawing.Color.White
        Me.qcbSortOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbSortOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbSortOption.Editable = True
        Me.qcbSortOption.FormattingEnabled = True
        Me.qcbSortOption.GrowOnGotFocus = False
        Me.qcbSortOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.esNoGrowToFit
        Me.qcbSortOption.HasAssociateLabel = False
        Me.qcbSortOption.IsMasterFile = False
        Me.qcbSortOption.Items.AddRange(New Object() {"1 - Last Name", "2 - Ret System", "3 - Error Code"})
        Me.qcbSortOption.Location = New System.Drawing.Point(127, 40)
        Me.qcbSortOption.Name = "qcbSortOption"
        Me.qcbSortOption.Size = New System.Drawing.Size(100, 21)
        Me.qcbSortOption.TabIndex = 4
        Me.qcbSortOption.Tag = "R"
        '
        'qlComments
        '
        Me.qlComments.BorderColor = System.Drawing.Color.Blue
        Me.qlComments.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlComments.BorderWidth = 1.3!
        Me.qlComments.Location = New System.Drawing.Point(15, 73)
        Me.qlComments.Name = "qlComments"
        Me.qlComments.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlComments.Size = New System.Drawing.Size(110, 13)
        Me.qlComments.TabIndex = 5
        Me.qlComments.Text = "Comments:"
        Me.qlComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlComments.WillDrawBorder = True
        '
        'qcbComments
        '
        Me.qcbComments.AssociateLabel = Nothing
        Me.qcbComments.AssociateLabelAutoSize = False
        Me.qcbComments.AssociateLabelHighlightOnFocus = False
        Me.qcbComments.AssociateLabelPadding = 0
        Me.qcbComments.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qcbComments.AssociateLabelText = Nothing
        Me.qcbComments.BackColor = System.Drawing.Color.White
        Me.qcbComments.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbComments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbComments.Editable = True
        Me.qcbComments.FormattingEnabled = True
        Me.qcbComments.GrowOnGotFocus = False
        Me.qcbComments.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.esNoGrowToFit
        Me.qcbComments.HasAssociateLabel = False
        Me.qcbComments.IsMasterFile = False
        Me.qcbComments.Items.AddRange(New Object() {"1 - Print comments", "2 - Notify of existence only"})
        Me.qcbComments.Location = New System.Drawing.Point(127, 70)
        Me.qcbComments.Name = "qcbComments"
        Me.qcbComments.Size = New System.Drawing.Size(155, 21)
        Me.qcbComments.TabIndex = 6
        Me.qcbComments.Tag = "R"
        '
        'qlOptSelCriteria
        '
        Me.qlOptSelCriteria.AutoSize = True
        Me.qlOptSelCriteria.BorderColor = System.Drawing.Color.Blue
        Me.qlOptSelCriteria.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOptSelCriteria.BorderWidth = 1.3!
        Me.qlOptSelCriteria.Location = New System.Drawing.Point(127, 109)
        Me.qlOptSelCriteria.Name = "qlOptSelCriteria"
        Me.qlOptSelCriteria.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOptSelCriteria.Size = New System.Drawing.Size(128, 13)
        Me.qlOptSelCriteria.TabIndex = 7
        Me.qlOptSelCriteria.Text = "Optional Selection Criteria"
        Me.qlOptSelCriteria.WillDrawBorder = True
        '
        'qlErrorCodes
        '
        Me.qlErrorCodes.BorderColor = System.Drawing.Color.Blue
        Me.qlErrorCodes.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlErrorCodes.BorderWidth = 1.3!
        Me.qlErrorCodes.Location = New System.Drawing.Point(15, 133)
        Me.qlErrorCodes.Name = "qlErrorCodes"
        Me.qlErrorCodes.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlErrorCodes.Size = New System.Drawing.Size(110, 13)
        Me.qlErrorCodes.TabIndex = 8
        Me.qlErrorCodes.Text = "Error Codes:"
        Me.qlErrorCodes.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlErrorCodes.WillDrawBorder = True
        '
        'qtbErrorCodes1
        '
        Me.qtbErrorCodes1.AllowNegativeNumbers = False
        Me.qtbErrorCodes1.AssociateLabel = Nothing
        Me.qtbErrorCodes1.AssociateLabelAutoSize = False
        Me.qtbErrorCodes1.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes1.AssociateLabelPadding = 0
        Me.qtbErrorCodes1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes1.AssociateLabelText = Nothing
        Me.qtbErrorCodes1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes1.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes1.Editable = True
        Me.qtbErrorCodes1.EnforceLowerCase = False
        Me.qtbErrorCodes1.EnforceNormalCase = False
        Me.qtbErrorCodes1.EnforceUpperCase = False
        Me.qtbErrorCodes1.HasAssociateLabel = False
        Me.qtbErrorCodes1.Location = New System.Drawing.Point(127, 130)
        Me.qtbErrorCodes1.MaxLength = 3
        Me.qtbErrorCodes1.MoneyPrecision = 2
        Me.qtbErrorCodes1.Name = "qtbErrorCodes1"
        Me.qtbErrorCodes1.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes1.TabIndex = 9
        '
        'qtbErrorCodes2
        '
        Me.qtbErrorCodes2.AllowNegativeNumbers = False
        Me.qtbErrorCodes2.AssociateLabel = Nothing
        Me.qtbErrorCodes2.AssociateLabelAutoSize = False
        Me.qtbErrorCodes2.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes2.AssociateLabelPadding = 0
        Me.qtbErrorCodes2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes2.AssociateLabelText = Nothing
        Me.qtbErrorCodes2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes2.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes2.Editable = True
        Me.qtbErrorCodes2.EnforceLowerCase = False
        Me.qtbErrorCodes2.EnforceNormalCase = False
        Me.qtbErrorCodes2.EnforceUpperCase = False
        Me.qtbErrorCodes2.HasAssociateLabel = False
        Me.qtbErrorCodes2.Location = New System.Drawing.Point(174, 130)
        Me.qtbErrorCodes2.MaxLength = 3
        Me.qtbErrorCodes2.MoneyPrecision = 2
        Me.qtbErrorCodes2.Name = "qtbErrorCodes2"
        Me.qtbErrorCodes2.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes2.TabIndex = 10
        '
        'qtbErrorCodes3
        '
        Me.qtbErrorCodes3.AllowNegativeNumbers = False
        Me.qtbErrorCodes3.AssociateLabel = Nothing
        Me.qtbErrorCodes3.AssociateLabelAutoSize = False
        Me.qtbErrorCodes3.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes3.AssociateLabelPadding = 0
        Me.qtbErrorCodes3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes3.AssociateLabelText = Nothing
        Me.qtbErrorCodes3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes3.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes3.Editable = True
        Me.qtbErrorCodes3.EnforceLowerCase = False
        Me.qtbErrorCodes3.EnforceNormalCase = False
        Me.qtbErrorCodes3.EnforceUpperCase = False
        Me.qtbErrorCodes3.HasAssociateLabel = False
        Me.qtbErrorCodes3.Location = New System.Drawing.Point(221, 130)
        Me.qtbErrorCodes3.MaxLength = 3
        Me.qtbErrorCodes3.MoneyPrecision = 2
        Me.qtbErrorCodes3.Name = "qtbErrorCodes3"
        Me.qtbErrorCodes3.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes3.TabIndex = 11
        '
        'qtbErrorCodes4
        '
        Me.qtbErrorCodes4.AllowNegativeNumbers = False
        Me.qtbErrorCodes4.AssociateLabel = Nothing
        Me.qtbErrorCodes4.AssociateLabelAutoSize = False
        Me.qtbErrorCodes4.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes4.AssociateLabelPadding = 0
        Me.qtbErrorCodes4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes4.AssociateLabelText = Nothing
        Me.qtbErrorCodes4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes4.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes4.Editable = True
        Me.qtbErrorCodes4.EnforceLowerCase = False
        Me.qtbErrorCodes4.EnforceNormalCase = False
        Me.qtbErrorCodes4.EnforceUpperCase = False
        Me.qtbErrorCodes4.HasAssociateLabel = False
        Me.qtbErrorCodes4.Location = New System.Drawing.Point(268, 130)
        Me.qtbErrorCodes4.MaxLength = 3
        Me.qtbErrorCodes4.MoneyPrecision = 2
        Me.qtbErrorCodes4.Name = "qtbErrorCodes4"
        Me.qtbErrorCodes4.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes4.TabIndex = 12
        '
        'qtbErrorCodes5
        '
        Me.qtbErrorCodes5.AllowNegativeNumbers = False
        Me.qtbErrorCodes5.AssociateLabel = Nothing
        Me.qtbErrorCodes5.AssociateLabelAutoSize = False
        Me.qtbErrorCodes5.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes5.AssociateLabelPadding = 0
        Me.qtbErrorCodes5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes5.AssociateLabelText = Nothing
        Me.qtbErrorCodes5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes5.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes5.Editable = True
        Me.qtbErrorCodes5.EnforceLowerCase = False
        Me.qtbErrorCodes5.EnforceNormalCase = False
        Me.qtbErrorCodes5.EnforceUpperCase = False
        Me.qtbErrorCodes5.HasAssociateLabel = False
        Me.qtbErrorCodes5.Location = New System.Drawing.Point(315, 130)
        Me.qtbErrorCodes5.MaxLength = 3
        Me.qtbErrorCodes5.MoneyPrecision = 2
        Me.qtbErrorCodes5.Name = "qtbErrorCodes5"
        Me.qtbErrorCodes5.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes5.TabIndex = 13
        '
        'qtbErrorCodes6
        '
        Me.qtbErrorCodes6.AllowNegativeNumbers = False
        Me.qtbErrorCodes6.AssociateLabel = Nothing
        Me.qtbErrorCodes6.AssociateLabelAutoSize = False
        Me.qtbErrorCodes6.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes6.AssociateLabelPadding = 0
        Me.qtbErrorCodes6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes6.AssociateLabelText = Nothing
        Me.qtbErrorCodes6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes6.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes6.Editable = True
        Me.qtbErrorCodes6.EnforceLowerCase = False
        Me.qtbErrorCodes6.EnforceNormalCase = False
        Me.qtbErrorCodes6.EnforceUpperCase = False
        Me.qtbErrorCodes6.HasAssociateLabel = False
        Me.qtbErrorCodes6.Location = New System.Drawing.Point(362, 130)
        Me.qtbErrorCodes6.MaxLength = 3
        Me.qtbErrorCodes6.MoneyPrecision = 2
        Me.qtbErrorCodes6.Name = "qtbErrorCodes6"
        Me.qtbErrorCodes6.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes6.TabIndex = 14
        '
        'qtbErrorCodes7
        '
        Me.qtbErrorCodes7.AllowNegativeNumbers = False
        Me.qtbErrorCodes7.AssociateLabel = Nothing
        Me.qtbErrorCodes7.AssociateLabelAutoSize = False
        Me.qtbErrorCodes7.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes7.AssociateLabelPadding = 0
        Me.qtbErrorCodes7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes7.AssociateLabelText = Nothing
        Me.qtbErrorCodes7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes7.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes7.Editable = True
        Me.qtbErrorCodes7.EnforceLowerCase = False
        Me.qtbErrorCodes7.EnforceNormalCase = False
        Me.qtbErrorCodes7.EnforceUpperCase = False
        Me.qtbErrorCodes7.HasAssociateLabel = False
        Me.qtbErrorCodes7.Location = New System.Drawing.Point(409, 130)
        Me.qtbErrorCodes7.MaxLength = 3
        Me.qtbErrorCodes7.MoneyPrecision = 2
        Me.qtbErrorCodes7.Name = "qtbErrorCodes7"
        Me.qtbErrorCodes7.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes7.TabIndex = 15
        '
        'qtbErrorCodes8
        '
        Me.qtbErrorCodes8.AllowNegativeNumbers = False
        Me.qtbErrorCodes8.AssociateLabel = Nothing
        Me.qtbErrorCodes8.AssociateLabelAutoSize = False
        Me.qtbErrorCodes8.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes8.AssociateLabelPadding = 0
        Me.qtbErrorCodes8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes8.AssociateLabelText = Nothing
        Me.qtbErrorCodes8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes8.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes8.Editable = True
        Me.qtbErrorCodes8.EnforceLowerCase = False
        Me.qtbErrorCodes8.EnforceNormalCase = False
        Me.qtbErrorCodes8.EnforceUpperCase = False
        Me.qtbErrorCodes8.HasAssociateLabel = False
        Me.qtbErrorCodes8.Location = New System.Drawing.Point(456, 130)
        Me.qtbErrorCodes8.MaxLength = 3
        Me.qtbErrorCodes8.MoneyPrecision = 2
        Me.qtbErrorCodes8.Name = "qtbErrorCodes8"
        Me.qtbErrorCodes8.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes8.TabIndex = 16
        '
        'qtbErrorCodes9
        '
        Me.qtbErrorCodes9.AllowNegativeNumbers = False
        Me.qtbErrorCodes9.AssociateLabel = Nothing
        Me.qtbErrorCodes9.AssociateLabelAutoSize = False
        Me.qtbErrorCodes9.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes9.AssociateLabelPadding = 0
        Me.qtbErrorCodes9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes9.AssociateLabelText = Nothing
        Me.qtbErrorCodes9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes9.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes9.Editable = True
        Me.qtbErrorCodes9.EnforceLowerCase = False
        Me.qtbErrorCodes9.EnforceNormalCase = False
        Me.qtbErrorCodes9.EnforceUpperCase = False
        Me.qtbErrorCodes9.HasAssociateLabel = False
        Me.qtbErrorCodes9.Location = New System.Drawing.Point(503, 130)
        Me.qtbErrorCodes9.MaxLength = 3
        Me.qtbErrorCodes9.MoneyPrecision = 2
        Me.qtbErrorCodes9.Name = "qtbErrorCodes9"
        Me.qtbErrorCodes9.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes9.TabIndex = 17
        '
        'qtbErrorCodes10
        '
        Me.qtbErrorCodes10.AllowNegativeNumbers = False
        Me.qtbErrorCodes10.AssociateLabel = Nothing
        Me.qtbErrorCodes10.AssociateLabelAutoSize = False
        Me.qtbErrorCodes10.AssociateLabelHighlightOnFocus = False
        Me.qtbErrorCodes10.AssociateLabelPadding = 0
        Me.qtbErrorCodes10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qtbErrorCodes10.AssociateLabelText = Nothing
        Me.qtbErrorCodes10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbErrorCodes10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbErrorCodes10.ChangeBackColorOnFocus = True
        Me.qtbErrorCodes10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.esNumeric
        Me.qtbErrorCodes10.Editable = True
        Me.qtbErrorCodes10.EnforceLowerCase = False
        Me.qtbErrorCodes10.EnforceNormalCase = False
        Me.qtbErrorCodes10.EnforceUpperCase = False
        Me.qtbErrorCodes10.HasAssociateLabel = False
        Me.qtbErrorCodes10.Location = New System.Drawing.Point(550, 130)
        Me.qtbErrorCodes10.MaxLength = 3
        Me.qtbErrorCodes10.MoneyPrecision = 2
        Me.qtbErrorCodes10.Name = "qtbErrorCodes10"
        Me.qtbErrorCodes10.Size = New System.Drawing.Size(40, 20)
        Me.qtbErrorCodes10.TabIndex = 18
        '
        'qlFromCommentDate
        '
        Me.qlFromCommentDate.BorderColor = System.Drawing.Color.Blue
        Me.qlFromCommentDate.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFromCommentDate.BorderWidth = 1.3!
        Me.qlFromCommentDate.Location = New System.Drawing.Point(10, 213)
        Me.qlFromCommentDate.Name = "qlFromCommentDate"
        Me.qlFromCommentDate.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFromCommentDate.Size = New System.Drawing.Size(115, 13)
        Me.qlFromCommentDate.TabIndex = 30
        Me.qlFromCommentDate.Text = "From Comment Date:"
        Me.qlFromCommentDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlFromCommentDate.WillDrawBorder = True
        '
        'qdpCommentDateFrom
        '
        Me.qdpCommentDateFrom.AssociateLabel = Nothing
        Me.qdpCommentDateFrom.AssociateLabelAutoSize = False
        Me.qdpCommentDateFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpCommentDateFrom.AssociateLabelPadding = 0
        Me.qdpCommentDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qdpCommentDateFrom.AssociateLabelText = Nothing
        Me.qdpCommentDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpCommentDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpCommentDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.esDateOnErrorIsNull
        Me.qdpCommentDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.esODBCDateFormat
        Me.qdpCommentDateFrom.Editable = True
        Me.qdpCommentDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpCommentDateFrom.HasAssociateLabel = False
        Me.qdpCommentDateFrom.Location = New System.Drawing.Point(127, 210)
        Me.qdpCommentDateFrom.Name = "qdpCommentDateFrom"
        Me.qdpCommentDateFrom.Size = New System.Drawing.Size(90, 20)
        Me.qdpCommentDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.esFiscalYearDates
        Me.qdpCommentDateFrom.TabIndex = 31
        Me.qdpCommentDateFrom.TabStop = False
        Me.qdpCommentDateFrom.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qdpCommentDateTo
        '
        Me.qdpCommentDateTo.AssociateLabel = Nothing
        Me.qdpCommentDateTo.AssociateLabelAutoSize = False
        Me.qdpCommentDateTo.AssociateLabelHighlightOnFocus = False
        Me.qdpCommentDateTo.AssociateLabelPadding = 0
        Me.qdpCommentDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.esLeftOfControl
        Me.qdpCommentDateTo.AssociateLabelText = Nothing
        Me.qdpCommentDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpCommentDateTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpCommentDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.esDateOnErrorIsNull
        Me.qdpCommentDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.esODBCDateFormat
        Me.qdpCommentDateTo.Editable = True
        Me.qdpCommentDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpCommentDateTo.HasAssociateLabel = False
        Me.qdpCommentDateTo.Location = New System.Drawing.Point(322, 210)
        Me.qdpCommentDateTo.Name = "qdpCommentDateTo"
        Me.qdpCommentDateTo.Size = New System.Drawing.Size(90, 20)
        Me.qdpCommentDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.esFiscalYearDates
        Me.qdpCommentDateTo.TabIndex = 33
        Me.qdpCommentDateTo.TabStop = False
        Me.qdpCommentDateTo.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlCommentDateTo
        '
        Me.qlCommentDateTo.BorderColor = System.Drawing.Color.Blue
        Me.qlCommentDateTo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlCommentDateTo.BorderWidth = 1.3!
        Me.qlCommentDateTo.Location = New System.Drawing.Point(220, 213)
        Me.qlCommentDateTo.Name = "qlCommentDateTo"
        Me.qlCommentDateTo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlCommentDateTo.Size = New System.Drawing.Size(100, 13)
        Me.qlCommentDateTo.TabIndex = 32
        Me.qlCommentDateTo.Text = "To Comment Date:"
        Me.qlCommentDateTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlCommentDateTo.WillDrawBorder = True
        '
        'ucRCA810
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA810"
        Me.Size = New System.Drawing.Size(633, 288)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlReportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlSortOption As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbSortOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlComments As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbComments As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlOptSelCriteria As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlErrorCodes As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbErrorCodes1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbErrorCodes10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlFromCommentDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpCommentDateFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlCommentDateTo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpCommentDateTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents UcCommentTypes1 As TELNEZA.ucCommentTypes

End Class
