Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELNEZA.EMPATT_SHARED


Partial Public NotInheritable Class GlobalServerCalls


#Region "Common Variables"
    ''' <summary>
    ''' Shared flag polled by every Get function's wait loop. A reply handler sets it to False to
    ''' end the wait.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _IsSearching As Boolean

    Private Shared _ProgOption As PROG_OPTION
    ''' <summary>
    ''' Only set when a list reply is parsed without an exception.
    ''' </summary>
    Private Shared _LastMessageHeader As TELTANORSocketProxy.MessageHeaderNET
    Private Shared _GetLinkedPaySchedulesResult() As PAY_SCHEDULE_RECORD

    Private Shared _PCSchedule As D_PC_SCHEDULE
    Private Shared _PERSLoadHistoryRecords() As String
    Private Shared _STRSLoadHistoryRecords() As String

    Private Const STR_03 As String = "03"
    Private Const STR_04 As String = "04"

    Private Shared _GetPayCodeResult As PayCode
    Private Shared _GetPayCodeResults() As PayCode
    Public Shared _GetPayCodeResultErrorMsg As String

    Private Shared _getRetirementStateInfo As RetirementStateInfo

    Private Shared _GetDMasterPERSResult As DMasterPERS
    Private Shared _GetDMasterPERSResults() As DMasterPERS
    Public Shared _GetDMasterPERSResultErrorMsg As String
    Public Shared _UpdateDMasterPERSResultErrorMsg As String

    Private Shared _GetDPERSIDXREFResult As DPERSIDXREF
    Public Shared _GetDPERSIDXREFResultErrorMsg As String
    Public Shared _UpdateDPERSIDXREFResultErrorMsg As String
    Private Shared _GetDPERSIDXREFResultByXref As DPERSIDXREF
    Public Shared _GetDPERSIDXREFResultByXrefErrorMsg As String

    Private Shared _GetDPERSAPPTResults() As DPERSAPPT
    Private Shared _GetDPERSAPPTResult As DPERSAPPT
    Public Shared _GetDPERSAPPTResultErrorMsg As String
    Public Shared _UpdateDPERSAPPTResultErrorMsg As String

    Private Shared _GetPERSXMLResult As PERSXML
    Private Shared _GetPERSXMLResults() As PERSXML
    Public Shared _GetPERSXMLResultErrorMsg As String
    Private Shared _GetPERSXMLDownloadResult As String
    Public Shared _GetPERSXMLDownloadResultErrorMsg As String

    Private Shared _GetPPERSCAPDLXMLResult As PPERSCAPDLXML
    Private Shared _GetPPERSCAPDLXMLResults() As PPERSCAPDLXML
    Public Shared _GetPPERSCAPDLXMLResultErrorMsg As String
    Private Shared _GetPPERSCAPDLXMLDownloadResult As String
    Public Shared _GetPPERSCAPDLXMLDownloadResultErrorMsg As String

    Private Shared _GetCommentTypeResult As CommentType
    Private Shared _GetCommentTypeResults() As CommentType
    Public Shared _GetCommentTypeResultErrorMsg As String

    Private Shared _GetRetACResult As RetAC
    Private Shared _GetRetACResults() As RetAC
    Public Shared _GetRetACResultErrorMsg As String
#End Region


#Region "Metadata Records"

    Private Shared _booMetaDataSetup As Boolean = False
