<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA710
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
        Me.UcRetSys1 = New ucRetSysOrig
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.UcRetAC1 = New ucRetAC
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlDiName = New System.Windows.Forms.Label
        Me.qchkInitializeAccumulators = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qchkInitializeSubstituteData = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qlSep = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlOptionalSelectionCriteria = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlFromDatePaid = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdpFromDatePaid = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qlToDatePaid = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdpToDatePaid = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qlEmployees = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcRetSys1)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.UcRetAC1)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qchkInitializeAccumulators)
        Me.grpGroupBox.Controls.Add(Me.qchkInitializeSubstituteData)
        Me.grpGroupBox.Controls.Add(Me.qlSep)
        Me.grpGroupBox.Controls.Add(Me.qlOptionalSelectionCriteria)
        Me.grpGroupBox.Controls.Add(Me.qlFromDatePaid)
        Me.grpGroupBox.Controls.Add(Me.qdpFromDatePaid)
        Me.grpGroupBox.Controls.Add(Me.qlToDatePaid)
        Me.grpGroupBox.Controls.Add(Me.qdpToDatePaid)
        Me.grpGroupBox.Controls.Add(Me.qlEmployees)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(635, 279)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcRetSys1
        '
        Me.UcRetSys1.Location = New System.Drawing.Point(77, 132)
        Me.UcRetSys1.Name = "UcRetSys1"
        Me.UcRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.UcRetSys1.TabIndex = 7
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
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
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qSpecify
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(210, 100)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
        Me.qcbDistricts.TabIndex = 5
        '
        'UcRetAC1
        '
        Me.UcRetAC1.Location = New System.Drawing.Point(42, 166)
        Me.UcRetAC1.Name = "UcRetAC1"
        Me.UcRetAC1.Size = New System.Drawing.Size(435, 26)
        Me.UcRetAC1.TabIndex = 8
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(160, 104)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel2.TabIndex = 4
        Me.TeltanorLabel2.Text = "District:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(258, 104)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 6
        Me.qlDiName.Text = "<district not selected>"
        '
        'qchkInitializeAccumulators
        '
        Me.qchkInitializeAccumulators.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkInitializeAccumulators.Editable = True
        Me.qchkInitializeAccumulators.Location = New System.Drawing.Point(8, 15)
        Me.qchkInitializeAccumulators.Name = "qchkInitializeAccumulators"
        Me.qchkInitializeAccumulators.Size = New System.Drawing.Size(220, 17)
        Me.qchkInitializeAccumulators.TabIndex = 0
        Me.qchkInitializeAccumulators.Text = "Initialize Accumulators:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.qchkInitializeAccumulators.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qchkInitializeSubstituteData
        '
        Me.qchkInitializeSubstituteData.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkInitializeSubstituteData.Editable = True
        Me.qchkInitializeSubstituteData.Location = New System.Drawing.Point(8, 40)
        Me.qchkInitializeSubstituteData.Name = "qchkInitializeSubstituteData"
        Me.qchkInitializeSubstituteData.Size = New System.Drawing.Size(220, 17)
        Me.qchkInitializeSubstituteData.TabIndex = 1
        Me.qchkInitializeSubstituteData.Text = "Initialize Substitute Data:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.qchkInitializeSubstituteData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qlSep
        '
        Me.qlSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qlSep.BorderColor = System.Drawing.Color.Blue
        Me.qlSep.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlSep.BorderWidth = 1.3!
        Me.qlSep.Location = New System.Drawing.Point(1, 65)
        Me.qlSep.Name = "qlSep"
        Me.qlSep.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSep.Size = New System.Drawing.Size(633, 1)
        Me.qlSep.TabIndex = 2
        Me.qlSep.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSep.WillDrawBorder = True
        '
        'qlOptionalSelectionCriteria
        '
        Me.qlOptionalSelectionCriteria.BorderColor = System.Drawing.Color.Blue
        Me.qlOptionalSelectionCriteria.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOptionalSelectionCriteria.BorderWidth = 1.3!
        Me.qlOptionalSelectionCriteria.Location = New System.Drawing.Point(6, 70)
        Me.qlOptionalSelectionCriteria.Name = "qlOptionalSelectionCriteria"
        Me.qlOptionalSelectionCriteria.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOptionalSelectionCriteria.Size = New System.Drawing.Size(220, 13)
        Me.qlOptionalSelectionCriteria.TabIndex = 3
        Me.qlOptionalSelectionCriteria.Text = "Optional Selection Criteria (Blank for all)"
        Me.qlOptionalSelectionCriteria.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlOptionalSelectionCriteria.WillDrawBorder = True
        '
        'qlFromDatePaid
        '
        Me.qlFromDatePaid.BorderColor = System.Drawing.Color.Blue
        Me.qlFromDatePaid.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFromDatePaid.BorderWidth = 1.3!
        Me.qlFromDatePaid.Location = New System.Drawing.Point(10, 208)
        Me.qlFromDatePaid.Name = "qlFromDatePaid"
        Me.qlFromDatePaid.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFromDatePaid.Size = New System.Drawing.Size(200, 13)
        Me.qlFromDatePaid.TabIndex = 11
        Me.qlFromDatePaid.Text = "From Date Paid:"
        Me.qlFromDatePaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlFromDatePaid.WillDrawBorder = True
        '
        'qdpFromDatePaid
        '
        Me.qdpFromDatePaid.AssociateLabel = Nothing
        Me.qdpFromDatePaid.AssociateLabelAutoSize = False
        Me.qdpFromDatePaid.AssociateLabelHighlightOnFocus = False
        Me.qdpFromDatePaid.AssociateLabelPadding = 0
        Me.qdpFromDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qdpFromDatePaid.AssociateLabelText = Nothing
        Me.qdpFromDatePaid.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFromDatePaid.CustomFormat = "MM/dd/yyyy"
        Me.qdpFromDatePaid.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.teltanorShowErrorMessage
        Me.qdpFromDatePaid.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.teltanorShortDate
        Me.qdpFromDatePaid.Editable = True
        Me.qdpFromDatePaid.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFromDatePaid.HasAssociateLabel = False
        Me.qdpFromDatePaid.Location = New System.Drawing.Point(210, 205)
        Me.qdpFromDatePaid.Name = "qdpFromDatePaid"
        Me.qdpFromDatePaid.Size = New System.Drawing.Size(90, 20)
        Me.qdpFromDatePaid.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.teltanorDatePicker
        Me.qdpFromDatePaid.TabIndex = 9
        Me.qdpFromDatePaid.TabStop = False
        Me.qdpFromDatePaid.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlToDatePaid
        '
        Me.qlToDatePaid.BorderColor = System.Drawing.Color.Blue
        Me.qlToDatePaid.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlToDatePaid.BorderWidth = 1.3!
        Me.qlToDatePaid.Location = New System.Drawing.Point(310, 208)
        Me.qlToDatePaid.Name = "qlToDatePaid"
        Me.qlToDatePaid.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlToDatePaid.Size = New System.Drawing.Size(20, 13)
        Me.qlToDatePaid.TabIndex = 12
        Me.qlToDatePaid.Text = "To;"
        Me.qlToDatePaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlToDatePaid.WillDrawBorder = True
        '
        'qdpToDatePaid
        '
        Me.qdpToDatePaid.AssociateLabel = Nothing
        Me.qdpToDatePaid.AssociateLabelAutoSize = False
        Me.qdpToDatePaid.AssociateLabelHighlightOnFocus = False
        Me.qdpToDatePaid.AssociateLabelPadding = 0
        Me.qdpToDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qdpToDatePaid.AssociateLabelText = Nothing
        Me.qdpToDatePaid.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpToDatePaid.CustomFormat = "MM/dd/yyyy"
        Me.qdpToDatePaid.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.teltanorShowErrorMessage
        Me.qdpToDatePaid.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.teltanorShortDate
        Me.qdpToDatePaid.Editable = True
        Me.qdpToDatePaid.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpToDatePaid.HasAssociateLabel = False
        Me.qdpToDatePaid.Location = New System.Drawing.Point(340, 205)
        Me.qdpToDatePaid.Name = "qdpToDatePaid"
        Me.qdpToDatePaid.Size = New System.Drawing.Size(90, 20)
        Me.qdpToDatePaid.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.teltanorDatePicker
        Me.qdpToDatePaid.TabIndex = 10
        Me.qdpToDatePaid.TabStop = False
        Me.qdpToDatePaid.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlEmployees
        '
        Me.qlEmployees.BorderColor = System.Drawing.Color.Blue
        Me.qlEmployees.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlEmployees.BorderWidth = 1.3!
        Me.qlEmployees.Location = New System.Drawing.Point(10, 246)
        Me.qlEmployees.Name = "qlEmployees"
        Me.qlEmployees.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlEmployees.Size = New System.Drawing.Size(200, 13)
        Me.qlEmployees.TabIndex = 13
        Me.qlEmployees.Text = "Employees:"
        Me.qlEmployees.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlEmployees.WillDrawBorder = True
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(210, 240)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 14
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(294, 240)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 15
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(378, 240)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 16
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(462, 240)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 17
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN5
        '
        Me.mskSSN5.Location = New System.Drawing.Point(546, 240)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 18
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ucRCA710
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA710"
        Me.Size = New System.Drawing.Size(663, 307)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qchkInitializeAccumulators As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkInitializeSubstituteData As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlSep As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlOptionalSelectionCriteria As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlFromDatePaid As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpFromDatePaid As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlToDatePaid As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpToDatePaid As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlEmployees As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents UcRetSys1 As ucRetSysOrig
    Friend WithEvents UcRetAC1 As ucRetAC

End Class
