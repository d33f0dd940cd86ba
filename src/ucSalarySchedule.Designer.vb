<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSalarySchedule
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
        Me.lblRange = New System.Windows.Forms.Label()
        Me.qtbCode10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnPayCodeSelections = New System.Windows.Forms.Button()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'lblRange
        '
        Me.lblRange.AutoSize = true
        Me.lblRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblRange.Location = New System.Drawing.Point(5, 10)
        Me.lblRange.Name = "lblRange"
        Me.lblRange.Size = New System.Drawing.Size(11, 13)
        Me.lblRange.TabIndex = 81
        Me.lblRange.Text = "-"
        Me.lblRange.Visible = false
        '
        'qtbCode10
        '
        Me.qtbCode10.AllowNegativeNumbers = false
        Me.qtbCode10.AssociateLabel = Nothing
        Me.qtbCode10.AssociateLabelAutoSize = false
        Me.qtbCode10.AssociateLabelHighlightOnFocus = false
        Me.qtbCode10.AssociateLabelPadding = 0
        Me.qtbCode10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode10.AssociateLabelText = Nothing
        Me.qtbCode10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode10.ChangeBackColorOnFocus = true
        Me.qtbCode10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode10.Editable = true
        Me.qtbCode10.EnforceLowerCase = false
        Me.qtbCode10.EnforceNormalCase = false
        Me.qtbCode10.EnforceUpperCase = false
        Me.qtbCode10.HasAssociateLabel = false
        Me.qtbCode10.Location = New System.Drawing.Point(387, 3)
        Me.qtbCode10.MaxLength = 2
        Me.qtbCode10.MoneyPrecision = 2
        Me.qtbCode10.Name = "qtbCode10"
        Me.qtbCode10.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode10.TabIndex = 80
        '
        'qtbCode9
        '
        Me.qtbCode9.AllowNegativeNumbers = false
        Me.qtbCode9.AssociateLabel = Nothing
        Me.qtbCode9.AssociateLabelAutoSize = false
        Me.qtbCode9.AssociateLabelHighlightOnFocus = false
        Me.qtbCode9.AssociateLabelPadding = 0
        Me.qtbCode9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode9.AssociateLabelText = Nothing
        Me.qtbCode9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode9.ChangeBackColorOnFocus = true
        Me.qtbCode9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode9.Editable = true
        Me.qtbCode9.EnforceLowerCase = false
        Me.qtbCode9.EnforceNormalCase = false
        Me.qtbCode9.EnforceUpperCase = false
        Me.qtbCode9.HasAssociateLabel = false
        Me.qtbCode9.Location = New System.Drawing.Point(357, 3)
        Me.qtbCode9.MaxLength = 2
        Me.qtbCode9.MoneyPrecision = 2
        Me.qtbCode9.Name = "qtbCode9"
        Me.qtbCode9.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode9.TabIndex = 79
        '
        'qtbCode8
        '
        Me.qtbCode8.AllowNegativeNumbers = false
        Me.qtbCode8.AssociateLabel = Nothing
        Me.qtbCode8.AssociateLabelAutoSize = false
        Me.qtbCode8.AssociateLabelHighlightOnFocus = false
        Me.qtbCode8.AssociateLabelPadding = 0
        Me.qtbCode8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode8.AssociateLabelText = Nothing
        Me.qtbCode8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode8.ChangeBackColorOnFocus = true
        Me.qtbCode8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode8.Editable = true
        Me.qtbCode8.EnforceLowerCase = false
        Me.qtbCode8.EnforceNormalCase = false
        Me.qtbCode8.EnforceUpperCase = false
        Me.qtbCode8.HasAssociateLabel = false
        Me.qtbCode8.Location = New System.Drawing.Point(327, 3)
        Me.qtbCode8.MaxLength = 2
        Me.qtbCode8.MoneyPrecision = 2
        Me.qtbCode8.Name = "qtbCode8"
        Me.qtbCode8.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode8.TabIndex = 78
        '
        'qtbCode7
        '
        Me.qtbCode7.AllowNegativeNumbers = false
        Me.qtbCode7.AssociateLabel = Nothing
        Me.qtbCode7.AssociateLabelAutoSize = false
        Me.qtbCode7.AssociateLabelHighlightOnFocus = false
        Me.qtbCode7.AssociateLabelPadding = 0
        Me.qtbCode7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode7.AssociateLabelText = Nothing
        Me.qtbCode7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode7.ChangeBackColorOnFocus = true
        Me.qtbCode7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode7.Editable = true
        Me.qtbCode7.EnforceLowerCase = false
        Me.qtbCode7.EnforceNormalCase = false
        Me.qtbCode7.EnforceUpperCase = false
        Me.qtbCode7.HasAssociateLabel = false
        Me.qtbCode7.Location = New System.Drawing.Point(297, 3)
        Me.qtbCode7.MaxLength = 2
        Me.qtbCode7.MoneyPrecision = 2
        Me.qtbCode7.Name = "qtbCode7"
        Me.qtbCode7.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode7.TabIndex = 77
        '
        'qtbCode6
        '
        Me.qtbCode6.AllowNegativeNumbers = false
        Me.qtbCode6.AssociateLabel = Nothing
        Me.qtbCode6.AssociateLabelAutoSize = false
        Me.qtbCode6.AssociateLabelHighlightOnFocus = false
        Me.qtbCode6.AssociateLabelPadding = 0
        Me.qtbCode6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode6.AssociateLabelText = Nothing
        Me.qtbCode6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode6.ChangeBackColorOnFocus = true
        Me.qtbCode6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode6.Editable = true
        Me.qtbCode6.EnforceLowerCase = false
        Me.qtbCode6.EnforceNormalCase = false
        Me.qtbCode6.EnforceUpperCase = false
        Me.qtbCode6.HasAssociateLabel = false
        Me.qtbCode6.Location = New System.Drawing.Point(267, 3)
        Me.qtbCode6.MaxLength = 2
        Me.qtbCode6.MoneyPrecision = 2
        Me.qtbCode6.Name = "qtbCode6"
        Me.qtbCode6.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode6.TabIndex = 76
        '
        'qtbCode5
        '
        Me.qtbCode5.AllowNegativeNumbers = false
        Me.qtbCode5.AssociateLabel = Nothing
        Me.qtbCode5.AssociateLabelAutoSize = false
        Me.qtbCode5.AssociateLabelHighlightOnFocus = false
        Me.qtbCode5.AssociateLabelPadding = 0
        Me.qtbCode5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode5.AssociateLabelText = Nothing
        Me.qtbCode5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode5.ChangeBackColorOnFocus = true
        Me.qtbCode5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode5.Editable = true
        Me.qtbCode5.EnforceLowerCase = false
        Me.qtbCode5.EnforceNormalCase = false
        Me.qtbCode5.EnforceUpperCase = false
        Me.qtbCode5.HasAssociateLabel = false
        Me.qtbCode5.Location = New System.Drawing.Point(237, 3)
        Me.qtbCode5.MaxLength = 2
        Me.qtbCode5.MoneyPrecision = 2
        Me.qtbCode5.Name = "qtbCode5"
        Me.qtbCode5.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode5.TabIndex = 75
        '
        'qtbCode4
        '
        Me.qtbCode4.AllowNegativeNumbers = false
        Me.qtbCode4.AssociateLabel = Nothing
        Me.qtbCode4.AssociateLabelAutoSize = false
        Me.qtbCode4.AssociateLabelHighlightOnFocus = false
        Me.qtbCode4.AssociateLabelPadding = 0
        Me.qtbCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode4.AssociateLabelText = Nothing
        Me.qtbCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode4.ChangeBackColorOnFocus = true
        Me.qtbCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode4.Editable = true
        Me.qtbCode4.EnforceLowerCase = false
        Me.qtbCode4.EnforceNormalCase = false
        Me.qtbCode4.EnforceUpperCase = false
        Me.qtbCode4.HasAssociateLabel = false
        Me.qtbCode4.Location = New System.Drawing.Point(207, 3)
        Me.qtbCode4.MaxLength = 2
        Me.qtbCode4.MoneyPrecision = 2
        Me.qtbCode4.Name = "qtbCode4"
        Me.qtbCode4.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode4.TabIndex = 74
        '
        'qtbCode3
        '
        Me.qtbCode3.AllowNegativeNumbers = false
        Me.qtbCode3.AssociateLabel = Nothing
        Me.qtbCode3.AssociateLabelAutoSize = false
        Me.qtbCode3.AssociateLabelHighlightOnFocus = false
        Me.qtbCode3.AssociateLabelPadding = 0
        Me.qtbCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode3.AssociateLabelText = Nothing
        Me.qtbCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode3.ChangeBackColorOnFocus = true
        Me.qtbCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode3.Editable = true
        Me.qtbCode3.EnforceLowerCase = false
        Me.qtbCode3.EnforceNormalCase = false
        Me.qtbCode3.EnforceUpperCase = false
        Me.qtbCode3.HasAssociateLabel = false
        Me.qtbCode3.Location = New System.Drawing.Point(177, 3)
        Me.qtbCode3.MaxLength = 2
        Me.qtbCode3.MoneyPrecision = 2
        Me.qtbCode3.Name = "qtbCode3"
        Me.qtbCode3.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode3.TabIndex = 73
        '
        'qtbCode2
        '
        Me.qtbCode2.AllowNegativeNumbers = false
        Me.qtbCode2.AssociateLabel = Nothing
        Me.qtbCode2.AssociateLabelAutoSize = false
        Me.qtbCode2.AssociateLabelHighlightOnFocus = false
        Me.qtbCode2.AssociateLabelPadding = 0
        Me.qtbCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode2.AssociateLabelText = Nothing
        Me.qtbCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode2.ChangeBackColorOnFocus = true
        Me.qtbCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode2.Editable = true
        Me.qtbCode2.EnforceLowerCase = false
        Me.qtbCode2.EnforceNormalCase = false
        Me.qtbCode2.EnforceUpperCase = false
        Me.qtbCode2.HasAssociateLabel = false
        Me.qtbCode2.Location = New System.Drawing.Point(147, 3)
        Me.qtbCode2.MaxLength = 2
        Me.qtbCode2.MoneyPrecision = 2
        Me.qtbCode2.Name = "qtbCode2"
        Me.qtbCode2.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode2.TabIndex = 72
        '
        'qtbCode1
        '
        Me.qtbCode1.AllowNegativeNumbers = false
        Me.qtbCode1.AssociateLabel = Nothing
        Me.qtbCode1.AssociateLabelAutoSize = false
        Me.qtbCode1.AssociateLabelHighlightOnFocus = false
        Me.qtbCode1.AssociateLabelPadding = 0
        Me.qtbCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbCode1.AssociateLabelText = Nothing
        Me.qtbCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.qtbCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.qtbCode1.ChangeBackColorOnFocus = true
        Me.qtbCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbCode1.Editable = true
        Me.qtbCode1.EnforceLowerCase = false
        Me.qtbCode1.EnforceNormalCase = false
        Me.qtbCode1.EnforceUpperCase = false
        Me.qtbCode1.HasAssociateLabel = false
        Me.qtbCode1.Location = New System.Drawing.Point(117, 3)
        Me.qtbCode1.MaxLength = 2
        Me.qtbCode1.MoneyPrecision = 2
        Me.qtbCode1.Name = "qtbCode1"
        Me.qtbCode1.Size = New System.Drawing.Size(21, 20)
        Me.qtbCode1.TabIndex = 71
        '
        'btnPayCodeSelections
        '
        Me.btnPayCodeSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnPayCodeSelections.Name = "btnPayCodeSelections"
        Me.btnPayCodeSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnPayCodeSelections.TabIndex = 70
        Me.btnPayCodeSelections.UseVisualStyleBackColor = true
        '
        'lblEmployer
        '
        Me.lblEmployer.Location = New System.Drawing.Point(22, 6)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployer.TabIndex = 69
        Me.lblEmployer.Text = "Salary schedule :"
        Me.lblEmployer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucSalarySchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblRange)
        Me.Controls.Add(Me.qtbCode10)
        Me.Controls.Add(Me.qtbCode9)
        Me.Controls.Add(Me.qtbCode8)
        Me.Controls.Add(Me.qtbCode7)
        Me.Controls.Add(Me.qtbCode6)
        Me.Controls.Add(Me.qtbCode5)
        Me.Controls.Add(Me.qtbCode4)
        Me.Controls.Add(Me.qtbCode3)
        Me.Controls.Add(Me.qtbCode2)
        Me.Controls.Add(Me.qtbCode1)
        Me.Controls.Add(Me.btnPayCodeSelections)
        Me.Controls.Add(Me.lblEmployer)
        Me.Name = "ucSalarySchedule"
        Me.Size = New System.Drawing.Size(409, 26)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents lblRange As System.Windows.Forms.Label
    Friend WithEvents qtbCode10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnPayCodeSelections As System.Windows.Forms.Button
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
End Class
