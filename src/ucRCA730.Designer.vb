<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucRCA730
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
        Me.qlWarning = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlRange1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdpRangeTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qlColon = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdpRangeFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qlWarning)
        Me.grpGroupBox.Controls.Add(Me.qlRange1)
        Me.grpGroupBox.Controls.Add(Me.qdpRangeTo)
        Me.grpGroupBox.Controls.Add(Me.qlColon)
        Me.grpGroupBox.Controls.Add(Me.qdpRangeFrom)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(360, 158)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qlWarning
        '
        Me.qlWarning.BorderColor = System.Drawing.Color.Blue
        Me.qlWarning.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlWarning.BorderWidth = 1.3!
        Me.qlWarning.Location = New System.Drawing.Point(10, 20)
        Me.qlWarning.Name = "qlWarning"
        Me.qlWarning.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlWarning.Size = New System.Drawing.Size(320, 65)
        Me.qlWarning.TabIndex = 1
        Me.qlWarning.Text = "*** CAUTION ***" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clicking the Submit button will " & _
            "cause all" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "previously reported transactions within" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the date range spec" & _
            "ified to be purged."
        Me.qlWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.qlWarning.WillDrawBorder = True
        '
        'qlRange1
        '
        Me.qlRange1.BorderColor = System.Drawing.Color.Blue
        Me.qlRange1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRange1.BorderWidth = 1.3!
        Me.qlRange1.Location = New System.Drawing.Point(6, 111)
        Me.qlRange1.Name = "qlRange1"
        Me.qlRange1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRange1.Size = New System.Drawing.Size(120, 13)
        Me.qlRange1.TabIndex = 2
        Me.qlRange1.Text = "Reported Date Range:"
        Me.qlRange1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlRange1.WillDrawBorder = True
        '
        'qdpRangeTo
        '
        Me.qdpRangeTo.AssociateLabel = Nothing
        Me.qdpRangeTo.AssociateLabelAutoSize = False
        Me.qdpRangeTo.AssociateLabelHighlightOnFocus = False
        Me.qdpRangeTo.AssociateLabelPadding = 0
        Me.qdpRangeTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOrAbove
        Me.qdpRangeTo.AssociateLabelText = Nothing
        Me.qdpRangeTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpRangeTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpRangeTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.SetAsNull
        Me.qdpRangeTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDYY
        Me.qdpRangeTo.Editable = True
        Me.qdpRangeTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpRangeTo.HasAssociateLabel = False
        Me.qdpRangeTo.Location = New System.Drawing.Point(250, 107)
        Me.qdpRangeTo.Name = "qdpRangeTo"
        Me.qdpRangeTo.Size = New System.Drawing.Size(90, 20)
        Me.qdpRangeTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Container
        Me.qdpRangeTo.TabIndex = 5
        Me.qdpRangeTo.TabStop = False
        Me.qdpRangeTo.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlColon
        '
        Me.qlColon.BorderColor = System.Drawing.Color.Blue
        Me.qlColon.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlColon.BorderWidth = 1.3!
        Me.qlColon.Location = New System.Drawing.Point(224, 111)
        Me.qlColon.Name = "qlColon"
        Me.qlColon.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlColon.Size = New System.Drawing.Size(20, 13)
        Me.qlColon.TabIndex = 4
        Me.qlColon.Text = "to"
        Me.qlColon.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlColon.WillDrawBorder = True
        '
        'qdpRangeFrom
        '
        Me.qdpRangeFrom.AssociateLabel = Nothing
        Me.qdpRangeFrom.AssociateLabelAutoSize = False
        Me.qdpRangeFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpRangeFrom.AssociateLabelPadding = 0
        Me.qdpRangeFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOrAbove
        Me.qdpRangeFrom.AssociateLabelText = Nothing
        Me.qdpRangeFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpRangeFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpRangeFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.SetAsNull
        Me.qdpRangeFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDYY
        Me.qdpRangeFrom.Editable = True
        Me.qdpRangeFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpRangeFrom.HasAssociateLabel = False
        Me.qdpRangeFrom.Location = New System.Drawing.Point(131, 107)
        Me.qdpRangeFrom.Name = "qdpRangeFrom"
        Me.qdpRangeFrom.Size = New System.Drawing.Size(90, 20)
        Me.qdpRangeFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Container
        Me.qdpRangeFrom.TabIndex = 3
        Me.qdpRangeFrom.TabStop = False
        Me.qdpRangeFrom.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'ucRCA730
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA730"
        Me.Size = New System.Drawing.Size(388, 186)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlWarning As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlRange1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpRangeFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlColon As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpRangeTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
End Class
