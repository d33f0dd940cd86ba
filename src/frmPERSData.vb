' Declares the controls, data-grid columns and state fields of a Windows Forms class and releases
' the designer's component container when the form is disposed. Every field starts at its type
' default (Nothing, False or zero), except _SSNClass, which is created along with the form. Other
' code must therefore assign the arrays, the collection, the status strip manager and the progress
' bar before they are used.
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.TELTANORNets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, when disposing is True. On
        ' the finalizer path, which passes False, managed objects are left alone. The Nothing
        ' check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes after the container's components are released. It runs whether or
        ' not disposing is True, so the form's own resources are always passed on to the base
        ' class for cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields receive their events.
    ''' Assigning a different object to one of these fields moves those handlers to the new object.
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
    Friend WithEvents tsmStopSearching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Every grid column is a text-box column, so numeric fields such as units, rates and amounts
    ''' are entered and shown as text in the cells.
    ''' </summary>
    Friend WithEvents colRowNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPersCoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetBaseSalary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetPayCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetRate As System.Windows.Forms.DataGridViewTextBoxColumn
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

    ''' <summary>
    ''' This is the only object field created with New at declaration, so it already holds an
    ''' instance when the constructor body runs.
    ''' </summary>
    Private _SSNClass As New SSNClass

    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Declared Public while the other state flags are Private, so code outside the class can read
    ''' and set it directly.
    ''' </summary>
    Public _IsLoaded As Boolean

    ' Related to making the dialog flatter
    Private m_Middle As Single
    Private m_Delta As Single


    Private _HatchColor As Color

    Private _CurrentEmployee As Employee.EMP_DATA
    Private _IsLinked As Boolean
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean
    Private _CallingNode As LinkNode

    ' Variables related to data
    Private _IsSaved As Boolean

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is assigned or ReDim'd. Check it
    ''' for Nothing before reading its length or elements.
    ''' </summary>
    Private _PERSTransData() As D_PERS_TRANS
    Private _tempPERSTransData() As D_PERS_TRANS
    ''' <summary>
    ''' Declared without New, so it stays Nothing until it is assigned.
    ''' </summary>
    Private _RetMasterRecs As Collection
    Private _RetMasters() As D_RET_MASTER
    Private _MTransCtlRec As M_TRANS_CTL
    Private _SSManager As TELTANORStatusStripManager

    ' Objects to add to the status strip
    Private tspProgress As ToolStripProgressBar

    ' Variable used to designate if the application is currently processing
    Private _IsSearching As Boolean
    ''' <summary>
    ''' These Booleans start False, so a new form begins with no search, processing or regress
    ''' flagged and with _ShowInactive False.
    ''' </summary>
    Private _IsProcessing As Boolean
    Private _IsRegressing As Boolean
    Private _ShowInactive As Boolean

    ' Added to avoid multiple add rows on the grid
    Private _AddingRows As Boolean

    Private _qcboMonth_KeyIsDown As Boolean

    ' Used to store the current default month
    Private _DEFAULTDESC As String

    ' Added to handle search cancellation
    Private _StopSearching_Clicked As Boolean

End Class