#End Region

    ''' <summary>
    ''' Private constructor. The class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Gets the software date
    ''' </summary>
    ''' <param name="SearchSocket">=>socket that can communicate with the server</param>
    ''' <param name="FiscalYear">=>fiscal year sent to the server</param>
    ''' <returns>An empty string</returns>
    ''' <remarks>The software date and fiscal year dates are stored by the reply handler</remarks>
    Public Shared Function GetSoftwareDate(ByRef SearchSocket As TELTANORSocketProxy, ByRef FiscalYear As String) As String

        Dim strSearch As String = ""
        Dim CommandInfo As ServerCommandInfo
        Dim Names() As String = Nothing

        'get the software date
        strSearch = FiscalYear
        ' No record caching here, because the reply is read directly from strInfo rather than from
        ' _SCB.Records.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessSoftwareDateReturn
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        CommandInfo =
            New ServerCommandInfo(SearchSocket.TaskInfo, "12", "24", "00", "N", strSearch)
        ' Set before sending so that a reply handled before the loop starts cannot be overwritten
        ' back to True.
        _IsProcessing = True
        With SearchSocket
            .CommandInfo() = CommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        'Yield while we're processing
        While (_IsProcessing)
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Always empty. Callers read the results from _SoftwareDate, _SoftwareFYBeginDate and
        ' _SoftwareFYEndDate.
        Return ""

    End Function
    ''' <summary>
    ''' Get files default software date
    ''' </summary>
    ''' <param name="sender">Originator of call</param>
    ''' <param name="MH">=>Message header ByRef so it can be control char stripped</param>
    ''' <param name="strInfo">=>A string of info sent back from server</param>
    ''' <param name="ServerReqStatus">=>Server response if not Completed</param>
    ''' <remarks>Dates are sent as CCYYMMDD</remarks>
    Private Shared Sub ProcessSoftwareDateReturn(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                 ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing

        'Only set up for command 12
        If (MH.strCmd <> "12") Then Exit Sub

        'Only set up for option "24"
        If (MH.strOption <> "24") Then Exit Sub

        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessSoftwareDateReturn
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout


        ' Only status "02" carries dates. Any other status leaves the previously stored software
        ' and fiscal year dates unchanged.
        Select Case MH.strStatus
            Case "02" ' Success: software date, fiscal year begin and end dates

                ' The first two characters of strInfo are skipped. The three dates sit back to
                ' back at positions 3-10, 11-18 and 19-26, eight characters each.
                _SoftwareDate = getDateFromCCYYMMDDString(Mid(strInfo, 3, 8))
                _SoftwareFYBeginDate = getDateFromCCYYMMDDString(Mid(strInfo, 11, 8))
                _SoftwareFYEndDate = getDateFromCCYYMMDDString(Mid(strInfo, 19, 8))

            Case STR_03
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSoftwareDateReturn
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Case STR_04
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSoftwareDateReturn
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Case Else
        End Select

        ' Every status with command 12 and option 24 releases the wait loop in GetSoftwareDate,
        ' including statuses that store nothing.
        _IsProcessing = False

    End Sub

#Region "Meta Data"

#Region "Job/Location"

    ''' <summary>
    ''' Gets JobCode records from the server
    ''' </summary>
    ''' <param name="SearchSocket">=>socket that can communicate with the server</param>
    ''' <returns>Success/fail value, and on Success a list of JobCode records</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetJobCodeRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, Optional ByVal JobCode As String = "") As M_JOB_CODE()

        ' Metadata setup runs on every call until _booMetaDataSetup is True.
        If Not _booMetaDataSetup Then _
            SetupMetaData(SearchSocket)


        ' Records are cached on _SCB and read back by the handler through _SCB.Records.
        ' ResetRecords drops anything left over from an earlier request.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Preset so that a status "05" reply, which assigns nothing, returns this single default
        ' element.
        _JobCodes = New M_JOB_CODE(0) {}
        Dim strSearch As String = ""
        Dim TaskInfo As ServerTaskInfo

        Try
            ' Fixed 8-character search key. The two-digit district goes in positions 1-2 and the
            ' optional job code in positions 3-8. For example, district "5" with no job code gives
            ' "05" followed by six spaces.
            strSearch = strSearch.PadRight(8, " ")
            ' The Mid statement replaces at most two characters, so a district longer than two
            ' digits is cut to its first two.
            Mid(strSearch, 1, 2) = District.PadLeft(2, "0")

            ' A job code longer than six characters is cut to six. A blank job code leaves
            ' positions 3-8 as spaces.
            If (JobCode.Trim <> "") Then Mid(strSearch, 3, 6) = JobCode

        Catch ex As Exception

        End Try

        _JobCodeDist = District.PadLeft(2, "0")

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCodeRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        TaskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(TaskInfo,
                 New ServerCommandInfo(TaskInfo,
                 "12", "12", "00", "N", strSearch))

        While (_IsProcessing)
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _JobCodes

    End Function

    ''' <summary>
    ''' Process the information sent back from the server
    ''' </summary>
    ''' <param name="sender">Object that sent the notification</param>
    ''' <param name="MH">Message Header from server</param>
    ''' <param name="strInfo">Class that handles sockets</param>
    ''' <param name="ServerReqStatus">Status of the server in its processing of the request</param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessJobCodeRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                            ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing
        Dim RecordSize As Integer
        Dim i As Integer
        Dim JobCodeRec As M_JOB_CODE

        'Only set up for command 12, 12
        If Not (MH.strCmd = "12" And MH.strOption = "12") Then Exit Sub

        ' Detached before parsing so this handler runs once per request.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCodeRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        strRecords = _SCB.Records
        ' No cached records means the result is a one-element array holding a default record.
        ' Callers never get a zero-length array.
        If strRecords(LBound(strRecords)) Is Nothing Then
            _JobCodes = New M_JOB_CODE(0) {}
            _IsProcessing = False
            Exit Sub
        End If

        ' The cached data is cut into chunks of the record size given in the reply header.
        strRecords = SplitRecords(strRecords, CInt(MH.strRec_Size), False)

        Try

            Select Case MH.strStatus
                Case "03" ' Success Record format is number of records followed by each record


                    RecordSize = M_JOB_CODE.GetSize(_MySocketProxy.ServerDataType)
                    ReDim _JobCodes(UBound(strRecords))
                    For i = 0 To UBound(strRecords)
                        JobCodeRec = Nothing
                        ' Each chunk is limited to the record length for the server's data type.
                        ' Any characters beyond it are ignored.
                        JobCodeRec = JobCodeRec.FromString(Mid(strRecords(i), 1, RecordSize), _MySocketProxy.ServerDataType)
                        _JobCodes(i) = JobCodeRec
                    Next

                ' Status "04" also yields the single default element, the same result as no data.
                Case "04"
                    _JobCodes = New M_JOB_CODE(0) {}

                Case "05"
            End Select

            _LastMessageHeader = MH
        Catch e As Exception
            ' A parse failure discards any records already built and yields the single default
            ' element.
            _JobCodes = New M_JOB_CODE(0) {}

        End Try

        ' Reached on every path after the filter, so the caller's wait loop always ends once a
        ' matching reply arrives.
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Gets JobCat records from the server
    ''' </summary>
    ''' <param name="SearchSocket">=>socket that can communicate with the server</param>
    ''' <returns>Success/fail value, and on Success a list of JobCat records</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetJobCategoryRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, Optional ByVal JobCategory As String = "") As M_JOB_CAT()

        If Not _booMetaDataSetup Then _
            SetupMetaData(SearchSocket)


        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        _JobCategories = New M_JOB_CAT(0) {}
        Dim strSearch As String = ""
        Dim TaskInfo As ServerTaskInfo

        Try
            ' Same 8-character layout as the job code key. The district goes in positions 1-2 and
            ' the optional category in positions 3-6, with positions 7-8 left blank.
            strSearch = strSearch.PadRight(8, " ")
            Mid(strSearch, 1, 2) = District.PadLeft(2, "0")

            If (JobCategory.Trim <> "") Then Mid(strSearch, 3, 4) = JobCategory

        Catch ex As Exception

        End Try

        _JobCatDist = District.PadLeft(2, "0")

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCategoryRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        TaskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(TaskInfo,
                 New ServerCommandInfo(TaskInfo,
                 "12", "13", "00", "N", strSearch))

        While (_IsProcessing)
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _JobCategories

    End Function

    ''' <summary>
    ''' Process the information sent back from the server
    ''' </summary>
    ''' <param name="sender">Object that sent the notification</param>
    ''' <param name="MH">Message Header from server</param>
    ''' <param name="strInfo">Class that handles sockets</param>
    ''' <param name="ServerReqStatus">Status of the server in its processing of the request</param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessJobCategoryRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing
        Dim RecordSize As Integer
        Dim i As Integer
        Dim JobCatRec As M_JOB_CAT


        'Only set up for command 12, 13
        If Not (MH.strCmd = "12" And MH.strOption = "13") Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCategoryRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout


        strRecords = _SCB.Records
        ' Same empty-result rule as job codes: a single default element, never zero-length.
        If strRecords(LBound(strRecords)) Is Nothing Then
            _JobCategories = New M_JOB_CAT(0) {}
            _IsProcessing = False
            Exit Sub
        End If

        strRecords = SplitRecords(strRecords, CInt(MH.strRec_Size), False)

        Try

            Select Case MH.strStatus
                Case "03" ' Success Record format is number of records followed by each record

                    RecordSize = M_JOB_CAT.GetSize(_MySocketProxy.ServerDataType)

                    ReDim _JobCategories(UBound(strRecords))
                    For i = 0 To UBound(strRecords)
                        JobCatRec = Nothing
                        JobCatRec = JobCatRec.FromString(Mid(strRecords(i), 1, RecordSize), _MySocketProxy.ServerDataType)
                        _JobCategories(i) = JobCatRec
                    Next

                Case "04"
                    _JobCategories = New M_JOB_CAT(0) {}

                Case "05"
            End Select

            _LastMessageHeader = MH
        Catch e As Exception
            ' A parse failure yields the single default element.
            _JobCategories = New M_JOB_CAT(0) {}

        End Try

        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Gets Location records from the server
    ''' </summary>
    ''' <param name="SearchSocket">=>socket that can communicate with the server</param>
    ''' <returns>Success/fail value, and on Success a list of Location records</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetLocationRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, Optional ByVal Location As String = "") As LOCATION()

        If Not _booMetaDataSetup Then _
            SetupMetaData(SearchSocket)


        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        _Locations = New LOCATION(0) {}
        Dim strSearch As String = ""
        Dim TaskInfo As ServerTaskInfo

        Try
            ' Same 8-character layout. The district goes in positions 1-2 and the optional
            ' location in positions 3-6, with positions 7-8 left blank.
            strSearch = strSearch.PadRight(8, " ")
            Mid(strSearch, 1, 2) = District.PadLeft(2, "0")

            If (Location.Trim <> "") Then Mid(strSearch, 3, 4) = Location

        Catch ex As Exception

        End Try

        _LocationDist = District.PadLeft(2, "0")

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        TaskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(TaskInfo,
                 New ServerCommandInfo(TaskInfo,
                 "12", "14", "00", "N", strSearch))

        While (_IsProcessing)
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _Locations

    End Function

    ''' <summary>
    ''' Process the information sent back from the server
    ''' </summary>
    ''' <param name="sender">Object that sent the notification</param>
    ''' <param name="MH">Message Header from server</param>
    ''' <param name="strInfo">Class that handles sockets</param>
    ''' <param name="ServerReqStatus">Status of the server in its processing of the request</param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessLocationRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                             ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing
        Dim RecordSize As Integer
        Dim i As Integer
        Dim LocationRec As LOCATION


        'Only set up for command 12, 14
        If Not (MH.strCmd = "12" And MH.strOption = "14") Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout


        strRecords = _SCB.Records
        ' Same empty-result rule: a single default element, never zero-length.
        If strRecords(LBound(strRecords)) Is Nothing Then
            _Locations = New LOCATION(0) {}
            _IsProcessing = False
            Exit Sub
        End If

        strRecords = SplitRecords(strRecords, CInt(MH.strRec_Size), False)

        Try

            Select Case MH.strStatus
                Case "03" ' Success Record format is number of records followed by each record

                    RecordSize = LOCATION.GetSize(_MySocketProxy.ServerDataType)

                    ReDim _Locations(UBound(strRecords))
                    For i = 0 To UBound(strRecords)
                        LocationRec = Nothing
                        LocationRec = LocationRec.FromString(Mid(strRecords(i), 1, RecordSize), _MySocketProxy.ServerDataType)
                        _Locations(i) = LocationRec
                    Next

                Case "04"
                    _Locations = New LOCATION(0) {}

                Case "05"
            End Select

            _LastMessageHeader = MH
        Catch e As Exception
            ' A parse failure yields the single default element.
            _Locations = New LOCATION(0) {}

        End Try

        _IsProcessing = False

    End Sub


#End Region

#Region "Work Calendar"
    ''' <summary>
    ''' Gets Work Calendar records from the server
    ''' </summary>
    ''' <param name="SearchSocket">=>socket that can communicate with the server</param>
    ''' <returns>Success/fail value, and on Success a list of Work Calendar records</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetWorkCalendarRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, ByVal Year As String) As D_CALENDAR()

        If Not _booMetaDataSetup Then _
            SetupMetaData(SearchSocket)


        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        _WorkCalendar = New D_CALENDAR(0) {}
        Dim strSearch As String = ""
        Dim TaskInfo As ServerTaskInfo

        Try
            ' 11-character key. The district is padded to three digits in positions 1-3 and the
            ' year fills positions 4-7. Positions 8-11 stay blank. For example, district "5" gives
            ' "005" followed by the year.
            strSearch = strSearch.PadRight(11, " ")
            Mid(strSearch, 1, 3) = District.PadLeft(3, "0")

            ' Only the first four characters of Year are used.
            Mid(strSearch, 4, 4) = Year

        Catch ex As Exception

        End Try

        ' Stored as passed in, without the three-digit padding used in the search key.
        _WorkCalDist = District
        _WorkCalYear = Year

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessWorkCalendarRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        TaskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(TaskInfo,
                 New ServerCommandInfo(TaskInfo,
                 "12", "19", "00", "N", strSearch))

        While (_IsProcessing)
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _WorkCalendar

    End Function

    ''' <summary>
    ''' Process the information sent back from the server
    ''' </summary>
    ''' <param name="sender">Object that sent the notification</param>
    ''' <param name="MH">Message Header from server</param>
    ''' <param name="strInfo">Class that handles sockets</param>
    ''' <param name="ServerReqStatus">Status of the server in its processing of the request</param>
    ''' <remarks></remarks>
    Private Shared Sub ProcessWorkCalendarRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                             ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim strRecords() As String = Nothing
        Dim RecordSize As Integer
        Dim i As Integer
        Dim WorkCalendarRec As D_CALENDAR


        'Only set up for command 12, 19
        If Not (MH.strCmd = "12" And MH.strOption = "19") Then Exit Sub

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessWorkCalendarRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout


        strRecords = _SCB.Records
        ' Same empty-result rule: a single default element, never zero-length.
        If strRecords(LBound(strRecords)) Is Nothing Then
            _WorkCalendar = New D_CALENDAR(0) {}
            _IsProcessing = False
            Exit Sub
        End If

        strRecords = SplitRecords(strRecords, CInt(MH.strRec_Size), False)

        Try

            Select Case MH.strStatus
                Case "03" ' Success Record format is number of records followed by each record

                    RecordSize = D_CALENDAR.GetSize(_MySocketProxy.ServerDataType)

                    ' One calendar record per chunk. The upper bound follows the number of chunks
                    ' returned by SplitRecords.
                    ReDim _WorkCalendar(UBound(strRecords))
                    For i = 0 To UBound(strRecords)
                        WorkCalendarRec = Nothing
                        WorkCalendarRec = WorkCalendarRec.FromString(Mid(strRecords(i), 1, RecordSize), _MySocketProxy.ServerDataType)
                        _WorkCalendar(i) = WorkCalendarRec
                    Next

                Case "04"
                    _WorkCalendar = New D_CALENDAR(0) {}

                Case "05"
            End Select

            _LastMessageHeader = MH
        Catch e As Exception
            ' A parse failure yields the single default element.
            _WorkCalendar = New D_CALENDAR(0) {}

        End Try

        ' Releases the wait loop in GetWorkCalendarRecords.
        _IsProcessing = False

    End Sub

#End Region

#End Region

End Class
