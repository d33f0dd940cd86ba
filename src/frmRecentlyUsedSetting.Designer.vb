<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecentlyUsedSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.chkSaveHistoryList = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNoOfEntries = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.chkSaveHistoryList)
        Me.grp1.Controls.Add(Me.Label1)
        Me.grp1.Controls.Add(Me.txtNoOfEntries)
        Me.grp1.Location = New System.Drawing.Point(15, 24)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(226, 108)
        Me.grp1.TabIndex = 0
        Me.grp1.TabStop = False
        '
        'chkSaveHistoryList
        '
        Me.chkSaveHistoryList.AutoSize = True
        Me.chkSaveHistoryList.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveHistoryList.Editable = True
        Me.chkSaveHistoryList.Location = New System.Drawing.Point(25, 64)
        Me.chkSaveHistoryList.Name = "chkSaveHistoryList"
        Me.chkSaveHistoryList.Size = New System.Drawing.Size(111, 17)
        Me.chkSaveHistoryList.TabIndex = 2
        Me.chkSaveHistoryList.Text = "Save History List :"
        Me.chkSaveHistoryList.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Number of entries :"
        '
        'txtNoOfEntries
        '
        Me.txtNoOfEntries.AllowNegativeNumbers = False
        Me.txtNoOfEntries.AssociateLabel = Nothing
        Me.txtNoOfEntries.AssociateLabelAutoSize = False
        Me.txtNoOfEntries.AssociateLabelHighlightOnFocus = False
        Me.txtNoOfEntries.AssociateLabelPadding = 0
        Me.txtNoOfEntries.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtNoOfEntries.AssociateLabelText = Nothing
        Me.txtNoOfEntries.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32))
        Me.txtNoOfEntries.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Int32), CType(CType(248, Byte), Int32), CType(CType(255, Byte), Int32))
        Me.txtNoOfEntries.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(250, Byte), Int32), CType(CType(205, Byte), Int32))
        Me.txtNoOfEntries.ChangeBackColorOnFocus = True
        Me.txtNoOfEntries.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORNumber
        Me.txtNoOfEntries.Editable = True
        Me.txtNoOfEntries.EnforceLowerCase = False
        Me.txtNoOfEntries.EnforceNormalCase = False
        Me.txtNoOfEntries.EnforceUpperCase = False
        Me.txtNoOfEntries.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfEntries.HasAssociateLabel = False
        Me.txtNoOfEntries.Location = New System.Drawing.Point(124, 26)
        Me.txtNoOfEntries.MaxLength = 3
        Me.txtNoOfEntries.MoneyPrecision = 2
        Me.txtNoOfEntries.Name = "txtNoOfEntries"
        Me.txtNoOfEntries.Size = New System.Drawing.Size(31, 21)
        Me.txtNoOfEntries.TabIndex = 0
        Me.txtNoOfEntries.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(102, 138)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 25)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(173, 138)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 25)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmRecentlyUsedSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(254, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grp1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimumSize = New System.Drawing.Size(260, 200)
        Me.Name = "frmRecentlyUsedSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Recently Viewed Employees Configuration"
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtNoOfEntries As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSaveHistoryList As TELTANORSystem.GUI.Controls.TELTANORCheckBox
End Class
