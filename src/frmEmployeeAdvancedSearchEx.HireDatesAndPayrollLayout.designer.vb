Partial Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.TeltanorLabel36.WillDrawBorder = True
        Me.dtpTBExpirationDateStart.AssociateLabel = Nothing
        Me.dtpTBExpirationDateStart.AssociateLabelAutoSize = False
        Me.dtpTBExpirationDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpTBExpirationDateStart.AssociateLabelPadding = 0
        Me.dtpTBExpirationDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpTBExpirationDateStart.AssociateLabelText = Nothing
        Me.dtpTBExpirationDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTBExpirationDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpTBExpirationDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpTBExpirationDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpTBExpirationDateStart.Editable = True
        Me.dtpTBExpirationDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTBExpirationDateStart.HasAssociateLabel = False
        Me.dtpTBExpirationDateStart.Location = New System.Drawing.Point(47, 19)
        Me.dtpTBExpirationDateStart.Name = "dtpTBExpirationDateStart"
        Me.dtpTBExpirationDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpTBExpirationDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpTBExpirationDateStart.TabIndex = 0
        Me.dtpTBExpirationDateStart.TabStop = False
        Me.dtpTBExpirationDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpTBExpirationDateEnd.AssociateLabel = Nothing
        Me.dtpTBExpirationDateEnd.AssociateLabelAutoSize = False
        Me.dtpTBExpirationDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpTBExpirationDateEnd.AssociateLabelPadding = 0
        Me.dtpTBExpirationDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpTBExpirationDateEnd.AssociateLabelText = Nothing
        Me.dtpTBExpirationDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTBExpirationDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpTBExpirationDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpTBExpirationDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpTBExpirationDateEnd.Editable = True
        Me.dtpTBExpirationDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTBExpirationDateEnd.HasAssociateLabel = False
        Me.dtpTBExpirationDateEnd.Location = New System.Drawing.Point(47, 45)
        Me.dtpTBExpirationDateEnd.Name = "dtpTBExpirationDateEnd"
        Me.dtpTBExpirationDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpTBExpirationDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpTBExpirationDateEnd.TabIndex = 1
        Me.dtpTBExpirationDateEnd.TabStop = False
        Me.dtpTBExpirationDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.GroupBox3.Controls.Add(Me.dtpTerminationDateStart)
        Me.GroupBox3.Controls.Add(Me.dtpTerminationDateEnd)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel25)
        Me.GroupBox3.Controls.Add(Me.TeltanorLabel26)
        Me.GroupBox3.Location = New System.Drawing.Point(576, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Termination Date"
        Me.dtpTerminationDateStart.AssociateLabel = Nothing
        Me.dtpTerminationDateStart.AssociateLabelAutoSize = False
        Me.dtpTerminationDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpTerminationDateStart.AssociateLabelPadding = 0
        Me.dtpTerminationDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpTerminationDateStart.AssociateLabelText = Nothing
        Me.dtpTerminationDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTerminationDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpTerminationDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpTerminationDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpTerminationDateStart.Editable = True
        Me.dtpTerminationDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTerminationDateStart.HasAssociateLabel = False
        Me.dtpTerminationDateStart.Location = New System.Drawing.Point(47, 16)
        Me.dtpTerminationDateStart.Name = "dtpTerminationDateStart"
        Me.dtpTerminationDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpTerminationDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpTerminationDateStart.TabIndex = 0
        Me.dtpTerminationDateStart.TabStop = False
        Me.dtpTerminationDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpTerminationDateEnd.AssociateLabel = Nothing
        Me.dtpTerminationDateEnd.AssociateLabelAutoSize = False
        Me.dtpTerminationDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpTerminationDateEnd.AssociateLabelPadding = 0
        Me.dtpTerminationDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpTerminationDateEnd.AssociateLabelText = Nothing
        Me.dtpTerminationDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpTerminationDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpTerminationDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpTerminationDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpTerminationDateEnd.Editable = True
        Me.dtpTerminationDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTerminationDateEnd.HasAssociateLabel = False
        Me.dtpTerminationDateEnd.Location = New System.Drawing.Point(47, 42)
        Me.dtpTerminationDateEnd.Name = "dtpTerminationDateEnd"
        Me.dtpTerminationDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpTerminationDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpTerminationDateEnd.TabIndex = 1
        Me.dtpTerminationDateEnd.TabStop = False
        Me.dtpTerminationDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Location = New System.Drawing.Point(9, JOBCODE_BUFFER_LENGTH)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel25.TabIndex = 5
        Me.TeltanorLabel25.Text = "End :"
        Me.TeltanorLabel25.WillDrawBorder = True
        Me.TeltanorLabel26.AutoSize = True
        Me.TeltanorLabel26.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel26.BorderWidth = 1.3!
        Me.TeltanorLabel26.Location = New System.Drawing.Point(6, 20)
        Me.TeltanorLabel26.Name = "TeltanorLabel26"
        Me.TeltanorLabel26.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel26.TabIndex = 2
        Me.TeltanorLabel26.Text = "Start :"
        Me.TeltanorLabel26.WillDrawBorder = True
        Me.GroupBox4.Controls.Add(Me.dtpRehireDateStart)
        Me.GroupBox4.Controls.Add(Me.dtpRehireDateEnd)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel27)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel28)
        Me.GroupBox4.Location = New System.Drawing.Point(386, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Rehire Date"
        Me.dtpRehireDateStart.AssociateLabel = Nothing
        Me.dtpRehireDateStart.AssociateLabelAutoSize = False
        Me.dtpRehireDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpRehireDateStart.AssociateLabelPadding = 0
        Me.dtpRehireDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpRehireDateStart.AssociateLabelText = Nothing
        Me.dtpRehireDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpRehireDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpRehireDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpRehireDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpRehireDateStart.Editable = True
        Me.dtpRehireDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRehireDateStart.HasAssociateLabel = False
        Me.dtpRehireDateStart.Location = New System.Drawing.Point(47, 16)
        Me.dtpRehireDateStart.Name = "dtpRehireDateStart"
        Me.dtpRehireDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpRehireDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpRehireDateStart.TabIndex = 0
        Me.dtpRehireDateStart.TabStop = False
        Me.dtpRehireDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpRehireDateEnd.AssociateLabel = Nothing
        Me.dtpRehireDateEnd.AssociateLabelAutoSize = False
        Me.dtpRehireDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpRehireDateEnd.AssociateLabelPadding = 0
        Me.dtpRehireDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpRehireDateEnd.AssociateLabelText = Nothing
        Me.dtpRehireDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpRehireDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpRehireDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpRehireDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpRehireDateEnd.Editable = True
        Me.dtpRehireDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRehireDateEnd.HasAssociateLabel = False
        Me.dtpRehireDateEnd.Location = New System.Drawing.Point(47, 42)
        Me.dtpRehireDateEnd.Name = "dtpRehireDateEnd"
        Me.dtpRehireDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpRehireDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpRehireDateEnd.TabIndex = 1
        Me.dtpRehireDateEnd.TabStop = False
        Me.dtpRehireDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.TeltanorLabel27.AutoSize = True
        Me.TeltanorLabel27.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel27.BorderWidth = 1.3!
        Me.TeltanorLabel27.Location = New System.Drawing.Point(9, JOBCODE_BUFFER_LENGTH)
        Me.TeltanorLabel27.Name = "TeltanorLabel27"
        Me.TeltanorLabel27.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel27.TabIndex = 5
        Me.TeltanorLabel27.Text = "End :"
        Me.TeltanorLabel27.WillDrawBorder = True
        Me.TeltanorLabel28.AutoSize = True
        Me.TeltanorLabel28.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel28.BorderWidth = 1.3!
        Me.TeltanorLabel28.Location = New System.Drawing.Point(6, 20)
        Me.TeltanorLabel28.Name = "TeltanorLabel28"
        Me.TeltanorLabel28.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel28.TabIndex = 2
        Me.TeltanorLabel28.Text = "Start :"
        Me.TeltanorLabel28.WillDrawBorder = True
        Me.GroupBox2.Controls.Add(Me.dtpOriginalHireDateStart)
        Me.GroupBox2.Controls.Add(Me.dtpOriginalHireDateEnd)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel23)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel24)
        Me.GroupBox2.Location = New System.Drawing.Point(203, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Original Hire Date"
        Me.dtpOriginalHireDateStart.AssociateLabel = Nothing
        Me.dtpOriginalHireDateStart.AssociateLabelAutoSize = False
        Me.dtpOriginalHireDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpOriginalHireDateStart.AssociateLabelPadding = 0
        Me.dtpOriginalHireDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpOriginalHireDateStart.AssociateLabelText = Nothing
        Me.dtpOriginalHireDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpOriginalHireDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpOriginalHireDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpOriginalHireDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpOriginalHireDateStart.Editable = True
        Me.dtpOriginalHireDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOriginalHireDateStart.HasAssociateLabel = False
        Me.dtpOriginalHireDateStart.Location = New System.Drawing.Point(47, 16)
        Me.dtpOriginalHireDateStart.Name = "dtpOriginalHireDateStart"
        Me.dtpOriginalHireDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpOriginalHireDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpOriginalHireDateStart.TabIndex = 0
        Me.dtpOriginalHireDateStart.TabStop = False
        Me.dtpOriginalHireDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpOriginalHireDateEnd.AssociateLabel = Nothing
        Me.dtpOriginalHireDateEnd.AssociateLabelAutoSize = False
        Me.dtpOriginalHireDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpOriginalHireDateEnd.AssociateLabelPadding = 0
        Me.dtpOriginalHireDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpOriginalHireDateEnd.AssociateLabelText = Nothing
        Me.dtpOriginalHireDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpOriginalHireDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpOriginalHireDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpOriginalHireDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpOriginalHireDateEnd.Editable = True
        Me.dtpOriginalHireDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOriginalHireDateEnd.HasAssociateLabel = False
        Me.dtpOriginalHireDateEnd.Location = New System.Drawing.Point(47, 42)
        Me.dtpOriginalHireDateEnd.Name = "dtpOriginalHireDateEnd"
        Me.dtpOriginalHireDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpOriginalHireDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpOriginalHireDateEnd.TabIndex = 1
        Me.dtpOriginalHireDateEnd.TabStop = False
        Me.dtpOriginalHireDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(9, JOBCODE_BUFFER_LENGTH)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel23.TabIndex = 5
        Me.TeltanorLabel23.Text = "End :"
        Me.TeltanorLabel23.WillDrawBorder = True
        Me.TeltanorLabel24.AutoSize = True
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = 1.3!
        Me.TeltanorLabel24.Location = New System.Drawing.Point(6, 20)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel24.TabIndex = 2
        Me.TeltanorLabel24.Text = "Start :"
        Me.TeltanorLabel24.WillDrawBorder = True
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel22)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel21)
        Me.GroupBox1.Controls.Add(Me.dtpHireDateStart)
        Me.GroupBox1.Controls.Add(Me.dtpHireDateEnd)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Hire Date"
        Me.TeltanorLabel22.AutoSize = True
        Me.TeltanorLabel22.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel22.BorderWidth = 1.3!
        Me.TeltanorLabel22.Location = New System.Drawing.Point(9, 49)
        Me.TeltanorLabel22.Name = "TeltanorLabel22"
        Me.TeltanorLabel22.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel22.TabIndex = 5
        Me.TeltanorLabel22.Text = "End :"
        Me.TeltanorLabel22.WillDrawBorder = True
        Me.TeltanorLabel21.AutoSize = True
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = 1.3!
        Me.TeltanorLabel21.Location = New System.Drawing.Point(6, 23)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel21.TabIndex = 2
        Me.TeltanorLabel21.Text = "Start :"
        Me.TeltanorLabel21.WillDrawBorder = True
        Me.dtpHireDateStart.AssociateLabel = Nothing
        Me.dtpHireDateStart.AssociateLabelAutoSize = False
        Me.dtpHireDateStart.AssociateLabelHighlightOnFocus = False
        Me.dtpHireDateStart.AssociateLabelPadding = 0
        Me.dtpHireDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpHireDateStart.AssociateLabelText = Nothing
        Me.dtpHireDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpHireDateStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpHireDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpHireDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpHireDateStart.Editable = True
        Me.dtpHireDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHireDateStart.HasAssociateLabel = False
        Me.dtpHireDateStart.Location = New System.Drawing.Point(47, 19)
        Me.dtpHireDateStart.Name = "dtpHireDateStart"
        Me.dtpHireDateStart.Size = New System.Drawing.Size(106, 20)
        Me.dtpHireDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpHireDateStart.TabIndex = 0
        Me.dtpHireDateStart.TabStop = False
        Me.dtpHireDateStart.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpHireDateEnd.AssociateLabel = Nothing
        Me.dtpHireDateEnd.AssociateLabelAutoSize = False
        Me.dtpHireDateEnd.AssociateLabelHighlightOnFocus = False
        Me.dtpHireDateEnd.AssociateLabelPadding = 0
        Me.dtpHireDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.dtpHireDateEnd.AssociateLabelText = Nothing
        Me.dtpHireDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpHireDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpHireDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.dtpHireDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.dtpHireDateEnd.Editable = True
        Me.dtpHireDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHireDateEnd.HasAssociateLabel = False
        Me.dtpHireDateEnd.Location = New System.Drawing.Point(47, 45)
        Me.dtpHireDateEnd.Name = "dtpHireDateEnd"
        Me.dtpHireDateEnd.Size = New System.Drawing.Size(106, 20)
        Me.dtpHireDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.dtpHireDateEnd.TabIndex = 1
        Me.dtpHireDateEnd.TabStop = False
        Me.dtpHireDateEnd.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.tpPayroll.BackColor = System.Drawing.SystemColors.Control
        Me.tpPayroll.Controls.Add(Me.cmbPayLocOP)
        Me.tpPayroll.Controls.Add(Me.GroupBox13)
        Me.tpPayroll.Controls.Add(Me.cmbDPOOP)
        Me.tpPayroll.Controls.Add(Me.cmbStatDedProfileOP)
        Me.tpPayroll.Controls.Add(Me.cmbBankTRTypeOP)
        Me.tpPayroll.Controls.Add(Me.cmbPayScheduleOP)
        Me.tpPayroll.Controls.Add(Me.cmbControlGrpOP)
        Me.tpPayroll.Controls.Add(Me.TeltanorLabel73)
        Me.tpPayroll.Controls.Add(Me.cmbRetSysOP)
        Me.tpPayroll.Controls.Add(Me.cmbPayCodeOP)
        Me.tpPayroll.Controls.Add(Me.txtBankABANumber)
        Me.tpPayroll.Controls.Add(Me.GroupBox15)
        Me.tpPayroll.Controls.Add(Me.ucDPO)
        Me.tpPayroll.Controls.Add(Me.ucStatDedProfile)
        Me.tpPayroll.Controls.Add(Me.ucPaySchedule)
        Me.tpPayroll.Controls.Add(Me.ucBankTRType)
        Me.tpPayroll.Controls.Add(Me.ucControlGroup)
        Me.tpPayroll.Controls.Add(Me.ucPayLocation)
        Me.tpPayroll.Controls.Add(Me.ucRetSys)
        Me.tpPayroll.Controls.Add(Me.ucPayCode)
        Me.tpPayroll.Location = New System.Drawing.Point(4, 22)
        Me.tpPayroll.Name = "tpPayroll"
        Me.tpPayroll.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPayroll.Size = New System.Drawing.Size(1022, 492)
        Me.tpPayroll.TabIndex = 2
        Me.tpPayroll.Text = "Payroll"
        Me.cmbPayLocOP.AssociateLabel = Nothing
        Me.cmbPayLocOP.AssociateLabelAutoSize = False
        Me.cmbPayLocOP.AssociateLabelHighlightOnFocus = False
        Me.cmbPayLocOP.AssociateLabelPadding = 0
        Me.cmbPayLocOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbPayLocOP.AssociateLabelText = Nothing
        Me.cmbPayLocOP.BackColor = System.Drawing.Color.White
        Me.cmbPayLocOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPayLocOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayLocOP.Editable = True
        Me.cmbPayLocOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayLocOP.FormattingEnabled = True
        Me.cmbPayLocOP.GrowOnGotFocus = False
        Me.cmbPayLocOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbPayLocOP.HasAssociateLabel = False
        Me.cmbPayLocOP.IsMasterFile = False
        Me.cmbPayLocOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbPayLocOP.Location = New System.Drawing.Point(6, 19)
        Me.cmbPayLocOP.Name = "cmbPayLocOP"
        Me.cmbPayLocOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbPayLocOP.TabIndex = 0
        Me.GroupBox13.Controls.Add(Me.qdtDatePaid)
        Me.GroupBox13.Controls.Add(Me.ucPayName)
        Me.GroupBox13.Controls.Add(Me.TeltanorLabel82)
        Me.GroupBox13.Location = New System.Drawing.Point(142, 268)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(268, 179)
        Me.GroupBox13.TabIndex = 17
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Payroll Select"
        Me.qdtDatePaid.AssociateLabel = Nothing
        Me.qdtDatePaid.AssociateLabelAutoSize = False
        Me.qdtDatePaid.AssociateLabelHighlightOnFocus = False
        Me.qdtDatePaid.AssociateLabelPadding = 0
        Me.qdtDatePaid.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.qdtDatePaid.AssociateLabelText = Nothing
        Me.qdtDatePaid.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtDatePaid.CustomFormat = "MM/dd/yyyy"
        Me.qdtDatePaid.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.doTodaysDate
        Me.qdtDatePaid.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Date_10
        Me.qdtDatePaid.Editable = True
        Me.qdtDatePaid.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtDatePaid.HasAssociateLabel = False
        Me.qdtDatePaid.Location = New System.Drawing.Point(168, 70)
        Me.qdtDatePaid.Name = "qdtDatePaid"
        Me.qdtDatePaid.Size = New System.Drawing.Size(88, 20)
        Me.qdtDatePaid.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.dpsDefault
        Me.qdtDatePaid.TabIndex = 1
        Me.qdtDatePaid.TabStop = False
        Me.qdtDatePaid.Value = New Date(2010, 11, 10, 0, 0, 0, 0)
        Me.ucPayName.Count = 1
        Me.ucPayName.CurrDataTable = Nothing
        Me.ucPayName.CurrSelectionType = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucPayName.CurrSortMode = TELNEZA.frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucPayName.Location = New System.Drawing.Point(51, 38)
        Me.ucPayName.Name = "ucPayName"
        Me.ucPayName.Size = New System.Drawing.Size(196, 26)
        Me.ucPayName.TabIndex = 0
        Me.TeltanorLabel82.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel82.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel82.BorderWidth = 1.3!
        Me.TeltanorLabel82.Location = New System.Drawing.Point(24, 74)
        Me.TeltanorLabel82.Name = "TeltanorLabel82"
        Me.TeltanorLabel82.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel82.Size = New System.Drawing.Size(138, 13)
        Me.TeltanorLabel82.TabIndex = 111
        Me.TeltanorLabel82.Text = "Date paid for payroll select :"
        Me.TeltanorLabel82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel82.WillDrawBorder = True
        Me.cmbDPOOP.AssociateLabel = Nothing
        Me.cmbDPOOP.AssociateLabelAutoSize = False
        Me.cmbDPOOP.AssociateLabelHighlightOnFocus = False
        Me.cmbDPOOP.AssociateLabelPadding = 0
        Me.cmbDPOOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbDPOOP.AssociateLabelText = Nothing
        Me.cmbDPOOP.BackColor = System.Drawing.Color.White
        Me.cmbDPOOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbDPOOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDPOOP.Editable = True
        Me.cmbDPOOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDPOOP.FormattingEnabled = True
        Me.cmbDPOOP.GrowOnGotFocus = False
        Me.cmbDPOOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbDPOOP.HasAssociateLabel = False
        Me.cmbDPOOP.IsMasterFile = False
        Me.cmbDPOOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbDPOOP.Location = New System.Drawing.Point(6, 225)
        Me.cmbDPOOP.Name = "cmbDPOOP"
        Me.cmbDPOOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbDPOOP.TabIndex = 15
        Me.cmbStatDedProfileOP.AssociateLabel = Nothing
        Me.cmbStatDedProfileOP.AssociateLabelAutoSize = False
        Me.cmbStatDedProfileOP.AssociateLabelHighlightOnFocus = False
        Me.cmbStatDedProfileOP.AssociateLabelPadding = 0
        Me.cmbStatDedProfileOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbStatDedProfileOP.AssociateLabelText = Nothing
        Me.cmbStatDedProfileOP.BackColor = System.Drawing.Color.White
        Me.cmbStatDedProfileOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbStatDedProfileOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatDedProfileOP.Editable = True
        Me.cmbStatDedProfileOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatDedProfileOP.FormattingEnabled = True
        Me.cmbStatDedProfileOP.GrowOnGotFocus = False
        Me.cmbStatDedProfileOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbStatDedProfileOP.HasAssociateLabel = False
        Me.cmbStatDedProfileOP.IsMasterFile = False
        Me.cmbStatDedProfileOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbStatDedProfileOP.Location = New System.Drawing.Point(6, 196)
        Me.cmbStatDedProfileOP.Name = "cmbStatDedProfileOP"
        Me.cmbStatDedProfileOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbStatDedProfileOP.TabIndex = 13
        Me.cmbBankTRTypeOP.AssociateLabel = Nothing
        Me.cmbBankTRTypeOP.AssociateLabelAutoSize = False
        Me.cmbBankTRTypeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbBankTRTypeOP.AssociateLabelPadding = 0
        Me.cmbBankTRTypeOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbBankTRTypeOP.AssociateLabelText = Nothing
        Me.cmbBankTRTypeOP.BackColor = System.Drawing.Color.White
        Me.cmbBankTRTypeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbBankTRTypeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankTRTypeOP.Editable = True
        Me.cmbBankTRTypeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBankTRTypeOP.FormattingEnabled = True
        Me.cmbBankTRTypeOP.GrowOnGotFocus = False
        Me.cmbBankTRTypeOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbBankTRTypeOP.HasAssociateLabel = False
        Me.cmbBankTRTypeOP.IsMasterFile = False
        Me.cmbBankTRTypeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbBankTRTypeOP.Location = New System.Drawing.Point(6, 135)
        Me.cmbBankTRTypeOP.Name = "cmbBankTRTypeOP"
        Me.cmbBankTRTypeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbBankTRTypeOP.TabIndex = 8
        Me.cmbPayScheduleOP.AssociateLabel = Nothing
        Me.cmbPayScheduleOP.AssociateLabelAutoSize = False
        Me.cmbPayScheduleOP.AssociateLabelHighlightOnFocus = False
        Me.cmbPayScheduleOP.AssociateLabelPadding = 0
        Me.cmbPayScheduleOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbPayScheduleOP.AssociateLabelText = Nothing
        Me.cmbPayScheduleOP.BackColor = System.Drawing.Color.White
        Me.cmbPayScheduleOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPayScheduleOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayScheduleOP.Editable = True
        Me.cmbPayScheduleOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayScheduleOP.FormattingEnabled = True
        Me.cmbPayScheduleOP.GrowOnGotFocus = False
        Me.cmbPayScheduleOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbPayScheduleOP.HasAssociateLabel = False
        Me.cmbPayScheduleOP.IsMasterFile = False
        Me.cmbPayScheduleOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbPayScheduleOP.Location = New System.Drawing.Point(6, 167)
        Me.cmbPayScheduleOP.Name = "cmbPayScheduleOP"
        Me.cmbPayScheduleOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbPayScheduleOP.TabIndex = 11
        Me.cmbControlGrpOP.AssociateLabel = Nothing
        Me.cmbControlGrpOP.AssociateLabelAutoSize = False
        Me.cmbControlGrpOP.AssociateLabelHighlightOnFocus = False
        Me.cmbControlGrpOP.AssociateLabelPadding = 0
        Me.cmbControlGrpOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbControlGrpOP.AssociateLabelText = Nothing
        Me.cmbControlGrpOP.BackColor = System.Drawing.Color.White
        Me.cmbControlGrpOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbControlGrpOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlGrpOP.Editable = True
        Me.cmbControlGrpOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControlGrpOP.FormattingEnabled = True
        Me.cmbControlGrpOP.GrowOnGotFocus = False
        Me.cmbControlGrpOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbControlGrpOP.HasAssociateLabel = False
        Me.cmbControlGrpOP.IsMasterFile = False
        Me.cmbControlGrpOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbControlGrpOP.Location = New System.Drawing.Point(6, 77)
        Me.cmbControlGrpOP.Name = "cmbControlGrpOP"
        Me.cmbControlGrpOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbControlGrpOP.TabIndex = 4
        Me.TeltanorLabel73.AutoSize = True
        Me.TeltanorLabel73.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel73.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel73.BorderWidth = 1.3!
        Me.TeltanorLabel73.Location = New System.Drawing.Point(566, 139)
        Me.TeltanorLabel73.Name = "TeltanorLabel73"
        Me.TeltanorLabel73.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel73.Size = New System.Drawing.Size(102, 13)
        Me.TeltanorLabel73.TabIndex = 91
        Me.TeltanorLabel73.Text = "Bank ABA Number :"
        Me.TeltanorLabel73.WillDrawBorder = True
        Me.cmbRetSysOP.AssociateLabel = Nothing
        Me.cmbRetSysOP.AssociateLabelAutoSize = False
        Me.cmbRetSysOP.AssociateLabelHighlightOnFocus = False
        Me.cmbRetSysOP.AssociateLabelPadding = 0
        Me.cmbRetSysOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbRetSysOP.AssociateLabelText = Nothing
        Me.cmbRetSysOP.BackColor = System.Drawing.Color.White
        Me.cmbRetSysOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRetSysOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetSysOP.Editable = True
        Me.cmbRetSysOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRetSysOP.FormattingEnabled = True
        Me.cmbRetSysOP.GrowOnGotFocus = False
        Me.cmbRetSysOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbRetSysOP.HasAssociateLabel = False
        Me.cmbRetSysOP.IsMasterFile = False
        Me.cmbRetSysOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbRetSysOP.Location = New System.Drawing.Point(6, 106)
        Me.cmbRetSysOP.Name = "cmbRetSysOP"
        Me.cmbRetSysOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbRetSysOP.TabIndex = 6
        Me.cmbPayCodeOP.AssociateLabel = Nothing
        Me.cmbPayCodeOP.AssociateLabelAutoSize = False
        Me.cmbPayCodeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbPayCodeOP.AssociateLabelPadding = 0
        Me.cmbPayCodeOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.cmbPayCodeOP.AssociateLabelText = Nothing
        Me.cmbPayCodeOP.BackColor = System.Drawing.Color.White
        Me.cmbPayCodeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPayCodeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayCodeOP.Editable = True
        Me.cmbPayCodeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayCodeOP.FormattingEnabled = True
        Me.cmbPayCodeOP.GrowOnGotFocus = False
        Me.cmbPayCodeOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.doNotGrow
        Me.cmbPayCodeOP.HasAssociateLabel = False
        Me.cmbPayCodeOP.IsMasterFile = False
        Me.cmbPayCodeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbPayCodeOP.Location = New System.Drawing.Point(6, 48)
        Me.cmbPayCodeOP.Name = "cmbPayCodeOP"
        Me.cmbPayCodeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbPayCodeOP.TabIndex = 2
        Me.txtBankABANumber.AllowNegativeNumbers = False
        Me.txtBankABANumber.AssociateLabel = Nothing
        Me.txtBankABANumber.AssociateLabelAutoSize = False
        Me.txtBankABANumber.AssociateLabelHighlightOnFocus = False
        Me.txtBankABANumber.AssociateLabelPadding = 0
        Me.txtBankABANumber.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToLeft
        Me.txtBankABANumber.AssociateLabelText = Nothing
        Me.txtBankABANumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBankABANumber.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBankABANumber.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBankABANumber.ChangeBackColorOnFocus = True
        Me.txtBankABANumber.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.GeneralText
        Me.txtBankABANumber.Editable = True
        Me.txtBankABANumber.EnforceLowerCase = False
        Me.txtBankABANumber.EnforceNormalCase = False
        Me.txtBankABANumber.EnforceUpperCase = False
        Me.txtBankABANumber.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankABANumber.HasAssociateLabel = False
        Me.txtBankABANumber.Location = New System.Drawing.Point(674, 135)
        Me.txtBankABANumber.MaxLength = 10
        Me.txtBankABANumber.MoneyPrecision = 2
        Me.txtBankABANumber.Name = "txtBankABANumber"
        Me.txtBankABANumber.Size = New System.Drawing.Size(76, 21)
        Me.txtBankABANumber.TabIndex = 10
        Me.GroupBox15.Controls.Add(Me.mskLocalExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskLocalExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskCityExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskCityExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskCountyExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskCountyExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskStateExemptionRangeTo)
        Me.GroupBox15.Controls.Add(Me.mskStateExemptionRangeFrom)
        Me.GroupBox15.Controls.Add(Me.mskFederalExemptionRangeTo)
    End Sub

End Class
