<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXMLDownloadFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXMLDownloadFile))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFilename = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChooseDownloadFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOriginal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbChooseDownloadFolder = New System.Windows.Forms.ToolStripButton()
        Me.tcbDownloadFolders = New System.Windows.Forms.ToolStripComboBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.qlFileExists = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlFileSaved = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.tlStrpAc.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(17, 101)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(103, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Download Filename:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qtbFilename
        '
        Me.qtbFilename.AllowNegativeNumbers = False
        Me.qtbFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qtbFilename.AssociateLabel = Nothing
        Me.qtbFilename.AssociateLabelAutoSize = False
        Me.qtbFilename.AssociateLabelHighlightOnFocus = False
        Me.qtbFilename.AssociateLabelPadding = 0
        Me.qtbFilename.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFilename.AssociateLabelText = Nothing
        Me.qtbFilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFilename.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFilename.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFilename.ChangeBackColorOnFocus = True
        Me.qtbFilename.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Memory40
        Me.qtbFilename.Editable = True
        Me.qtbFilename.EnforceLowerCase = False
        Me.qtbFilename.EnforceNormalCase = False
        Me.qtbFilename.EnforceUpperCase = False
        Me.qtbFilename.HasAssociateLabel = False
        Me.qtbFilename.Location = New System.Drawing.Point(20, 119)
        Me.qtbFilename.MoneyPrecision = 2
        Me.qtbFilename.Name = "qtbFilename"
        Me.qtbFilename.Size = New System.Drawing.Size(470, 20)
        Me.qtbFilename.TabIndex = 2
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(189, 173)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(159, 30)
        Me.btnDownload.TabIndex = 5
        Me.btnDownload.Text = "Download XML file"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFile.Location = New System.Drawing.Point(496, 117)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(26, 23)
        Me.btnOpenFile.TabIndex = 3
        Me.btnOpenFile.Text = "..."
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(536, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(117, 22)
        Me.tsmClose.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveAndReturn, Me.tsmChooseDownloadFolder, Me.tsmOriginal, Me.ToolStripSeparator1, Me.tsmPrintScreen})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "Options"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(247, 22)
        Me.tsmSaveAndReturn.Text = "Download and Return"
        '
        'tsmChooseDownloadFolder
        '
        Me.tsmChooseDownloadFolder.Name = "tsmChooseDownloadFolder"
        Me.tsmChooseDownloadFolder.ShortcutKeyDisplayString = "Ctrl+F"
        Me.tsmChooseDownloadFolder.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmChooseDownloadFolder.Size = New System.Drawing.Size(247, 22)
        Me.tsmChooseDownloadFolder.Text = "Choose Download Folder"
        '
        'tsmOriginal
        '
        Me.tsmOriginal.Name = "tsmOriginal"
        Me.tsmOriginal.ShortcutKeyDisplayString = "F5"
        Me.tsmOriginal.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmOriginal.Size = New System.Drawing.Size(247, 22)
        Me.tsmOriginal.Text = "Use Original Filename"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(247, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbPrintScreen, Me.ToolStripSeparator3, Me.tsbChooseDownloadFolder, Me.tcbDownloadFolders})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(536, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 7
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.AutoSize = False
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(31, 31)
        Me.tsbSaveAndReturn.Text = "Save Preset"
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
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbChooseDownloadFolder
        '
        Me.tsbChooseDownloadFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChooseDownloadFolder.Image = CType(resources.GetObject("tsbChooseDownloadFolder.Image"), System.Drawing.Image)
        Me.tsbChooseDownloadFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChooseDownloadFolder.Name = "tsbChooseDownloadFolder"
        Me.tsbChooseDownloadFolder.Size = New System.Drawing.Size(28, 28)
        Me.tsbChooseDownloadFolder.Text = "Choose Download Folder"
        '
        'tcbDownloadFolders
        '
        Me.tcbDownloadFolders.AutoSize = False
        Me.tcbDownloadFolders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tcbDownloadFolders.DropDownWidth = 1
        Me.tcbDownloadFolders.Items.AddRange(New Object() {"<choose download folder ...>"})
        Me.tcbDownloadFolders.Name = "tcbDownloadFolders"
        Me.tcbDownloadFolders.Size = New System.Drawing.Size(121, 23)
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'qlFileExists
        '
        Me.qlFileExists.AutoSize = True
        Me.qlFileExists.BorderColor = System.Drawing.Color.Blue
        Me.qlFileExists.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFileExists.BorderWidth = 1.3!
        Me.qlFileExists.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlFileExists.ForeColor = System.Drawing.Color.Red
        Me.qlFileExists.Location = New System.Drawing.Point(142, 101)
        Me.qlFileExists.Name = "qlFileExists"
        Me.qlFileExists.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFileExists.Size = New System.Drawing.Size(253, 13)
        Me.qlFileExists.TabIndex = 1
        Me.qlFileExists.Text = "this file already exists in the selected folder"
        Me.qlFileExists.WillDrawBorder = True
        '
        'qlFileSaved
        '
        Me.qlFileSaved.AutoSize = True
        Me.qlFileSaved.BorderColor = System.Drawing.Color.Blue
        Me.qlFileSaved.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.qlFileSaved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.qlFileSaved.BorderWidth = 1.3!
        Me.qlFileSaved.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.qlFileSaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlFileSaved.ForeColor = System.Drawing.Color.Green
        Me.qlFileSaved.Location = New System.Drawing.Point(20, 142)
        Me.qlFileSaved.Name = "qlFileSaved"
        Me.qlFileSaved.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFileSaved.Size = New System.Drawing.Size(60, 15)
        Me.qlFileSaved.TabIndex = 4
        Me.qlFileSaved.Text = "file saved: "
        Me.qlFileSaved.Visible = False
        Me.qlFileSaved.WillDrawBorder = True
        '
        'frmXMLDownloadFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 262)
        Me.Controls.Add(Me.qlFileSaved)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.qtbFilename)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.qlFileExists)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(422, 300)
        Me.Name = "frmXMLDownloadFile"
        Me.Text = "Download XML file"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFilename As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmChooseDownloadFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveAndReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpAc As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSaveAndReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbChooseDownloadFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tcbDownloadFolders As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tsmOriginal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents qlFileExists As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlFileSaved As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
