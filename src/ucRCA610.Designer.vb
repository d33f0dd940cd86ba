<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA610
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSep = New System.Windows.Forms.Label
        Me.qlDiName = New System.Windows.Forms.Label
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox
        Me.lblDistrict = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSortBy = New System.Windows.Forms.Label
        Me.lblReptName = New System.Windows.Forms.Label
        Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcCommentTypes1)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.lblDistrict)
        Me.grpGroupBox.Controls.Add(Me.Label1)
        Me.grpGroupBox.Controls.Add(Me.lblSortBy)
        Me.grpGroupBox.Controls.Add(Me.lblReptName)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(547, 225)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcCommentTypes1
        '
        Me.UcCommentTypes1.Location = New System.Drawing.Point(3, 146)
        Me.UcCommentTypes1.Name = "UcCommentTypes1"
        Me.UcCommentTypes1.Size = New System.Drawing.Size(486, 26)
        Me.UcCommentTypes1.TabIndex = 9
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
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(0, 88)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(547, 1)
        Me.lblSep.TabIndex = 4
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(172, 118)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 8
        Me.qlDiName.Text = "<district not selected>"
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LEFT
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(122, 115)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(45, 21)
        Me.qcbDistricts.TabIndex = 7
        '
        'mskSSN5
        '
        Me.mskSSN5.Location = New System.Drawing.Point(458, 185)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 15
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(374, 185)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 14
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(290, 185)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 13
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(206, 185)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 12
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(122, 185)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 11
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblDistrict
        '
        Me.lblDistrict.Location = New System.Drawing.Point(39, 118)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Size = New System.Drawing.Size(78, 13)
        Me.lblDistrict.TabIndex = 6
        Me.lblDistrict.Text = "&District:"
        Me.lblDistrict.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Employees:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSortBy
        '
        Me.lblSortBy.Location = New System.Drawing.Point(81, 51)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(78, 13)
        Me.lblSortBy.TabIndex = 2
        Me.lblSortBy.Text = "Sort By:"
        Me.lblSortBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReptName
        '
        Me.lblReptName.Location = New System.Drawing.Point(81, 25)
        Me.lblReptName.Name = "lblReptName"
        Me.lblReptName.Size = New System.Drawing.Size(78, 13)
        Me.lblReptName.TabIndex = 0
        Me.lblReptName.Text = "Report Title:"
        Me.lblReptName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtReportName
        '
        Me.qtxtReportName.AllowNegativeNumbers = False
        Me.qtxtReportName.AssociateLabel = Nothing
        Me.qtxtReportName.AssociateLabelAutoSize = False
        Me.qtxtReportName.AssociateLabelHighlightOnFocus = False
        Me.qtxtReportName.AssociateLabelPadding = 0
        Me.qtxtReportName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LEFT
        Me.qtxtReportName.AssociateLabelText = Nothing
        Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportName.ChangeBackColorOnFocus = True
        Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NONE
        Me.qtxtReportName.Editable = True
        Me.qtxtReportName.EnforceLowerCase = False
        Me.qtxtReportName.EnforceNormalCase = False
        Me.qtxtReportName.EnforceUpperCase = False
        Me.qtxtReportName.HasAssociateLabel = False
        Me.qtxtReportName.Location = New System.Drawing.Point(160, 21)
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
        Me.qcboSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LEFT
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboSortBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - District/Name", "2 - Name", "3 - District/Ret System/Name"})
        Me.qcboSortBy.Location = New System.Drawing.Point(160, 47)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(298, 21)
        Me.qcboSortBy.TabIndex = 3
        Me.qcboSortBy.Tag = "R"
        '
        'ucRCA610
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA610"
        Me.Size = New System.Drawing.Size(575, 253)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UcCommentTypes1 As TELNEZA.ucCommentTypes

End Class
