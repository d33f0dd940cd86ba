<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXMLDownload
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXMLDownload))
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowFiles = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.qgDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colMM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReportingPeriod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFilename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCreationDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFiltered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colXFilename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmAutosizeColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmDefaultWidths = New System.Windows.Forms.ToolStripMenuItem()
        Me.optLive = New System.Windows.Forms.RadioButton()
        Me.optTest = New System.Windows.Forms.RadioButton()
        Me.qlYr = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbYr = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optPrePayroll = New System.Windows.Forms.RadioButton()
        Me.qlDiName = New System.Windows.Forms.Label()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblDistrict = New System.Windows.Forms.Label()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndStay, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbShowFiles, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.tsbGridOutput})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(928, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 11
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "Retrieve Preset"
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbShowFiles
        '
        Me.tsbShowFiles.AutoSize = False
        Me.tsbShowFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowFiles.Image = CType(resources.GetObject("tsbShowFiles.Image"), System.Drawing.Image)
        Me.tsbShowFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowFiles.Name = "tsbShowFiles"
        Me.tsbShowFiles.Size = New System.Drawing.Size(28, 28)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "ToolStripButton1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(928, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowFiles, Me.tsmSaveAndStay, Me.ToolStripSeparator4, Me.tsmAutoHighlightRequiredFields, Me.ToolStripSeparator10, Me.tsmPrintScreen, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "Options"
        '
        'tsmShowFiles
        '
        Me.tsmShowFiles.Name = "tsmShowFiles"
        Me.tsmShowFiles.ShortcutKeyDisplayString = "F3"
        Me.tsmShowFiles.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmShowFiles.Size = New System.Drawing.Size(274, 22)
        Me.tsmShowFiles.Text = "Find Files"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(274, 22)
        Me.tsmSaveAndStay.Text = "Download File ..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'tsmAutoHighlightRequiredFields
        '
        Me.tsmAutoHighlightRequiredFields.CheckOnClick = True
        Me.tsmAutoHighlightRequiredFields.Name = "tsmAutoHighlightRequiredFields"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeyDisplayString = "Ctrl+H"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmAutoHighlightRequiredFields.Size = New System.Drawing.Size(274, 22)
        Me.tsmAutoHighlightRequiredFields.Text = "Auto-highlight required fields"
        Me.tsmAutoHighlightRequiredFields.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(271, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(274, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(274, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowHelp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'tsmShowHelp
        '
        Me.tsmShowHelp.Name = "tsmShowHelp"
        Me.tsmShowHelp.ShortcutKeyDisplayString = "F1"
        Me.tsmShowHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmShowHelp.Size = New System.Drawing.Size(150, 22)
        Me.tsmShowHelp.Text = "Show Help"
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'qgDetails
        '
        Me.qgDetails.AllowAddNew = False
        Me.qgDetails.AllowUserToAddRows = False
        Me.qgDetails.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.qgDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgDetails.AutoTabInReadOnlyCell = False
        Me.qgDetails.ChangeCellOnRightClick = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.qgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMM, Me.colReportingPeriod, Me.colD, Me.colS, Me.colE, Me.colF, Me.colX, Me.colFilename, Me.colCreationDate, Me.colFiltered, Me.colTest, Me.colXFilename})
        Me.qgDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Normal
        Me.qgDetails.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.DefaultCellStyle = DataGridViewCellStyle5
        Me.qgDetails.Editable = False
        Me.qgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDetails.FileSaveLocation = Nothing
        Me.qgDetails.GlobalGLDSYSDistrict = Nothing
        Me.qgDetails.GridBold = False
        Me.qgDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.GrowingCombo = False
        Me.qgDetails.HeaderBold = False
        Me.qgDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.ImportBypassRowsWithDuplicateData = False
        Me.qgDetails.ImportColumns = Nothing
        Me.qgDetails.ImportMaximumRows = 10000
        Me.qgDetails.ImportProcessEveryAcctLine = False
        Me.qgDetails.InterceptTabs = True
        Me.qgDetails.JustCalculateNoOfPages = False
        Me.qgDetails.Location = New System.Drawing.Point(22, 190)
        Me.qgDetails.MultiSelect = False
        Me.qgDetails.Name = "qgDetails"
        Me.qgDetails.Persistence = False
        Me.qgDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.qgDetails.ProcessBackTabKeyPressed = False
        Me.qgDetails.RowHeadersVisible = False
        Me.qgDetails.RowHeadersWidth = 60
        Me.qgDetails.RowHeight = 22
        Me.qgDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgDetails.ShowEditingIcon = False
        Me.qgDetails.ShowRowErrors = False
        Me.qgDetails.Size = New System.Drawing.Size(894, 154)
        Me.qgDetails.SmartCombo = False
        Me.qgDetails.StandardTab = True
        Me.qgDetails.TabIndex = 9
        Me.qgDetails.WordWrap = True
        '
        'colMM
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colMM.DefaultCellStyle = DataGridViewCellStyle11
        Me.colMM.HeaderText = "MM"
        Me.colMM.Name = "colMM"
        Me.colMM.ReadOnly = True
        Me.colMM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMM.ToolTipText = "this column shows the month of the file."
        Me.colMM.Width = 40
        '
        'colReportingPeriod
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colReportingPeriod.DefaultCellStyle = DataGridViewCellStyle12
        Me.colReportingPeriod.HeaderText = "Period"
        Me.colReportingPeriod.Name = "colReportingPeriod"
        Me.colReportingPeriod.ReadOnly = True
        Me.colReportingPeriod.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colReportingPeriod.Width = 50
        '
        'colD
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colD.DefaultCellStyle = DataGridViewCellStyle13
        Me.colD.HeaderText = "PERDyymm"
        Me.colD.Name = "colD"
        Me.colD.ReadOnly = True
        Me.colD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colD.ToolTipText = "this column shows the number of records in the PERD file (version H)."
        Me.colD.Width = 75
        '
        'colS
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colS.DefaultCellStyle = DataGridViewCellStyle3
        Me.colS.HeaderText = "PERSyymm"
        Me.colS.Name = "colS"
        Me.colS.ReadOnly = True
        Me.colS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colS.ToolTipText = "this column shows the number of records in the PERS file (version H)."
        Me.colS.Width = 75
        '
        'colE
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colE.DefaultCellStyle = DataGridViewCellStyle6
        Me.colE.HeaderText = "PEREyymm"
        Me.colE.Name = "colE"
        Me.colE.ReadOnly = True
        Me.colE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colE.ToolTipText = "this column shows the number of records in the PERE file (version H)."
        Me.colE.Width = 75
        '
        'colF
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colF.DefaultCellStyle = DataGridViewCellStyle7
        Me.colF.HeaderText = "PERFyymm"
        Me.colF.Name = "colF"
        Me.colF.ReadOnly = True
        Me.colF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colF.ToolTipText = "this column shows the number of records in the PERF file (version H)."
        Me.colF.Width = 75
        '
        'colX
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colX.DefaultCellStyle = DataGridViewCellStyle9
        Me.colX.HeaderText = "PERXyymm"
        Me.colX.Name = "colX"
        Me.colX.ReadOnly = True
        Me.colX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colX.ToolTipText = "this column shows the number of records in the PERX file (version H)."
        Me.colX.Width = 75
        '
        'colFilename
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colFilename.DefaultCellStyle = DataGridViewCellStyle10
        Me.colFilename.HeaderText = "Filename"
        Me.colFilename.Name = "colFilename"
        Me.colFilename.ReadOnly = True
        Me.colFilename.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFilename.ToolTipText = "this column contains the local save file name of the XML file – the name that is " & _
            "used when transmitting the file to the state."
        Me.colFilename.Width = 200
        '
        'colCreationDate
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colCreationDate.DefaultCellStyle = DataGridViewCellStyle8
        Me.colCreationDate.HeaderText = "Creation Date"
        Me.colCreationDate.Name = "colCreationDate"
        Me.colCreationDate.ReadOnly = True
        Me.colCreationDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCreationDate.Width = 101
        '
        'colFiltered
        '
        Me.colFiltered.HeaderText = "Filtered"
        Me.colFiltered.Name = "colFiltered"
        Me.colFiltered.ReadOnly = True
        Me.colFiltered.Width = 55
        '
        'colTest
        '
        Me.colTest.HeaderText = "Test"
        Me.colTest.Name = "colTest"
        Me.colTest.ReadOnly = True
        Me.colTest.Width = 43
        '
        'colXFilename
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.colXFilename.DefaultCellStyle = DataGridViewCellStyle1
        Me.colXFilename.HeaderText = "XFilename"
        Me.colXFilename.Name = "colXFilename"
        Me.colXFilename.ReadOnly = True
        Me.colXFilename.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colXFilename.Visible = False
        Me.colXFilename.Width = 75
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmAutosizeColumns, Me.csmDefaultWidths})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(236, 48)
        '
        'csmAutosizeColumns
        '
        Me.csmAutosizeColumns.Name = "csmAutosizeColumns"
        Me.csmAutosizeColumns.Size = New System.Drawing.Size(235, 22)
        Me.csmAutosizeColumns.Text = "Autosize all columns"
        '
        'csmDefaultWidths
        '
        Me.csmDefaultWidths.Name = "csmDefaultWidths"
        Me.csmDefaultWidths.Size = New System.Drawing.Size(235, 22)
        Me.csmDefaultWidths.Text = "Restore default column widths"
        '
        'optLive
        '
        Me.optLive.BackColor = System.Drawing.SystemColors.Control
        Me.optLive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optLive.Location = New System.Drawing.Point(42, 80)
        Me.optLive.Name = "optLive"
        Me.optLive.Size = New System.Drawing.Size(80, 17)
        Me.optLive.TabIndex = 0
        Me.optLive.TabStop = True
        Me.optLive.Tag = "R"
        Me.optLive.Text = "&Live:"
        Me.optLive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optLive.UseVisualStyleBackColor = False
        '
        'optTest
        '
        Me.optTest.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optTest.Location = New System.Drawing.Point(42, 103)
        Me.optTest.Name = "optTest"
        Me.optTest.Size = New System.Drawing.Size(80, 17)
        Me.optTest.TabIndex = 1
        Me.optTest.TabStop = True
        Me.optTest.Tag = "R"
        Me.optTest.Text = "&Test:"
        Me.optTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optTest.UseVisualStyleBackColor = True
        '
        'qlYr
        '
        Me.qlYr.BorderColor = System.Drawing.Color.Blue
        Me.qlYr.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlYr.BorderWidth = 1.3!
        Me.qlYr.Location = New System.Drawing.Point(68, 163)
        Me.qlYr.Name = "qlYr"
        Me.qlYr.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlYr.Size = New System.Drawing.Size(40, 18)
        Me.qlYr.TabIndex = 3
        Me.qlYr.Text = "&Year:"
        Me.qlYr.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlYr.WillDrawBorder = True
        '
        'qtbYr
        '
        Me.qtbYr.AllowNegativeNumbers = False
        Me.qtbYr.AssociateLabel = Nothing
        Me.qtbYr.AssociateLabelAutoSize = False
        Me.qtbYr.AssociateLabelHighlightOnFocus = False
        Me.qtbYr.AssociateLabelPadding = 0
        Me.qtbYr.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbYr.AssociateLabelText = Nothing
        Me.qtbYr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbYr.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbYr.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbYr.ChangeBackColorOnFocus = True
        Me.qtbYr.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric_Integer
        Me.qtbYr.Editable = True
        Me.qtbYr.EnforceLowerCase = False
        Me.qtbYr.EnforceNormalCase = False
        Me.qtbYr.EnforceUpperCase = False
        Me.qtbYr.HasAssociateLabel = False
        Me.qtbYr.Location = New System.Drawing.Point(108, 160)
        Me.qtbYr.MaxLength = 2
        Me.qtbYr.MoneyPrecision = 2
        Me.qtbYr.Name = "qtbYr"
        Me.qtbYr.Size = New System.Drawing.Size(20, 20)
        Me.qtbYr.TabIndex = 4
        Me.qtbYr.Tag = "R"
        '
        'optPrePayroll
        '
        Me.optPrePayroll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPrePayroll.Location = New System.Drawing.Point(42, 126)
        Me.optPrePayroll.Name = "optPrePayroll"
        Me.optPrePayroll.Size = New System.Drawing.Size(80, 17)
        Me.optPrePayroll.TabIndex = 2
        Me.optPrePayroll.TabStop = True
        Me.optPrePayroll.Tag = "R"
        Me.optPrePayroll.Text = "&Pre-Payroll:"
        Me.optPrePayroll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optPrePayroll.UseVisualStyleBackColor = True
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(159, 163)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 8
        Me.qlDiName.Text = "<district not selected>"
        Me.qlDiName.Visible = False
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(108, 161)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(45, 21)
        Me.qcbDistricts.TabIndex = 6
        Me.qcbDistricts.Visible = False
        '
        'lblDistrict
        '
        Me.lblDistrict.Location = New System.Drawing.Point(30, 163)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Size = New System.Drawing.Size(78, 13)
        Me.lblDistrict.TabIndex = 5
        Me.lblDistrict.Text = "&District:"
        Me.lblDistrict.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDistrict.Visible = False
        '
        'frmXMLDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(928, 382)
        Me.Controls.Add(Me.qlDiName)
        Me.Controls.Add(Me.qtbYr)
        Me.Controls.Add(Me.qlYr)
        Me.Controls.Add(Me.optPrePayroll)
        Me.Controls.Add(Me.optTest)
        Me.Controls.Add(Me.optLive)
        Me.Controls.Add(Me.qgDetails)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblDistrict)
        Me.Controls.Add(Me.qcbDistricts)
        Me.MinimumSize = New System.Drawing.Size(330, 330)
        Me.Name = "frmXMLDownload"
        Me.Text = "frmXMLDownload"
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlStrpAc As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveAndStay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbShowFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndStay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAutoHighlightRequiredFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents optLive As System.Windows.Forms.RadioButton
    Friend WithEvents optTest As System.Windows.Forms.RadioButton
    Friend WithEvents qlYr As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbYr As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optPrePayroll As System.Windows.Forms.RadioButton
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csmAutosizeColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmDefaultWidths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colMM As DataGridViewTextBoxColumn
    Friend WithEvents colReportingPeriod As DataGridViewTextBoxColumn
    Friend WithEvents colD As DataGridViewTextBoxColumn
    Friend WithEvents colS As DataGridViewTextBoxColumn
    Friend WithEvents colE As DataGridViewTextBoxColumn
    Friend WithEvents colF As DataGridViewTextBoxColumn
    Friend WithEvents colX As DataGridViewTextBoxColumn
    Friend WithEvents colFilename As DataGridViewTextBoxColumn
    Friend WithEvents colCreationDate As DataGridViewTextBoxColumn
    Friend WithEvents colFiltered As DataGridViewTextBoxColumn
    Friend WithEvents colTest As DataGridViewTextBoxColumn
    Friend WithEvents colXFilename As DataGridViewTextBoxColumn
End Class
