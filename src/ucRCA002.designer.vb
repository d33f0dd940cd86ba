Partial Class ucRCA002
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grpGroupBox = New System.Windows.Forms.GroupBox
        Me.qcbAvailableNames = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qchkRetireeFlag4 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qchkRetireeFlag3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qchkRetireeFlag2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qchkRetireeFlag1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qtbRetireeCoverageCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbRetireeCoverageCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbRetireeCoverageCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbMid = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFirstName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbLastName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbRetireeCoverageCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingYear4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingYear3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingYear2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingYear1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingMonth4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingMonth3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingMonth2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbEffYY = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbEffMM = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbReportingMonth1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qgDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.colEffMM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEffYY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLastName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFirstName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree1Flag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree1CoverageCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree1MM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree1YY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree2Flag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree2CoverageCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree2MM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree2YY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree3Flag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree3CoverageCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree3MM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree3YY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree4Flag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree4CoverageCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree4MM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetiree4YY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel32 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel29 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel31 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel28 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel33 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel30 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel27 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel20 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel22 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel16 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tscmEditRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tscmAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tscmDeleteRow = New System.Windows.Forms.ToolStripMenuItem
        Me.tscmDeleteAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tscmUpdateRow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGroupBox.SuspendLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qcbAvailableNames)
        Me.grpGroupBox.Controls.Add(Me.qchkRetireeFlag4)
        Me.grpGroupBox.Controls.Add(Me.qchkRetireeFlag3)
        Me.grpGroupBox.Controls.Add(Me.qchkRetireeFlag2)
        Me.grpGroupBox.Controls.Add(Me.qchkRetireeFlag1)
        Me.grpGroupBox.Controls.Add(Me.qtbRetireeCoverageCode4)
        Me.grpGroupBox.Controls.Add(Me.qtbRetireeCoverageCode3)
        Me.grpGroupBox.Controls.Add(Me.qtbRetireeCoverageCode2)
        Me.grpGroupBox.Controls.Add(Me.qtbMid)
        Me.grpGroupBox.Controls.Add(Me.qtbFirstName)
        Me.grpGroupBox.Controls.Add(Me.qtbLastName)
        Me.grpGroupBox.Controls.Add(Me.qtbRetireeCoverageCode1)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingYear4)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingYear3)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingYear2)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingYear1)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingMonth4)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingMonth3)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingMonth2)
        Me.grpGroupBox.Controls.Add(Me.qtbEffYY)
        Me.grpGroupBox.Controls.Add(Me.qtbEffMM)
        Me.grpGroupBox.Controls.Add(Me.qtbReportingMonth1)
        Me.grpGroupBox.Controls.Add(Me.qgDetails)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel3)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel11)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel10)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel8)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel35)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel32)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel29)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel26)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel34)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel31)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel28)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel25)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel33)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel30)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel27)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel24)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel36)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel7)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel6)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel5)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel37)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel4)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel1)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel23)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel20)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel22)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel17)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel19)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel21)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel16)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel18)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel14)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel15)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel12)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel13)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel9)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(799, 459)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qcbAvailableNames
        '
        Me.qcbAvailableNames.AssociateLabel = Nothing
        Me.qcbAvailableNames.AssociateLabelAutoSize = False
        Me.qcbAvailableNames.AssociateLabelHighlightOnFocus = False
        Me.qcbAvailableNames.AssociateLabelPadding = 0
        Me.qcbAvailableNames.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbAvailableNames.AssociateLabelText = Nothing
        Me.qcbAvailableNames.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbAvailableNames.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbAvailableNames.BackColor = System.Drawing.Color.White
        Me.qcbAvailableNames.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbAvailableNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbAvailableNames.Editable = True
        Me.qcbAvailableNames.FormattingEnabled = True
        Me.qcbAvailableNames.GrowOnGotFocus = False
        Me.qcbAvailableNames.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbAvailableNames.HasAssociateLabel = False
        Me.qcbAvailableNames.IsMasterFile = False
        Me.qcbAvailableNames.Location = New System.Drawing.Point(427, 45)
        Me.qcbAvailableNames.Name = "qcbAvailableNames"
        Me.qcbAvailableNames.Size = New System.Drawing.Size(161, 21)
        Me.qcbAvailableNames.TabIndex = 9
        '
        'qchkRetireeFlag4
        '
        Me.qchkRetireeFlag4.Editable = True
        Me.qchkRetireeFlag4.Location = New System.Drawing.Point(566, 177)
        Me.qchkRetireeFlag4.Name = "qchkRetireeFlag4"
        Me.qchkRetireeFlag4.Size = New System.Drawing.Size(13, 18)
        Me.qchkRetireeFlag4.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.qchkRetireeFlag4, "Retiree Flag")
        Me.qchkRetireeFlag4.UseVisualStyleBackColor = True
        '
        'qchkRetireeFlag3
        '
        Me.qchkRetireeFlag3.Editable = True
        Me.qchkRetireeFlag3.Location = New System.Drawing.Point(406, 177)
        Me.qchkRetireeFlag3.Name = "qchkRetireeFlag3"
        Me.qchkRetireeFlag3.Size = New System.Drawing.Size(13, 18)
        Me.qchkRetireeFlag3.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.qchkRetireeFlag3, "Retiree Flag")
        Me.qchkRetireeFlag3.UseVisualStyleBackColor = True
        '
        'qchkRetireeFlag2
        '
        Me.qchkRetireeFlag2.Editable = True
        Me.qchkRetireeFlag2.Location = New System.Drawing.Point(246, 177)
        Me.qchkRetireeFlag2.Name = "qchkRetireeFlag2"
        Me.qchkRetireeFlag2.Size = New System.Drawing.Size(13, 18)
        Me.qchkRetireeFlag2.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.qchkRetireeFlag2, "Retiree Flag")
        Me.qchkRetireeFlag2.UseVisualStyleBackColor = True
        '
        'qchkRetireeFlag1
        '
        Me.qchkRetireeFlag1.Editable = True
        Me.qchkRetireeFlag1.Location = New System.Drawing.Point(83, 177)
        Me.qchkRetireeFlag1.Name = "qchkRetireeFlag1"
        Me.qchkRetireeFlag1.Size = New System.Drawing.Size(13, 18)
        Me.qchkRetireeFlag1.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.qchkRetireeFlag1, "Retiree Flag")
        Me.qchkRetireeFlag1.UseVisualStyleBackColor = True
        '
        'qtbRetireeCoverageCode4
        '
        Me.qtbRetireeCoverageCode4.AllowNegativeNumbers = False
        Me.qtbRetireeCoverageCode4.AssociateLabel = Nothing
        Me.qtbRetireeCoverageCode4.AssociateLabelAutoSize = False
        Me.qtbRetireeCoverageCode4.AssociateLabelHighlightOnFocus = False
        Me.qtbRetireeCoverageCode4.AssociateLabelPadding = 0
        Me.qtbRetireeCoverageCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbRetireeCoverageCode4.AssociateLabelText = Nothing
        Me.qtbRetireeCoverageCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetireeCoverageCode4.ChangeBackColorOnFocus = True
        Me.qtbRetireeCoverageCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbRetireeCoverageCode4.Editable = True
        Me.qtbRetireeCoverageCode4.EnforceLowerCase = False
        Me.qtbRetireeCoverageCode4.EnforceNormalCase = False
        Me.qtbRetireeCoverageCode4.EnforceUpperCase = False
        Me.qtbRetireeCoverageCode4.HasAssociateLabel = False
        Me.qtbRetireeCoverageCode4.Location = New System.Drawing.Point(587, 176)
        Me.qtbRetireeCoverageCode4.MaxLength = 5
        Me.qtbRetireeCoverageCode4.MoneyPrecision = 2
        Me.qtbRetireeCoverageCode4.Name = "qtbRetireeCoverageCode4"
        Me.qtbRetireeCoverageCode4.Size = New System.Drawing.Size(51, 20)
        Me.qtbRetireeCoverageCode4.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.qtbRetireeCoverageCode4, "Retiree Coverage Code")
        '
        'qtbRetireeCoverageCode3
        '
        Me.qtbRetireeCoverageCode3.AllowNegativeNumbers = False
        Me.qtbRetireeCoverageCode3.AssociateLabel = Nothing
        Me.qtbRetireeCoverageCode3.AssociateLabelAutoSize = False
        Me.qtbRetireeCoverageCode3.AssociateLabelHighlightOnFocus = False
        Me.qtbRetireeCoverageCode3.AssociateLabelPadding = 0
        Me.qtbRetireeCoverageCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbRetireeCoverageCode3.AssociateLabelText = Nothing
        Me.qtbRetireeCoverageCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetireeCoverageCode3.ChangeBackColorOnFocus = True
        Me.qtbRetireeCoverageCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbRetireeCoverageCode3.Editable = True
        Me.qtbRetireeCoverageCode3.EnforceLowerCase = False
        Me.qtbRetireeCoverageCode3.EnforceNormalCase = False
        Me.qtbRetireeCoverageCode3.EnforceUpperCase = False
        Me.qtbRetireeCoverageCode3.HasAssociateLabel = False
        Me.qtbRetireeCoverageCode3.Location = New System.Drawing.Point(427, 176)
        Me.qtbRetireeCoverageCode3.MaxLength = 5
        Me.qtbRetireeCoverageCode3.MoneyPrecision = 2
        Me.qtbRetireeCoverageCode3.Name = "qtbRetireeCoverageCode3"
        Me.qtbRetireeCoverageCode3.Size = New System.Drawing.Size(51, 20)
        Me.qtbRetireeCoverageCode3.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.qtbRetireeCoverageCode3, "Retiree Coverage Code")
        '
        'qtbRetireeCoverageCode2
        '
        Me.qtbRetireeCoverageCode2.AllowNegativeNumbers = False
        Me.qtbRetireeCoverageCode2.AssociateLabel = Nothing
        Me.qtbRetireeCoverageCode2.AssociateLabelAutoSize = False
        Me.qtbRetireeCoverageCode2.AssociateLabelHighlightOnFocus = False
        Me.qtbRetireeCoverageCode2.AssociateLabelPadding = 0
        Me.qtbRetireeCoverageCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbRetireeCoverageCode2.AssociateLabelText = Nothing
        Me.qtbRetireeCoverageCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetireeCoverageCode2.ChangeBackColorOnFocus = True
        Me.qtbRetireeCoverageCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbRetireeCoverageCode2.Editable = True
        Me.qtbRetireeCoverageCode2.EnforceLowerCase = False
        Me.qtbRetireeCoverageCode2.EnforceNormalCase = False
        Me.qtbRetireeCoverageCode2.EnforceUpperCase = False
        Me.qtbRetireeCoverageCode2.HasAssociateLabel = False
        Me.qtbRetireeCoverageCode2.Location = New System.Drawing.Point(267, 176)
        Me.qtbRetireeCoverageCode2.MaxLength = 5
        Me.qtbRetireeCoverageCode2.MoneyPrecision = 2
        Me.qtbRetireeCoverageCode2.Name = "qtbRetireeCoverageCode2"
        Me.qtbRetireeCoverageCode2.Size = New System.Drawing.Size(51, 20)
        Me.qtbRetireeCoverageCode2.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.qtbRetireeCoverageCode2, "Retiree Coverage Code")
        '
        'qtbMid
        '
        Me.qtbMid.AllowNegativeNumbers = False
        Me.qtbMid.AssociateLabel = Nothing
        Me.qtbMid.AssociateLabelAutoSize = False
        Me.qtbMid.AssociateLabelHighlightOnFocus = False
        Me.qtbMid.AssociateLabelPadding = 0
        Me.qtbMid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbMid.AssociateLabelText = Nothing
        Me.qtbMid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbMid.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbMid.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbMid.ChangeBackColorOnFocus = True
        Me.qtbMid.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alpha
        Me.qtbMid.Editable = True
        Me.qtbMid.EnforceLowerCase = False
        Me.qtbMid.EnforceNormalCase = False
        Me.qtbMid.EnforceUpperCase = False
        Me.qtbMid.HasAssociateLabel = False
        Me.qtbMid.Location = New System.Drawing.Point(79, 121)
        Me.qtbMid.MaxLength = 30
        Me.qtbMid.MoneyPrecision = 2
        Me.qtbMid.Name = "qtbMid"
        Me.qtbMid.Size = New System.Drawing.Size(342, 20)
        Me.qtbMid.TabIndex = 13
        '
        'qtbFirstName
        '
        Me.qtbFirstName.AllowNegativeNumbers = False
        Me.qtbFirstName.AssociateLabel = Nothing
        Me.qtbFirstName.AssociateLabelAutoSize = False
        Me.qtbFirstName.AssociateLabelHighlightOnFocus = False
        Me.qtbFirstName.AssociateLabelPadding = 0
        Me.qtbFirstName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFirstName.AssociateLabelText = Nothing
        Me.qtbFirstName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFirstName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFirstName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFirstName.ChangeBackColorOnFocus = True
        Me.qtbFirstName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alpha
        Me.qtbFirstName.Editable = True
        Me.qtbFirstName.EnforceLowerCase = False
        Me.qtbFirstName.EnforceNormalCase = False
        Me.qtbFirstName.EnforceUpperCase = False
        Me.qtbFirstName.HasAssociateLabel = False
        Me.qtbFirstName.Location = New System.Drawing.Point(79, 83)
        Me.qtbFirstName.MaxLength = 30
        Me.qtbFirstName.MoneyPrecision = 2
        Me.qtbFirstName.Name = "qtbFirstName"
        Me.qtbFirstName.Size = New System.Drawing.Size(342, 20)
        Me.qtbFirstName.TabIndex = 11
        Me.qtbFirstName.Tag = ""
        '
        'qtbLastName
        '
        Me.qtbLastName.AllowNegativeNumbers = False
        Me.qtbLastName.AssociateLabel = Nothing
        Me.qtbLastName.AssociateLabelAutoSize = False
        Me.qtbLastName.AssociateLabelHighlightOnFocus = False
        Me.qtbLastName.AssociateLabelPadding = 0
        Me.qtbLastName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbLastName.AssociateLabelText = Nothing
        Me.qtbLastName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbLastName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbLastName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbLastName.ChangeBackColorOnFocus = True
        Me.qtbLastName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alpha
        Me.qtbLastName.Editable = True
        Me.qtbLastName.EnforceLowerCase = False
        Me.qtbLastName.EnforceNormalCase = False
        Me.qtbLastName.EnforceUpperCase = False
        Me.qtbLastName.HasAssociateLabel = False
        Me.qtbLastName.Location = New System.Drawing.Point(79, 45)
        Me.qtbLastName.MaxLength = 30
        Me.qtbLastName.MoneyPrecision = 2
        Me.qtbLastName.Name = "qtbLastName"
        Me.qtbLastName.Size = New System.Drawing.Size(342, 20)
        Me.qtbLastName.TabIndex = 7
        Me.qtbLastName.Tag = "R"
        '
        'qtbRetireeCoverageCode1
        '
        Me.qtbRetireeCoverageCode1.AllowNegativeNumbers = False
        Me.qtbRetireeCoverageCode1.AssociateLabel = Nothing
        Me.qtbRetireeCoverageCode1.AssociateLabelAutoSize = False
        Me.qtbRetireeCoverageCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbRetireeCoverageCode1.AssociateLabelPadding = 0
        Me.qtbRetireeCoverageCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbRetireeCoverageCode1.AssociateLabelText = Nothing
        Me.qtbRetireeCoverageCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetireeCoverageCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetireeCoverageCode1.ChangeBackColorOnFocus = True
        Me.qtbRetireeCoverageCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbRetireeCoverageCode1.Editable = True
        Me.qtbRetireeCoverageCode1.EnforceLowerCase = False
        Me.qtbRetireeCoverageCode1.EnforceNormalCase = False
        Me.qtbRetireeCoverageCode1.EnforceUpperCase = False
        Me.qtbRetireeCoverageCode1.HasAssociateLabel = False
        Me.qtbRetireeCoverageCode1.Location = New System.Drawing.Point(104, 176)
        Me.qtbRetireeCoverageCode1.MaxLength = 5
        Me.qtbRetireeCoverageCode1.MoneyPrecision = 2
        Me.qtbRetireeCoverageCode1.Name = "qtbRetireeCoverageCode1"
        Me.qtbRetireeCoverageCode1.Size = New System.Drawing.Size(51, 20)
        Me.qtbRetireeCoverageCode1.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.qtbRetireeCoverageCode1, "Retiree Coverage Code")
        '
        'qtbReportingYear4
        '
        Me.qtbReportingYear4.AllowNegativeNumbers = False
        Me.qtbReportingYear4.AssociateLabel = Nothing
        Me.qtbReportingYear4.AssociateLabelAutoSize = False
        Me.qtbReportingYear4.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingYear4.AssociateLabelPadding = 0
        Me.qtbReportingYear4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingYear4.AssociateLabelText = Nothing
        Me.qtbReportingYear4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingYear4.ChangeBackColorOnFocus = True
        Me.qtbReportingYear4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingYear4.Editable = True
        Me.qtbReportingYear4.EnforceLowerCase = False
        Me.qtbReportingYear4.EnforceNormalCase = False
        Me.qtbReportingYear4.EnforceUpperCase = False
        Me.qtbReportingYear4.HasAssociateLabel = False
        Me.qtbReportingYear4.Location = New System.Drawing.Point(672, 176)
        Me.qtbReportingYear4.MaxLength = 2
        Me.qtbReportingYear4.MoneyPrecision = 2
        Me.qtbReportingYear4.Name = "qtbReportingYear4"
        Me.qtbReportingYear4.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingYear4.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.qtbReportingYear4, "Effective Reporting Year")
        '
        'qtbReportingYear3
        '
        Me.qtbReportingYear3.AllowNegativeNumbers = False
        Me.qtbReportingYear3.AssociateLabel = Nothing
        Me.qtbReportingYear3.AssociateLabelAutoSize = False
        Me.qtbReportingYear3.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingYear3.AssociateLabelPadding = 0
        Me.qtbReportingYear3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingYear3.AssociateLabelText = Nothing
        Me.qtbReportingYear3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingYear3.ChangeBackColorOnFocus = True
        Me.qtbReportingYear3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingYear3.Editable = True
        Me.qtbReportingYear3.EnforceLowerCase = False
        Me.qtbReportingYear3.EnforceNormalCase = False
        Me.qtbReportingYear3.EnforceUpperCase = False
        Me.qtbReportingYear3.HasAssociateLabel = False
        Me.qtbReportingYear3.Location = New System.Drawing.Point(512, 176)
        Me.qtbReportingYear3.MaxLength = 2
        Me.qtbReportingYear3.MoneyPrecision = 2
        Me.qtbReportingYear3.Name = "qtbReportingYear3"
        Me.qtbReportingYear3.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingYear3.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.qtbReportingYear3, "Effective Reporting Year")
        '
        'qtbReportingYear2
        '
        Me.qtbReportingYear2.AllowNegativeNumbers = False
        Me.qtbReportingYear2.AssociateLabel = Nothing
        Me.qtbReportingYear2.AssociateLabelAutoSize = False
        Me.qtbReportingYear2.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingYear2.AssociateLabelPadding = 0
        Me.qtbReportingYear2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingYear2.AssociateLabelText = Nothing
        Me.qtbReportingYear2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingYear2.ChangeBackColorOnFocus = True
        Me.qtbReportingYear2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingYear2.Editable = True
        Me.qtbReportingYear2.EnforceLowerCase = False
        Me.qtbReportingYear2.EnforceNormalCase = False
        Me.qtbReportingYear2.EnforceUpperCase = False
        Me.qtbReportingYear2.HasAssociateLabel = False
        Me.qtbReportingYear2.Location = New System.Drawing.Point(352, 176)
        Me.qtbReportingYear2.MaxLength = 2
        Me.qtbReportingYear2.MoneyPrecision = 2
        Me.qtbReportingYear2.Name = "qtbReportingYear2"
        Me.qtbReportingYear2.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingYear2.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.qtbReportingYear2, "Effective Reporting Year")
        '
        'qtbReportingYear1
        '
        Me.qtbReportingYear1.AllowNegativeNumbers = False
        Me.qtbReportingYear1.AssociateLabel = Nothing
        Me.qtbReportingYear1.AssociateLabelAutoSize = False
        Me.qtbReportingYear1.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingYear1.AssociateLabelPadding = 0
        Me.qtbReportingYear1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingYear1.AssociateLabelText = Nothing
        Me.qtbReportingYear1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingYear1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingYear1.ChangeBackColorOnFocus = True
        Me.qtbReportingYear1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingYear1.Editable = True
        Me.qtbReportingYear1.EnforceLowerCase = False
        Me.qtbReportingYear1.EnforceNormalCase = False
        Me.qtbReportingYear1.EnforceUpperCase = False
        Me.qtbReportingYear1.HasAssociateLabel = False
        Me.qtbReportingYear1.Location = New System.Drawing.Point(189, 176)
        Me.qtbReportingYear1.MaxLength = 2
        Me.qtbReportingYear1.MoneyPrecision = 2
        Me.qtbReportingYear1.Name = "qtbReportingYear1"
        Me.qtbReportingYear1.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingYear1.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.qtbReportingYear1, "Effective Reporting Year")
        '
        'qtbReportingMonth4
        '
        Me.qtbReportingMonth4.AllowNegativeNumbers = False
        Me.qtbReportingMonth4.AssociateLabel = Nothing
        Me.qtbReportingMonth4.AssociateLabelAutoSize = False
        Me.qtbReportingMonth4.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingMonth4.AssociateLabelPadding = 0
        Me.qtbReportingMonth4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingMonth4.AssociateLabelText = Nothing
        Me.qtbReportingMonth4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingMonth4.ChangeBackColorOnFocus = True
        Me.qtbReportingMonth4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingMonth4.Editable = True
        Me.qtbReportingMonth4.EnforceLowerCase = False
        Me.qtbReportingMonth4.EnforceNormalCase = False
        Me.qtbReportingMonth4.EnforceUpperCase = False
        Me.qtbReportingMonth4.HasAssociateLabel = False
        Me.qtbReportingMonth4.Location = New System.Drawing.Point(645, 176)
        Me.qtbReportingMonth4.MaxLength = 2
        Me.qtbReportingMonth4.MoneyPrecision = 2
        Me.qtbReportingMonth4.Name = "qtbReportingMonth4"
        Me.qtbReportingMonth4.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingMonth4.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.qtbReportingMonth4, "Effective Reporting Month")
        '
        'qtbReportingMonth3
        '
        Me.qtbReportingMonth3.AllowNegativeNumbers = False
        Me.qtbReportingMonth3.AssociateLabel = Nothing
        Me.qtbReportingMonth3.AssociateLabelAutoSize = False
        Me.qtbReportingMonth3.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingMonth3.AssociateLabelPadding = 0
        Me.qtbReportingMonth3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingMonth3.AssociateLabelText = Nothing
        Me.qtbReportingMonth3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingMonth3.ChangeBackColorOnFocus = True
        Me.qtbReportingMonth3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingMonth3.Editable = True
        Me.qtbReportingMonth3.EnforceLowerCase = False
        Me.qtbReportingMonth3.EnforceNormalCase = False
        Me.qtbReportingMonth3.EnforceUpperCase = False
        Me.qtbReportingMonth3.HasAssociateLabel = False
        Me.qtbReportingMonth3.Location = New System.Drawing.Point(485, 176)
        Me.qtbReportingMonth3.MaxLength = 2
        Me.qtbReportingMonth3.MoneyPrecision = 2
        Me.qtbReportingMonth3.Name = "qtbReportingMonth3"
        Me.qtbReportingMonth3.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingMonth3.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.qtbReportingMonth3, "Effective Reporting Month")
        '
        'qtbReportingMonth2
        '
        Me.qtbReportingMonth2.AllowNegativeNumbers = False
        Me.qtbReportingMonth2.AssociateLabel = Nothing
        Me.qtbReportingMonth2.AssociateLabelAutoSize = False
        Me.qtbReportingMonth2.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingMonth2.AssociateLabelPadding = 0
        Me.qtbReportingMonth2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingMonth2.AssociateLabelText = Nothing
        Me.qtbReportingMonth2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingMonth2.ChangeBackColorOnFocus = True
        Me.qtbReportingMonth2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingMonth2.Editable = True
        Me.qtbReportingMonth2.EnforceLowerCase = False
        Me.qtbReportingMonth2.EnforceNormalCase = False
        Me.qtbReportingMonth2.EnforceUpperCase = False
        Me.qtbReportingMonth2.HasAssociateLabel = False
        Me.qtbReportingMonth2.Location = New System.Drawing.Point(325, 176)
        Me.qtbReportingMonth2.MaxLength = 2
        Me.qtbReportingMonth2.MoneyPrecision = 2
        Me.qtbReportingMonth2.Name = "qtbReportingMonth2"
        Me.qtbReportingMonth2.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingMonth2.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.qtbReportingMonth2, "Effective Reporting Month")
        '
        'qtbEffYY
        '
        Me.qtbEffYY.AllowNegativeNumbers = False
        Me.qtbEffYY.AssociateLabel = Nothing
        Me.qtbEffYY.AssociateLabelAutoSize = False
        Me.qtbEffYY.AssociateLabelHighlightOnFocus = False
        Me.qtbEffYY.AssociateLabelPadding = 0
        Me.qtbEffYY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbEffYY.AssociateLabelText = Nothing
        Me.qtbEffYY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffYY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffYY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffYY.ChangeBackColorOnFocus = True
        Me.qtbEffYY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbEffYY.Editable = True
        Me.qtbEffYY.EnforceLowerCase = False
        Me.qtbEffYY.EnforceNormalCase = False
        Me.qtbEffYY.EnforceUpperCase = False
        Me.qtbEffYY.HasAssociateLabel = False
        Me.qtbEffYY.Location = New System.Drawing.Point(45, 45)
        Me.qtbEffYY.MaxLength = 2
        Me.qtbEffYY.MoneyPrecision = 2
        Me.qtbEffYY.Name = "qtbEffYY"
        Me.qtbEffYY.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffYY.TabIndex = 5
        Me.qtbEffYY.Tag = "R"
        '
        'qtbEffMM
        '
        Me.qtbEffMM.AllowNegativeNumbers = False
        Me.qtbEffMM.AssociateLabel = Nothing
        Me.qtbEffMM.AssociateLabelAutoSize = False
        Me.qtbEffMM.AssociateLabelHighlightOnFocus = False
        Me.qtbEffMM.AssociateLabelPadding = 0
        Me.qtbEffMM.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbEffMM.AssociateLabelText = Nothing
        Me.qtbEffMM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffMM.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffMM.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffMM.ChangeBackColorOnFocus = True
        Me.qtbEffMM.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbEffMM.Editable = True
        Me.qtbEffMM.EnforceLowerCase = False
        Me.qtbEffMM.EnforceNormalCase = False
        Me.qtbEffMM.EnforceUpperCase = False
        Me.qtbEffMM.HasAssociateLabel = False
        Me.qtbEffMM.Location = New System.Drawing.Point(18, 45)
        Me.qtbEffMM.MaxLength = 2
        Me.qtbEffMM.MoneyPrecision = 2
        Me.qtbEffMM.Name = "qtbEffMM"
        Me.qtbEffMM.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffMM.TabIndex = 2
        Me.qtbEffMM.Tag = "R"
        '
        'qtbReportingMonth1
        '
        Me.qtbReportingMonth1.AllowNegativeNumbers = False
        Me.qtbReportingMonth1.AssociateLabel = Nothing
        Me.qtbReportingMonth1.AssociateLabelAutoSize = False
        Me.qtbReportingMonth1.AssociateLabelHighlightOnFocus = False
        Me.qtbReportingMonth1.AssociateLabelPadding = 0
        Me.qtbReportingMonth1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportingMonth1.AssociateLabelText = Nothing
        Me.qtbReportingMonth1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportingMonth1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportingMonth1.ChangeBackColorOnFocus = True
        Me.qtbReportingMonth1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumericBlankAllowed
        Me.qtbReportingMonth1.Editable = True
        Me.qtbReportingMonth1.EnforceLowerCase = False
        Me.qtbReportingMonth1.EnforceNormalCase = False
        Me.qtbReportingMonth1.EnforceUpperCase = False
        Me.qtbReportingMonth1.HasAssociateLabel = False
        Me.qtbReportingMonth1.Location = New System.Drawing.Point(162, 176)
        Me.qtbReportingMonth1.MaxLength = 2
        Me.qtbReportingMonth1.MoneyPrecision = 2
        Me.qtbReportingMonth1.Name = "qtbReportingMonth1"
        Me.qtbReportingMonth1.Size = New System.Drawing.Size(20, 20)
        Me.qtbReportingMonth1.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.qtbReportingMonth1, "Effective Reporting Month")
        '
        'qgDetails
        '
        Me.qgDetails.AllowAddNew = False
        Me.qgDetails.AllowUserToAddRows = False
        Me.qgDetails.AllowUserToDeleteRows = False
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle43
        Me.qgDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgDetails.AutoTabInReadOnlyCell = False
        Me.qgDetails.ChangeCellOnRightClick = True
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.qgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEffMM, Me.colEffYY, Me.colLastName, Me.colFirstName, Me.colMid, Me.colRetiree1Flag, Me.colRetiree1CoverageCode, Me.colRetiree1MM, Me.colRetiree1YY, Me.colRetiree2Flag, Me.colRetiree2CoverageCode, Me.colRetiree2MM, Me.colRetiree2YY, Me.colRetiree3Flag, Me.colRetiree3CoverageCode, Me.colRetiree3MM, Me.colRetiree3YY, Me.colRetiree4Flag, Me.colRetiree4CoverageCode, Me.colRetiree4MM, Me.colRetiree4YY, Me.colAuditID, Me.colAuditDate, Me.colAuditTime})
        Me.qgDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Wide
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.DefaultCellStyle = DataGridViewCellStyle45
        Me.qgDetails.Editable = False
        Me.qgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDetails.FileSaveLocation = Nothing
        Me.qgDetails.GlobalGLDSYSDistrict = Nothing
        Me.qgDetails.GridBold = False
        Me.qgDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.GrowingCombo = False
        Me.qgDetails.HeaderBold = False
        Me.qgDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.ImportBypassRowsWithDuplicateData = False
        Me.qgDetails.ImportColumns = TELTANORSystem.GUI.Controls.TELTANORGridNET.ImportTypes.ASCII
        Me.qgDetails.ImportMaximumRows = 10000
        Me.qgDetails.ImportProcessEveryAcctLine = False
        Me.qgDetails.InterceptTabs = True
        Me.qgDetails.JustCalculateNoOfPages = False
        Me.qgDetails.Location = New System.Drawing.Point(0, 202)
        Me.qgDetails.Name = "qgDetails"
        Me.qgDetails.Persistence = False
        Me.qgDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.qgDetails.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.qgDetails.RowHeadersWidth = 80
        Me.qgDetails.RowHeight = 22
        Me.qgDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgDetails.ShowEditingIcon = False
        Me.qgDetails.Size = New System.Drawing.Size(799, 253)
        Me.qgDetails.SmartCombo = False
        Me.qgDetails.TabIndex = 59
        Me.qgDetails.WordWrap = True
        '
        'colEffMM
        '
        Me.colEffMM.HeaderText = "EFF MM"
        Me.colEffMM.Name = "colEffMM"
        Me.colEffMM.ReadOnly = True
        Me.colEffMM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEffMM.Width = 30
        '
        'colEffYY
        '
        Me.colEffYY.HeaderText = "EFF YY"
        Me.colEffYY.Name = "colEffYY"
        Me.colEffYY.ReadOnly = True
        Me.colEffYY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEffYY.Width = 30
        '
        'colLastName
        '
        Me.colLastName.HeaderText = "Last Name"
        Me.colLastName.Name = "colLastName"
        Me.colLastName.ReadOnly = True
        Me.colLastName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colFirstName
        '
        Me.colFirstName.HeaderText = "First Name"
        Me.colFirstName.Name = "colFirstName"
        Me.colFirstName.ReadOnly = True
        Me.colFirstName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colMid
        '
        Me.colMid.HeaderText = "Middle Name"
        Me.colMid.Name = "colMid"
        Me.colMid.ReadOnly = True
        Me.colMid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colRetiree1Flag
        '
        Me.colRetiree1Flag.HeaderText = "Ret 1"
        Me.colRetiree1Flag.Name = "colRetiree1Flag"
        Me.colRetiree1Flag.ReadOnly = True
        Me.colRetiree1Flag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree1Flag.Width = 30
        '
        'colRetiree1CoverageCode
        '
        Me.colRetiree1CoverageCode.HeaderText = "Code 1"
        Me.colRetiree1CoverageCode.Name = "colRetiree1CoverageCode"
        Me.colRetiree1CoverageCode.ReadOnly = True
        Me.colRetiree1CoverageCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree1CoverageCode.Width = 42
        '
        'colRetiree1MM
        '
        Me.colRetiree1MM.HeaderText = "MM 1"
        Me.colRetiree1MM.Name = "colRetiree1MM"
        Me.colRetiree1MM.ReadOnly = True
        Me.colRetiree1MM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree1MM.Width = 30
        '
        'colRetiree1YY
        '
        Me.colRetiree1YY.HeaderText = "YY 1"
        Me.colRetiree1YY.Name = "colRetiree1YY"
        Me.colRetiree1YY.ReadOnly = True
        Me.colRetiree1YY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree1YY.Width = 30
        '
        'colRetiree2Flag
        '
        Me.colRetiree2Flag.HeaderText = "Ret 2"
        Me.colRetiree2Flag.Name = "colRetiree2Flag"
        Me.colRetiree2Flag.ReadOnly = True
        Me.colRetiree2Flag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree2Flag.Width = 30
        '
        'colRetiree2CoverageCode
        '
        Me.colRetiree2CoverageCode.HeaderText = "Code 2"
        Me.colRetiree2CoverageCode.Name = "colRetiree2CoverageCode"
        Me.colRetiree2CoverageCode.ReadOnly = True
        Me.colRetiree2CoverageCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree2CoverageCode.Width = 42
        '
        'colRetiree2MM
        '
        Me.colRetiree2MM.HeaderText = "MM 2"
        Me.colRetiree2MM.Name = "colRetiree2MM"
        Me.colRetiree2MM.ReadOnly = True
        Me.colRetiree2MM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree2MM.Width = 30
        '
        'colRetiree2YY
        '
        Me.colRetiree2YY.HeaderText = "YY 2"
        Me.colRetiree2YY.Name = "colRetiree2YY"
        Me.colRetiree2YY.ReadOnly = True
        Me.colRetiree2YY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree2YY.Width = 30
        '
        'colRetiree3Flag
        '
        Me.colRetiree3Flag.HeaderText = "Ret 3"
        Me.colRetiree3Flag.Name = "colRetiree3Flag"
        Me.colRetiree3Flag.ReadOnly = True
        Me.colRetiree3Flag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colRetiree3Flag.Width = 30
        '
        'colRetiree3CoverageCode
        '
        Me.colRetiree3CoverageCode.HeaderText = "Code 3"
        Me.colRetiree3CoverageCode.Name = "colRetiree3CoverageCode"
        Me.colRetiree3CoverageCode.ReadOnly = True
        Me.colRetiree3CoverageCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree3CoverageCode.Width = 42
        '
        'colRetiree3MM
        '
        Me.colRetiree3MM.HeaderText = "MM 3"
        Me.colRetiree3MM.Name = "colRetiree3MM"
        Me.colRetiree3MM.ReadOnly = True
        Me.colRetiree3MM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree3MM.Width = 30
        '
        'colRetiree3YY
        '
        Me.colRetiree3YY.HeaderText = "YY 3"
        Me.colRetiree3YY.Name = "colRetiree3YY"
        Me.colRetiree3YY.ReadOnly = True
        Me.colRetiree3YY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree3YY.Width = 30
        '
        'colRetiree4Flag
        '
        Me.colRetiree4Flag.HeaderText = "Ret 4"
        Me.colRetiree4Flag.Name = "colRetiree4Flag"
        Me.colRetiree4Flag.ReadOnly = True
        Me.colRetiree4Flag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colRetiree4Flag.Width = 30
        '
        'colRetiree4CoverageCode
        '
        Me.colRetiree4CoverageCode.HeaderText = "Code 4"
        Me.colRetiree4CoverageCode.Name = "colRetiree4CoverageCode"
        Me.colRetiree4CoverageCode.ReadOnly = True
        Me.colRetiree4CoverageCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree4CoverageCode.Width = 42
        '
        'colRetiree4MM
        '
        Me.colRetiree4MM.HeaderText = "MM 4"
        Me.colRetiree4MM.Name = "colRetiree4MM"
        Me.colRetiree4MM.ReadOnly = True
        Me.colRetiree4MM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree4MM.Width = 30
        '
        'colRetiree4YY
        '
        Me.colRetiree4YY.HeaderText = "YY 4"
        Me.colRetiree4YY.Name = "colRetiree4YY"
        Me.colRetiree4YY.ReadOnly = True
        Me.colRetiree4YY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRetiree4YY.Width = 30
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Visible = False
        Me.colAuditID.Width = 55
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditDate.Visible = False
        Me.colAuditDate.Width = 66
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Audit Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditTime.Visible = False
        Me.colAuditTime.Width = 71
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(44, 30)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel3.TabIndex = 4
        Me.TeltanorLabel3.Text = "&YY"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(16, 30)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel2.TabIndex = 1
        Me.TeltanorLabel2.Text = "&MM"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(562, 144)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel11.TabIndex = 47
        Me.TeltanorLabel11.Text = "Retiree &4"
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(402, 144)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel10.TabIndex = 36
        Me.TeltanorLabel10.Text = "Retiree &3"
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(242, 144)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel8.TabIndex = 25
        Me.TeltanorLabel8.Text = "Retiree &2"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel35
        '
        Me.TeltanorLabel35.AutoSize = True
        Me.TeltanorLabel35.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel35.BorderWidth = 1.3!
        Me.TeltanorLabel35.Location = New System.Drawing.Point(671, 160)
        Me.TeltanorLabel35.Name = "TeltanorLabel35"
        Me.TeltanorLabel35.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel35.TabIndex = 56
        Me.TeltanorLabel35.Text = "YY"
        Me.TeltanorLabel35.WillDrawBorder = True
        '
        'TeltanorLabel32
        '
        Me.TeltanorLabel32.AutoSize = True
        Me.TeltanorLabel32.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel32.BorderWidth = 1.3!
        Me.TeltanorLabel32.Location = New System.Drawing.Point(511, 160)
        Me.TeltanorLabel32.Name = "TeltanorLabel32"
        Me.TeltanorLabel32.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel32.TabIndex = 45
        Me.TeltanorLabel32.Text = "YY"
        Me.TeltanorLabel32.WillDrawBorder = True
        '
        'TeltanorLabel29
        '
        Me.TeltanorLabel29.AutoSize = True
        Me.TeltanorLabel29.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel29.BorderWidth = 1.3!
        Me.TeltanorLabel29.Location = New System.Drawing.Point(351, 160)
        Me.TeltanorLabel29.Name = "TeltanorLabel29"
        Me.TeltanorLabel29.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel29.TabIndex = 34
        Me.TeltanorLabel29.Text = "YY"
        Me.TeltanorLabel29.WillDrawBorder = True
        '
        'TeltanorLabel26
        '
        Me.TeltanorLabel26.AutoSize = True
        Me.TeltanorLabel26.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel26.BorderWidth = 1.3!
        Me.TeltanorLabel26.Location = New System.Drawing.Point(188, 160)
        Me.TeltanorLabel26.Name = "TeltanorLabel26"
        Me.TeltanorLabel26.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.Size = New System.Drawing.Size(21, 13)
        Me.TeltanorLabel26.TabIndex = 23
        Me.TeltanorLabel26.Text = "YY"
        Me.TeltanorLabel26.WillDrawBorder = True
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(643, 160)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel34.TabIndex = 53
        Me.TeltanorLabel34.Text = "MM"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'TeltanorLabel31
        '
        Me.TeltanorLabel31.AutoSize = True
        Me.TeltanorLabel31.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel31.BorderWidth = 1.3!
        Me.TeltanorLabel31.Location = New System.Drawing.Point(483, 160)
        Me.TeltanorLabel31.Name = "TeltanorLabel31"
        Me.TeltanorLabel31.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel31.TabIndex = 42
        Me.TeltanorLabel31.Text = "MM"
        Me.TeltanorLabel31.WillDrawBorder = True
        '
        'TeltanorLabel28
        '
        Me.TeltanorLabel28.AutoSize = True
        Me.TeltanorLabel28.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel28.BorderWidth = 1.3!
        Me.TeltanorLabel28.Location = New System.Drawing.Point(323, 160)
        Me.TeltanorLabel28.Name = "TeltanorLabel28"
        Me.TeltanorLabel28.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel28.TabIndex = 31
        Me.TeltanorLabel28.Text = "MM"
        Me.TeltanorLabel28.WillDrawBorder = True
        '
        'TeltanorLabel25
        '
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Location = New System.Drawing.Point(160, 160)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(25, 13)
        Me.TeltanorLabel25.TabIndex = 20
        Me.TeltanorLabel25.Text = "MM"
        Me.TeltanorLabel25.WillDrawBorder = True
        '
        'TeltanorLabel33
        '
        Me.TeltanorLabel33.AutoSize = True
        Me.TeltanorLabel33.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel33.BorderWidth = 1.3!
        Me.TeltanorLabel33.Location = New System.Drawing.Point(590, 160)
        Me.TeltanorLabel33.Name = "TeltanorLabel33"
        Me.TeltanorLabel33.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel33.TabIndex = 50
        Me.TeltanorLabel33.Text = "Code"
        Me.TeltanorLabel33.WillDrawBorder = True
        '
        'TeltanorLabel30
        '
        Me.TeltanorLabel30.AutoSize = True
        Me.TeltanorLabel30.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel30.BorderWidth = 1.3!
        Me.TeltanorLabel30.Location = New System.Drawing.Point(430, 160)
        Me.TeltanorLabel30.Name = "TeltanorLabel30"
        Me.TeltanorLabel30.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel30.TabIndex = 39
        Me.TeltanorLabel30.Text = "Code"
        Me.TeltanorLabel30.WillDrawBorder = True
        '
        'TeltanorLabel27
        '
        Me.TeltanorLabel27.AutoSize = True
        Me.TeltanorLabel27.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel27.BorderWidth = 1.3!
        Me.TeltanorLabel27.Location = New System.Drawing.Point(270, 160)
        Me.TeltanorLabel27.Name = "TeltanorLabel27"
        Me.TeltanorLabel27.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel27.TabIndex = 28
        Me.TeltanorLabel27.Text = "Code"
        Me.TeltanorLabel27.WillDrawBorder = True
        '
        'TeltanorLabel24
        '
        Me.TeltanorLabel24.AutoSize = True
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = 1.3!
        Me.TeltanorLabel24.Location = New System.Drawing.Point(107, 160)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel24.TabIndex = 17
        Me.TeltanorLabel24.Text = "Code"
        Me.TeltanorLabel24.WillDrawBorder = True
        '
        'TeltanorLabel36
        '
        Me.TeltanorLabel36.AutoSize = True
        Me.TeltanorLabel36.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel36.BorderWidth = 1.3!
        Me.TeltanorLabel36.Location = New System.Drawing.Point(6, 186)
        Me.TeltanorLabel36.Name = "TeltanorLabel36"
        Me.TeltanorLabel36.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.Size = New System.Drawing.Size(26, 13)
        Me.TeltanorLabel36.TabIndex = 58
        Me.TeltanorLabel36.Text = "&Grid"
        Me.TeltanorLabel36.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(79, 146)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel7.TabIndex = 14
        Me.TeltanorLabel7.Text = "Retiree &1"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(79, 106)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(69, 13)
        Me.TeltanorLabel6.TabIndex = 12
        Me.TeltanorLabel6.Text = "M&iddle Name"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(79, 68)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel5.TabIndex = 10
        Me.TeltanorLabel5.Text = "&First Name"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel37
        '
        Me.TeltanorLabel37.AutoSize = True
        Me.TeltanorLabel37.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel37.BorderWidth = 1.3!
        Me.TeltanorLabel37.Location = New System.Drawing.Point(427, 30)
        Me.TeltanorLabel37.Name = "TeltanorLabel37"
        Me.TeltanorLabel37.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.Size = New System.Drawing.Size(86, 13)
        Me.TeltanorLabel37.TabIndex = 8
        Me.TeltanorLabel37.Text = "&Available Names"
        Me.TeltanorLabel37.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(79, 30)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(58, 13)
        Me.TeltanorLabel4.TabIndex = 6
        Me.TeltanorLabel4.Text = "&Last Name"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(21, 16)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "EFF"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(663, 179)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel23.TabIndex = 55
        Me.TeltanorLabel23.Text = "/"
        Me.TeltanorLabel23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'TeltanorLabel20
        '
        Me.TeltanorLabel20.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel20.BorderWidth = 1.3!
        Me.TeltanorLabel20.Location = New System.Drawing.Point(503, 179)
        Me.TeltanorLabel20.Name = "TeltanorLabel20"
        Me.TeltanorLabel20.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel20.TabIndex = 44
        Me.TeltanorLabel20.Text = "/"
        Me.TeltanorLabel20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel20.WillDrawBorder = True
        '
        'TeltanorLabel22
        '
        Me.TeltanorLabel22.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel22.BorderWidth = 1.3!
        Me.TeltanorLabel22.Location = New System.Drawing.Point(578, 179)
        Me.TeltanorLabel22.Name = "TeltanorLabel22"
        Me.TeltanorLabel22.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel22.TabIndex = 49
        Me.TeltanorLabel22.Text = "-"
        Me.TeltanorLabel22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel22.WillDrawBorder = True
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = 1.3!
        Me.TeltanorLabel17.Location = New System.Drawing.Point(343, 179)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel17.TabIndex = 33
        Me.TeltanorLabel17.Text = "/"
        Me.TeltanorLabel17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Location = New System.Drawing.Point(418, 179)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel19.TabIndex = 38
        Me.TeltanorLabel19.Text = "-"
        Me.TeltanorLabel19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'TeltanorLabel21
        '
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = 1.3!
        Me.TeltanorLabel21.Location = New System.Drawing.Point(637, 179)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel21.TabIndex = 52
        Me.TeltanorLabel21.Text = ":"
        Me.TeltanorLabel21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel21.WillDrawBorder = True
        '
        'TeltanorLabel16
        '
        Me.TeltanorLabel16.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel16.BorderWidth = 1.3!
        Me.TeltanorLabel16.Location = New System.Drawing.Point(258, 179)
        Me.TeltanorLabel16.Name = "TeltanorLabel16"
        Me.TeltanorLabel16.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel16.TabIndex = 27
        Me.TeltanorLabel16.Text = "-"
        Me.TeltanorLabel16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel16.WillDrawBorder = True
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(477, 179)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel18.TabIndex = 41
        Me.TeltanorLabel18.Text = ":"
        Me.TeltanorLabel18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(180, 179)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel14.TabIndex = 22
        Me.TeltanorLabel14.Text = "/"
        Me.TeltanorLabel14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = 1.3!
        Me.TeltanorLabel15.Location = New System.Drawing.Point(317, 179)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel15.TabIndex = 30
        Me.TeltanorLabel15.Text = ":"
        Me.TeltanorLabel15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(95, 179)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel12.TabIndex = 16
        Me.TeltanorLabel12.Text = "-"
        Me.TeltanorLabel12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(154, 179)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel13.TabIndex = 19
        Me.TeltanorLabel13.Text = ":"
        Me.TeltanorLabel13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(36, 48)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel9.TabIndex = 3
        Me.TeltanorLabel9.Text = "/"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscmEditRow, Me.tscmAddRow, Me.tscmDeleteRow, Me.tscmDeleteAll, Me.tscmUpdateRow})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(237, 114)
        '
        'tscmEditRow
        '
        Me.tscmEditRow.Name = "tscmEditRow"
        Me.tscmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tscmEditRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmEditRow.Text = "Edit Selected Row"
        '
        'tscmAddRow
        '
        Me.tscmAddRow.Name = "tscmAddRow"
        Me.tscmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tscmAddRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmAddRow.Text = "Add Row"
        '
        'tscmDeleteRow
        '
        Me.tscmDeleteRow.Name = "tscmDeleteRow"
        Me.tscmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tscmDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tscmDeleteRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmDeleteRow.Text = "Delete Selected Row"
        '
        'tscmDeleteAll
        '
        Me.tscmDeleteAll.Name = "tscmDeleteAll"
        Me.tscmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tscmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tscmDeleteAll.Size = New System.Drawing.Size(236, 22)
        Me.tscmDeleteAll.Text = "Delete All Rows"
        '
        'tscmUpdateRow
        '
        Me.tscmUpdateRow.Name = "tscmUpdateRow"
        Me.tscmUpdateRow.ShortcutKeyDisplayString = "Shift+F9"
        Me.tscmUpdateRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmUpdateRow.Text = "Update Selected Row"
        '
        'ucRCA002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA002"
        Me.Size = New System.Drawing.Size(827, 487)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
