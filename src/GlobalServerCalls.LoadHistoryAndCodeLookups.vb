' Builds and parses fixed-width text buffers exchanged with a socket server, and runs blocking
' request/response calls for load history, comment type codes and RetAC lookups. Each call sets
' the shared callback object _SCB to cache records, attaches its own completion handler plus
' HandleTimeout, sends a ServerCommandInfo, then spins on Application.DoEvents until a shared flag
' is cleared. The completion handler checks the header's command and option, detaches itself, cuts
' the cached lines into fixed-size records with SplitRecords and stores them in shared fields that
' the caller returns. Because the flags and result fields are shared, calls must not overlap;
' GetCommentTypes and GetRetACs return Nothing instead of starting while a flag is set.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo
Imports TELTANORSystem.Databases

Partial Public NotInheritable Class GlobalServerCalls

#Region " TELTANORSocket Specific Structures "

    ''' <summary>
    ''' Request buffer for a pay schedule lookup, laid out as 2 characters of DI number, 2 of fiscal
    ''' year, a 1-character send-all flag, a 6-character schedule code filter and 20 reserved
    ''' characters.
    ''' </summary>
    Friend Structure PAY_SCHEDULE_REQUEST_BUFFER

#Region " Private Attributes "

        Private _theBuffer As String
        Private _theDINO As String
        Private _theFY As String
        Private _SendAll As Boolean
        Private _payScheduleCodeFilter As String
        Private _RFU As String

#End Region

        ''' <summary>
        ''' Total request width: 2 + 2 + 1 + 6 + 20 = 31 characters. It is used only as the
        ''' StringBuilder's starting capacity, so the real length comes from the appends in
        ''' ToString.
        ''' </summary>
        Shared ReadOnly BUFFERSIZE As Integer = 2 + _
                                                2 + _
                                                 1 + _
                                                6 + _
                                               20

#Region " Constructor "

        Public Sub New(ByVal theDI As String, ByVal theFY As String, ByVal sendAll As Boolean, ByVal payScheduleCode As String)
            _theDINO = theDI
            _theFY = theFY
            _SendAll = sendAll
            _payScheduleCodeFilter = payScheduleCode
        End Sub

#End Region

#Region " Mapping to String "


        Public Overrides Function ToString() As String
            Dim requestBuffer As New System.Text.StringBuilder(BUFFERSIZE)

            With requestBuffer
                ' Each field is forced to its fixed width so that later fields land at fixed
                ' offsets. The DI number and schedule code are filled with spaces, while the
                ' fiscal year is filled with zeros.
                .Append(GetFixedLengthString(_theDINO, 2, Space(1), True))
                .Append(GetFixedLengthString(_theFY, 2, "0"c, False))
                .Append(BooleanToHPYesNo(_SendAll))
                .Append(GetFixedLengthString(_payScheduleCodeFilter, 6, Space(1), True))
                ' Trailing reserved area, always sent as 20 blanks.
                .Append(Space(20))
            End With

            Return requestBuffer.ToString()
        End Function

#End Region

    End Structure

    ''' <summary>
    ''' One pay schedule reply record. Its layout depends on the server data type, because the
    ''' embedded M_PAY_SCHEDULE occupies 502 characters for "MPE" and 829 characters otherwise.
    ''' </summary>
    Friend Structure PAY_SCHEDULE_RECORD

#Region " Private Attributes "

        Private _theBuffer As String

        Public PayScheduleCode As String '6
        Public PayScheduleName As String '30
        Public PayScheduleRec As TELTANORSystem.Databases.PERPAY.M_PAY_SCHEDULE '502
        Public PayScheduleSequenceNumber As String '2
        Private RFU As String '18

#End Region

        ''' <summary>
        ''' Minimum reply length for an "MPE" server: 6 + 30 + 502 + 2 + 38 = 578 characters.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZEMPE As Integer = 6 + _
                                                         30 + _
                                                        502 + _
                                                          2 + _
                                                         38

        ''' <summary>
        ''' Minimum reply length for any other server type: 6 + 30 + 829 + 2 + 38 = 905 characters.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZEQDBI As Integer = 6 + _
                                                          30 + _
                                                         829 + _
                                                           2 + _
                                                          38

