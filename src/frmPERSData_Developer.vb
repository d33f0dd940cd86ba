' Declares the designer half of a Windows Forms form: its controls, a Dispose override, and the
' private state the rest of the class works with. Dispose releases the designer's component
' container first and then always calls the base form. The fields keep the form's mode, identity,
' dirty and saved flags, the reporting year and month, the current employee record, the link and
' close flags, and two arrays of transaction records. They also hold the master records,
' status-strip and progress objects, and busy flags that other members of the partial class read
' and set.
Imports System.Data.OleDb

Imports TELTANORSystem.Databases
Imports TELTANORSystem.DatabaseFunctions
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check releases managed components only on an explicit Dispose and not from
        ' the finalizer; components stays Nothing when the designer created nothing that needs
        ' disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's handle and child controls are still
        ' released when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach event handlers to each of
    ''' these controls.
    ''' </summary>
    Friend WithEvents qchkInactive As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qlRetSys As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tsmClearRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClearRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRegressPeriod As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents TeltanorGridNET1 As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents btnGetAllPeriods As System.Windows.Forms.Button
    ''' <summary>
    ''' These q-prefixed columns are a separate column set from the col-prefixed group below, so
    ''' each group belongs to its own grid layout.
    ''' </summary>
    Friend WithEvents qcolStatusYearMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolmonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolOpened As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolClosed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolReopened As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qcolRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmStopSearching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This column set runs from a row number to a sort column and includes audit id, date and time
    ''' columns, so a row carries its audit stamp beside the record values.
    ''' </summary>
    Friend WithEvents colRowNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPersCoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetBaseSalary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetPayCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurvBen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWorkSched As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWrNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSort As System.Windows.Forms.DataGridViewTextBoxColumn


#Region " Windows Form Designer generated code "


    ' Form Mode
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE

    ' ID for this form.
    Private _MyID As String

    ' Header for this form.
    Private _Header As String

    ' Is this form dirty?
    Private _IsDirty As Boolean

    ' The width of the hatched region.

    ' The color of the hatched region.
    Private _HatchColor As System.Drawing.Color

    ' the reporting period whose transaction control was fetched last
    Private _MTransCtlYear As String
    ''' <summary>
    ''' The year and month are kept as a string pair and are read together to identify a single
    ''' reporting period.
    ''' </summary>
    Private _MTransCtlMth As String

    ' the Employee currently being worked on
    Private _CurrentEmployee As Employee.EMP_DATA


    ''' <summary>
    ''' The linked flag, close caller, cancel flag and tray flag record how a close request arrived
    ''' and whether it was cancelled, so close handling can tell these cases apart.
    ''' </summary>
    Private _IsLinked As Boolean
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean

    Private _CallingNode As LinkNode

    Private _IsSaved As Boolean
#End Region

    ''' <summary>Array for D_PERS_TRANS/D_PERS_SERV data.</summary>
    Private _PERSTransData() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
    ''' <summary>
    ''' It has the same element type as _PERSTransData, so records can move between the two arrays
    ''' without conversion.
    ''' </summary>
    Private _tempPERSTransData() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS


    '*********************** RSS OBJECTS ************************************
    Private _RetMasterRecs As Collection
    Private _RetMasters() As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
    Private _MTransCtlRec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL

    '*********************** END RSS OBJECTS ************************************


    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' It is declared without WithEvents, so no Handles clause can attach to it, and it must be
    ''' created and placed on a strip before use.
    ''' </summary>
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' These separate flags let code check whether a search, processing pass or regression is under
    ''' way before it starts another.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _IsRegressing As Boolean
    Private _ShowInactive As Boolean

    ''' <summary>
    ''' The flag marks when rows are being added in code, so grid event handlers can tell
    ''' programmatic changes from user edits.
    ''' </summary>
    Private _AddingRows As Boolean


    ''' <summary>Variable for status check on key is down.</summary>
    Private _qcboMonth_KeyIsDown As Boolean

    ''' <summary>Variable to flag whether or not to search for PERS_TRANS records for current employee and current financial period.</summary>
    Private _ForceMTRANSCtlSearch As Boolean

    ''' <summary>
    ''' The flag is set when stop is clicked, and a running search can check it between steps to end
    ''' early.
    ''' </summary>
    Private _StopSearching_Clicked As Boolean
End Class
