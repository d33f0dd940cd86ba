<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA640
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
        Me.UcRetAC1 = New TELNEZA.ucRetAC()
        Me.UcRetSys1 = New TELNEZA.ucRetSysOrig()
        Me.UcPayCodes1 = New TELNEZA.ucPayCodes()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbHours = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbDays = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlDiName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSortBy = New System.Windows.Forms.Label()
        Me.lblReptName = New System.Windows.Forms.Label()
        Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcRetAC1)
        Me.grpGroupBox.Controls.Add(Me.UcRetSys1)
        Me.grpGroupBox.Controls.Add(Me.UcPayCodes1)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.Label2)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.qtbHours)
        Me.grpGroupBox.Controls.Add(Me.qtbDays)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.Label4)
        Me.grpGroupBox.Controls.Add(Me.Label1)
        Me.grpGroupBox.Controls.Add(Me.lblSortBy)
        Me.grpGroupBox.Controls.Add(Me.lblReptName)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(603, 330)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcRetAC1
        '
        Me.UcRetAC1.Location = New System.Drawing.Point(10, 216)
        Me.UcRetAC1.Name = "UcRetAC1"
        Me.UcRetAC1.Size = New System.Drawing.Size(435, 26)
        Me.UcRetAC1.TabIndex = 14
        '
        'UcRetSys1
        '
        Me.UcRetSys1.Location = New System.Drawing.Point(45, 182)
        Me.UcRetSys1.Name = "UcRetSys1"
        Me.UcRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.UcRetSys1.TabIndex = 13
        '
        'UcPayCodes1
        '
        Me.UcPayCodes1.Location = New System.Drawing.Point(87, 252)
        Me.UcPayCodes1.Name = "UcPayCodes1"
        Me.UcPayCodes1.Size = New System.Drawing.Size(358, 26)
        Me.UcPayCodes1.TabIndex = 15
        '
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(0, 85)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(604, 1)
        Me.lblSep.TabIndex = 4
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Optional Selection Criteria (Blank for all):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mskSSN5
        '
        Me.mskSSN5.Location = New System.Drawing.Point(514, 290)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 21
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(430, 290)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 20
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(346, 290)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 19
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(262, 290)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 18
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(178, 290)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 17
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(91, 293)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Employees:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.qcbDistricts.Location = New System.Drawing.Point(178, 150)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
        Me.qcbDistricts.TabIndex = 11
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(63, 154)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(111, 13)
        Me.TeltanorLabel2.TabIndex = 10
        Me.TeltanorLabel2.Text = "District:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtbHours
        '
        Me.qtbHours.AllowNegativeNumbers = False
        Me.qtbHours.AssociateLabel = Nothing
        Me.qtbHours.AssociateLabelAutoSize = False
        Me.qtbHours.AssociateLabelHighlightOnFocus = False
        Me.qtbHours.AssociateLabelPadding = 0
        Me.qtbHours.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbHours.AssociateLabelText = Nothing
        Me.qtbHours.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbHours.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbHours.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHours.ChangeBackColorOnFocus = True
        Me.qtbHours.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbHours.Editable = True
        Me.qtbHours.EnforceLowerCase = False
        Me.qtbHours.EnforceNormalCase = False
        Me.qtbHours.EnforceUpperCase = True
        Me.qtbHours.HasAssociateLabel = False
        Me.qtbHours.Location = New System.Drawing.Point(301, 115)
        Me.qtbHours.MaxLength = 8
        Me.qtbHours.MoneyPrecision = 2
        Me.qtbHours.Name = "qtbHours"
        Me.qtbHours.Size = New System.Drawing.Size(55, 20)
        Me.qtbHours.TabIndex = 9
        Me.qtbHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbDays
        '
        Me.qtbDays.AllowNegativeNumbers = False
        Me.qtbDays.AssociateLabel = Nothing
        Me.qtbDays.AssociateLabelAutoSize = False
        Me.qtbDays.AssociateLabelHighlightOnFocus = False
        Me.qtbDays.AssociateLabelPadding = 0
        Me.qtbDays.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbDays.AssociateLabelText = Nothing
        Me.qtbDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDays.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDays.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDays.ChangeBackColorOnFocus = True
        Me.qtbDays.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbDays.Editable = True
        Me.qtbDays.EnforceLowerCase = False
        Me.qtbDays.EnforceNormalCase = False
        Me.qtbDays.EnforceUpperCase = True
        Me.qtbDays.HasAssociateLabel = False
        Me.qtbDays.Location = New System.Drawing.Point(178, 115)
        Me.qtbDays.MaxLength = 8
        Me.qtbDays.MoneyPrecision = 2
        Me.qtbDays.Name = "qtbDays"
        Me.qtbDays.Size = New System.Drawing.Size(55, 20)
        Me.qtbDays.TabIndex = 7
        Me.qtbDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(226, 154)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 12
        Me.qlDiName.Text = "<district not selected>"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(236, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "or Hours > :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(63, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Days > :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSortBy
        '
        Me.lblSortBy.Location = New System.Drawing.Point(63, 55)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(111, 13)
        Me.lblSortBy.TabIndex = 2
        Me.lblSortBy.Text = "Sort By:"
        Me.lblSortBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReptName
        '
        Me.lblReptName.Location = New System.Drawing.Point(63, 25)
        Me.lblReptName.Name = "lblReptName"
        Me.lblReptName.Size = New System.Drawing.Size(111, 13)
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
        Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtReportName.Editable = True
        Me.qtxtReportName.EnforceLowerCase = False
        Me.qtxtReportName.EnforceNormalCase = False
        Me.qtxtReportName.EnforceUpperCase = False
        Me.qtxtReportName.HasAssociateLabel = False
        Me.qtxtReportName.Location = New System.Drawing.Point(178, 21)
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
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - District/ Name", "2 - Name", "3 - District/ Retirement System/ Account Code/ Name", "4 - Retirement System/ Account Code/ Name"})
        Me.qcboSortBy.Location = New System.Drawing.Point(178, 51)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(303, 21)
        Me.qcboSortBy.TabIndex = 3
        Me.qcboSortBy.Tag = "R"
        '
        'ucRCA640
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA640"
        Me.Size = New System.Drawing.Size(631, 358)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents qtbDays As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtbHours As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents UcPayCodes1 As TELNEZA.ucPayCodes
    Friend WithEvents UcRetSys1 As TELNEZA.ucRetSysOrig
    Friend WithEvents UcRetAC1 As TELNEZA.ucRetAC

End Class
