' Fetches pay schedules, salary schedules and pay codes from the HR server over a socket proxy and
' shapes the fixed-width replies into a DataTable, record arrays or shared result fields. Each
' public or Friend getter follows the same order: it sets _SCB to cache records and resets it,
' attaches a matching reply handler plus HandleTimeout, sets _IsProcessing, sends a command and
' then pumps Application.DoEvents until _IsProcessing drops. The handler checks the command and
' option codes in the reply header, detaches itself, splits _SCB.Records into fixed-size records
' and fills shared state, which the getter then returns. Because _IsProcessing and the result
' fields are shared, only one request can be waited on at a time.
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem

Partial Public NotInheritable Class GlobalServerCalls

#Region "Members"

    ''' <summary>
    ''' Handles replies with command "12" and option "13". Any other pair is ignored, leaving the
    ''' handlers attached and _IsProcessing set. For that pair, every status detaches both handlers
    ''' and clears _IsProcessing, but only status "03" fills _GetLinkedPaySchedulesResult.
    ''' </summary>
    Private Shared Sub ProcessGetLinkedPaySchedules(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Dim TempStrings() As String = Nothing
        If MH.strCmd = "12" Then
            If MH.strOption = "13" Then
                Select Case MH.strStatus
                    Case "03"

                        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                        TempStrings = _SCB.Records

                        ' An empty cache still reaches the _IsProcessing reset below, because Exit
                        ' Select only leaves the Select block.
                        If TempStrings(LBound(TempStrings)) Is Nothing Then
                            Exit Select
                        End If

                        Dim NewStrings() As String
                        ' The record width depends on the server data type: "MPE" servers use
                        ' BUFFERSIZEMPE and all others use BUFFERSIZEQDBI.
                        If _MySocketProxy.ServerDataType.Trim = "MPE" Then
                            NewStrings = modGlobal.SplitRecords(TempStrings, PAY_SCHEDULE_RECORD.BUFFERSIZEMPE)
                        Else
                            NewStrings = modGlobal.SplitRecords(TempStrings, PAY_SCHEDULE_RECORD.BUFFERSIZEQDBI)
                        End If
                        ReDim _GetLinkedPaySchedulesResult(UBound(NewStrings))

                        Dim i As Integer = 0
                        ' A parse failure stops the loop, so entries after the bad record keep
                        ' their default value while earlier ones stay filled.
                        Try
                            For Each Str As String In NewStrings
                                _GetLinkedPaySchedulesResult(i) = PAY_SCHEDULE_RECORD.FromString(Str)
                                i = i + 1
                            Next
                        Catch ex As Exception
                        End Try

                    Case "04"

                        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                    Case Else

                        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                End Select

                _IsProcessing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string whatever the reply holds. The rows it loads are read from
    ''' _PayScheduleDataTable, which this call empties and rebuilds with KeyCol as its primary key
    ''' before sending command "12", option "21".
    ''' </summary>
    Public Shared Function GetPayScheduleRecords(ByRef SearchSocket As TELTANORSocketProxy) As String

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        Dim KeyColumn As New DataColumn("KeyCol")
        Dim DescColumn As New DataColumn("Description")
        Dim Cols(1) As DataColumn

        ' The primary key is cleared before the columns are removed, since columns that take part
        ' in a key cannot be removed.
        _PayScheduleDataTable.PrimaryKey = Nothing
        _PayScheduleDataTable.Clear()
        _PayScheduleDataTable.Columns.Clear()
        _PayScheduleDataTable.Columns.Add(KeyColumn)
        _PayScheduleDataTable.Columns.Add(DescColumn)
        Cols(0) = KeyColumn
        _PayScheduleDataTable.PrimaryKey = Cols
        _PayScheduleColumnsAdded = True

        Dim StrInfo As String = ""
        Try
            ' Sends the full year followed by six spaces. If getFullYear throws, an empty string
            ' is sent instead.
            StrInfo = getFullYear(TELTANORClass.UserYear) + Space(6)
        Catch ex As Exception
        End Try

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim ST_SUB As ServerTaskInfo
        ST_SUB = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        With SearchSocket
            .SendCommand(ST_SUB, New ServerCommandInfo(ST_SUB, "12", "21", "00", "N", StrInfo))
        End With

        ' DoEvents keeps the message loop running so the reply can be handled; other UI events can
        ' also run during this wait.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return ""

    End Function

    Public Shared Sub ProcessPayScheduleRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        ' Replies for another request return at once without clearing _IsProcessing, so the caller
        ' keeps waiting for its own reply.
        If MH.strCmd <> "12" Or MH.strOption <> "21" Then
            Exit Sub
        End If

        Dim ByResult() As String
        Dim i As Integer

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim TempStrings() As String
        TempStrings = _SCB.Records

        If TempStrings(LBound(TempStrings)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        Else
            ' Records are split at the size stated in the reply header, not at a size fixed by
            ' this code.
            ByResult = SplitRecords(TempStrings, MH.strRec_Size, False)
        End If

        Try
            Select Case MH.strStatus
                Case "03"

                    Dim av_Size As Integer = M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)
                    Dim ActLeave As M_PAY_SCHEDULE
                    For i = 0 To UBound(ByResult)
                        ActLeave = New M_PAY_SCHEDULE
                        ' Each record is cut to the M_PAY_SCHEDULE size for the current server
                        ' data type before it is parsed, so any trailing bytes are ignored.
                        ActLeave = ActLeave.FromString(Mid(ByResult(i), 1, av_Size), _MySocketProxy.ServerDataType)

                        Dim Row As DataRow
                        Row = _PayScheduleDataTable.NewRow
                        Row.Item("KeyCol") = ActLeave.MpsPaySched
                        Row.Item("Description") = ActLeave.MpsPaySchedDesc
                        ' KeyCol is the primary key, so a duplicate schedule code throws here. The
                        ' outer Try catches it, which stops loading at that row and keeps the rows
                        ' already added.
                        _PayScheduleDataTable.Rows.Add(Row)

                    Next i

                ' Statuses "04" and "05" add no rows, so the table stays empty after the reset
                ' done by the getter.
                Case "04"

                Case "05"

            End Select

        Catch ex As Exception
        End Try
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Same flow as GetPayScheduleRecords, but it sends option "05" to the PCTSUB task with the raw
    ''' user year. The reply is read by column position rather than through a record parser.
    ''' </summary>
    Public Shared Function GetPayScheduleShortRecords(ByRef SearchSocket As TELTANORSocketProxy) As String

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        Dim KeyColumn As New DataColumn("KeyCol")
        Dim DescColumn As New DataColumn("Description")
        Dim Cols(1) As DataColumn

        _PayScheduleDataTable.PrimaryKey = Nothing
        _PayScheduleDataTable.Clear()
        _PayScheduleDataTable.Columns.Clear()
        _PayScheduleDataTable.Columns.Add(KeyColumn)
        _PayScheduleDataTable.Columns.Add(DescColumn)
        Cols(0) = KeyColumn
        _PayScheduleDataTable.PrimaryKey = Cols
        _PayScheduleColumnsAdded = True

        Dim StrInfo As String
        StrInfo = TELTANORClass.UserYear

        ' Removing each handler before adding it keeps a single subscription even if an earlier
        ' request left one attached.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim ST_SUB As ServerTaskInfo
        ST_SUB = New ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        With SearchSocket
            .SendCommand(ST_SUB, New ServerCommandInfo(ST_SUB, "12", "05", "00", "N", StrInfo))
        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return ""

    End Function

    Public Shared Sub ProcessPayScheduleShortRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "12" Or MH.strOption <> "05" Then
            Exit Sub
        End If

        Dim ByResult() As String
        Dim i As Integer

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim TempStrings() As String
        TempStrings = _SCB.Records

        If TempStrings(LBound(TempStrings)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        Else
            ByResult = SplitRecords(TempStrings, MH.strRec_Size, False)
        End If

        Try
            Select Case MH.strStatus
                Case "03"

                    Dim av_Size As Integer = M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)
                    Dim ActLeave As String
                    For i = 0 To UBound(ByResult)
                        ActLeave = Mid(ByResult(i), 1, av_Size)

                        Dim Row As DataRow
                        Row = _PayScheduleDataTable.NewRow
                        ' With one-based Mid, the key is characters 3 to 8 and the description is
                        ' characters 9 to 38 of each record.
                        Row.Item("KeyCol") = Mid(ActLeave, 3, 6)
                        Row.Item("Description") = Mid(ActLeave, 9, 30)
                        _PayScheduleDataTable.Rows.Add(Row)

                    Next i

                Case "04"

                Case "05"

            End Select

        Catch ex As Exception
        End Try
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Returns the one salary schedule that matches district, year and schedule number, or Nothing
    ''' when no match comes back, the reply is empty, or it fails to parse.
    ''' </summary>
    Friend Shared Function GetSingleSalaryScheduleRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, ByVal Year As String, ByVal SalSched As String, ByVal Mode As PlacementMode) As D_PC_SCHEDULE

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Cleared first so that a reply that sets nothing cannot return the result of an earlier
        ' call.
        _PCSchedule = Nothing

        Dim NewStr As String = ""
        Try
            ' Builds a 70-character blank request. The Mid$ statement overwrites characters in
            ' place and never changes the length, so a value longer than its two-character field
            ' is cut off. For example, district "5" becomes "05" in positions 1 and 2, and
            ' position 51 holds "E" for Enhanced mode or "P" otherwise.
            NewStr = NewStr.PadRight(70, " "c)
            Mid$(NewStr, 1, 2) = District.PadLeft(2, "0"c)
            Mid$(NewStr, 3, 2) = Year
            Mid$(NewStr, 5, 2) = SalSched
            Mid$(NewStr, 7, 2) = "00"
            If Mode = PlacementMode.Enhanced Then
                Mid$(NewStr, 51, 1) = "E"
            Else
                Mid$(NewStr, 51, 1) = "P"
            End If
        Catch ex As Exception
        End Try

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSalaryScheduleRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim ST_SUB As ServerTaskInfo
        ST_SUB = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        With SearchSocket
            .SendCommand(ST_SUB, New ServerCommandInfo(ST_SUB, "04", "15", "00", "N", NewStr))
        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _PCSchedule

    End Function

    Private Shared Sub ProcessSalaryScheduleRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "04" Or MH.strOption <> "15" Then
            Exit Sub
        End If

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSalaryScheduleRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim ByResult() As String
        Dim TempStrings() As String = _SCB.Records

        If TempStrings(LBound(TempStrings)) Is Nothing Then
            _PCSchedule = Nothing
            _IsProcessing = False
            Exit Sub
        Else
            ByResult = SplitRecords(TempStrings, MH.strRec_Size, False)
        End If

        Try

            Select Case MH.strStatus
                Case "03"

                    Dim av_Size As Integer = D_PC_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)
                    Dim ActLeave As D_PC_SCHEDULE
                    ' Each record overwrites _PCSchedule, so when several come back, the last one
                    ' is returned.
                    For i As Integer = 0 To UBound(ByResult)
                        ActLeave = New D_PC_SCHEDULE
                        ActLeave = ActLeave.FromString(Mid(ByResult(i), 1, av_Size), _MySocketProxy.ServerDataType)
                        _PCSchedule = ActLeave
                    Next i

                Case "04"
                    _PCSchedule = Nothing
                Case "05"

            End Select

            ' The header is only kept when parsing did not throw.
            _LastMessageHeader = MH

        Catch ex As Exception
            _PCSchedule = Nothing
        End Try
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Returns one SalarySchedule per record in the reply. Fields are cut from fixed positions, and
    ''' the result is cached by district, year and mode.
    ''' </summary>
    Friend Shared Function GetAllSalarySchedules(ByRef SearchSocket As TELTANORSocketProxy, ByVal District As String, ByVal Year As String, ByVal Mode As PlacementMode) As SalarySchedule()
        Try
            ' The cache is keyed on district, year and mode. A repeat call with the same three
            ' returns the stored array, when one is held, without contacting the server.
            If _SalScheduleDist = District And _SalScheduleYear = Year And _SalScheduleMode = Mode And Not _SalSchedule Is Nothing Then
                'use local object
                Return _SalSchedule
            End If
        Catch ex As Exception
        End Try

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Clearing the cached array here means a failed or empty reply leaves Nothing, so the
        ' cache check above will not return stale data for the new key.
        _SalSchedule = Nothing

        Dim NewStr As String = ""
        Try
            ' Builds a 55-character request: positions 1 and 2 hold the zero-padded district, 3
            ' and 4 the year, and 5 holds "2" for Enhanced mode or "1" otherwise.
            NewStr = NewStr.PadRight(55, " "c)
            Mid$(NewStr, 1, 2) = District.PadLeft(2, "0"c)
            Mid$(NewStr, 3, 2) = Year
            If Mode = PlacementMode.Enhanced Then
                Mid$(NewStr, 5, 1) = "2"
            Else
                Mid$(NewStr, 5, 1) = "1"
            End If
        Catch ex As Exception
        End Try

        ' The key is stored before the request is sent. A later call with the same arguments
        ' returns what this reply leaves, or asks the server again if that is Nothing.
        _SalScheduleDist = District
        _SalScheduleYear = Year
        _SalScheduleMode = Mode
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim ST_SUB As ServerTaskInfo
        ST_SUB = New ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        With SearchSocket
            .SendCommand(ST_SUB, New ServerCommandInfo(ST_SUB, "12", "01", "00", "N", NewStr))
        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _SalSchedule

    End Function

    Private Shared Sub ProcessAllSalaryScheduleRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "12" Or MH.strOption <> "01" Then
            Exit Sub
        End If

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim ByResult() As String
        Dim TempStrings() As String = _SCB.Records

        If TempStrings(LBound(TempStrings)) Is Nothing Then
            _SalSchedule = Nothing
            _IsProcessing = False
            Exit Sub
        Else
            ByResult = SplitRecords(TempStrings, MH.strRec_Size, False)
        End If

        Try

            Select Case MH.strStatus
                Case "03"

                    ' Only the first 89 characters of each record are read. Fields by position:
                    ' district 1 to 2, year 3 to 4, schedule 5 to 6, model 7 to 8, name 9 to 38
                    ' and type 39.
                    Dim av_Size As Integer = 89
                    Dim ActLeave As String
                    ' The array is sized to the split record count, so index i lines up with
                    ' ByResult(i).
                    ReDim _SalSchedule(UBound(ByResult))
                    For i As Integer = 0 To UBound(ByResult)
                        ActLeave = Mid(ByResult(i), 1, av_Size)
                        _SalSchedule(i).District = Mid(ActLeave, 1, 2)
                        _SalSchedule(i).Year = Mid(ActLeave, 3, 2)
                        _SalSchedule(i).ScheduleNumber = Mid(ActLeave, 5, 2)
                        _SalSchedule(i).ModelNumber = Mid(ActLeave, 7, 2)
                        _SalSchedule(i).Name = Mid(ActLeave, 9, 30)
                        _SalSchedule(i).Type = Mid(ActLeave, 39, 1)
                    Next i

                Case "04"
                    _SalSchedule = Nothing
                ' Status "05" leaves _SalSchedule as Nothing, as the getter set it before sending.
                Case "05"

            End Select

            _LastMessageHeader = MH

        Catch ex As Exception
            _SalSchedule = Nothing
        End Try
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Returns the pay codes for the user's district. Once a load succeeds, the array is returned
    ''' on every later call without contacting the server again, because no key is checked.
    ''' </summary>
    Public Shared Function GetPayCodes(ByRef SearchSocket As TELTANORSocketProxy) As PayCode()

        If Not _GetPayCodeResults Is Nothing Then
            Return _GetPayCodeResults
        End If

        ' When another request is already waiting, this returns Nothing at once instead of
        ' starting a second wait that would share the same flag and record cache.
        If _IsProcessing Then
            Return Nothing
        End If

        Dim ST_SUB As ServerTaskInfo

        Dim UserDi As String = TELTANORClass.UserDiNo

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        ' The last error message and the working PayCode are reset before sending. The results
        ' array is not reset, since reaching this line means it is already Nothing.
        _GetPayCodeResult = New PayCode
        _GetPayCodeResultErrorMsg = ""

        ST_SUB = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")

        ' The request body is the user's district number alone.
        Dim SComInfo As New ServerCommandInfo(ST_SUB, "12", "15", "00", "N", UserDi)
        With SearchSocket
            .SendCommand(ST_SUB, SComInfo)
        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _GetPayCodeResults

    End Function

    Private Shared Sub ProcessGetPayCodes(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "12" Or MH.strOption <> "15" Then
            Exit Sub
        End If

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim TempStrings() As String = _SCB.Records
            ' Exit Sub inside the Try still runs the Finally block, so _IsProcessing is cleared
            ' even when the cache is empty.
            If TempStrings(0) Is Nothing Then
                Exit Sub
            End If

            Select Case MH.strStatus
                Case "03"
                    Dim NewStrings() As String = modGlobal.SplitRecords(TempStrings, MH.strRec_Size)
                    ' The array is sized from the split count; for example, three records give
                    ' indexes 0 to 2.
                    ReDim _GetPayCodeResults(NewStrings.Length - 1)
                    For i As Integer = 0 To NewStrings.Length - 1
                        _GetPayCodeResult = New PayCode
                        _GetPayCodeResult = _GetPayCodeResult.FromString(NewStrings(i))
                        _GetPayCodeResults(i) = _GetPayCodeResult
                    Next i
                Case "04"
                    ' On status "04" the server's text is kept in _GetPayCodeResultErrorMsg and
                    ' the results stay Nothing, so the next GetPayCodes call asks the server
                    ' again.
                    _GetPayCodeResultErrorMsg = Trim(strInfo)
                Case "05"
                Case "06"
                Case Else
            End Select

        Catch ex As Exception
            ' A parse failure discards any partly filled array, so callers get Nothing instead of
            ' an array with gaps.
            _GetPayCodeResults = Nothing
        Finally
            ' Clearing the flag in Finally releases the wait loop in GetPayCodes on every path
            ' that reaches this handler for command "12", option "15".
            _IsProcessing = False
        End Try

    End Sub

#End Region


End Class
