<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRetSysOrig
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
        Me.qtbRetSys5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetSys4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetSys3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetSys2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetSys1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnRetSysSelections = New System.Windows.Forms.Button()
        Me.lblRetSys = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'qtbRetSys5
        '
        Me.qtbRetSys5.AllowNegativeNumbers = False
        Me.qtbRetSys5.AssociateLabel = Nothing
        Me.qtbRetSys5.AssociateLabelAutoSize = False
        Me.qtbRetSys5.AssociateLabelHighlightOnFocus = False
        Me.qtbRetSys5.AssociateLabelPadding = 0
        Me.qtbRetSys5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qtbRetSys5.AssociateLabelText = Nothing
        Me.qtbRetSys5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetSys5.ChangeBackColorOnFocus = True
        Me.qtbRetSys5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbRetSys5.Editable = True
        Me.qtbRetSys5.EnforceLowerCase = False
        Me.qtbRetSys5.EnforceNormalCase = False
        Me.qtbRetSys5.EnforceUpperCase = False
        Me.qtbRetSys5.HasAssociateLabel = False
        Me.qtbRetSys5.Location = New System.Drawing.Point(241, 3)
        Me.qtbRetSys5.MaxLength = 2
        Me.qtbRetSys5.MoneyPrecision = 2
        Me.qtbRetSys5.Name = "qtbRetSys5"
        Me.qtbRetSys5.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetSys5.TabIndex = 6
        '
        'qtbRetSys4
        '
        Me.qtbRetSys4.AllowNegativeNumbers = False
        Me.qtbRetSys4.AssociateLabel = Nothing
        Me.qtbRetSys4.AssociateLabelAutoSize = False
        Me.qtbRetSys4.AssociateLabelHighlightOnFocus = False
        Me.qtbRetSys4.AssociateLabelPadding = 0
        Me.qtbRetSys4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qtbRetSys4.AssociateLabelText = Nothing
        Me.qtbRetSys4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetSys4.ChangeBackColorOnFocus = True
        Me.qtbRetSys4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbRetSys4.Editable = True
        Me.qtbRetSys4.EnforceLowerCase = False
        Me.qtbRetSys4.EnforceNormalCase = False
        Me.qtbRetSys4.EnforceUpperCase = False
        Me.qtbRetSys4.HasAssociateLabel = False
        Me.qtbRetSys4.Location = New System.Drawing.Point(214, 3)
        Me.qtbRetSys4.MaxLength = 2
        Me.qtbRetSys4.MoneyPrecision = 2
        Me.qtbRetSys4.Name = "qtbRetSys4"
        Me.qtbRetSys4.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetSys4.TabIndex = 5
        '
        'qtbRetSys3
        '
        Me.qtbRetSys3.AllowNegativeNumbers = False
        Me.qtbRetSys3.AssociateLabel = Nothing
        Me.qtbRetSys3.AssociateLabelAutoSize = False
        Me.qtbRetSys3.AssociateLabelHighlightOnFocus = False
        Me.qtbRetSys3.AssociateLabelPadding = 0
        Me.qtbRetSys3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qtbRetSys3.AssociateLabelText = Nothing
        Me.qtbRetSys3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetSys3.ChangeBackColorOnFocus = True
        Me.qtbRetSys3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbRetSys3.Editable = True
        Me.qtbRetSys3.EnforceLowerCase = False
        Me.qtbRetSys3.EnforceNormalCase = False
        Me.qtbRetSys3.EnforceUpperCase = False
        Me.qtbRetSys3.HasAssociateLabel = False
        Me.qtbRetSys3.Location = New System.Drawing.Point(187, 3)
        Me.qtbRetSys3.MaxLength = 2
        Me.qtbRetSys3.MoneyPrecision = 2
        Me.qtbRetSys3.Name = "qtbRetSys3"
        Me.qtbRetSys3.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetSys3.TabIndex = 4
        '
        'qtbRetSys2
        '
        Me.qtbRetSys2.AllowNegativeNumbers = False
        Me.qtbRetSys2.AssociateLabel = Nothing
        Me.qtbRetSys2.AssociateLabelAutoSize = False
        Me.qtbRetSys2.AssociateLabelHighlightOnFocus = False
        Me.qtbRetSys2.AssociateLabelPadding = 0
        Me.qtbRetSys2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qtbRetSys2.AssociateLabelText = Nothing
        Me.qtbRetSys2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetSys2.ChangeBackColorOnFocus = True
        Me.qtbRetSys2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbRetSys2.Editable = True
        Me.qtbRetSys2.EnforceLowerCase = False
        Me.qtbRetSys2.EnforceNormalCase = False
        Me.qtbRetSys2.EnforceUpperCase = False
        Me.qtbRetSys2.HasAssociateLabel = False
        Me.qtbRetSys2.Location = New System.Drawing.Point(160, 3)
        Me.qtbRetSys2.MaxLength = 2
        Me.qtbRetSys2.MoneyPrecision = 2
        Me.qtbRetSys2.Name = "qtbRetSys2"
        Me.qtbRetSys2.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetSys2.TabIndex = 3
        '
        'qtbRetSys1
        '
        Me.qtbRetSys1.AllowNegativeNumbers = False
        Me.qtbRetSys1.AssociateLabel = Nothing
        Me.qtbRetSys1.AssociateLabelAutoSize = False
        Me.qtbRetSys1.AssociateLabelHighlightOnFocus = False
        Me.qtbRetSys1.AssociateLabelPadding = 0
        Me.qtbRetSys1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qtbRetSys1.AssociateLabelText = Nothing
        Me.qtbRetSys1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetSys1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetSys1.ChangeBackColorOnFocus = True
        Me.qtbRetSys1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbRetSys1.Editable = True
        Me.qtbRetSys1.EnforceLowerCase = False
        Me.qtbRetSys1.EnforceNormalCase = False
        Me.qtbRetSys1.EnforceUpperCase = False
        Me.qtbRetSys1.HasAssociateLabel = False
        Me.qtbRetSys1.Location = New System.Drawing.Point(133, 3)
        Me.qtbRetSys1.MaxLength = 2
        Me.qtbRetSys1.MoneyPrecision = 2
        Me.qtbRetSys1.Name = "qtbRetSys1"
        Me.qtbRetSys1.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetSys1.TabIndex = 2
        '
        'btnRetSysSelections
        '
        Me.btnRetSysSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnRetSysSelections.Name = "btnRetSysSelections"
        Me.btnRetSysSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnRetSysSelections.TabIndex = 0
        Me.btnRetSysSelections.UseVisualStyleBackColor = True
        '
        'lblRetSys
        '
        Me.lblRetSys.Location = New System.Drawing.Point(25, 6)
        Me.lblRetSys.Name = "lblRetSys"
        Me.lblRetSys.Size = New System.Drawing.Size(103, 13)
        Me.lblRetSys.TabIndex = 1
        Me.lblRetSys.Text = "Retirement System:"
        Me.lblRetSys.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucRetSysOrig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qtbRetSys5)
        Me.Controls.Add(Me.qtbRetSys4)
        Me.Controls.Add(Me.qtbRetSys3)
        Me.Controls.Add(Me.qtbRetSys2)
        Me.Controls.Add(Me.qtbRetSys1)
        Me.Controls.Add(Me.btnRetSysSelections)
        Me.Controls.Add(Me.lblRetSys)
        Me.Name = "ucRetSysOrig"
        Me.Size = New System.Drawing.Size(265, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qtbRetSys5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetSys4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetSys3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetSys2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetSys1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnRetSysSelections As System.Windows.Forms.Button
    Friend WithEvents lblRetSys As System.Windows.Forms.Label

End Class
