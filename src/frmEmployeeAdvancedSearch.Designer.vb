Partial Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeAdvancedSearch))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbClearFields = New System.Windows.Forms.ToolStripButton
        Me.tsbPerformSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSaveSettings = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteSettings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSortByCode = New System.Windows.Forms.ToolStripButton
        Me.tsbSortByName = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tscmbSavedSearches = New System.Windows.Forms.ToolStripComboBox
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClearFields = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPerformSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSaveSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmSortByCode = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSortByName = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.tabSearch = New System.Windows.Forms.TabControl
        Me.tpGeneralInfo = New System.Windows.Forms.TabPage
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.cmbTerminationReason = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel20 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbBargainingUnit = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbJobCategory = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbWorkLocation = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel16 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbEthnicCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mskHomePhone = New System.Windows.Forms.MaskedTextBox
        Me.cmbState = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbTerminated = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbLeaveGroup = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbReportCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbJobCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbEmpType = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mskExtensionWork = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mskPhoneWork = New System.Windows.Forms.MaskedTextBox
        Me.txtZIP = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtCity = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.txtStreetAddress = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.tpDates = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.mskAnnBaseDateMDEnd = New System.Windows.Forms.MaskedTextBox
        Me.mskAnnBaseDateMDStart = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel51 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel52 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel53 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel54 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpAnnBaseDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpAnnBaseDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.grp13 = New System.Windows.Forms.GroupBox
        Me.mskLongBaseDateMDEnd = New System.Windows.Forms.MaskedTextBox
        Me.mskLongBaseDateMDStart = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel47 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel48 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel49 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel50 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpLongBaseDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpLongBaseDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.mskBirthDateMDEnd = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel45 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel46 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.mskBirthDateMDStart = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel38 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpBirthDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpBirthDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.dtpMiscDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpMiscDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel39 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel40 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.dtpPSeniorityDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpPSeniorityDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel41 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel42 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel43 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel44 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpSeniorityDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpSeniorityDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.dtpLastCheckDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpLastCheckDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel29 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel30 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.dtpEvaluationDueDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpEvaluationDueDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel31 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel32 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.dtpFingerprintDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpFingerprintDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel33 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpTBExpirationDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpTBExpirationDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dtpTerminationDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpTerminationDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dtpRehireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpRehireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel27 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel28 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dtpOriginalHireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpOriginalHireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel22 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.dtpHireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.dtpHireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.tpPayroll = New System.Windows.Forms.TabPage
        Me.txtBankABANumber = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel73 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.mskLocalExemptionRangeTo = New System.Windows.Forms.MaskedTextBox
        Me.mskLocalExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox
        Me.mskCityExemptionRangeTo = New System.Windows.Forms.MaskedTextBox
        Me.mskCityExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox
        Me.mskCountyExemptionRangeTo = New System.Windows.Forms.MaskedTextBox
        Me.mskCountyExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox
        Me.mskStateExemptionRangeTo = New System.Windows.Forms.MaskedTextBox
        Me.mskStateExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox
        Me.mskFederalExemptionRangeTo = New System.Windows.Forms.MaskedTextBox
        Me.mskFederalExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox
        Me.TeltanorLabel71 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbLocalExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtLocalStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel72 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel69 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbCityExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtCityStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel70 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel67 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbCountyExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtCountyStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel68 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel65 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbStateExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtStateStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel66 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel64 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbFederalExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.txtFederalStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel63 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel62 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel61 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel60 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbBankTransactionType = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel55 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbRetirementSystem = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel56 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbControlGroup = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel57 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbPayCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel58 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.cmbPayLocation = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel59 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.ToolStrip1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.tpGeneralInfo.SuspendLayout()
        Me.tpDates.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.grp13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpPayroll.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClearFields, Me.tsbPerformSearch, Me.ToolStripSeparator4, Me.tsbSaveSettings, Me.tsbDeleteSettings, Me.ToolStripSeparator5, Me.tsbSortByCode, Me.tsbSortByName, Me.ToolStripSeparator6, Me.tsbExit, Me.ToolStripSeparator7, Me.tsbPrintScreen, Me.ToolStripSeparator8, Me.ToolStripLabel1, Me.tscmbSavedSearches})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(821, 31)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbClearFields
        '
        Me.tsbClearFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearFields.Image = CType(resources.GetObject("tsbClearFields.Image"), System.Drawing.Image)
        Me.tsbClearFields.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearFields.Name = "tsbClearFields"
        Me.tsbClearFields.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearFields.Text = "Clear Fields [Ctrl+F]"
        '
        'tsbPerformSearch
        '
        Me.tsbPerformSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPerformSearch.Image = CType(resources.GetObject("tsbPerformSearch.Image"), System.Drawing.Image)
        Me.tsbPerformSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPerformSearch.Name = "tsbPerformSearch"
        Me.tsbPerformSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbPerformSearch.Text = "Perform Search [F3]"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSaveSettings
        '
        Me.tsbSaveSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveSettings.Image = CType(resources.GetObject("tsbSaveSettings.Image"), System.Drawing.Image)
        Me.tsbSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveSettings.Name = "tsbSaveSettings"
        Me.tsbSaveSettings.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveSettings.Text = "Save Settings [F9]"
        '
        'tsbDeleteSettings
        '
        Me.tsbDeleteSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteSettings.Image = CType(resources.GetObject("tsbDeleteSettings.Image"), System.Drawing.Image)
        Me.tsbDeleteSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteSettings.Name = "tsbDeleteSettings"
        Me.tsbDeleteSettings.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteSettings.Text = "Delete Settings [Ctrl+F8]"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSortByCode
        '
        Me.tsbSortByCode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSortByCode.Image = CType(resources.GetObject("tsbSortByCode.Image"), System.Drawing.Image)
        Me.tsbSortByCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByCode.Name = "tsbSortByCode"
        Me.tsbSortByCode.Size = New System.Drawing.Size(28, 28)
        Me.tsbSortByCode.Text = "Sort by Code [Ctrl+D]"
        '
        'tsbSortByName
        '
        Me.tsbSortByName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSortByName.Image = CType(resources.GetObject("tsbSortByName.Image"), System.Drawing.Image)
        Me.tsbSortByName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByName.Name = "tsbSortByName"
        Me.tsbSortByName.Size = New System.Drawing.Size(28, 28)
        Me.tsbSortByName.Text = "Sort by Name [Ctrl+N]"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(28, 28)
        Me.tsbExit.Text = "Exit [F12]"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "Print Screen [F11]"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 28)
        Me.ToolStripLabel1.Text = "Saved Searches"
        '
        'tscmbSavedSearches
        '
        Me.tscmbSavedSearches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscmbSavedSearches.Name = "tscmbSavedSearches"
        Me.tscmbSavedSearches.Size = New System.Drawing.Size(121, 31)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(821, 24)
        Me.mnuMain.TabIndex = 4
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(117, 22)
        Me.tsmExit.Text = "E&xit"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClearFields, Me.tsmPerformSearch, Me.ToolStripSeparator1, Me.tsmSaveSettings, Me.tsmDeleteSettings, Me.ToolStripSeparator2, Me.tsmSortByCode, Me.tsmSortByName, Me.ToolStripSeparator3, Me.tsmPrintScreen})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmClearFields
        '
        Me.tsmClearFields.Name = "tsmClearFields"
        Me.tsmClearFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmClearFields.Size = New System.Drawing.Size(198, 22)
        Me.tsmClearFields.Text = "Clear Fields"
        '
        'tsmPerformSearch
        '
        Me.tsmPerformSearch.Name = "tsmPerformSearch"
        Me.tsmPerformSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmPerformSearch.Size = New System.Drawing.Size(198, 22)
        Me.tsmPerformSearch.Text = "Perform Search"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'tsmSaveSettings
        '
        Me.tsmSaveSettings.Name = "tsmSaveSettings"
        Me.tsmSaveSettings.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveSettings.Size = New System.Drawing.Size(198, 22)
        Me.tsmSaveSettings.Text = "Save Settings"
        '
        'tsmDeleteSettings
        '
        Me.tsmDeleteSettings.Name = "tsmDeleteSettings"
        Me.tsmDeleteSettings.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteSettings.Size = New System.Drawing.Size(198, 22)
        Me.tsmDeleteSettings.Text = "Delete Settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        'tsmSortByCode
        '
        Me.tsmSortByCode.Name = "tsmSortByCode"
        Me.tsmSortByCode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmSortByCode.Size = New System.Drawing.Size(198, 22)
        Me.tsmSortByCode.Text = "Sort by Code"
        '
        'tsmSortByName
        '
        Me.tsmSortByName.Name = "tsmSortByName"
        Me.tsmSortByName.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSortByName.Size = New System.Drawing.Size(198, 22)
        Me.tsmSortByName.Text = "Sort by Name"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(198, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'grp1
        '
        Me.grp1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp1.Controls.Add(Me.tabSearch)
        Me.grp1.Location = New System.Drawing.Point(12, 76)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(797, 496)
        Me.grp1.TabIndex = 6
        Me.grp1.TabStop = False
        '
        'tabSearch
        '
        Me.tabSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSearch.Controls.Add(Me.tpGeneralInfo)
        Me.tabSearch.Controls.Add(Me.tpDates)
        Me.tabSearch.Controls.Add(Me.tpPayroll)
        Me.tabSearch.Location = New System.Drawing.Point(20, 30)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.SelectedIndex = 0
        Me.tabSearch.Size = New System.Drawing.Size(762, 450)
        Me.tabSearch.TabIndex = 0
        '
        'tpGeneralInfo
        '
        Me.tpGeneralInfo.BackColor = System.Drawing.SystemColors.Control
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel1)
        Me.tpGeneralInfo.Controls.Add(Me.txtName)
        Me.tpGeneralInfo.Controls.Add(Me.cmbTerminationReason)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel20)
        Me.tpGeneralInfo.Controls.Add(Me.cmbBargainingUnit)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel14)
        Me.tpGeneralInfo.Controls.Add(Me.cmbJobCategory)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel15)
        Me.tpGeneralInfo.Controls.Add(Me.cmbWorkLocation)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel16)
        Me.tpGeneralInfo.Controls.Add(Me.cmbEthnicCode)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel17)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel13)
        Me.tpGeneralInfo.Controls.Add(Me.mskHomePhone)
        Me.tpGeneralInfo.Controls.Add(Me.cmbState)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel12)
        Me.tpGeneralInfo.Controls.Add(Me.cmbGender)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel11)
        Me.tpGeneralInfo.Controls.Add(Me.cmbTerminated)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel10)
        Me.tpGeneralInfo.Controls.Add(Me.cmbLeaveGroup)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel9)
        Me.tpGeneralInfo.Controls.Add(Me.cmbReportCode)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel8)
        Me.tpGeneralInfo.Controls.Add(Me.cmbJobCode)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel7)
        Me.tpGeneralInfo.Controls.Add(Me.cmbEmpType)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel6)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel19)
        Me.tpGeneralInfo.Controls.Add(Me.mskExtensionWork)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel18)
        Me.tpGeneralInfo.Controls.Add(Me.mskPhoneWork)
        Me.tpGeneralInfo.Controls.Add(Me.txtZIP)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel5)
        Me.tpGeneralInfo.Controls.Add(Me.txtCity)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel4)
        Me.tpGeneralInfo.Controls.Add(Me.txtStreetAddress)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel3)
        Me.tpGeneralInfo.Controls.Add(Me.qcbDistricts)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel2)
        Me.tpGeneralInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneralInfo.Name = "tpGeneralInfo"
        Me.tpGeneralInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneralInfo.Size = New System.Drawing.Size(754, 424)
        Me.tpGeneralInfo.TabIndex = 0
        Me.tpGeneralInfo.Text = "General Information"
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel1.Location = New System.Drawing.Point(45, 77)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(41, 13)
        Me.TeltanorLabel1.TabIndex = 81
        Me.TeltanorLabel1.Text = "Name :"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AcceptsAll
        Me.txtName.Editable = True
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(96, 73)
        Me.txtName.MaxLength = 40
        Me.txtName.MoneyPrecision = CType(2, Byte)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(264, 21)
        Me.txtName.TabIndex = 1
        '
        'cmbTerminationReason
        '
        Me.cmbTerminationReason.AssociateLabel = Nothing
        Me.cmbTerminationReason.AssociateLabelAutoSize = False
        Me.cmbTerminationReason.AssociateLabelHighlightOnFocus = False
        Me.cmbTerminationReason.AssociateLabelPadding = 0
        Me.cmbTerminationReason.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbTerminationReason.AssociateLabelText = Nothing
        Me.cmbTerminationReason.BackColor = System.Drawing.Color.White
        Me.cmbTerminationReason.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTerminationReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminationReason.Editable = True
        Me.cmbTerminationReason.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerminationReason.FormattingEnabled = True
        Me.cmbTerminationReason.GrowOnGotFocus = False
        Me.cmbTerminationReason.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbTerminationReason.HasAssociateLabel = False
        Me.cmbTerminationReason.IsMasterFile = False
        Me.cmbTerminationReason.Location = New System.Drawing.Point(474, 299)
        Me.cmbTerminationReason.Name = "cmbTerminationReason"
        Me.cmbTerminationReason.Size = New System.Drawing.Size(264, 23)
        Me.cmbTerminationReason.TabIndex = 19
        '
        'TeltanorLabel20
        '
        Me.TeltanorLabel20.AutoSize = True
        Me.TeltanorLabel20.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel20.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel20.Location = New System.Drawing.Point(360, 303)
        Me.TeltanorLabel20.Name = "TeltanorLabel20"
        Me.TeltanorLabel20.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.Size = New System.Drawing.Size(108, 13)
        Me.TeltanorLabel20.TabIndex = 78
        Me.TeltanorLabel20.Text = "Termination Reason :"
        Me.TeltanorLabel20.WillDrawBorder = True
        '
        'cmbBargainingUnit
        '
        Me.cmbBargainingUnit.AssociateLabel = Nothing
        Me.cmbBargainingUnit.AssociateLabelAutoSize = False
        Me.cmbBargainingUnit.AssociateLabelHighlightOnFocus = False
        Me.cmbBargainingUnit.AssociateLabelPadding = 0
        Me.cmbBargainingUnit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbBargainingUnit.AssociateLabelText = Nothing
        Me.cmbBargainingUnit.BackColor = System.Drawing.Color.White
        Me.cmbBargainingUnit.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbBargainingUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBargainingUnit.Editable = True
        Me.cmbBargainingUnit.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBargainingUnit.FormattingEnabled = True
        Me.cmbBargainingUnit.GrowOnGotFocus = False
        Me.cmbBargainingUnit.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbBargainingUnit.HasAssociateLabel = False
        Me.cmbBargainingUnit.IsMasterFile = False
        Me.cmbBargainingUnit.Location = New System.Drawing.Point(474, 269)
        Me.cmbBargainingUnit.Name = "cmbBargainingUnit"
        Me.cmbBargainingUnit.Size = New System.Drawing.Size(264, 23)
        Me.cmbBargainingUnit.TabIndex = 18
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel14.Location = New System.Drawing.Point(383, 273)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(85, 13)
        Me.TeltanorLabel14.TabIndex = 76
        Me.TeltanorLabel14.Text = "Bargaining Unit :"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'cmbJobCategory
        '
        Me.cmbJobCategory.AssociateLabel = Nothing
        Me.cmbJobCategory.AssociateLabelAutoSize = False
        Me.cmbJobCategory.AssociateLabelHighlightOnFocus = False
        Me.cmbJobCategory.AssociateLabelPadding = 0
        Me.cmbJobCategory.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbJobCategory.AssociateLabelText = Nothing
        Me.cmbJobCategory.BackColor = System.Drawing.Color.White
        Me.cmbJobCategory.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbJobCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobCategory.Editable = True
        Me.cmbJobCategory.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobCategory.FormattingEnabled = True
        Me.cmbJobCategory.GrowOnGotFocus = False
        Me.cmbJobCategory.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbJobCategory.HasAssociateLabel = False
        Me.cmbJobCategory.IsMasterFile = False
        Me.cmbJobCategory.Location = New System.Drawing.Point(474, 240)
        Me.cmbJobCategory.Name = "cmbJobCategory"
        Me.cmbJobCategory.Size = New System.Drawing.Size(264, 23)
        Me.cmbJobCategory.TabIndex = 17
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.AutoSize = True
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel15.Location = New System.Drawing.Point(393, 244)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel15.TabIndex = 74
        Me.TeltanorLabel15.Text = "Job Category :"
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'cmbWorkLocation
        '
        Me.cmbWorkLocation.AssociateLabel = Nothing
        Me.cmbWorkLocation.AssociateLabelAutoSize = False
        Me.cmbWorkLocation.AssociateLabelHighlightOnFocus = False
        Me.cmbWorkLocation.AssociateLabelPadding = 0
        Me.cmbWorkLocation.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbWorkLocation.AssociateLabelText = Nothing
        Me.cmbWorkLocation.BackColor = System.Drawing.Color.White
        Me.cmbWorkLocation.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbWorkLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkLocation.Editable = True
        Me.cmbWorkLocation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWorkLocation.FormattingEnabled = True
        Me.cmbWorkLocation.GrowOnGotFocus = False
        Me.cmbWorkLocation.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbWorkLocation.HasAssociateLabel = False
        Me.cmbWorkLocation.IsMasterFile = False
        Me.cmbWorkLocation.Location = New System.Drawing.Point(474, 211)
        Me.cmbWorkLocation.Name = "cmbWorkLocation"
        Me.cmbWorkLocation.Size = New System.Drawing.Size(264, 23)
        Me.cmbWorkLocation.TabIndex = 16
        '
        'TeltanorLabel16
        '
        Me.TeltanorLabel16.AutoSize = True
        Me.TeltanorLabel16.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel16.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel16.Location = New System.Drawing.Point(385, 215)
        Me.TeltanorLabel16.Name = "TeltanorLabel16"
        Me.TeltanorLabel16.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.Size = New System.Drawing.Size(83, 13)
        Me.TeltanorLabel16.TabIndex = 72
        Me.TeltanorLabel16.Text = "Work Location :"
        Me.TeltanorLabel16.WillDrawBorder = True
        '
        'cmbEthnicCode
        '
        Me.cmbEthnicCode.AssociateLabel = Nothing
        Me.cmbEthnicCode.AssociateLabelAutoSize = False
        Me.cmbEthnicCode.AssociateLabelHighlightOnFocus = False
        Me.cmbEthnicCode.AssociateLabelPadding = 0
        Me.cmbEthnicCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbEthnicCode.AssociateLabelText = Nothing
        Me.cmbEthnicCode.BackColor = System.Drawing.Color.White
        Me.cmbEthnicCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbEthnicCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEthnicCode.Editable = True
        Me.cmbEthnicCode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEthnicCode.FormattingEnabled = True
        Me.cmbEthnicCode.GrowOnGotFocus = False
        Me.cmbEthnicCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbEthnicCode.HasAssociateLabel = False
        Me.cmbEthnicCode.IsMasterFile = False
        Me.cmbEthnicCode.Location = New System.Drawing.Point(474, 182)
        Me.cmbEthnicCode.Name = "cmbEthnicCode"
        Me.cmbEthnicCode.Size = New System.Drawing.Size(264, 23)
        Me.cmbEthnicCode.TabIndex = 15
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.AutoSize = True
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel17.Location = New System.Drawing.Point(397, 186)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(71, 13)
        Me.TeltanorLabel17.TabIndex = 70
        Me.TeltanorLabel17.Text = "Ethnic Code :"
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel13.Location = New System.Drawing.Point(393, 159)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel13.TabIndex = 68
        Me.TeltanorLabel13.Text = "Home Phone :"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'mskHomePhone
        '
        Me.mskHomePhone.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHomePhone.Location = New System.Drawing.Point(474, 155)
        Me.mskHomePhone.Mask = "(999) 000-0000"
        Me.mskHomePhone.Name = "mskHomePhone"
        Me.mskHomePhone.Size = New System.Drawing.Size(104, 21)
        Me.mskHomePhone.TabIndex = 14
        Me.mskHomePhone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmbState
        '
        Me.cmbState.AssociateLabel = Nothing
        Me.cmbState.AssociateLabelAutoSize = False
        Me.cmbState.AssociateLabelHighlightOnFocus = False
        Me.cmbState.AssociateLabelPadding = 0
        Me.cmbState.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbState.AssociateLabelText = Nothing
        Me.cmbState.BackColor = System.Drawing.Color.White
        Me.cmbState.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Editable = True
        Me.cmbState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.GrowOnGotFocus = False
        Me.cmbState.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbState.HasAssociateLabel = False
        Me.cmbState.IsMasterFile = False
        Me.cmbState.Location = New System.Drawing.Point(474, 126)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(174, 23)
        Me.cmbState.TabIndex = 13
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel12.Location = New System.Drawing.Point(430, 130)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(38, 13)
        Me.TeltanorLabel12.TabIndex = 66
        Me.TeltanorLabel12.Text = "State :"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'cmbGender
        '
        Me.cmbGender.AssociateLabel = Nothing
        Me.cmbGender.AssociateLabelAutoSize = False
        Me.cmbGender.AssociateLabelHighlightOnFocus = False
        Me.cmbGender.AssociateLabelPadding = 0
        Me.cmbGender.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbGender.AssociateLabelText = Nothing
        Me.cmbGender.BackColor = System.Drawing.Color.White
        Me.cmbGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Editable = True
        Me.cmbGender.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.GrowOnGotFocus = False
        Me.cmbGender.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbGender.HasAssociateLabel = False
        Me.cmbGender.IsMasterFile = False
        Me.cmbGender.Location = New System.Drawing.Point(474, 97)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(142, 23)
        Me.cmbGender.TabIndex = 12
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel11.Location = New System.Drawing.Point(420, 101)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(48, 13)
        Me.TeltanorLabel11.TabIndex = 64
        Me.TeltanorLabel11.Text = "Gender :"
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'cmbTerminated
        '
        Me.cmbTerminated.AssociateLabel = Nothing
        Me.cmbTerminated.AssociateLabelAutoSize = False
        Me.cmbTerminated.AssociateLabelHighlightOnFocus = False
        Me.cmbTerminated.AssociateLabelPadding = 0
        Me.cmbTerminated.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbTerminated.AssociateLabelText = Nothing
        Me.cmbTerminated.BackColor = System.Drawing.Color.White
        Me.cmbTerminated.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTerminated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminated.Editable = True
        Me.cmbTerminated.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerminated.FormattingEnabled = True
        Me.cmbTerminated.GrowOnGotFocus = False
        Me.cmbTerminated.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Width
        Me.cmbTerminated.HasAssociateLabel = False
        Me.cmbTerminated.IsMasterFile = False
        Me.cmbTerminated.Location = New System.Drawing.Point(474, 69)
        Me.cmbTerminated.Name = "cmbTerminated"
        Me.cmbTerminated.Size = New System.Drawing.Size(264, 23)
        Me.cmbTerminated.TabIndex = 11
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = CType(1.3!, Single)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
