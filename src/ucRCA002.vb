' Holds the designer half of a Windows Forms user control: its child controls, its grid columns,
' the events it exposes and its edit state. The grid has effective month and year, three name
' columns, four retiree groups of flag, coverage code, month and year, and three audit columns.
' Four checkboxes, a names combo box and a context menu with add, edit, update, delete and
' delete-all items sit beside it. Twelve public events let a host form react to the control. Two
' arrays of the same record type, the current employee and a saved flag form the edit state.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Utilities.Helpers.Validation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The checkboxes are numbered 1 to 4 like the four retiree column groups of the grid.
    ''' </summary>
    Friend WithEvents qchkRetireeFlag4 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkRetireeFlag3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkRetireeFlag2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkRetireeFlag1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel35 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel32 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel29 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel26 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel31 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel28 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel25 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel33 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel30 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel27 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel24 As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to this combo box without an
    ''' explicit AddHandler call.
    ''' </summary>
    Friend WithEvents qcbAvailableNames As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel37 As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' The menu items are separate fields, so each can be enabled, hidden or handled on its own.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each retiree group takes four consecutive columns, flag, coverage code, month and year, so
    ''' the groups repeat at the same offsets.
    ''' </summary>
    Friend WithEvents colEffMM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEffYY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFirstName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4YY As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The three audit columns come after every retiree group and close the column set.
    ''' </summary>
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tscmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmUpdateRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeltanorLabel36 As TELTANORSystem.GUI.Controls.TELTANORLabel

    ''' <summary>
    ''' A host form subscribes to these events with AddHandler or its own WithEvents field; nothing
    ''' is raised when no handler is attached.
    ''' </summary>
    Public Event StartProgression As StartProgressionEventHandler
    Public Event CloseProgression As CloseProgressionEventHandler
    Public Event DisplayStatusMsg As DisplayStatusMsgEventHandler
    Public Event DisplayUsersecMsg As DisplayUsersecMsgEventHandler
    Public Event EnableAddRowButton As EnableAddRowButtonEventHandler
    Public Event EnableEditRowButton As EnableEditRowButtonEventHandler
    Public Event EnableUpdateRowButton As EnableUpdateRowButtonEventHandler
    Public Event EnableDeleteRowButton As EnableDeleteRowButtonEventHandler
    Public Event EnableSaveButton As EnableSaveButtonEventHandler
    Public Event SearchEnabled As SearchEnabledEventHandler
    Public Event GetRetMasters As GetRetMastersEventHandler

    ''' <summary>
    ''' Being Private, this text is only reachable from this class.
    ''' </summary>
    Private Const UNSAVED As String = "Changes have not been saved"

    ''' <summary>
    ''' Both arrays are Nothing until assigned, so any use must check for Nothing before reading
    ''' Length or indexing.
    ''' </summary>
    Private _OriginalDetails() As GlobalServerCalls.DMasterPERS
    Private _Details() As GlobalServerCalls.DMasterPERS
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' A Boolean field starts as False, so the control counts as unsaved until code sets it.
    ''' </summary>
    Private _Saved As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field above stays Nothing until
    ''' it creates the control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched then, so the container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the control's window handle and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
