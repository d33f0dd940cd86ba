Partial Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeAdvancedSearchEx))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbClearFields = New System.Windows.Forms.ToolStripButton()
        Me.tsbPerformSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortByCode = New System.Windows.Forms.ToolStripButton()
        Me.tsbSortByName = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscmbSavedSearches = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPerformSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSortByCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSortByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.tabSearch = New System.Windows.Forms.TabControl()
        Me.tpGeneralInfo = New System.Windows.Forms.TabPage()
        Me.TeltanorLabel81 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ucSalarySchedule = New TELNEZA.ucSalarySchedule()
        Me.cmbSalaryScheduleOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbWorkCalendarOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucWorkCalendar = New TELNEZA.ucWorkCalendar()
        Me.ucRace = New TELNEZA.ucRace()
        Me.cmbRaceOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucRaceEthnic = New TELNEZA.ucRaceEthnic()
        Me.cmbRaceEthnicOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucJobCode = New TELNEZA.ucJobCode()
        Me.cmbJobCodeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucWorkLocation = New TELNEZA.ucWorkLocation()
        Me.cmbWorkLocOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucJobCategory = New TELNEZA.ucJobCategory()
        Me.cmbJobCatOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucTerminationReason = New TELNEZA.ucTerminationReason()
        Me.cmbTerminationReasonOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucBargainingUnit = New TELNEZA.ucBargainingUnit()
        Me.cmbBargainingUnitOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucEthnicCode = New TELNEZA.ucEthnicCode()
        Me.cmbEthnicCodeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucLeaveGrp = New TELNEZA.ucLeaveGroups()
        Me.cmbLeaveGrpOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbRepCodeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucRepCode = New TELNEZA.ucReportCodes()
        Me.ucEmpType = New TELNEZA.ucEmpTypes()
        Me.cmbEmpTypeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mskHomePhone = New System.Windows.Forms.MaskedTextBox()
        Me.cmbState = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbTerminated = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mskExtensionWork = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mskPhoneWork = New System.Windows.Forms.MaskedTextBox()
        Me.txtZIP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtCity = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtStreetAddress = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.tpDates = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.mskAnnBaseDateMDEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mskAnnBaseDateMDStart = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel51 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel52 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel53 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel54 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpAnnBaseDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpAnnBaseDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.grp13 = New System.Windows.Forms.GroupBox()
        Me.mskLongBaseDateMDEnd = New System.Windows.Forms.MaskedTextBox()
        Me.mskLongBaseDateMDStart = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel47 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel48 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel49 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel50 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpLongBaseDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpLongBaseDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.mskBirthDateMDEnd = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel45 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel46 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mskBirthDateMDStart = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel38 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpBirthDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpBirthDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.dtpMiscDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpMiscDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel39 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel40 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.dtpPSeniorityDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpPSeniorityDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel41 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel42 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TeltanorLabel43 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel44 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpSeniorityDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpSeniorityDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtpLastCheckDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpLastCheckDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel29 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel30 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.dtpEvaluationDueDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpEvaluationDueDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel31 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel32 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.dtpFingerprintDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpFingerprintDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel33 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpTBExpirationDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpTBExpirationDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtpTerminationDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpTerminationDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtpRehireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpRehireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel27 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel28 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtpOriginalHireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpOriginalHireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TeltanorLabel22 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpHireDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpHireDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.tpPayroll = New System.Windows.Forms.TabPage()
        Me.cmbPayLocOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.qdtDatePaid = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.ucPayName = New TELNEZA.ucPayName()
        Me.TeltanorLabel82 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbDPOOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbStatDedProfileOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbBankTRTypeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbPayScheduleOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbControlGrpOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel73 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbRetSysOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.cmbPayCodeOP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtBankABANumber = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.mskLocalExemptionRangeTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskLocalExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox()
        Me.mskCityExemptionRangeTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskCityExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox()
        Me.mskCountyExemptionRangeTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskCountyExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox()
        Me.mskStateExemptionRangeTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskStateExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox()
        Me.mskFederalExemptionRangeTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskFederalExemptionRangeFrom = New System.Windows.Forms.MaskedTextBox()
        Me.TeltanorLabel71 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbLocalExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtLocalStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel72 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel69 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbCityExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtCityStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel70 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel67 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbCountyExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtCountyStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel68 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel65 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbStateExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtStateStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel66 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel64 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cmbFederalExempt = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtFederalStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel63 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel62 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel61 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel60 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.ucDPO = New TELNEZA.ucDPO()
        Me.ucStatDedProfile = New TELNEZA.ucStatDedProfile()
        Me.ucPaySchedule = New TELNEZA.ucPaySchedule()
        Me.ucBankTRType = New TELNEZA.ucBankTRType()
        Me.ucControlGroup = New TELNEZA.ucControlGroup()
        Me.ucPayLocation = New TELNEZA.ucPayLocation()
        Me.ucRetSys = New TELNEZA.ucRetSys()
        Me.ucPayCode = New TELNEZA.ucPayCode()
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
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.SuspendLayout()
        'ToolStrip1
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClearFields, Me.tsbPerformSearch, Me.ToolStripSeparator4, Me.tsbSaveSettings, Me.tsbDeleteSettings, Me.ToolStripSeparator5, Me.tsbSortByCode, Me.tsbSortByName, Me.ToolStripSeparator6, Me.tsbExit, Me.ToolStripSeparator7, Me.tsbPrintScreen, Me.ToolStripSeparator8, Me.ToolStripLabel1, Me.tscmbSavedSearches})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1066, 31)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        'tsbClearFields
        Me.tsbClearFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearFields.Image = CType(resources.GetObject("tsbClearFields.Image"), System.Drawing.Image)
        Me.tsbClearFields.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearFields.Name = "tsbClearFields"
        Me.tsbClearFields.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearFields.Text = "Clear Fields [Ctrl+F]"
        'tsbPerformSearch
        Me.tsbPerformSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPerformSearch.Image = CType(resources.GetObject("tsbPerformSearch.Image"), System.Drawing.Image)
        Me.tsbPerformSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPerformSearch.Name = "tsbPerformSearch"
        Me.tsbPerformSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbPerformSearch.Text = "Perform Search [F3]"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        'tsbSaveSettings
        Me.tsbSaveSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveSettings.Image = CType(resources.GetObject("tsbSaveSettings.Image"), System.Drawing.Image)
        Me.tsbSaveSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveSettings.Name = "tsbSaveSettings"
        Me.tsbSaveSettings.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveSettings.Text = "Save Settings [F9]"
        'tsbDeleteSettings
        Me.tsbDeleteSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteSettings.Image = CType(resources.GetObject("tsbDeleteSettings.Image"), System.Drawing.Image)
        Me.tsbDeleteSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteSettings.Name = "tsbDeleteSettings"
        Me.tsbDeleteSettings.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteSettings.Text = "Delete Settings [Ctrl+F8]"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        'tsbSortByCode
        Me.tsbSortByCode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSortByCode.Image = CType(resources.GetObject("tsbSortByCode.Image"), System.Drawing.Image)
        Me.tsbSortByCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByCode.Name = "tsbSortByCode"
        Me.tsbSortByCode.Size = New System.Drawing.Size(28, 28)
        Me.tsbSortByCode.Text = "Sort by Code [Ctrl+D]"
        'tsbSortByName
        Me.tsbSortByName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSortByName.Image = CType(resources.GetObject("tsbSortByName.Image"), System.Drawing.Image)
        Me.tsbSortByName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortByName.Name = "tsbSortByName"
        Me.tsbSortByName.Size = New System.Drawing.Size(28, 28)
        Me.tsbSortByName.Text = "Sort by Name [Ctrl+N]"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        'tsbExit
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(28, 28)
        Me.tsbExit.Text = "Exit [F12]"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        'tsbPrintScreen
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "Print Screen [F11]"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        'ToolStripLabel1
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 28)
        Me.ToolStripLabel1.Text = "Saved Searches"
        'tscmbSavedSearches
        Me.tscmbSavedSearches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscmbSavedSearches.Name = "tscmbSavedSearches"
        Me.tscmbSavedSearches.Size = New System.Drawing.Size(150, 31)
        'mnuMain
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1066, 24)
        Me.mnuMain.TabIndex = 4
        Me.mnuMain.Text = "MenuStrip1"
        'tsmFile
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        'tsmExit
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(117, 22)
        Me.tsmExit.Text = "E&xit"
        'tsmOptions
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClearFields, Me.tsmPerformSearch, Me.ToolStripSeparator1, Me.tsmSaveSettings, Me.tsmDeleteSettings, Me.ToolStripSeparator2, Me.tsmSortByCode, Me.tsmSortByName, Me.ToolStripSeparator3, Me.tsmPrintScreen})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        'tsmClearFields
        Me.tsmClearFields.Name = "tsmClearFields"
        Me.tsmClearFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmClearFields.Size = New System.Drawing.Size(198, 22)
        Me.tsmClearFields.Text = "Clear Fields"
        'tsmPerformSearch
        Me.tsmPerformSearch.Name = "tsmPerformSearch"
        Me.tsmPerformSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmPerformSearch.Size = New System.Drawing.Size(198, 22)
        Me.tsmPerformSearch.Text = "Perform Search"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        'tsmSaveSettings
        Me.tsmSaveSettings.Name = "tsmSaveSettings"
        Me.tsmSaveSettings.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveSettings.Size = New System.Drawing.Size(198, 22)
        Me.tsmSaveSettings.Text = "Save Settings"
        'tsmDeleteSettings
        Me.tsmDeleteSettings.Name = "tsmDeleteSettings"
        Me.tsmDeleteSettings.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteSettings.Size = New System.Drawing.Size(198, 22)
        Me.tsmDeleteSettings.Text = "Delete Settings"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        'tsmSortByCode
        Me.tsmSortByCode.Name = "tsmSortByCode"
        Me.tsmSortByCode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmSortByCode.Size = New System.Drawing.Size(198, 22)
        Me.tsmSortByCode.Text = "Sort by Code"
        'tsmSortByName
        Me.tsmSortByName.Name = "tsmSortByName"
        Me.tsmSortByName.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSortByName.Size = New System.Drawing.Size(198, 22)
        Me.tsmSortByName.Text = "Sort by Name"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        'tsmPrintScreen
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(198, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        'grp1
        Me.grp1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp1.Controls.Add(Me.tabSearch)
        Me.grp1.Location = New System.Drawing.Point(12, 76)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(1042, 543)
        Me.grp1.TabIndex = 0
        Me.grp1.TabStop = False
        'tabSearch
        Me.tabSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSearch.Controls.Add(Me.tpGeneralInfo)
        Me.tabSearch.Controls.Add(Me.tpDates)
        Me.tabSearch.Controls.Add(Me.tpPayroll)
        Me.tabSearch.Location = New System.Drawing.Point(6, 19)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.SelectedIndex = 0
        Me.tabSearch.Size = New System.Drawing.Size(1030, 518)
        Me.tabSearch.TabIndex = 0
        'tpGeneralInfo
        Me.tpGeneralInfo.BackColor = System.Drawing.SystemColors.Control
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel81)
        Me.tpGeneralInfo.Controls.Add(Me.txtFY)
        Me.tpGeneralInfo.Controls.Add(Me.ucSalarySchedule)
        Me.tpGeneralInfo.Controls.Add(Me.cmbSalaryScheduleOP)
        Me.tpGeneralInfo.Controls.Add(Me.cmbWorkCalendarOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucWorkCalendar)
        Me.tpGeneralInfo.Controls.Add(Me.ucRace)
        Me.tpGeneralInfo.Controls.Add(Me.cmbRaceOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucRaceEthnic)
        Me.tpGeneralInfo.Controls.Add(Me.cmbRaceEthnicOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucJobCode)
        Me.tpGeneralInfo.Controls.Add(Me.cmbJobCodeOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucWorkLocation)
        Me.tpGeneralInfo.Controls.Add(Me.cmbWorkLocOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucJobCategory)
        Me.tpGeneralInfo.Controls.Add(Me.cmbJobCatOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucTerminationReason)
        Me.tpGeneralInfo.Controls.Add(Me.cmbTerminationReasonOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucBargainingUnit)
        Me.tpGeneralInfo.Controls.Add(Me.cmbBargainingUnitOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucEthnicCode)
        Me.tpGeneralInfo.Controls.Add(Me.cmbEthnicCodeOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucLeaveGrp)
        Me.tpGeneralInfo.Controls.Add(Me.cmbLeaveGrpOP)
        Me.tpGeneralInfo.Controls.Add(Me.cmbRepCodeOP)
        Me.tpGeneralInfo.Controls.Add(Me.ucRepCode)
        Me.tpGeneralInfo.Controls.Add(Me.ucEmpType)
        Me.tpGeneralInfo.Controls.Add(Me.cmbEmpTypeOP)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel1)
        Me.tpGeneralInfo.Controls.Add(Me.txtName)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel13)
        Me.tpGeneralInfo.Controls.Add(Me.mskHomePhone)
        Me.tpGeneralInfo.Controls.Add(Me.cmbState)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel12)
        Me.tpGeneralInfo.Controls.Add(Me.cmbGender)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel11)
        Me.tpGeneralInfo.Controls.Add(Me.cmbTerminated)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel10)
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
        Me.tpGeneralInfo.Controls.Add(Me.cmbDistrict)
        Me.tpGeneralInfo.Controls.Add(Me.TeltanorLabel2)
        Me.tpGeneralInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneralInfo.Name = "tpGeneralInfo"
        Me.tpGeneralInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneralInfo.Size = New System.Drawing.Size(1022, 492)
        Me.tpGeneralInfo.TabIndex = 0
        Me.tpGeneralInfo.Text = "General Information"
        'TeltanorLabel81
        Me.TeltanorLabel81.AutoSize = True
        Me.TeltanorLabel81.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel81.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel81.BorderWidth = 1.3!
        Me.TeltanorLabel81.Location = New System.Drawing.Point(521, 124)
        Me.TeltanorLabel81.Name = "TeltanorLabel81"
        Me.TeltanorLabel81.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel81.Size = New System.Drawing.Size(137, 13)
        Me.TeltanorLabel81.TabIndex = 110
        Me.TeltanorLabel81.Text = "Payroll/Position control FY :"
        Me.TeltanorLabel81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel81.WillDrawBorder = True
        'txtFY
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(668, 120)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(20, 21)
        Me.txtFY.TabIndex = 11
        'ucSalarySchedule
        Me.ucSalarySchedule.CurrDataTable = Nothing
        Me.ucSalarySchedule.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucSalarySchedule.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucSalarySchedule.Location = New System.Drawing.Point(150, 278)
        Me.ucSalarySchedule.Name = "ucSalarySchedule"
        Me.ucSalarySchedule.Size = New System.Drawing.Size(409, 26)
        Me.ucSalarySchedule.TabIndex = 23
        'cmbSalaryScheduleOP
        Me.cmbSalaryScheduleOP.AssociateLabel = Nothing
        Me.cmbSalaryScheduleOP.AssociateLabelAutoSize = False
        Me.cmbSalaryScheduleOP.AssociateLabelHighlightOnFocus = False
        Me.cmbSalaryScheduleOP.AssociateLabelPadding = 0
        Me.cmbSalaryScheduleOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbSalaryScheduleOP.AssociateLabelText = Nothing
        Me.cmbSalaryScheduleOP.BackColor = System.Drawing.Color.White
        Me.cmbSalaryScheduleOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSalaryScheduleOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSalaryScheduleOP.Editable = True
        Me.cmbSalaryScheduleOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalaryScheduleOP.FormattingEnabled = True
        Me.cmbSalaryScheduleOP.GrowOnGotFocus = False
        Me.cmbSalaryScheduleOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSalaryScheduleOP.HasAssociateLabel = False
        Me.cmbSalaryScheduleOP.IsMasterFile = False
        Me.cmbSalaryScheduleOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbSalaryScheduleOP.Location = New System.Drawing.Point(91, 280)
        Me.cmbSalaryScheduleOP.Name = "cmbSalaryScheduleOP"
        Me.cmbSalaryScheduleOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbSalaryScheduleOP.TabIndex = 22
        'cmbWorkCalendarOP
        Me.cmbWorkCalendarOP.AssociateLabel = Nothing
        Me.cmbWorkCalendarOP.AssociateLabelAutoSize = False
        Me.cmbWorkCalendarOP.AssociateLabelHighlightOnFocus = False
        Me.cmbWorkCalendarOP.AssociateLabelPadding = 0
        Me.cmbWorkCalendarOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbWorkCalendarOP.AssociateLabelText = Nothing
        Me.cmbWorkCalendarOP.BackColor = System.Drawing.Color.White
        Me.cmbWorkCalendarOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbWorkCalendarOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkCalendarOP.Editable = True
        Me.cmbWorkCalendarOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWorkCalendarOP.FormattingEnabled = True
        Me.cmbWorkCalendarOP.GrowOnGotFocus = False
        Me.cmbWorkCalendarOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbWorkCalendarOP.HasAssociateLabel = False
        Me.cmbWorkCalendarOP.IsMasterFile = False
        Me.cmbWorkCalendarOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbWorkCalendarOP.Location = New System.Drawing.Point(91, 254)
        Me.cmbWorkCalendarOP.Name = "cmbWorkCalendarOP"
        Me.cmbWorkCalendarOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbWorkCalendarOP.TabIndex = 20
        'ucWorkCalendar
        Me.ucWorkCalendar.CurrDataTable = Nothing
        Me.ucWorkCalendar.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucWorkCalendar.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucWorkCalendar.Location = New System.Drawing.Point(150, 252)
        Me.ucWorkCalendar.Name = "ucWorkCalendar"
        Me.ucWorkCalendar.Size = New System.Drawing.Size(500, 26)
        Me.ucWorkCalendar.TabIndex = 21
        'ucRace
        Me.ucRace.CurrDataTable = Nothing
        Me.ucRace.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucRace.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucRace.Location = New System.Drawing.Point(150, 460)
        Me.ucRace.Name = "ucRace"
        Me.ucRace.Size = New System.Drawing.Size(452, 26)
        Me.ucRace.TabIndex = 37
        'cmbRaceOP
        Me.cmbRaceOP.AssociateLabel = Nothing
        Me.cmbRaceOP.AssociateLabelAutoSize = False
        Me.cmbRaceOP.AssociateLabelHighlightOnFocus = False
        Me.cmbRaceOP.AssociateLabelPadding = 0
        Me.cmbRaceOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbRaceOP.AssociateLabelText = Nothing
        Me.cmbRaceOP.BackColor = System.Drawing.Color.White
        Me.cmbRaceOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRaceOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRaceOP.Editable = True
        Me.cmbRaceOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRaceOP.FormattingEnabled = True
        Me.cmbRaceOP.GrowOnGotFocus = False
        Me.cmbRaceOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbRaceOP.HasAssociateLabel = False
        Me.cmbRaceOP.IsMasterFile = False
        Me.cmbRaceOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbRaceOP.Location = New System.Drawing.Point(91, 462)
        Me.cmbRaceOP.Name = "cmbRaceOP"
        Me.cmbRaceOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbRaceOP.TabIndex = 36
        'ucRaceEthnic
        Me.ucRaceEthnic.CurrDataTable = Nothing
        Me.ucRaceEthnic.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucRaceEthnic.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucRaceEthnic.Location = New System.Drawing.Point(150, 434)
        Me.ucRaceEthnic.Name = "ucRaceEthnic"
        Me.ucRaceEthnic.Size = New System.Drawing.Size(479, 26)
        Me.ucRaceEthnic.TabIndex = 35
        'cmbRaceEthnicOP
        Me.cmbRaceEthnicOP.AssociateLabel = Nothing
        Me.cmbRaceEthnicOP.AssociateLabelAutoSize = False
        Me.cmbRaceEthnicOP.AssociateLabelHighlightOnFocus = False
        Me.cmbRaceEthnicOP.AssociateLabelPadding = 0
        Me.cmbRaceEthnicOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbRaceEthnicOP.AssociateLabelText = Nothing
        Me.cmbRaceEthnicOP.BackColor = System.Drawing.Color.White
        Me.cmbRaceEthnicOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRaceEthnicOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRaceEthnicOP.Editable = True
        Me.cmbRaceEthnicOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRaceEthnicOP.FormattingEnabled = True
        Me.cmbRaceEthnicOP.GrowOnGotFocus = False
        Me.cmbRaceEthnicOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbRaceEthnicOP.HasAssociateLabel = False
        Me.cmbRaceEthnicOP.IsMasterFile = False
        Me.cmbRaceEthnicOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbRaceEthnicOP.Location = New System.Drawing.Point(91, 436)
        Me.cmbRaceEthnicOP.Name = "cmbRaceEthnicOP"
        Me.cmbRaceEthnicOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbRaceEthnicOP.TabIndex = 34
        'ucJobCode
        Me.ucJobCode.CurrDataTable = Nothing
        Me.ucJobCode.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucJobCode.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucJobCode.Location = New System.Drawing.Point(150, 226)
        Me.ucJobCode.Name = "ucJobCode"
        Me.ucJobCode.Size = New System.Drawing.Size(619, 26)
        Me.ucJobCode.TabIndex = 19
        'cmbJobCodeOP
        Me.cmbJobCodeOP.AssociateLabel = Nothing
        Me.cmbJobCodeOP.AssociateLabelAutoSize = False
        Me.cmbJobCodeOP.AssociateLabelHighlightOnFocus = False
        Me.cmbJobCodeOP.AssociateLabelPadding = 0
        Me.cmbJobCodeOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbJobCodeOP.AssociateLabelText = Nothing
        Me.cmbJobCodeOP.BackColor = System.Drawing.Color.White
        Me.cmbJobCodeOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbJobCodeOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobCodeOP.Editable = True
        Me.cmbJobCodeOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobCodeOP.FormattingEnabled = True
        Me.cmbJobCodeOP.GrowOnGotFocus = False
        Me.cmbJobCodeOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbJobCodeOP.HasAssociateLabel = False
        Me.cmbJobCodeOP.IsMasterFile = False
        Me.cmbJobCodeOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbJobCodeOP.Location = New System.Drawing.Point(91, 228)
        Me.cmbJobCodeOP.Name = "cmbJobCodeOP"
        Me.cmbJobCodeOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbJobCodeOP.TabIndex = 18
        'ucWorkLocation
        Me.ucWorkLocation.CurrDataTable = Nothing
        Me.ucWorkLocation.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucWorkLocation.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucWorkLocation.Location = New System.Drawing.Point(150, 174)
        Me.ucWorkLocation.Name = "ucWorkLocation"
        Me.ucWorkLocation.Size = New System.Drawing.Size(500, 26)
        Me.ucWorkLocation.TabIndex = 15
        'cmbWorkLocOP
        Me.cmbWorkLocOP.AssociateLabel = Nothing
        Me.cmbWorkLocOP.AssociateLabelAutoSize = False
        Me.cmbWorkLocOP.AssociateLabelHighlightOnFocus = False
        Me.cmbWorkLocOP.AssociateLabelPadding = 0
        Me.cmbWorkLocOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbWorkLocOP.AssociateLabelText = Nothing
        Me.cmbWorkLocOP.BackColor = System.Drawing.Color.White
        Me.cmbWorkLocOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbWorkLocOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkLocOP.Editable = True
        Me.cmbWorkLocOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWorkLocOP.FormattingEnabled = True
        Me.cmbWorkLocOP.GrowOnGotFocus = False
        Me.cmbWorkLocOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbWorkLocOP.HasAssociateLabel = False
        Me.cmbWorkLocOP.IsMasterFile = False
        Me.cmbWorkLocOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbWorkLocOP.Location = New System.Drawing.Point(91, 176)
        Me.cmbWorkLocOP.Name = "cmbWorkLocOP"
        Me.cmbWorkLocOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbWorkLocOP.TabIndex = 14
        'ucJobCategory
        Me.ucJobCategory.CurrDataTable = Nothing
        Me.ucJobCategory.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucJobCategory.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucJobCategory.Location = New System.Drawing.Point(150, 200)
        Me.ucJobCategory.Name = "ucJobCategory"
        Me.ucJobCategory.Size = New System.Drawing.Size(500, 26)
        Me.ucJobCategory.TabIndex = 17
        'cmbJobCatOP
        Me.cmbJobCatOP.AssociateLabel = Nothing
        Me.cmbJobCatOP.AssociateLabelAutoSize = False
        Me.cmbJobCatOP.AssociateLabelHighlightOnFocus = False
        Me.cmbJobCatOP.AssociateLabelPadding = 0
        Me.cmbJobCatOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbJobCatOP.AssociateLabelText = Nothing
        Me.cmbJobCatOP.BackColor = System.Drawing.Color.White
        Me.cmbJobCatOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbJobCatOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJobCatOP.Editable = True
        Me.cmbJobCatOP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobCatOP.FormattingEnabled = True
        Me.cmbJobCatOP.GrowOnGotFocus = False
        Me.cmbJobCatOP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbJobCatOP.HasAssociateLabel = False
        Me.cmbJobCatOP.IsMasterFile = False
        Me.cmbJobCatOP.Items.AddRange(New Object() {"EQ", "NE", "IB", "NI"})
        Me.cmbJobCatOP.Location = New System.Drawing.Point(91, 202)
        Me.cmbJobCatOP.Name = "cmbJobCatOP"
        Me.cmbJobCatOP.Size = New System.Drawing.Size(53, 23)
        Me.cmbJobCatOP.TabIndex = 16
        'ucTerminationReason
        Me.ucTerminationReason.CurrDataTable = Nothing
        Me.ucTerminationReason.CurrSelectionType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Value
        Me.ucTerminationReason.CurrSortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode
        Me.ucTerminationReason.Location = New System.Drawing.Point(150, 382)
        Me.ucTerminationReason.Name = "ucTerminationReason"
        Me.ucTerminationReason.Size = New System.Drawing.Size(479, 26)
        Me.ucTerminationReason.TabIndex = 31
        'cmbTerminationReasonOP
        Me.cmbTerminationReasonOP.AssociateLabel = Nothing
        Me.cmbTerminationReasonOP.AssociateLabelAutoSize = False
        Me.cmbTerminationReasonOP.AssociateLabelHighlightOnFocus = False
        Me.cmbTerminationReasonOP.AssociateLabelPadding = 0
        Me.cmbTerminationReasonOP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LabelLeft
        Me.cmbTerminationReasonOP.AssociateLabelText = Nothing
        Me.cmbTerminationReasonOP.BackColor = System.Drawing.Color.White
        Me.cmbTerminationReasonOP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbTerminationReasonOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerminationReasonOP.Editable = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
