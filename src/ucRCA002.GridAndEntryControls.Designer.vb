Partial Class ucRCA002
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbRetireeCoverageCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetireeCoverageCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetireeCoverageCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetireeCoverageCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingYear4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingYear3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingYear2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingYear1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingMonth4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingMonth3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingMonth2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbReportingMonth1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel20 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel22 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel17 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel21 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel16 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel15 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbMid As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFirstName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbLastName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffYY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffMM As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
