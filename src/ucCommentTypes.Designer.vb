Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.TELTANORTextBox
Imports TELTANORSystem.GUI.Controls.TELTANORLabel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCommentTypes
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
        Me.btnCommentTypeSelections = New System.Windows.Forms.Button
        Me.qtbCommentType10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCommentType1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCommentTypeSelections
        '
        Me.btnCommentTypeSelections.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCommentTypeSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnCommentTypeSelections.Name = "btnCommentTypeSelections"
        Me.btnCommentTypeSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnCommentTypeSelections.TabIndex = 22
        Me.btnCommentTypeSelections.UseVisualStyleBackColor = True
        '
        'qtbCommentType10
        '
        Me.qtbCommentType10.AllowNegativeNumbers = False
        Me.qtbCommentType10.AssociateLabel = Nothing
        Me.qtbCommentType10.AssociateLabelAutoSize = False
        Me.qtbCommentType10.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType10.AssociateLabelPadding = 0
        Me.qtbCommentType10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType10.AssociateLabelText = Nothing
        Me.qtbCommentType10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType10.ChangeBackColorOnFocus = True
        Me.qtbCommentType10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType10.Editable = True
        Me.qtbCommentType10.EnforceLowerCase = False
        Me.qtbCommentType10.EnforceNormalCase = False
        Me.qtbCommentType10.EnforceUpperCase = True
        Me.qtbCommentType10.HasAssociateLabel = False
        Me.qtbCommentType10.Location = New System.Drawing.Point(452, 3)
        Me.qtbCommentType10.MaxLength = 2
        Me.qtbCommentType10.MoneyPrecision = 2
        Me.qtbCommentType10.Name = "qtbCommentType10"
        Me.qtbCommentType10.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType10.TabIndex = 32
        '
        'qtbCommentType9
        '
        Me.qtbCommentType9.AllowNegativeNumbers = False
        Me.qtbCommentType9.AssociateLabel = Nothing
        Me.qtbCommentType9.AssociateLabelAutoSize = False
        Me.qtbCommentType9.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType9.AssociateLabelPadding = 0
        Me.qtbCommentType9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType9.AssociateLabelText = Nothing
        Me.qtbCommentType9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType9.ChangeBackColorOnFocus = True
        Me.qtbCommentType9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType9.Editable = True
        Me.qtbCommentType9.EnforceLowerCase = False
        Me.qtbCommentType9.EnforceNormalCase = False
        Me.qtbCommentType9.EnforceUpperCase = True
        Me.qtbCommentType9.HasAssociateLabel = False
        Me.qtbCommentType9.Location = New System.Drawing.Point(415, 3)
        Me.qtbCommentType9.MaxLength = 2
        Me.qtbCommentType9.MoneyPrecision = 2
        Me.qtbCommentType9.Name = "qtbCommentType9"
        Me.qtbCommentType9.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType9.TabIndex = 31
        '
        'qtbCommentType7
        '
        Me.qtbCommentType7.AllowNegativeNumbers = False
        Me.qtbCommentType7.AssociateLabel = Nothing
        Me.qtbCommentType7.AssociateLabelAutoSize = False
        Me.qtbCommentType7.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType7.AssociateLabelPadding = 0
        Me.qtbCommentType7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType7.AssociateLabelText = Nothing
        Me.qtbCommentType7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType7.ChangeBackColorOnFocus = True
        Me.qtbCommentType7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType7.Editable = True
        Me.qtbCommentType7.EnforceLowerCase = False
        Me.qtbCommentType7.EnforceNormalCase = False
        Me.qtbCommentType7.EnforceUpperCase = True
        Me.qtbCommentType7.HasAssociateLabel = False
        Me.qtbCommentType7.Location = New System.Drawing.Point(341, 3)
        Me.qtbCommentType7.MaxLength = 2
        Me.qtbCommentType7.MoneyPrecision = 2
        Me.qtbCommentType7.Name = "qtbCommentType7"
        Me.qtbCommentType7.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType7.TabIndex = 29
        '
        'qtbCommentType8
        '
        Me.qtbCommentType8.AllowNegativeNumbers = False
        Me.qtbCommentType8.AssociateLabel = Nothing
        Me.qtbCommentType8.AssociateLabelAutoSize = False
        Me.qtbCommentType8.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType8.AssociateLabelPadding = 0
        Me.qtbCommentType8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType8.AssociateLabelText = Nothing
        Me.qtbCommentType8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType8.ChangeBackColorOnFocus = True
        Me.qtbCommentType8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType8.Editable = True
        Me.qtbCommentType8.EnforceLowerCase = False
        Me.qtbCommentType8.EnforceNormalCase = False
        Me.qtbCommentType8.EnforceUpperCase = True
        Me.qtbCommentType8.HasAssociateLabel = False
        Me.qtbCommentType8.Location = New System.Drawing.Point(378, 3)
        Me.qtbCommentType8.MaxLength = 2
        Me.qtbCommentType8.MoneyPrecision = 2
        Me.qtbCommentType8.Name = "qtbCommentType8"
        Me.qtbCommentType8.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType8.TabIndex = 30
        '
        'qtbCommentType6
        '
        Me.qtbCommentType6.AllowNegativeNumbers = False
        Me.qtbCommentType6.AssociateLabel = Nothing
        Me.qtbCommentType6.AssociateLabelAutoSize = False
        Me.qtbCommentType6.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType6.AssociateLabelPadding = 0
        Me.qtbCommentType6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType6.AssociateLabelText = Nothing
        Me.qtbCommentType6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType6.ChangeBackColorOnFocus = True
        Me.qtbCommentType6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType6.Editable = True
        Me.qtbCommentType6.EnforceLowerCase = False
        Me.qtbCommentType6.EnforceNormalCase = False
        Me.qtbCommentType6.EnforceUpperCase = True
        Me.qtbCommentType6.HasAssociateLabel = False
        Me.qtbCommentType6.Location = New System.Drawing.Point(304, 3)
        Me.qtbCommentType6.MaxLength = 2
        Me.qtbCommentType6.MoneyPrecision = 2
        Me.qtbCommentType6.Name = "qtbCommentType6"
        Me.qtbCommentType6.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType6.TabIndex = 28
        '
        'qtbCommentType5
        '
        Me.qtbCommentType5.AllowNegativeNumbers = False
        Me.qtbCommentType5.AssociateLabel = Nothing
        Me.qtbCommentType5.AssociateLabelAutoSize = False
        Me.qtbCommentType5.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType5.AssociateLabelPadding = 0
        Me.qtbCommentType5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType5.AssociateLabelText = Nothing
        Me.qtbCommentType5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType5.ChangeBackColorOnFocus = True
        Me.qtbCommentType5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType5.Editable = True
        Me.qtbCommentType5.EnforceLowerCase = False
        Me.qtbCommentType5.EnforceNormalCase = False
        Me.qtbCommentType5.EnforceUpperCase = True
        Me.qtbCommentType5.HasAssociateLabel = False
        Me.qtbCommentType5.Location = New System.Drawing.Point(267, 3)
        Me.qtbCommentType5.MaxLength = 2
        Me.qtbCommentType5.MoneyPrecision = 2
        Me.qtbCommentType5.Name = "qtbCommentType5"
        Me.qtbCommentType5.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType5.TabIndex = 27
        '
        'qtbCommentType4
        '
        Me.qtbCommentType4.AllowNegativeNumbers = False
        Me.qtbCommentType4.AssociateLabel = Nothing
        Me.qtbCommentType4.AssociateLabelAutoSize = False
        Me.qtbCommentType4.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType4.AssociateLabelPadding = 0
        Me.qtbCommentType4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType4.AssociateLabelText = Nothing
        Me.qtbCommentType4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType4.ChangeBackColorOnFocus = True
        Me.qtbCommentType4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType4.Editable = True
        Me.qtbCommentType4.EnforceLowerCase = False
        Me.qtbCommentType4.EnforceNormalCase = False
        Me.qtbCommentType4.EnforceUpperCase = True
        Me.qtbCommentType4.HasAssociateLabel = False
        Me.qtbCommentType4.Location = New System.Drawing.Point(230, 3)
        Me.qtbCommentType4.MaxLength = 2
        Me.qtbCommentType4.MoneyPrecision = 2
        Me.qtbCommentType4.Name = "qtbCommentType4"
        Me.qtbCommentType4.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType4.TabIndex = 26
        '
        'qtbCommentType3
        '
        Me.qtbCommentType3.AllowNegativeNumbers = False
        Me.qtbCommentType3.AssociateLabel = Nothing
        Me.qtbCommentType3.AssociateLabelAutoSize = False
        Me.qtbCommentType3.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType3.AssociateLabelPadding = 0
        Me.qtbCommentType3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType3.AssociateLabelText = Nothing
        Me.qtbCommentType3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType3.ChangeBackColorOnFocus = True
        Me.qtbCommentType3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType3.Editable = True
        Me.qtbCommentType3.EnforceLowerCase = False
        Me.qtbCommentType3.EnforceNormalCase = False
        Me.qtbCommentType3.EnforceUpperCase = True
        Me.qtbCommentType3.HasAssociateLabel = False
        Me.qtbCommentType3.Location = New System.Drawing.Point(193, 3)
        Me.qtbCommentType3.MaxLength = 2
        Me.qtbCommentType3.MoneyPrecision = 2
        Me.qtbCommentType3.Name = "qtbCommentType3"
        Me.qtbCommentType3.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType3.TabIndex = 25
        '
        'qtbCommentType2
        '
        Me.qtbCommentType2.AllowNegativeNumbers = False
        Me.qtbCommentType2.AssociateLabel = Nothing
        Me.qtbCommentType2.AssociateLabelAutoSize = False
        Me.qtbCommentType2.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType2.AssociateLabelPadding = 0
        Me.qtbCommentType2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType2.AssociateLabelText = Nothing
        Me.qtbCommentType2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType2.ChangeBackColorOnFocus = True
        Me.qtbCommentType2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType2.Editable = True
        Me.qtbCommentType2.EnforceLowerCase = False
        Me.qtbCommentType2.EnforceNormalCase = False
        Me.qtbCommentType2.EnforceUpperCase = True
        Me.qtbCommentType2.HasAssociateLabel = False
        Me.qtbCommentType2.Location = New System.Drawing.Point(156, 3)
        Me.qtbCommentType2.MaxLength = 2
        Me.qtbCommentType2.MoneyPrecision = 2
        Me.qtbCommentType2.Name = "qtbCommentType2"
        Me.qtbCommentType2.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType2.TabIndex = 24
        '
        'qtbCommentType1
        '
        Me.qtbCommentType1.AllowNegativeNumbers = False
        Me.qtbCommentType1.AssociateLabel = Nothing
        Me.qtbCommentType1.AssociateLabelAutoSize = False
        Me.qtbCommentType1.AssociateLabelHighlightOnFocus = False
        Me.qtbCommentType1.AssociateLabelPadding = 0
        Me.qtbCommentType1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbCommentType1.AssociateLabelText = Nothing
        Me.qtbCommentType1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCommentType1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCommentType1.ChangeBackColorOnFocus = True
        Me.qtbCommentType1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STRING
        Me.qtbCommentType1.Editable = True
        Me.qtbCommentType1.EnforceLowerCase = False
        Me.qtbCommentType1.EnforceNormalCase = False
        Me.qtbCommentType1.EnforceUpperCase = True
        Me.qtbCommentType1.HasAssociateLabel = False
        Me.qtbCommentType1.Location = New System.Drawing.Point(119, 3)
        Me.qtbCommentType1.MaxLength = 2
        Me.qtbCommentType1.MoneyPrecision = 2
        Me.qtbCommentType1.Name = "qtbCommentType1"
        Me.qtbCommentType1.Size = New System.Drawing.Size(31, 20)
        Me.qtbCommentType1.TabIndex = 23
        '
        'lblEmployee
        '
        Me.lblEmployee.Location = New System.Drawing.Point(23, 6)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployee.TabIndex = 21
        Me.lblEmployee.Text = "Comment Types:"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucCommentTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCommentTypeSelections)
        Me.Controls.Add(Me.qtbCommentType10)
        Me.Controls.Add(Me.qtbCommentType9)
        Me.Controls.Add(Me.qtbCommentType7)
        Me.Controls.Add(Me.qtbCommentType8)
        Me.Controls.Add(Me.qtbCommentType6)
        Me.Controls.Add(Me.qtbCommentType5)
        Me.Controls.Add(Me.qtbCommentType4)
        Me.Controls.Add(Me.qtbCommentType3)
        Me.Controls.Add(Me.qtbCommentType2)
        Me.Controls.Add(Me.qtbCommentType1)
        Me.Controls.Add(Me.lblEmployee)
        Me.Name = "ucCommentTypes"
        Me.Size = New System.Drawing.Size(486, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCommentTypeSelections As System.Windows.Forms.Button
    Friend WithEvents qtbCommentType10 As TELTANORTextBox
    Friend WithEvents qtbCommentType9 As TELTANORTextBox
    Friend WithEvents qtbCommentType7 As TELTANORTextBox
    Friend WithEvents qtbCommentType8 As TELTANORTextBox
    Friend WithEvents qtbCommentType6 As TELTANORTextBox
    Friend WithEvents qtbCommentType5 As TELTANORTextBox
    Friend WithEvents qtbCommentType4 As TELTANORTextBox
    Friend WithEvents qtbCommentType3 As TELTANORTextBox
    Friend WithEvents qtbCommentType2 As TELTANORTextBox
    Friend WithEvents qtbCommentType1 As TELTANORTextBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label

End Class
