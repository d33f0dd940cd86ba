' Holds the designer-side half of a data-entry form, together with the private state its other
' half works on. Dispose releases the designer's component container before handing off to the
' base form. The WithEvents fields expose the form's toolbar items, menu items, month combo boxes
' and grid columns for event binding. The declarations region keeps the form's mode, link nodes,
' load, dirty and save flags, transaction and master record arrays, status-strip helpers, and
' flags for searching, processing and regressing.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Utilities
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORStrings
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Drawing.Drawing2D
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Threading
Imports System.Threading.Thread
Imports System.Windows.Forms.ToolStripItem

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True), not during
        ' finalization. It can be Nothing when the designer created no components, hence the
        ' check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's handle and child controls are released
        ' even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the form's code bind to these controls' events. Friend
    ''' makes them reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClearRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnRegressPeriod As System.Windows.Forms.Button
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents tsepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmStopSearching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripButton
    Friend WithEvents colRowNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMembCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetAcctCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetBaseSalary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetPayCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These two date columns use the library's date-picker column type instead of plain text box
    ''' columns.
    ''' </summary>
    Friend WithEvents colServBeganDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column
    Friend WithEvents colServEndedDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column
    Friend WithEvents colWrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel

#Region "Declarations"
    ''' <summary>
    ''' Private state that the form's logic reads and writes. Boolean fields start False and object
    ''' or array fields start Nothing until assigned.
    ''' </summary>
    Private _MyLinkNode As LinkNode
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Unlike its siblings, this flag is Public, so code outside the form can read or change it
    ''' directly.
    ''' </summary>
    Public _IsLoaded As Boolean
    Private _HatchColor As Color
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _IsLinked As Boolean

    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean
    Private _CallingNode As LinkNode
    Private _IsSaved As Boolean

    ''' <summary>
    ''' Both arrays hold D_STRS_TRANS records and stay Nothing until first assigned, so code must
    ''' check before reading their bounds.
    ''' </summary>
    Private _STRSTransData() As D_STRS_TRANS
    Private _tempSTRSTransData() As D_STRS_TRANS
    ''' <summary>
    ''' Unqualified, this is the non-generic Visual Basic Collection, whose items are indexed from 1
    ''' rather than 0.
    ''' </summary>
    Private _RetMasterRecs As Collection

    Private _RetMasters() As D_RET_MASTER
    Private _MTransCtlRec As M_TRANS_CTL

    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' A class-level Dim is Private by default, like the explicitly Private fields around it.
    ''' </summary>
    Dim tspProgress As ToolStripProgressBar
    Dim _SSRenderer As ToolStripRenderer

    ''' <summary>
    ''' These three flags each default to False.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _IsRegressing As Boolean

    Private _ShowInactive As Boolean

    Private _AddingRows As Boolean
    Private _qcboMonth_KeyIsDown As Boolean
    Private _DEFAULTDESC As String
    ''' <summary>
    ''' Starts False, as do the other Boolean fields.
    ''' </summary>
    Private _StopSearching_Clicked As Boolean
#End Region

End Class
