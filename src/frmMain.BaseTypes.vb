Imports QSSSYSTEM.GUI.Controls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

End Class
