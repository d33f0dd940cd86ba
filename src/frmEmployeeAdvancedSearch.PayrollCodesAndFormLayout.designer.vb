Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'TeltanorLabel60
        '
        Me.TeltanorLabel60.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel60.Size = New System.Drawing.Size(43, 13)
        Me.TeltanorLabel60.TabIndex = 81
        Me.TeltanorLabel60.Text = "Status"
        Me.TeltanorLabel60.WillDrawBorder = True
        '
        'cmbBankTransactionType
        '
        Me.cmbBankTransactionType.AssociateLabel = Nothing
        Me.cmbBankTransactionType.AssociateLabelAutoSize = False
        Me.cmbBankTransactionType.AssociateLabelHighlightOnFocus = False
        Me.cmbBankTransactionType.AssociateLabelPadding = 0
        Me.cmbBankTransactionType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbBankTransactionType.AssociateLabelText = Nothing
        Me.cmbBankTransactionType.BackColor = System.Drawing.Color.White
        Me.cmbBankTransactionType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbBankTransactionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankTransactionType.Editable = True
        Me.cmbBankTransactionType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBankTransactionType.FormattingEnabled = True
        Me.cmbBankTransactionType.GrowOnGotFocus = False
        Me.cmbBankTransactionType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbBankTransactionType.HasAssociateLabel = False
        Me.cmbBankTransactionType.IsMasterFile = False
        Me.cmbBankTransactionType.Location = New System.Drawing.Point(248, 134)
        Me.cmbBankTransactionType.Name = "cmbBankTransactionType"
        Me.cmbBankTransactionType.Size = New System.Drawing.Size(317, 23)
        Me.cmbBankTransactionType.TabIndex = 4
        '
        'TeltanorLabel55
        '
        Me.TeltanorLabel55.AutoSize = True
        Me.TeltanorLabel55.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel55.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel55.BorderWidth = 1.3!
        Me.TeltanorLabel55.Location = New System.Drawing.Point(118, 138)
        Me.TeltanorLabel55.Name = "TeltanorLabel55"
        Me.TeltanorLabel55.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel55.Size = New System.Drawing.Size(124, 13)
        Me.TeltanorLabel55.TabIndex = 88
        Me.TeltanorLabel55.Text = "Bank Transaction Type :"
        Me.TeltanorLabel55.WillDrawBorder = True
        '
        'cmbRetirementSystem
        '
        Me.cmbRetirementSystem.AssociateLabel = Nothing
        Me.cmbRetirementSystem.AssociateLabelAutoSize = False
        Me.cmbRetirementSystem.AssociateLabelHighlightOnFocus = False
        Me.cmbRetirementSystem.AssociateLabelPadding = 0
        Me.cmbRetirementSystem.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbRetirementSystem.AssociateLabelText = Nothing
        Me.cmbRetirementSystem.BackColor = System.Drawing.Color.White
        Me.cmbRetirementSystem.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRetirementSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetirementSystem.Editable = True
        Me.cmbRetirementSystem.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRetirementSystem.FormattingEnabled = True
        Me.cmbRetirementSystem.GrowOnGotFocus = False
        Me.cmbRetirementSystem.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbRetirementSystem.HasAssociateLabel = False
        Me.cmbRetirementSystem.IsMasterFile = False
        Me.cmbRetirementSystem.Location = New System.Drawing.Point(248, 104)
        Me.cmbRetirementSystem.Name = "cmbRetirementSystem"
        Me.cmbRetirementSystem.Size = New System.Drawing.Size(317, 23)
        Me.cmbRetirementSystem.TabIndex = 3
        '
        'TeltanorLabel56
        '
        Me.TeltanorLabel56.AutoSize = True
        Me.TeltanorLabel56.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel56.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel56.BorderWidth = 1.3!
        Me.TeltanorLabel56.Location = New System.Drawing.Point(141, 108)
        Me.TeltanorLabel56.Name = "TeltanorLabel56"
        Me.TeltanorLabel56.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel56.Size = New System.Drawing.Size(101, 13)
        Me.TeltanorLabel56.TabIndex = 86
        Me.TeltanorLabel56.Text = "Retirement System :"
        Me.TeltanorLabel56.WillDrawBorder = True
        '
        'cmbControlGroup
        '
        Me.cmbControlGroup.AssociateLabel = Nothing
        Me.cmbControlGroup.AssociateLabelAutoSize = False
        Me.cmbControlGroup.AssociateLabelHighlightOnFocus = False
        Me.cmbControlGroup.AssociateLabelPadding = 0
        Me.cmbControlGroup.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbControlGroup.AssociateLabelText = Nothing
        Me.cmbControlGroup.BackColor = System.Drawing.Color.White
        Me.cmbControlGroup.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbControlGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlGroup.Editable = True
        Me.cmbControlGroup.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControlGroup.FormattingEnabled = True
        Me.cmbControlGroup.GrowOnGotFocus = False
        Me.cmbControlGroup.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbControlGroup.HasAssociateLabel = False
        Me.cmbControlGroup.IsMasterFile = False
        Me.cmbControlGroup.Location = New System.Drawing.Point(248, 75)
        Me.cmbControlGroup.Name = "cmbControlGroup"
        Me.cmbControlGroup.Size = New System.Drawing.Size(317, 23)
        Me.cmbControlGroup.TabIndex = 2
        '
        'TeltanorLabel57
        '
        Me.TeltanorLabel57.AutoSize = True
        Me.TeltanorLabel57.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel57.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel57.BorderWidth = 1.3!
        Me.TeltanorLabel57.Location = New System.Drawing.Point(164, 79)
        Me.TeltanorLabel57.Name = "TeltanorLabel57"
        Me.TeltanorLabel57.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel57.Size = New System.Drawing.Size(78, 13)
        Me.TeltanorLabel57.TabIndex = 84
        Me.TeltanorLabel57.Text = "Control Group :"
        Me.TeltanorLabel57.WillDrawBorder = True
        '
        'cmbPayCode
        '
        Me.cmbPayCode.AssociateLabel = Nothing
        Me.cmbPayCode.AssociateLabelAutoSize = False
        Me.cmbPayCode.AssociateLabelHighlightOnFocus = False
        Me.cmbPayCode.AssociateLabelPadding = 0
        Me.cmbPayCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbPayCode.AssociateLabelText = Nothing
        Me.cmbPayCode.BackColor = System.Drawing.Color.White
        Me.cmbPayCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPayCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayCode.Editable = True
        Me.cmbPayCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayCode.FormattingEnabled = True
        Me.cmbPayCode.GrowOnGotFocus = False
        Me.cmbPayCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbPayCode.HasAssociateLabel = False
        Me.cmbPayCode.IsMasterFile = False
        Me.cmbPayCode.Location = New System.Drawing.Point(248, 46)
        Me.cmbPayCode.Name = "cmbPayCode"
        Me.cmbPayCode.Size = New System.Drawing.Size(317, 23)
        Me.cmbPayCode.TabIndex = 1
        '
        'TeltanorLabel58
        '
        Me.TeltanorLabel58.AutoSize = True
        Me.TeltanorLabel58.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel58.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel58.BorderWidth = 1.3!
        Me.TeltanorLabel58.Location = New System.Drawing.Point(183, 50)
        Me.TeltanorLabel58.Name = "TeltanorLabel58"
        Me.TeltanorLabel58.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel58.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel58.TabIndex = 82
        Me.TeltanorLabel58.Text = "Pay Code :"
        Me.TeltanorLabel58.WillDrawBorder = True
        '
        'cmbPayLocation
        '
        Me.cmbPayLocation.AssociateLabel = Nothing
        Me.cmbPayLocation.AssociateLabelAutoSize = False
        Me.cmbPayLocation.AssociateLabelHighlightOnFocus = False
        Me.cmbPayLocation.AssociateLabelPadding = 0
        Me.cmbPayLocation.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbPayLocation.AssociateLabelText = Nothing
        Me.cmbPayLocation.BackColor = System.Drawing.Color.White
        Me.cmbPayLocation.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPayLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayLocation.Editable = True
        Me.cmbPayLocation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayLocation.FormattingEnabled = True
        Me.cmbPayLocation.GrowOnGotFocus = False
        Me.cmbPayLocation.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbPayLocation.HasAssociateLabel = False
        Me.cmbPayLocation.IsMasterFile = False
        Me.cmbPayLocation.Location = New System.Drawing.Point(248, 17)
        Me.cmbPayLocation.Name = "cmbPayLocation"
        Me.cmbPayLocation.Size = New System.Drawing.Size(317, 23)
        Me.cmbPayLocation.TabIndex = 0
        '
        'TeltanorLabel59
        '
        Me.TeltanorLabel59.AutoSize = True
        Me.TeltanorLabel59.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel59.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel59.BorderWidth = 1.3!
        Me.TeltanorLabel59.Location = New System.Drawing.Point(167, 21)
        Me.TeltanorLabel59.Name = "TeltanorLabel59"
        Me.TeltanorLabel59.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel59.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel59.TabIndex = 80
        Me.TeltanorLabel59.Text = "Pay Location :"
        Me.TeltanorLabel59.WillDrawBorder = True
        '
        'frmEmployeeAdvancedSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 602)
        Me.Controls.Add(Me.grp1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MinimumSize = New System.Drawing.Size(837, 640)
        Me.Name = "frmEmployeeAdvancedSearch"
        Me.Text = "Employee Advanced Search"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.tabSearch.ResumeLayout(False)
        Me.tpGeneralInfo.ResumeLayout(False)
        Me.tpGeneralInfo.PerformLayout()
        Me.tpDates.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.grp13.ResumeLayout(False)
        Me.grp13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpPayroll.ResumeLayout(False)
        Me.tpPayroll.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
