' The designer half of the form: it disposes the designer component container, declares its text
' boxes, labels, tool strip items and tooltip as WithEvents fields, and holds private state for
' the form. That state covers a data form mode, dirty and saved flags, close handling, a calling
' tree node, previous and checked month and year values, a transaction control record, a link node
' and a status strip manager. Dispose is the only method shown, so how these fields are set and
' read is not visible here.
Imports TELTANORSystem.Databases
Imports QSSSYSTEM.QSSNETBase
Imports TELTANORSystem.TELTANORNetDatabases.OasysDBBO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on the explicit Dispose path (disposing is True) and only
        ' if one was created, so a finalizer-driven call never touches other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not the container was disposed, so the form's own handle
        ' and child controls are released on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; pay history boxes are declared here
    ''' for 12 down to 04 only.
    ''' </summary>
    Friend WithEvents qtbPayHist12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist09 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist08 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist07 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist06 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist05 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist04 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qtArrYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtArrMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtEarnYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtEarnMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewJobScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Holds a value of the DATA_FORM_MODE enumeration for this form instance.
    ''' </summary>
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE

    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private _HatchColor As System.Drawing.Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String
    Private _PrevMonth As Integer 'Store the previous month stated
    Private _PrevYear As Integer 'Store the previous year stated
    Private _CheckMonth As Integer  'This is the month number at the time check was done, different from the current month when process changes
    Private _CheckYear As Integer   'This is the year at the time a check was done, different from the q_curr_year if process changes

    Private _TransCtlRec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
    Private _MyLinkNode As LinkNode

#Region "Screen updating, Methods and Properties"
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

#End Region

End Class
