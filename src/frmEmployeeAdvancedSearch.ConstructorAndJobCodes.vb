' Builds the advanced employee search form and fetches job codes from the server through the
' shared socket callback EntryPoint._SCB. GetJobCodes attaches ProcessGetJobCodes and
' HandleTimeout, sends the request, then pumps messages while the shared _IsProcessing flag stays
' set. Either handler clears that flag and ends the wait. ProcessGetJobCodes splits the cached
' records into fixed-length pieces and turns each one into an entry of _JobCodesCurr. The flags,
' socket and job code array are Shared, so every instance of the form sees the same request state
' and result.
Option Strict Off
Option Explicit On

Imports TELTANORSystem

Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements TELTANORNetBase.IDataForm

#Region " Windows Form Designer generated code "

	Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
#End Region

#Region "Constants"

    ''' <summary>
    ''' Passed to modGlobal.SplitRecords as the length used to cut the received record strings into
    ''' individual job code entries.
    ''' </summary>
    Private Const JOBCODE_BUFFER_LENGTH As Integer = 46

#End Region

#Region "Private structures, variables, etc."

    ''' <summary>
    ''' Set by GetJobCodes when a request goes out and cleared by both handlers; Shared, so it is
    ''' not per form instance.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Condition of the wait loop in GetJobCodes: set True just before the command is sent and set
    ''' False on every exit path of ProcessGetJobCodes and in HandleTimeout.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Private _MasterfilesReceived As Boolean = False
    Private _sortMode As SortMode = SortMode.ByCode
    Private Shared _SearchSocket As TELTANORNetBase.TELTANORSocketProxy
    Private _LeaveGroupsDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _AbsenceACDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _AbsenceIndicesDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _EmployeeTypesDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _JobCategoriesDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _PayLocationsDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _ControlGroupsDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _ReportCodeDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _BargainingUnitsDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _TerminationCodesDictionaryCurr As New Dictionary(Of String, TELTANORNetBase.IMasterfileRetriever)
    Private _LastSelectedSearchIdx As Integer = 0
    ''' <summary>
    ''' Reset to Nothing by GetJobCodes before each request. It keeps that value after a timeout or
    ''' an empty response, so Nothing means no job codes were received.
    ''' </summary>
    Private Shared _JobCodesCurr() As JobCodeResponse
	Private WithEvents _XDSCB As New MyXDSCallBack
