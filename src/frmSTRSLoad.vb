' Designer half of a Windows Forms form with eleven pay history text boxes numbered 04 to 14, a
' month selection combo box, a status label, search menu and toolbar entries, and job script and
' recent jobs menu items. Private fields hold the form's mode, record ID, header, dirty and saved
' flags, and previous and current check-period month and year pairs. Dispose releases the
' designer's component container before the base form disposes itself.
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures


Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing when no designer component needed one, and disposing is False
        ' on a finalizer call, when other managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not the container existed, so the base form still releases its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the form's code bind to these boxes with Handles clauses.
    ''' </summary>
    Friend WithEvents qtbPayHist14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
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
    Friend WithEvents QssLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewJobScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel


#Region "   Class Level Variables        "

    ''' <summary>
    ''' Held apart from the controls, so the form's code can read this state without relying on
    ''' control values.
    ''' </summary>
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean

    Private _HatchColor As Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode

    Private _IsSaved As Boolean
    Private _TypeDisp As String

    'For check period sequences.
    'to indicate status of period.
    Private _PrevMonth As Integer
    ''' <summary>
    ''' The previous and check month/year pairs are separate integers, so each pair must be updated
    ''' together to stay consistent.
    ''' </summary>
    Private _PrevYear As Integer
    Private _CheckMonth As Integer
    Private _CheckYear As Integer

    'Fiscal Year Begin Date Constants
    Private Const FMonthStart As Integer = 7      'July - note that the year is +1 from this month.
    Private Const FDayStart As Integer = 1
    ''' <summary>
    ''' Together with the July 1 start, this offset turns a fiscal year number into the calendar
    ''' year its start date falls in.
    ''' </summary>
    Private Const FYearOffset As Integer = -1
    Private _keepdates As Boolean
    Private _TransCtlRec As M_TRANS_CTL
#End Region

#Region "   Form Level Properties        "

    Private _MyLinkNode As LinkNode
#End Region

#Region "   Form Components        "
    Private _SSManager As TELTANORStatusStripManager
#End Region


End Class