#Region " Mapping from String "


        ''' <summary>
        ''' Parses one reply line by fixed offsets. A blank line, or one shorter than the minimum
        ''' for the current server type, returns Nothing, which for this structure is a default
        ''' instance whose string fields are Nothing.
        ''' </summary>
        Public Shared Function FromString(ByVal theString As String) As PAY_SCHEDULE_RECORD
            Dim result As New PAY_SCHEDULE_RECORD
            Dim theBuffer As String

            theBuffer = theString

            If String.IsNullOrEmpty(Trim(theBuffer)) Then
                Return Nothing
            Else
                ' The type test trims ServerDataType, but GetSize below receives the untrimmed
                ' value, so both must agree on how padding is treated.
                If _MySocketProxy.ServerDataType.Trim = "MPE" Then
                    If theBuffer.Length < BUFFERSIZEMPE Then
                        Return Nothing
                    End If
                Else
                    If theBuffer.Length < BUFFERSIZEQDBI Then
                        Return Nothing
                    End If
                End If
            End If

            With result
                ' The code occupies characters 0–5 and the name occupies 6–35. The embedded record
                ' starts at 36.
                .PayScheduleCode = theBuffer.Substring(0, 6)
                .PayScheduleName = theBuffer.Substring(6, 30)
                ' The slice length comes from GetSize, so the same offset 36 works for both
                ' layouts. For example, with "MPE" it covers characters 36–537.
                .PayScheduleRec = New TELTANORSystem.Databases.PERPAY.M_PAY_SCHEDULE(Nothing) _
                                    .FromString(theBuffer.Substring(36, TELTANORSystem.Databases.PERPAY.M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)), _
                                                _MySocketProxy.ServerDataType) ''502 or 829

                ' The sequence number is read at 558 for "MPE" and at 885 otherwise, which is 20
                ' characters past the end of the embedded record (538 or 865). Both reads end
                ' inside the minimum lengths checked above (578 and 905).
                If _MySocketProxy.ServerDataType.Trim = "MPE" Then
                    .PayScheduleSequenceNumber = theBuffer.Substring(558, 2)
                Else
                    .PayScheduleSequenceNumber = theBuffer.Substring(885, 2)
                End If

                .RFU = Space(18)
            End With

            Return result
        End Function

#End Region

    End Structure

#End Region

#Region " JobCodes Search Structures "

    Partial Public Class PayCode

        ''' <summary>
        ''' Total width of a code entry: 2 + 30 + 8 = 40 characters.
        ''' </summary>
        Public Const LENGTH As Integer = 40

        Private Const _C_CODE_LEN As Integer = 2 '2

        Private Const _C_DESCRIPTION_LEN As Integer = 30 '30

        Private Const _C_ABBREVIATION_LEN As Integer = 8 '8

        Private _Code As String

        Private _Description As String

        Private _Abbreviation As String

        ''' <summary>
        ''' Starts every field as an empty string, so the getters return all-blank fixed-width text
        ''' instead of failing on Nothing.
        ''' </summary>
        Public Sub New()
            _Code = ""
            _Description = ""
            _Abbreviation = ""
        End Sub

        ''' <summary>
        ''' Setters store the value as given. The getters trim it and force it back to its fixed
        ''' width, so reads always return exactly the field's length.
        ''' </summary>
        Public Property Code() As String
            Get
                Return GetFixedLengthString(Trim(_Code), _C_CODE_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return GetFixedLengthString(Trim(_Description), _C_DESCRIPTION_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        Public Property Abbreviation() As String
            Get
                Return GetFixedLengthString(Trim(_Abbreviation), _C_ABBREVIATION_LEN, " "c, True)
            End Get
            Set(ByVal value As String)
                _Abbreviation = value
            End Set
        End Property

    End Class

#End Region

End Class
' *****************************************************************************
' * Class Name: GlobalServerCalls
' * Description: Responsible for communicating with the server
' * *****************************************************************************
Partial Public NotInheritable Class GlobalServerCalls

#Region " PERS Load History "

    ''' <summary>
    ''' Completion handler for the PERS load history request. It ignores any notification that is
    ''' not command "12", option "08", so other replies that arrive through _SCB leave it attached.
    ''' </summary>
    Private Shared Sub ProcessCallForPERSLoadHistory(ByVal sender As Object, ByRef MH As MessageHeaderNET, _
              ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim ThisRecSet() As String
        Dim RecLen As Integer
        Dim ThisRec As Integer

        If (MH.strCmd = "12" And MH.strOption = "08") Then
            ' Detaching before any parsing makes sure a later reply with the same command cannot
            ' run this handler again. The STRS handler listens for the same "12"/"08" pair, so
            ' only the handler that is currently attached takes the reply.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ThisRecSet = _SCB.Records
            ' An empty cache ends the wait and leaves _PERSLoadHistoryRecords unchanged.
            If ThisRecSet(LBound(ThisRecSet)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Break the output into records (assuming the first one is good, they probably all were).
            '
            ThisRecSet = SplitRecords(ThisRecSet, CInt(MH.strRec_Size))

            ' Only status "03" copies records. Statuses "04" and "05", like any other status,
            ' store the header but leave the previous result array in place.
            Try
                Select Case MH.strStatus
                    Case "03"
                        RecLen = CInt(MH.strRec_Size)
                        ReDim _PERSLoadHistoryRecords(UBound(ThisRecSet))
                        For ThisRec = 0 To UBound(ThisRecSet)
                            _PERSLoadHistoryRecords(ThisRec) = ThisRecSet(ThisRec)
                        Next ThisRec
                    Case "04"
                    Case "05"
                End Select

                _LastMessageHeader = MH
            Catch ex As Exception
                ' On any parse failure the result becomes a one-element array holding Nothing,
                ' which is the same shape the caller sees when nothing arrives.
                ReDim _PERSLoadHistoryRecords(0)
            End Try

            ' Clearing the flag ends the caller's DoEvents loop. This runs on every path that
            ' matched the command, except the empty-cache exit above, which clears the flag
            ' itself.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the STRS load history request, passing parms through unchanged, and blocks until
    ''' ProcessCallForSTRSLoadHistory or HandleTimeout clears _IsProcessing. It does not check
    ''' whether another call is already running.
    ''' </summary>
    Friend Shared Function CallForSTRSLoadHistory(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As String) _
        As String()
        ' The result is reset first, so a reply with no records, a non-"03" status or a timeout
        ' returns a one-element array containing Nothing instead of the previous call's data.
        ReDim _STRSLoadHistoryRecords(0)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Removing each handler before adding it keeps a single subscription even if an earlier
        ' call never detached. Without this, one reply would run the handler twice.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' The flag must be set before SendCommand. Otherwise a fast reply could clear it before
        ' the wait loop starts, and the loop would then never end.
        _IsProcessing = True

        Dim si As ServerTaskInfo = New ServerTaskInfo("HR01", "HRXSUB", "GENERAL")
        Dim sci As ServerCommandInfo = New ServerCommandInfo(si, "12", "08", "00", "N", parms)

        SearchSocket.SendCommand(si, sci)

        ' DoEvents keeps the message pump running so the socket callbacks can fire on this thread
        ' while the method waits.
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _STRSLoadHistoryRecords
    End Function


    ''' <summary>
    ''' Completion handler for the STRS request. It follows the same steps as the PERS handler but
    ''' fills _STRSLoadHistoryRecords.
    ''' </summary>
    Private Shared Sub ProcessCallForSTRSLoadHistory(ByVal sender As Object, ByRef MH As MessageHeaderNET, _
              ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Dim ThisRecSet() As String
        Dim RecLen As Integer
        Dim ThisRec As Integer

        If (MH.strCmd = "12" And MH.strOption = "08") Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ThisRecSet = _SCB.Records
            If ThisRecSet(LBound(ThisRecSet)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Break the output into records (assuming the first one is good, they probably all were).
            '
            ThisRecSet = SplitRecords(ThisRecSet, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case "03"
                        RecLen = CInt(MH.strRec_Size)
                        ReDim _STRSLoadHistoryRecords(UBound(ThisRecSet))
                        For ThisRec = 0 To UBound(ThisRecSet)
                            _STRSLoadHistoryRecords(ThisRec) = ThisRecSet(ThisRec)
                        Next ThisRec
                    Case "04"
                    Case "05"
                End Select

                _LastMessageHeader = MH
            Catch ex As Exception
                ReDim _STRSLoadHistoryRecords(0)
            End Try

            _IsProcessing = False
        End If
    End Sub

#End Region

#Region " Get CommentType Codes "

    ''' <summary>
    ''' Returns the comment type codes, asking the server only while no list is held. Once a list is
    ''' stored, it is returned on every later call, whatever DiNo is passed.
    ''' </summary>
    Public Shared Function GetCommentTypes(ByRef SearchSocket As TELTANORSocketProxy, ByVal DiNo As String) _
            As CommentType()

        If _GetCommentTypeResults IsNot Nothing Then
            Return _GetCommentTypeResults
        End If

        ' Refuses to start while another request holds _IsProcessing, because the shared flag and
        ' _SCB can serve only one wait at a time.
        If _IsProcessing Then Return Nothing


        ' The DI number is sent as a 3-character field filled with zeros.
        Dim parms As String = GetFixedLengthString(DiNo, 3, "0"c, False)


        ' Set up the socket for processing (i.e. processing all search results)
        '
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        ' Clear out the _GetCommentTypeResult
        '
        _GetCommentTypeResult = New CommentType
        ' Only the single-item field and the error text are reset here. _GetCommentTypeResults is
        ' already Nothing at this point, because a non-Nothing value would have returned early.
        _GetCommentTypeResultErrorMsg = ""


        ' Send the request
        '
        Dim si As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sci As ServerCommandInfo = New ServerCommandInfo(si, "03", "06", "00", "N", parms)


        SearchSocket.SendCommand(si, sci)


        ' Loop until the search is over
        '
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetCommentTypeResults

    End Function

    ''' <summary>
    ''' Parses the comment type reply. It returns early on anything other than command "03", option
    ''' "06" and stays attached until the matching reply or a timeout arrives.
    ''' </summary>
    Private Shared Sub ProcessGetCommentTypes(ByVal sender As Object, _
            ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "03" Or MH.strOption <> "06" Then Exit Sub

        Try

            Dim RecArray() As String
            Dim RecNum As Integer

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Fetch the record...
            RecArray = _SCB.Records

            ' Parse the record...
            Select Case MH.strStatus
                Case "03"
                    'Break the output into records (assuming the first one is good, they probably all were).
                    RecArray = modGlobal.SplitRecords(RecArray, 2)
                    ' SplitRecords is called with a fixed record length of 2, not the header's
                    ' record size. Each 2-character piece is turned into one CommentType.
                    ReDim _GetCommentTypeResults(RecArray.Length - 1)
                    For RecNum = 0 To RecArray.Length - 1
                        _GetCommentTypeResult = New CommentType
                        _GetCommentTypeResult = _GetCommentTypeResult.FromString(RecArray(RecNum))
                        _GetCommentTypeResults(RecNum) = _GetCommentTypeResult
                    Next RecNum

                    ' Leaving from inside the Try still runs the Finally block, so _IsProcessing
                    ' is cleared on this path too.
                    Exit Sub

                ' For status "04", the server's info text becomes the error message and the result
                ' stays Nothing, so the caller gets Nothing and may retry later.
                Case "04"
                    'Search errors...
                    _GetCommentTypeResultErrorMsg = Trim(strInfo)
            End Select

        Catch ex As Exception
            ' Any exception clears the result, so the next call sends the request again.
            _GetCommentTypeResultErrorMsg = ex.Message
            _GetCommentTypeResults = Nothing

        Finally
            _IsProcessing = False
        End Try

    End Sub


#End Region


#Region " Get RetACs "


    ''' <summary>
    ''' Looks up RetAC records for a key padded to 10 characters. Unlike the other calls, it waits
    ''' in two phases: on _IsSearching until the reply arrives, then on _IsProcessing while the
    ''' reply is parsed.
    ''' </summary>
    Public Shared Function GetRetACs(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As String) As RetAC()
        ' Returns Nothing at once if any other request is waiting on either flag.
        If _IsProcessing Or _IsSearching Then Return Nothing

        Dim parms2 As String = GetFixedLengthString(parms, 10, " "c, True)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' _IsProcessing starts False and is set True only by the handler. If it started True, a
        ' timeout that clears both flags would still work, but a normal reply would hold the
        ' second loop until parsing ends.
        _IsProcessing = False
        _IsSearching = True

        ' Clear out the _GetRetACResult
        '
        _GetRetACResult = New RetAC
        ' _GetRetACResults is not cleared here. On status "04", an unmatched status or a timeout,
        ' the array from the previous successful call is returned.
        _GetRetACResultErrorMsg = ""

        ' Send the request
        '
        Dim si As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sci As ServerCommandInfo = New ServerCommandInfo(si, "03", "07", "00", "N", parms2)

        SearchSocket.SendCommand(si, sci)

        'Response is synchronous so spin here
        ' Loop until the search is over
        '
        While _IsSearching
            Application.DoEvents()
        End While

        ' The second loop covers parsing. It exits after the handler's Finally block clears
        ' _IsProcessing.
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _GetRetACResults
    End Function

    ''' <summary>
    ''' Parses the RetAC reply into RetAC objects, using the record size given in the header.
    ''' </summary>
    Private Shared Sub ProcessGetRetAC(ByVal sender As Object, _
            ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "03" Or MH.strOption <> "07" Then Exit Sub

        Try
            Dim RecArray() As String
            Dim RecNum As Integer

            ' Swapping the flags moves the caller from the first wait loop to the second.
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Fetch the record...
            RecArray = _SCB.Records

            ' Parse the record...
            Select Case MH.strStatus
                Case "03"
                    'Break the output into records (assuming the first one is good, they probably all were).
                    RecArray = modGlobal.SplitRecords(RecArray, CInt(MH.strRec_Size))
                    ' One RetAC is built for each split record. For example, a line of 60
                    ' characters with a record size of 20 gives three entries.
                    ReDim _GetRetACResults(RecArray.Length - 1)
                    For RecNum = 0 To RecArray.Length - 1
                        _GetRetACResult = New RetAC
                        _GetRetACResult = _GetRetACResult.FromString(RecArray(RecNum))
                        _GetRetACResults(RecNum) = _GetRetACResult
                    Next RecNum

                    ' The Finally block still runs after this exit and clears _IsProcessing.
                    Exit Sub

                Case "04"
                    'Search errors...
                    _GetRetACResultErrorMsg = Trim(strInfo)
            End Select

        Catch ex As Exception
            _GetRetACResultErrorMsg = ex.Message
            _GetRetACResults = Nothing

        Finally
            _IsProcessing = False

        End Try

    End Sub

    ''' <summary>
    ''' Called when the server does not answer. It detaches every completion handler this class may
    ''' have attached, including ones defined elsewhere in the class, then detaches itself. Each
    ''' removal is wrapped in its own Try, so a failure in one still lets the rest run and the flags
    ''' still get cleared.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCodeRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessExperienceRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPCBonusCodeRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessBonusCodeRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMetaData
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessJobCategoryRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPositionRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessWorkCalendarRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSalaryScheduleRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleRecord
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
        Catch ex As Exception

        End Try

        'For dpers idxref
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
        Catch ex As Exception

        End Try

        'For dpers idxref by xref
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF

        Catch ex As Exception

        End Try


        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
        Catch ex As Exception

        End Try

        Try
            ' Removing itself last keeps this handler from staying attached after the request it
            ' guarded has ended.
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        ' Clearing the shared flags ends whichever wait loop is spinning on _IsProcessing or _IsSearching.
        _IsProcessing = False
        _IsSearching = False
    End Sub

#End Region

#Region " Split Record "

    ''' <summary>
    ''' Cuts each cached line into pieces of reclen characters, gathered into one flat array. Empty
    ''' or Nothing lines are skipped unless IncludeEmptyRecords is True. The result is Nothing when
    ''' the input is Nothing or when no piece was produced.
    ''' </summary>
    Private Shared Function SplitRecords(ByVal A() As String, ByVal reclen As Integer, _
        Optional ByVal IncludeEmptyRecords As Boolean = False) As String()
        Dim RecNum As Integer, RecCount As Integer = 0
        Dim RecsInLine As Integer
        Dim Rec As String
        Dim ThisRec As Integer, Pos As Integer
        Dim RecArr() As String = Nothing

        If A Is Nothing Then Return Nothing

        ' Count the number of records...
        For RecNum = 0 To UBound(A)
            ' Skip if we aren't supposed to include empty records...
            If Not IncludeEmptyRecords And String.IsNullOrEmpty(A(RecNum)) Then Continue For

            ' Mid is 1-based, so the first piece starts at position 1.
            Pos = 1
            ' The piece count is found by dividing as a Double and rounding with CInt, which
            ' rounds halves to even. For example, with reclen 10, a 25-character line gives 2
            ' pieces and the last 5 characters are dropped, while a 35-character line gives 4
            ' pieces, the last only 5 characters long.
            RecsInLine = CInt(A(RecNum).Length / reclen)
            For ThisRec = 0 To RecsInLine - 1
                RecCount += 1

                ' The array grows by one for each piece. ReDim Preserve keeps the pieces already
                ' stored.
                ReDim Preserve RecArr(RecCount - 1)
                Rec = Mid(A(RecNum), Pos, reclen)
                RecArr(RecCount - 1) = Mid(A(RecNum), Pos, reclen)
                Pos += reclen
            Next ThisRec
        Next RecNum

        'Return the results !!!
        Return RecArr
    End Function

#End Region

End Class
