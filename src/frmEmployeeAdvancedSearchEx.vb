' Declares the state of a search form that implements IDataForm. This part of the class holds the
' form's designer-declared controls, a constant, its private working fields and the three
' IDataForm events. Most uc selector controls sit next to a TELTANORComboBox whose name ends in
' OP; ucPayName is the exception. Several fields are Shared, so their values are common to every
' open instance of this form rather than owned by one. Option Strict Off lets this file use late
' binding and implicit narrowing conversions without compile errors.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase


Imports TELTANORSystem.PERPAY.CREC
Imports TELTANORSystem.PERPAY.JH
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetControls

Imports TELTANORSystem.PERPAY.DB
Imports TELTANORSystem.PERPAY.PYCODE

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents keeps event handlers attached through Handles clauses when one of these
    ''' fields is given a new control instance. Friend also lets other code in the same assembly
    ''' reach the controls directly.
    ''' </summary>
    Friend WithEvents TeltanorLabel51 As TELTANORLabel
    Friend WithEvents TeltanorLabel52 As TELTANORLabel
    Friend WithEvents TeltanorLabel53 As TELTANORLabel
    Friend WithEvents TeltanorLabel54 As TELTANORLabel
    Friend WithEvents TeltanorLabel63 As TELTANORLabel
    Friend WithEvents TeltanorLabel62 As TELTANORLabel
    Friend WithEvents TeltanorLabel61 As TELTANORLabel
    Friend WithEvents TeltanorLabel60 As TELTANORLabel
    Friend WithEvents TeltanorLabel64 As TELTANORLabel
    Friend WithEvents TeltanorLabel71 As TELTANORLabel
    Friend WithEvents TeltanorLabel72 As TELTANORLabel
    Friend WithEvents TeltanorLabel69 As TELTANORLabel
    Friend WithEvents TeltanorLabel70 As TELTANORLabel
    Friend WithEvents TeltanorLabel67 As TELTANORLabel
    Friend WithEvents TeltanorLabel68 As TELTANORLabel
    Friend WithEvents TeltanorLabel65 As TELTANORLabel
    Friend WithEvents TeltanorLabel66 As TELTANORLabel
    Friend WithEvents TeltanorLabel73 As TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORLabel
    Friend WithEvents cmbRepCodeOP As TELTANORComboBox
    Friend WithEvents ucRepCode As ucReportCodes
    Friend WithEvents ucLeaveGrp As ucLeaveGroups
    Friend WithEvents cmbLeaveGrpOP As TELTANORComboBox
    Friend WithEvents ucTerminationReason As ucTerminationReason
    Friend WithEvents cmbTerminationReasonOP As TELTANORComboBox
    Friend WithEvents ucBargainingUnit As ucBargainingUnit
    Friend WithEvents cmbBargainingUnitOP As TELTANORComboBox
    Friend WithEvents ucEthnicCode As ucEthnicCode
    Friend WithEvents cmbEthnicCodeOP As TELTANORComboBox
    Friend WithEvents ucRetSys As ucRetSys
    Friend WithEvents ucPayCode As ucPayCode
    Friend WithEvents cmbRetSysOP As TELTANORComboBox
    Friend WithEvents cmbPayCodeOP As TELTANORComboBox
    Friend WithEvents ucJobCategory As ucJobCategory
    Friend WithEvents cmbJobCatOP As TELTANORComboBox
    Friend WithEvents ucWorkLocation As ucWorkLocation
    Friend WithEvents cmbWorkLocOP As TELTANORComboBox
    Friend WithEvents ucPayLocation As ucPayLocation
    Friend WithEvents cmbPayLocOP As TELTANORComboBox
    Friend WithEvents ucControlGroup As ucControlGroup
    Friend WithEvents cmbControlGrpOP As TELTANORComboBox
    Friend WithEvents ucBankTRType As ucBankTRType
    Friend WithEvents cmbBankTRTypeOP As TELTANORComboBox
    Friend WithEvents ucJobCode As ucJobCode
    Friend WithEvents cmbJobCodeOP As TELTANORComboBox
    Friend WithEvents cmbPayScheduleOP As TELTANORComboBox
    Friend WithEvents ucRaceEthnic As ucRaceEthnic
    Friend WithEvents cmbRaceEthnicOP As TELTANORComboBox
    Friend WithEvents ucStatDedProfile As ucStatDedProfile
    Friend WithEvents cmbStatDedProfileOP As TELTANORComboBox
    Friend WithEvents ucPaySchedule As ucPaySchedule
    Friend WithEvents cmbDPOOP As TELTANORComboBox
    Friend WithEvents ucDPO As ucDPO
    Friend WithEvents ucRace As ucRace
    Friend WithEvents cmbRaceOP As TELTANORComboBox
    Friend WithEvents TeltanorLabel82 As TELTANORLabel
    Friend WithEvents ucPayName As ucPayName
    Friend WithEvents ucSalarySchedule As ucSalarySchedule
    Friend WithEvents cmbSalaryScheduleOP As TELTANORComboBox
    Friend WithEvents cmbWorkCalendarOP As TELTANORComboBox
    Friend WithEvents ucWorkCalendar As ucWorkCalendar
    Friend WithEvents TeltanorLabel81 As TELTANORLabel
    Friend WithEvents txtFY As TELTANORTextBox
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents qdtDatePaid As TELTANORDateTimePicker

#End Region

#Region "Private Enums, Types and Constants"
    ''' <summary>
    ''' As a Const, this value is inlined at compile time wherever it is used, so changing it
    ''' requires rebuilding every caller.
    ''' </summary>
    Private Const JOBCODE_BUFFER_LENGTH As Integer = 46
#End Region

#Region "Private Data"

    ''' <summary>
    ''' Because this array is Shared, one copy exists for all instances of the form. It stays
    ''' Nothing until some code assigns it.
    ''' </summary>
    Private Shared _GetPaynamesResult As PAYNAME_RECORD()
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' This flag starts as False on every new instance, because Boolean fields default to False.
    ''' </summary>
    Private _isDirty As Boolean
    Private _LogonDist As String
    Private _selectedDist As String
    ''' <summary>
    ''' These two security values are Shared, so a value set by one instance of the form is the
    ''' value every other instance sees.
    ''' </summary>
    Private Shared _RACE As UserSecurityManager.USERSEC_RACE
    Private Shared _RACENM As UserSecurityManager.USERSEC_RACENM
    ''' <summary>
    ''' Being Shared, this field holds a single proxy for all instances. Replacing it from one form
    ''' therefore affects any other open instance of this form.
    ''' </summary>
    Private Shared _SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    ''' <summary>
    ''' These three arrays are per-instance and start as Nothing. Code that reads them before they
    ''' are filled must allow for that.
    ''' </summary>
    Private _DistrictsArray As TELTANORSystem.Databases.PERPAY.DISTRICT()
    Private _SavedSearchesNamesArray As String()
    Private _SavedSearchesValuesArray As Employee.EMPLOYEE_SEARCH_SPEC_EX()
    ''' <summary>
    ''' These Shared flags start as False and keep their values across form instances. A flag left
    ''' True by one instance is still True when another instance is shown.
    ''' </summary>
    Private Shared _CloseFormCompletely As Boolean
    Private Shared _DonotRespondToDistrictChange As Boolean
    Private Shared _DonotRespondToSavedSearchIndexChanged As Boolean
    ''' <summary>
    ''' This cache is Shared across instances and is Nothing until it is assigned.
    ''' </summary>
    Private Shared _JobCodesCurr As JobCodeResponse()
    Private _callerForm As System.Windows.Forms.Form
    Private _HasStuffChanged As Boolean
    ''' <summary>
    ''' These request flags are per-instance and default to False on each new form.
    ''' </summary>
    Private _empTypeRequested As Boolean
    Private _bargainingUnitRequested As Boolean
    Private _ethnicRequested As Boolean
    Private _reportCodeRequested As Boolean
    ''' <summary>
    ''' This array is Nothing until filled. Iterating it before assignment raises
    ''' NullReferenceException.
    ''' </summary>
    Private _controlsRepresentingDistDependentFiles As System.Windows.Forms.Control()
    Private _currFY As String

#End Region

#Region "IDataForm Interface"
    ''' <summary>
    ''' The Implements clause binds each event to its IDataForm member, so listeners attached
    ''' through the interface receive the events this class raises. RaiseEvent does nothing when an
    ''' event has no subscribers.
    ''' </summary>
    Public Event DataFormClosed As TELTANORSystem.TELTANORNetBase.IDataForm.DataFormClosedEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataFormClosed
    Public Event DataFormShown As TELTANORSystem.TELTANORNetBase.IDataForm.DataFormShownEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataFormShown
    Public Event DataObjectChanged As TELTANORSystem.TELTANORNetBase.IDataForm.DataObjectChangedEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataObjectChanged
#End Region

End Class
