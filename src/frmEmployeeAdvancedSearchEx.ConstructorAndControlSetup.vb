' Sets up the employee advanced search form. Construction wires the designer controls, builds
' empty lookup DataTables with computed description columns, gives each code selector its code
' format, and clears the form. The shared constructor runs once per type and reads the security
' mode and the ten saved advanced-search settings for every instance. The district-dependent
' control array is built after InitializeComponent, so EnableDisableDistDependentControlSelection
' can reset and lock those controls in one pass. Job codes arrive asynchronously:
' ProcessGetJobCodes runs on a socket receive event and parses records into _JobCodesCurr. The
' shared _IsSearching and _IsProcessing flags track the request, and HandleTimeout detaches the
' handlers and clears both flags.
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Collections.Generic

Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetDatabases.QSSSQLParameters
Imports TELTANORSystem.DynamicDBAccessor
Imports TELTANORSystem.TELTANORNetBase.TELTANORStringFunctions
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.LargeStringSaver
Imports System.Data


Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm


    Private _SearchSpec As New Employee.EMPLOYEE_SEARCH_SPEC_EX
    Private _MasterfilesReceived As Boolean = False

    Delegate Sub EnableDisableMasterfileControls()
    Private _sortMode As MasterfileSortMode = MasterfileSortMode.ByCode

    ''' <summary>
    ''' Shared, so every open instance of the form uses one builder and one set of event handlers;
    ''' assigning a new builder from one form replaces it for all of them.
    ''' </summary>
    Private Shared WithEvents _HourlyCycleControlGroupBuilder As HourlyCycleControlGroupBuilder


    ''' <summary>
    ''' Per-instance maps from a string key to a retriever, one map per masterfile kind; each starts
    ''' empty when the form is created.
    ''' </summary>
    Private _LeaveGroupsDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _EmployeeTypesDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _JobCategoriesDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _PayLocationsDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _ControlGroupsDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _ReportCodeDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _BargainingUnitsDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)
    Private _TerminationCodesDictionaryCurr As New Dictionary(Of String, IMasterfileRetriever)


    ''' <summary>
    ''' Shared across all instances and defaults to Standard; the shared constructor chooses the
    ''' mode from the POSCTL security setting before any instance exists.
    ''' </summary>
    Protected Shared _POSCTLMODE As POSCTL_MODE = POSCTL_MODE.Standard


    ''' <summary>
    ''' Both flags are shared, so they describe the one outstanding job code request for the whole
    ''' class, not per form. ProcessGetJobCodes clears _IsSearching when a response arrives and
    ''' holds _IsProcessing True while parsing; HandleTimeout clears both.
    ''' </summary>
    Protected Shared _IsSearching As Boolean = False
    Protected Shared _IsProcessing As Boolean = False


    Private _LastSelectedSearchIdx As Integer = 0

    Private _XDSCB As New MyXDSCallBack


    ''' <summary>
    ''' Each table is named after its masterfile type plus a suffix. LOCATION backs two tables, so
    ''' the "_pc" and "_wc" suffixes keep the pay-location and work-location table names distinct.
    ''' </summary>
    Private _leavegroupcdt As New DataTable(GetType(M_ABT_LV_GROUP).Name & "_c")
    Private _emptypecdt As New DataTable(GetType(M_EMP_TYPE).Name & "_c")
    Private _jobcatcdt As New DataTable(GetType(M_JOB_CAT).Name & "_c")
    Private _payloccdt As New DataTable(GetType(LOCATION).Name & "_pc")
    Private _workloccdt As New DataTable(GetType(LOCATION).Name & "_wc")
    Private _controlgrpcdt As New DataTable(GetType(M_CONTROL_GROUP).Name & "_c")
    Private _reportcodecdt As New DataTable(GetType(M_REPORT_CODE).Name & "_c")
    Private _bargunitcdt As New DataTable(GetType(M_BARG_UNIT).Name & "_c")
    Private _termcodecdt As New DataTable(GetType(M_TERM_CODE).Name & "_c")
    Private _ethniccdt As New DataTable(GetType(M_ETHNIC).Name & "_c")
    Private _paycodecdt As New DataTable(GetType(M_PAY_CODE).Name & "_c")
    Private _retsyscdt As New DataTable(GetType(M_RET_SYSTEM).Name & "_c")
    Private _banktrcdt As New DataTable("BankTR_c")
    Private _dpocdt As New DataTable("DPO_c")
    Private _racecdt As New DataTable("Race_c")
    Private _paynamecdt As New DataTable("Payname_c")
    Private _distdt As New DataTable(GetType(DISTRICT).Name & "_c")

    ''' <summary>
    ''' The shared dictionaries map a string key to a DataTable and outlive any single form; each
    ''' sits beside a per-instance table of the matching type.
    ''' </summary>
    Public Shared JobCodeDictionary As New Dictionary(Of String, DataTable)
    Private _jobcodecdt As New DataTable(GetType(M_JOB_CODE).Name & "_c")
    Public Shared WorkCalendarDictionary As New Dictionary(Of String, DataTable)
    Private _workcalendarcdt As New DataTable(GetType(D_CALENDAR).Name & "_c")
    Public Shared SalaryScheduleDictionary As New Dictionary(Of String, DataTable)
    Private _salaryschedulecdt As New DataTable(GetType(D_SCHEDULE).Name & "_c")
    Public Shared PayScheduleDictionary As New Dictionary(Of String, DataTable)
    Private _payschedulecdt As New DataTable(GetType(M_PAY_SCHEDULE).Name & "_c")
    Public Shared StatDedProfileDictionary As New Dictionary(Of String, DataTable)
    Private _statdedprofilecdt As New DataTable(GetType(M_STA_DED_PROFLE).Name & "_c")
    Public Shared PaycodeDictionary As New Dictionary(Of String, DataTable)


    ''' <summary>
    ''' Order matters here: InitializeComponent must run first because every later call touches
    ''' designer controls, and ClearForm runs last so it resets controls that are already
    ''' configured.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The selected district starts equal to the logon district taken from UserDiNo, and
        ' results sort by code until the user changes it.
        LogonDist = UserDiNo
        SelectedDist = LogonDist
        SortMode = MasterfileSortMode.ByCode
        SearchSpec.SearchType = Employee.EMP_SEARCH_TYPE.Advanced

        ' ReDim with upper bound 9 gives ten elements, indexes 0 to 9, the same count as the ten
        ' ADVSEARCHVAx settings read in getLargeStringSettings.
        ReDim _SavedSearchesNamesArray(9)
        ReDim _SavedSearchesValuesArray(9)

        SetupToolbar()
        SetUpMenuIcons()
        qdtDatePaid.Style = TELTANORDatePickerStyle.BillingCycleDatePicker

        ' The non-XDS tables get their columns before anything can bind to them.
        ' InitCodeSelectionControls has an event-handler signature, so it is called directly with
        ' Me and EventArgs.Empty.
        InitNonXDSDataTables()
        InitDistDependentControlArray()
        InitCodeSelectionControls(Me, System.EventArgs.Empty)
        ClearForm()
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, any failing statement is skipped and the next one runs, so the
    ''' class can still be used with default settings.
    ''' </summary>
    Shared Sub New()

        On Error Resume Next
        _RACE.Initialize()
        _RACENM.Initialize()

        ' Only the first two characters count: a setting such as "EA12" gives "EA" and selects
        ' Enhanced, while any other prefix selects Standard. If the lookup throws, AuthenString
        ' stays Nothing, which does not equal "EA", so Standard is chosen.
        Dim AuthenString As String = Mid(EntryPoint._SecuritySettings("POSCTL"), 1, 2)
        If AuthenString = "EA" Then
            POSCTLMODE = POSCTL_MODE.Enhanced
        Else
            POSCTLMODE = POSCTL_MODE.Standard
        End If

        ' getLargeStringSettings has no handler around its reads, so an error in any read goes
        ' back to this Resume Next. Execution resumes after this call, which abandons the
        ' remaining reads and the CloseProgress call.
        getLargeStringSettings()
    End Sub
    ''' <summary>
    ''' The list is fixed at construction; a new district-dependent control has to be added here to
    ''' be locked and cleared with the rest.
    ''' </summary>
    Private Sub InitDistDependentControlArray()

        ' The array keeps references to the designer's controls, so this must run after
        ' InitializeComponent. Every entry must be a TELTANORComboBox, a TELTANORDateTimePicker,
        ' or a control with a ClearField method, because that is all
        ' EnableDisableDistDependentControlSelection can handle.
        ControlsRepresentingDistDependentFiles = New Control() {cmbEmpTypeOP, ucEmpType, cmbWorkLocOP, ucWorkLocation, _
                                                               cmbSalaryScheduleOP, ucSalarySchedule, cmbJobCodeOP, ucJobCode, _
                                                               cmbJobCatOP, ucJobCategory, cmbPayLocOP, ucPayLocation, _
                                                               cmbControlGrpOP, ucControlGroup, cmbRepCodeOP, ucRepCode, _
                                                               cmbBargainingUnitOP, ucBargainingUnit, cmbLeaveGrpOP, ucLeaveGrp, _
                                                               cmbTerminationReasonOP, ucTerminationReason, cmbWorkCalendarOP, ucWorkCalendar, _
                                                               cmbPayScheduleOP, ucPaySchedule, ucPayName, qdtDatePaid}


    End Sub
    Private Sub EnableDisableDistDependentControlSelection(ByVal enable As Boolean)

        ' A control that raises an error, for example one without a ClearField method, is skipped
        ' at that statement and the loop continues with the next line.
        On Error Resume Next

        For Each ctl As Control In ControlsRepresentingDistDependentFiles
            ' The type test is an exact match, so a subclass of TELTANORComboBox or
            ' TELTANORDateTimePicker fails it and falls through to the Else branch.
            If ctl.GetType Is GetType(TELTANORComboBox) Then

                Dim qcb As TELTANORComboBox = CType(ctl, TELTANORComboBox)
                With qcb
                    ' Disabling resets the combo to its first item before locking it. Enabling
                    ' only restores Editable and TabStop and leaves the current selection alone.
                    If Not enable Then
                        .SelectedIndex = 0
                    End If
                    .Editable = enable
                    .TabStop = enable
                End With

            ElseIf ctl.GetType Is GetType(TELTANORDateTimePicker) Then

                Dim qdtp As TELTANORDateTimePicker = CType(ctl, TELTANORDateTimePicker)
                With qdtp
                    ' The date is cleared on both enable and disable. The inner masked text box
                    ' needs its own TabStop so keyboard focus cannot reach a locked picker.
                    .ClearDate()
                    .Editable = enable
                    .TabStop = enable
                    .MaskedTB.TabStop = enable

                End With
            Else
                ' ClearField is called late-bound through Object, so it resolves at run time on
                ' whatever control is in the array. Fields are cleared only when disabling, and
                ' then the whole control is enabled or disabled.
                Dim ctlAsObject As Object = ctl
                If Not enable Then
                    ctlAsObject.ClearField()
                End If
                ctl.Enabled = enable
            End If
        Next
    End Sub
    ''' <summary>
    ''' Gives each non-XDS lookup table the same string schema: Value, D and, except for the pay
    ''' name table, abbr and dist, plus three computed description columns. The columns can be added
    ''' only once; a second call would raise a duplicate-column error, which the Catch swallows.
    ''' </summary>
    Private Sub InitNonXDSDataTables()
        With Me

            ' An exception in any table stops the rest, so tables after the failing one are left
            ' with no columns and no error is shown.
            Try
                'jobcodecdt
                Dim dt As DataTable = .Jobcodecdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    ' Computed columns are evaluated by the DataTable itself and need no code to
                    ' keep them current. For Value "0012" and D "CLERK", Description is "0012 -
                    ' CLERK".
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    ' When D is exactly two spaces, used as the blank entry, Description_c returns
                    ' those spaces unchanged instead of " - ". Otherwise it matches Description,
                    ' for example "0012 - CLERK".
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    ' Puts the name first with the code in brackets: "CLERK (0012)" for the
                    ' example above; the two-space blank entry again stays blank.
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'workcalendarcdt
                dt = .Workcalendarcdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'salaryschedulecdt
                dt = .Salaryschedulecdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'payschedulecdt
                dt = .Payschedulecdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'statdedprofilecdt
                dt = .Statdedprofilecdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'paycodecdt
                dt = .Paycodecdt
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    .Columns.Add("abbr", sqlt)
                    .Columns.Add("dist", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

                'paynamecdt
                dt = .Paynamecdt
                ' The pay name table has only Value and D as stored columns, but its computed
                ' columns follow the same rules as the other tables.
                With dt
                    Dim sqlt As Type = GetType(String)
                    .Columns.Add("Value", sqlt)
                    .Columns.Add("D", sqlt)
                    Dim dc As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
                    .Columns.Add(dc)
                    dc = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
                    .Columns.Add(dc)

                    .AcceptChanges()
                End With

            Catch ex As Exception
            End Try
        End With
    End Sub


    ''' <summary>
    ''' Each selector gets a code kind and a length: job code is numeric with 6 characters, and
    ''' control group is alphanumeric with 4. Resume Next means one failing assignment does not stop
    ''' the selectors after it from getting their definitions.
    ''' </summary>
    Private Sub InitCodeSelectionControls(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        With Me
            .ucEmpType.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucRepCode.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucLeaveGrp.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucEthnicCode.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucWorkLocation.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 4)
            .ucJobCategory.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 4)
            .ucBargainingUnit.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucTerminationReason.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucPayLocation.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 4)
            .ucPayCode.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucControlGroup.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 4)
            .ucRetSys.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucBankTRType.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucJobCode.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 6)
            .ucRaceEthnic.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucRace.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 3)
            .ucWorkCalendar.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 4)
            .ucSalarySchedule.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Numeric, 2)
            .ucPaySchedule.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 6)
            .ucStatDedProfile.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 6)
            .ucDPO.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 2)
            .ucPayName.CurrCodeDef = New MasterfileCodeDef(MasterfileCodeDef.CodeType.Alphanumeric, 6)
        End With

    End Sub



    ''' <summary>
    ''' Reads the ten advanced-search settings from the "GENERAL" section, with keys ADVSEARCHVAx1
    ''' to ADVSEARCHVAx10, into shared fields. It is called from the shared constructor, so the
    ''' values are loaded once for all instances.
    ''' </summary>
    Private Shared Sub getLargeStringSettings()

        Dim TotalRecords As Integer = 10
        Dim CurrentRecord As Integer = 0
        Dim CurrentPercent As Integer = 0


        SettingsAdvancedSearch1XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx1", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100


        SettingsAdvancedSearch2XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx2", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100


        SettingsAdvancedSearch3XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx3", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100


        SettingsAdvancedSearch4XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx4", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch5XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx5", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch6XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx6", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch7XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx7", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch8XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx8", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch9XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx9", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        SettingsAdvancedSearch10XValue = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAx10", Nothing)
        CurrentRecord += 1
        CurrentPercent = (CurrentRecord / TotalRecords) * 100

        Try
            ' A failure while closing the progress display is ignored so it cannot reach the
            ' shared constructor.
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each RemoveHandler sits in its own Try so one failure cannot stop the others. A new delegate
    ''' built from AddressOf compares equal to the one added earlier for the same method and
    ''' instance, so the matching subscription is removed. Clearing both flags afterwards lets a new
    ''' request start.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessGetJobCodes)
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessGetJobCodesEx)
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub 'HandleTimeout

    ''' <summary>
    ''' Handles the job code response. It detaches itself first so it runs once per request, then
    ''' turns the raw socket records into JobCodeResponse entries in _JobCodesCurr.
    ''' </summary>
    Protected Friend Sub ProcessGetJobCodes(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessGetJobCodes)
        _IsProcessing = True
        _IsSearching = False
        Dim astrRecords() As String
        Dim astrRawRecords() As String = EntryPoint._SCB.Records
        ' On any early exit, whether raw records are missing, the first one is Nothing, or
        ' splitting yields nothing, _IsProcessing is cleared and _JobCodesCurr keeps its previous
        ' contents.
        If astrRawRecords Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        If astrRawRecords(LBound(astrRawRecords)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        ' SplitRecords cuts the raw data into job-code records using JOBCODE_BUFFER_LENGTH, and
        ' the result is checked again because splitting can leave nothing usable.
        astrRecords = SplitRecords(astrRawRecords, JOBCODE_BUFFER_LENGTH)
        If astrRecords Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        If astrRecords(LBound(astrRecords)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        ' DoEvents keeps the form responsive during parsing but lets other queued events run in
        ' the middle of this method, including ones that read _JobCodesCurr before it is filled.
        System.Windows.Forms.Application.DoEvents()
        ' The array grows by one element per record and matches the index range of astrRecords.
        ' With three records at indexes 0 to 2, _JobCodesCurr ends with three entries at 0 to 2.
        ReDim _JobCodesCurr(0)
        For i As Int32 = LBound(astrRecords) To UBound(astrRecords)
            ReDim Preserve _JobCodesCurr(i)
            System.Windows.Forms.Application.DoEvents()
            _JobCodesCurr(i) = JobCodeResponse.FromString(astrRecords(i))
        Next
        _IsProcessing = False

    End Sub 'ProcessGetJobCodes


End Class