#End Region

    ''' <summary>
    ''' InitializeComponent must come first so the designer controls exist before the toolbar, menu
    ''' icons and ClearForm touch them. ClearForm runs after the district and search type are set.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        _LogonDist = TELTANORNetBase.TELTANORClass.UserDiNo
        _selectedDist = _LogonDist
        _sortMode = SortMode.ByCode
        _SearchSpec.SearchType = Employee.EMP_SEARCH_TYPE.Advanced

        ' ReDim with an upper bound of 9 gives indices 0 to 9, which is ten slots to match the ten
        ' ADVSEARCHVAL settings.
        ReDim _SavedSearchesNamesArray(9)
        ReDim _SavedSearchesValuesArray(9)

        SetupToolbar()
        SetUpMenuIcons()
        ClearForm()

    End Sub

    ''' <summary>
    ''' Reads the ten saved advanced search values, ADVSEARCHVAL1 to ADVSEARCHVAL10 under GENERAL,
    ''' into the shared settings fields one after another, then closes the progress display.
    ''' </summary>
    Private Shared Sub getLargeStringSettings()

        Dim intCurrentValue As Integer
        Dim intTotalIncrements As Integer = 10
        Dim intCurrentIncrement As Integer = 0

        intCurrentValue = 0

		SettingsAdvancedSearch1Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL1", Nothing)
        intCurrentIncrement += 1
        ' Percentage of reads done: after the first read 1 / 10 * 100 gives 10, and after the
        ' tenth it gives 100. The / operator yields a Double, which Option Strict Off lets convert
        ' to Integer implicitly.
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch2Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL2", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch3Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL3", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch4Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL4", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch5Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL5", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch6Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL6", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch7Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL7", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch8Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL8", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch9Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL9", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

		SettingsAdvancedSearch10Value = EntryPoint._MyLargeStringSaver.RetrieveLargeStringSetting("GENERAL", "ADVSEARCHVAL10", Nothing)
        intCurrentIncrement += 1
        intCurrentValue = intCurrentIncrement / intTotalIncrements * 100

        ' Any failure closing the progress display is ignored, so the settings already read stay
        ' in place.
        Try
            TELTANORNetBase.TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

    End Sub


#Region " Get Job Codes "

    ''' <summary>
    ''' Runs when the server times out. Each handler is removed in its own Try, so a failure on one
    ''' still lets the other be removed. Clearing both flags releases the wait loop in GetJobCodes
    ''' with _JobCodesCurr still Nothing.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetJobCodes
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsSearching = False
        _IsProcessing = False

    End Sub

    Protected Friend Shared Sub ProcessGetJobCodes(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strRecords() As String
        Dim strParsed() As String

        ' Detaches itself first so later receives on the shared callback do not rebuild the job
        ' code array.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetJobCodes

        ' Keeps the GetJobCodes wait loop running while the records are parsed.
        _IsProcessing = True
        _IsSearching = False

        strRecords = EntryPoint._SCB.Records
        If strRecords Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        ' Each empty-result check clears _IsProcessing before leaving, so the caller stops waiting
        ' and finds _JobCodesCurr still Nothing.
        If strRecords(LBound(strRecords)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If
        strParsed = modGlobal.SplitRecords(strRecords, JOBCODE_BUFFER_LENGTH)
        If strParsed Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If

        If strParsed(LBound(strParsed)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        End If

        Application.DoEvents()

        ' The array grows by one element per parsed piece. For example, parsed bounds 0 to 2 leave
        ' three entries, at indices 0, 1 and 2.
        ReDim _JobCodesCurr(0)

        For indx As Integer = LBound(strParsed) To UBound(strParsed)
            ReDim Preserve _JobCodesCurr(indx)
            ' Pumps messages between entries so the UI stays responsive during a long parse.
            Application.DoEvents()
            _JobCodesCurr(indx) = JobCodeResponse.FromString(strParsed(indx))
        Next

        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Blocks the caller until the response or a timeout has been handled, then returns with
    ''' _JobCodesCurr filled or left Nothing. Key is passed as the last field of the server command.
    ''' </summary>
    Protected Friend Shared Sub GetJobCodes(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, ByVal Key As String)
        Dim strKey As String
        Dim ServerCommandInfo As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
        Dim Ex As Exception

        strKey = Key

        ' This setting overrides the caching mode specified globally in modGlobal.AppStartup() only for this instance.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        'Should have been reset at this time; redundant function calls just ensure that.
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' Both handlers are attached before the command is sent, so a fast reply cannot arrive
        ' with no handler attached.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetJobCodes
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True

        ' Clear job codes collection.
        _JobCodesCurr = Nothing

        _SearchSocket = SearchSocket
        With _SearchSocket
            .TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
            ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SearchSocket.TaskInfo, "12", "03", "00", "N", strKey)
            _IsProcessing = True
            With _SearchSocket
                .CommandInfo = ServerCommandInfo
                ' To indicate to caller that a response is expected.
                .SendCommand(.TaskInfo, .CommandInfo)
            End With
        End With

        ' Returns only after ProcessGetJobCodes or HandleTimeout clears _IsProcessing. DoEvents
        ' lets the socket callbacks run on this thread while it waits.
        While _IsProcessing
            Application.DoEvents()
        End While

        ' After a normal receive the timeout handler is still attached, so it is removed here. Any
        ' failure, such as when HandleTimeout has already removed it, is swallowed.
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch Ex
        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Sets the caption of the miscellaneous date group from the security setting PP02MAMD. For
    ''' example, "Leave" gives "Leave Date", while a blank, whitespace-only or Nothing value gives
    ''' "Miscellaneous Date". A non-blank value is used untrimmed.
    ''' </summary>
    Private Sub LoadMiscellaneousDateCaption()

        Dim strMisc As String

        strMisc = EntryPoint._SecuritySettings("PP02MAMD")

        Dim miscellaneousCaption As String = Nothing

        If String.IsNullOrEmpty(Trim(strMisc)) Then
            miscellaneousCaption = "Miscellaneous"
        Else
            miscellaneousCaption = strMisc
        End If

        GroupBox10.Text = miscellaneousCaption + " Date"
    End Sub

End Class
