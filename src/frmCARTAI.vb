' Declares the designer-generated side of an appointment ID entry form: entry controls for an
' effective period (year and month, from and to), effective and last dates, coverage code,
' appointment ID, rate and rate type, a details grid whose columns mirror those fields plus an
' inactive flag, and toolbar, menu and context-menu items for row actions and grid output. The
' private fields below hold the form's state: the current employee, mode, save and dirty flags,
' and retirement master records.
#Region " System imports "
#End Region
#Region " Internal imports "
Imports TELTANORSystem.DataServiceProvider
Imports TELTANORSystem.EmployeeServices
Imports TELTANORSystem.UserServices
Imports TELTANORSystem.TELTANORNetBase.MessageManager
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports TELTANORSystem.TELTANORNetShared.SharedFunctions
Imports TELTANORSystem.TELTANORNetShared.SharedManager
Imports TELTANORSystem.TELTANORNetShared.SharedForms

Imports TELTANORSystem.Databases.PAYSYS
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.USERS

Imports System.Data.SqlClient
#End Region
#Region " About Us declarations "
' Program Name:  frmCARTAI.vb
' Description:   Appointment ID Information
#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose runs even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not from a
            ' finalizer, and only if the designer created one; otherwise components stays Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers attach to them with Handles clauses; the numeric
    ''' suffix is part of each name as it stands.
    ''' </summary>
    Friend WithEvents qtbEffPeriodYYFrom1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffPeriodMMFrom1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbEffPeriodMMTo1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbEffPeriodYYTo1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpEffDate1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtbCovCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbApptID1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qmbRate1 As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents qcbRateType1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents qdpLastDate1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    ''' <summary>
    ''' Each row action is declared up to three times: as a tsb toolbar button, a tsm menu item and
    ''' a tscm context-menu item, so a change to one action's behaviour may need matching changes in
    ''' its counterparts.
    ''' </summary>
    Friend WithEvents tsbAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The grid's col columns line up with the entry controls above: period, effective date, last
    ''' date, appointment ID, coverage code, rate and rate type, plus colInactive, which has no
    ''' matching entry control.
    ''' </summary>
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsbUpdateRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmUpdateRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colInactive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEffPeriod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEffDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApptID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCovCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRateType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEditRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tscmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmUpdateRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qlUncommittedEntry As TELTANORSystem.GUI.Controls.TELTANORLabel

#Region "Private variables"

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Unlike the other fields, errorMsg is Friend, so other code in the same assembly can read or
    ''' set it.
    ''' </summary>
    Friend errorMsg As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' _PinkON is Shared, so one value is common to every open instance of this form, unlike the
    ''' per-instance fields around it.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _CurrentPAs() As GlobalServerCalls.DPERSAPPT
    Private _MyID As String
    Private _CallingNode As LinkNode
    ''' <summary>
    ''' _MyMode uses the DATA_FORM_MODE enumeration imported from the shared enumerations namespace.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    ''' <summary>
    ''' The three Boolean flags start as False whenever a new form instance is created.
    ''' </summary>
    Private _IsSaved As Boolean
    Private _IsDirty As Boolean
    Private _IsEntryUncommitted As Boolean
    Private _DonotClearStatusDuringValidation As Boolean
    Private _RetMasters() As D_RET_MASTER
    ''' <summary>
    ''' _RetMasterRecs is a Visual Basic Collection, which is indexed from 1, while the _RetMasters
    ''' array above is indexed from 0, so take care when copying between them.
    ''' </summary>
    Private _RetMasterRecs As Collection
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

    ''' <summary>
    ''' Being Const, this text is fixed at compile time and cannot be changed at run time.
    ''' </summary>
    Private Const _DEFAULTDESC As String = "Appointment ID (my|SytaNex) (CARTAI)"

#End Region

End Class
