' Reads position, experience, PC bonus code and bonus code records from the server, plus linked
' pay schedules, by sending a fixed-width key over the socket proxy and blocking until a matching
' handler fills a shared result field. Each record Get call first runs SetupMetaData once, then
' prepares the shared callback EntryPoint._SCB, attaches its own Process handler and
' HandleTimeout, sets _IsProcessing, sends command "12" with its own option code, and pumps
' Application.DoEvents until the flag is cleared. Each Process handler ignores replies whose
' command or option differ, detaches itself, converts the cached record strings to typed records,
' or leaves a one-element default array. All requests share _IsProcessing, EntryPoint._SCB and
' _LastMessageHeader, so only one request may be in flight at a time.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.Databases.HREMP
Imports TELTANORSystem.Databases.PERPAY


Partial Public NotInheritable Class GlobalServerCalls
    'HRE-PC Processing Related

    'METADATA INDICATOR

#Region "POSITION Related Routines:"
    ''' <summary>
    ''' Get the Position Record for a (District + Year + Position))
    ''' Sets public array: _Positions()
    ''' </summary>
    ''' <param name="District">district</param>
    ''' <param name="Year">class year</param>
    ''' <param name="Position">position</param>
    ''' <remarks></remarks>
    Friend Shared Function GetPositionRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, _
                                              ByVal District As String, _
                                              ByVal Year As String, _
                                              Optional ByVal Position As String = "") As D_PC_POSITION()

        ' Metadata is loaded lazily: SetupMetaData sends its own two requests and waits for both,
        ' then sets _booMetaDataSetup so later calls skip it. It must finish before this method
        ' attaches its handler, because it uses the same callback and the same _IsProcessing flag.
        If _booMetaDataSetup = False Then
            SetupMetaData(SearchSocket)
        End If

        'get a new callback
        '------------------
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        ' Caching mode, record reset and status suppression are all set before the handler is
        ' attached and the command is sent, so the Records the handler reads later come from this
        ' request.
        EntryPoint._SCB.SuppressStatus = True

        ' This default is what the caller gets whenever no records are converted: an array holding
        ' one default element, never Nothing and never empty.
        _Positions = New D_PC_POSITION(0) {}

        'do a GETNEXT with key = district + year + Position
        '--------------------------------------------------
        Dim strKEY As String = ""
        ' Key layout is 8 characters, or 13 with a position in 8-13: district zero-padded to 3
        ' in positions 1-3, then year in
        ' 4-7. Mid assignment never lengthens the string and writes at most the given count,
        ' so a district of "7" becomes "007" and a longer district keeps only its first three
        ' characters. If District or Year is Nothing, the exception is swallowed and the key
        ' built so far is sent.
        Try

            strKEY = strKEY.PadRight(8, " "c)
            Mid(strKEY, 1, 3) = District.PadLeft(3, "0"c)
            Mid(strKEY, 4, 4) = Year
            ' A position made only of spaces counts as absent, so the key stays 8 characters.
            ' Example: District "7" and Position "AB" give "007", the four year characters, a
            ' space, then "AB" padded with spaces to 13 characters. A Position of Nothing throws
            ' on Trim and is swallowed like the other key errors.
            If Position.Trim <> "" Then
                strKEY = strKEY.PadRight(13, " "c)
                Mid(strKEY, 8, 6) = Position
            End If
        Catch ex As System.Exception

        End Try

        'Save the district and class year
        '-------------------------------
        _PositionDist = District
        ' These are stored even when building the key failed, so they hold the arguments as
        ' passed, not what was actually sent.
        _PositionYear = Year

        ' The handlers are attached after the key is built and before SendCommand, so a reply
        ' always finds a listener. ProcessPositionRecord later removes both of them.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessPositionRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The flag is set before sending, so a reply handled right away cannot have its False
        ' overwritten by this line. It is the only exit condition of the wait loop below.
        _IsProcessing = True

        ' Position, experience and PC bonus code lookups use task "HRMFMN2"; bonus codes and the
        ' metadata calls use "HRMFMNT".
        Dim ServerTaskInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")

        With SearchSocket
            ' ProcessPositionRecord accepts only command "12" with option "15", so changing either
            ' value here means changing that check too.
            .SendCommand(ServerTaskInfo, _
                New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                         "12", _
                                                                                         "15", _
                                                                                         "00", _
                                                                                         "N", _
                                                                                         strKEY))

        End With

        ' The caller blocks here while window messages keep being pumped. The loop has no limit of
        ' its own and ends only when _IsProcessing becomes False. Code run from an event during
        ' this loop must not start another request, because every request shares the flag and
        ' EntryPoint._SCB.
        Do While _IsProcessing
            Application.DoEvents()
        Loop


        ' The returned array is not changed by later calls, because the next call assigns a new
        ' array to _Positions instead of writing into this one.
        Return _Positions
    End Function

    ''' <summary>
    ''' Runs on each NotifyReceiveComplete while attached. It fills _Positions from the cached reply
    ''' and clears _IsProcessing, which releases the wait loop in GetPositionRecords.
    ''' </summary>
    Private Shared Sub ProcessPositionRecord(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Replies for any other command or option return early and leave the handlers attached and
        ' the flag set, so the wait continues. For example, a bonus code reply with option "26" is
        ' skipped here.
        If MH.strCmd <> "12" Or MH.strOption <> "15" Then Return

        'Turn it off
        '-----------
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessPositionRecord
        ' The handler detaches before it reads any data, so it runs at most once per request, even
        ' if the conversion below throws.
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim SearchResults() As String = EntryPoint._SCB.Records
        ' A Nothing first element means the callback cached no records; the default array is set
        ' again and the wait is released without looking at the status.
        If SearchResults(LBound(SearchResults)) Is Nothing Then

            _Positions = New D_PC_POSITION(0) {}

            _IsProcessing = False
            Return
        End If

        ' The cached strings are cut into individual records using the record size the server
        ' reported in the header.
        Dim rgRecs() As String = SplitRecords(SearchResults, MH.strRec_Size, False)

        Try
            ' Only status STR_03 produces records. STR_04 and "05" leave the default array, and so
            ' does any other status, because none of them replace the array set before sending.
            Select Case MH.strStatus
                Case STR_03
                    'get record size
                    Dim RecSize As Integer = D_PC_POSITION.GetSize(EntryPoint._MySocketProxy.ServerDataType)

                    '//Resize the array to accommodate the values
                    ReDim _Positions(UBound(rgRecs))

                    'convert each record to a BOL object
                    '------------------------------------
                    Dim cRow As Integer
                    ' ReDim without Preserve creates a new array with one slot per split record:
                    ' three record strings give UBound 2 and slots 0 to 2.
                    Dim qRow As D_PC_POSITION
                    For cRow = 0 To UBound(rgRecs)
                        qRow = New D_PC_POSITION
                        ' Each record string is cut to RecSize characters, the size GetSize gives
                        ' for the server's data type, so anything past that layout is ignored.
                        ' FromString's return value replaces the blank instance made on the
                        ' previous line.
                        qRow = qRow.FromString(Mid(rgRecs(cRow), 1, RecSize), EntryPoint._MySocketProxy.ServerDataType)
                        _Positions(cRow) = qRow

                    Next cRow

                Case STR_04
                    '--This signal some errors in the position--'
                    _Positions = New D_PC_POSITION(0) {}
                ' Status "05" changes nothing, so the caller gets the default array.
                Case "05"

                    'not processed yet
            End Select

            'until a more bulletproof condition can be implemented
            _LastMessageHeader = MH

        Catch ex As System.Exception
            ' Any conversion failure discards records already converted and returns the default
            ' array. _LastMessageHeader is then not updated, because that assignment sits after
            ' the Select.
            _Positions = New D_PC_POSITION(0) {}

        End Try

        ' The flag is cleared last, so the waiting caller reads _Positions only after it has been
        ' finally assigned.
        _IsProcessing = False

    End Sub

#End Region

#Region "EXPERIENCE Related Routines:"
    ''' <summary>
    ''' Returns experience type records for a district, optionally starting at one experience type.
    ''' It follows the same send-and-wait pattern as GetPositionRecords, with option "09" and
    ''' ProcessExperienceRecord as the handler.
    ''' </summary>
    Friend Shared Function GetExperienceRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, _
                                                ByVal District As String, _
                                                Optional ByVal ExpType As String = "") As M_EXP_TYPE()


        If _booMetaDataSetup = False Then
            SetupMetaData(SearchSocket)
        End If

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        _Experience = New M_EXP_TYPE(0) {}

        'do GETNEXT using district + type
        '--------------------------------
        Dim strKEY As String = ""
        Try
            ' The key is 5 characters: the district zero-padded to 3, then up to two type
            ' characters. Example: District "12" with ExpType "A" gives "012A " (the fifth
            ' character stays a space), and a blank ExpType gives "012" plus two spaces. A Nothing
            ' District or ExpType throws and is swallowed, and the key built so far is sent.
            strKEY = strKEY.PadRight(5, " "c)
            Mid(strKEY, 1, 3) = District.PadLeft(3, "0"c)

            If ExpType.Trim <> "" Then
                Mid(strKEY, 4, 2) = ExpType
            End If
        Catch ex As System.Exception

        End Try

        'Save the district
        '-----------------
        _ExperienceDist = District
        ' Only the district is saved for experience lookups; there is no year in this key.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessExperienceRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim ServerTaskInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")

        With SearchSocket
            .SendCommand(ServerTaskInfo, _
                New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                         "12", _
                                                                                         "09", _
                                                                                         "00", _
                                                                                         "N", _
                                                                                         strKEY))

        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _Experience

    End Function

    Private Shared Sub ProcessExperienceRecord(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Only command "12" with option "09", the pair sent by GetExperienceRecords, is processed;
        ' any other reply leaves this handler waiting.
        If MH.strCmd <> "12" Or MH.strOption <> "09" Then Return

        'Turn it off
        '-----------
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessExperienceRecord
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim SearchResults() As String = EntryPoint._SCB.Records
        ' An empty cache gives the one-element default array and releases the wait without
        ' checking the status.
        If SearchResults(LBound(SearchResults)) Is Nothing Then

            _Experience = New M_EXP_TYPE(0) {}

            _IsProcessing = False
            Return
        End If

        Dim rgRecs() As String = SplitRecords(SearchResults, MH.strRec_Size, False)

        Try
            Select Case MH.strStatus
                Case STR_03
                    'get record size
                    Dim RecSize As Integer = M_EXP_TYPE.GetSize(EntryPoint._MySocketProxy.ServerDataType)

                    '//Resize the array to accommodate the values
                    ReDim _Experience(UBound(rgRecs))

                    'convert each record to a BOL object
                    '------------------------------------
                    Dim cRow As Integer
                    Dim qRow As M_EXP_TYPE
                    ' One M_EXP_TYPE per split record, each built from the first GetSize
                    ' characters of its string.
                    For cRow = 0 To UBound(rgRecs)
                        qRow = New M_EXP_TYPE
                        qRow = qRow.FromString(Mid(rgRecs(cRow), 1, RecSize), EntryPoint._MySocketProxy.ServerDataType)
                        _Experience(cRow) = qRow

                    Next cRow


                Case STR_04
                    _Experience = New M_EXP_TYPE(0) {}
                Case "05"

                    'not processed yet
            End Select

            _LastMessageHeader = MH

        Catch ex As System.Exception
            ' A failed conversion replaces any partial results with the default array.
            _Experience = New M_EXP_TYPE(0) {}

        End Try

        _IsProcessing = False

    End Sub

#End Region

#Region "PC_BONUS_CODE Related Routines:"
    ''' <summary>
    ''' Returns PC bonus code records for a district and year. It follows the same send-and-wait
    ''' pattern with option "06" and ProcessPCBonusCodeRecord as the handler.
    ''' </summary>
    Friend Shared Function GetPCBonusCodeRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, _
                                                 ByVal District As String, _
                                                 ByVal Year As String) As M_PC_BONUS_CODE()

        If _booMetaDataSetup = False Then
            SetupMetaData(SearchSocket)
        End If

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        _PCBonusCode = New M_PC_BONUS_CODE(0) {}

        'do GETNEXT using district + year
        '--------------------------------
        Dim strKEY As String = ""
        Try
            ' This key is only 4 characters: the district padded to 2, then 2 year characters.
            ' District "7" becomes "07" and a district of three or more characters keeps its first
            ' two. Mid writes at most two year characters, so a four-character year contributes
            ' only its first two.
            strKEY = strKEY.PadRight(4, " "c)
            Mid(strKEY, 1, 2) = District.PadLeft(2, "0"c)
            Mid(strKEY, 3, 2) = Year
        Catch ex As System.Exception

        End Try

        'Save the district and class year
        '-------------------------------
        _PCBonusCodeDist = District
        _PCBonusCodeYear = Year

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessPCBonusCodeRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim ServerTaskInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")

        With SearchSocket
            .SendCommand(ServerTaskInfo, _
                New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                         "12", _
                                                                                         "06", _
                                                                                         "00", _
                                                                                         "N", _
                                                                                         strKEY))

        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _PCBonusCode

    End Function

    Private Shared Sub ProcessPCBonusCodeRecord(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Option "06" must match the value sent in GetPCBonusCodeRecords.
        If MH.strCmd <> "12" Or MH.strOption <> "06" Then Return

        'Turn it off
        '-----------
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessPCBonusCodeRecord
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim SearchResults() As String = EntryPoint._SCB.Records
        ' No cached records gives the one-element default array and ends the wait.
        If SearchResults(LBound(SearchResults)) Is Nothing Then

            _PCBonusCode = New M_PC_BONUS_CODE(0) {}

            _IsProcessing = False
            Return
        End If

        Dim rgRecs() As String = SplitRecords(SearchResults, MH.strRec_Size, False)

        Try
            Select Case MH.strStatus
                Case STR_03
                    'get record size
                    Dim RecSize As Integer = M_PC_BONUS_CODE.GetSize(EntryPoint._MySocketProxy.ServerDataType)

                    '//Resize the array to accommodate the values
                    ReDim _PCBonusCode(UBound(rgRecs))

                    'convert each record to a BOL object
                    '------------------------------------
                    Dim cRow As Integer
                    Dim qRow As M_PC_BONUS_CODE
                    ' One M_PC_BONUS_CODE per split record, each from the first GetSize
                    ' characters.
                    For cRow = 0 To UBound(rgRecs)
                        qRow = New M_PC_BONUS_CODE
                        qRow = qRow.FromString(Mid(rgRecs(cRow), 1, RecSize), EntryPoint._MySocketProxy.ServerDataType)
                        _PCBonusCode(cRow) = qRow

                    Next cRow


                Case STR_04
                    _PCBonusCode = New M_PC_BONUS_CODE(0) {}
                Case "05"

                    'not processed yet
            End Select

            _LastMessageHeader = MH

        Catch ex As System.Exception
            ' A conversion error discards partial results and returns the default array.
            _PCBonusCode = New M_PC_BONUS_CODE(0) {}

        End Try

        _IsProcessing = False

    End Sub

#End Region

#Region "BONUS_CODE Related Routines:"
    ''' <summary>
    ''' Returns bonus code records for a district and year. It builds the same 4-character key as
    ''' GetPCBonusCodeRecords but sends option "26" on task "HRMFMNT".
    ''' </summary>
    Friend Shared Function GetBonusCodeRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, _
                                               ByVal District As String, _
                                               ByVal Year As String) As M_BONUS_CODE()


        If _booMetaDataSetup = False Then
            SetupMetaData(SearchSocket)
        End If

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        _BonusCode = New M_BONUS_CODE(0) {}

        'do GETNEXT using district + year
        '--------------------------------
        Dim strKEY As String = ""
        Try
            ' The same 2-character district and 2-character year layout as the PC bonus code key,
            ' so the same truncation rules apply.
            strKEY = strKEY.PadRight(4, " "c)
            Mid(strKEY, 1, 2) = District.PadLeft(2, "0"c)
            Mid(strKEY, 3, 2) = Year
        Catch ex As System.Exception

        End Try

        'Save the district and class year
        '-------------------------------
        _BonusCodeDist = District
        _BonusCodeYear = Year

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessBonusCodeRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim ServerTaskInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMNT", "GENERAL")

        With SearchSocket
            .SendCommand(ServerTaskInfo, _
                New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                         "12", _
                                                                                         "26", _
                                                                                         "00", _
                                                                                         "N", _
                                                                                         strKEY))

        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _BonusCode

    End Function

    Private Shared Sub ProcessBonusCodeRecord(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Option "26" must match the value sent in GetBonusCodeRecords.
        If MH.strCmd <> "12" Or MH.strOption <> "26" Then Return

        'Turn it off
        '-----------
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessBonusCodeRecord
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim SearchResults() As String = EntryPoint._SCB.Records
        ' No cached records gives the one-element default array and ends the wait.
        If SearchResults(LBound(SearchResults)) Is Nothing Then

            _BonusCode = New M_BONUS_CODE(0) {}

            _IsProcessing = False
            Return
        End If

        Dim rgRecs() As String = SplitRecords(SearchResults, MH.strRec_Size, False)

        Try
            Select Case MH.strStatus
                Case STR_03
                    'get record size
                    Dim RecSize As Integer = M_BONUS_CODE.GetSize(EntryPoint._MySocketProxy.ServerDataType)

                    '//Resize the array to accommodate the values
                    ReDim _BonusCode(UBound(rgRecs))

                    'convert each record to a BOL object
                    '------------------------------------
                    Dim cRow As Integer
                    Dim qRow As M_BONUS_CODE
                    ' One M_BONUS_CODE per split record, each from the first GetSize characters.
                    For cRow = 0 To UBound(rgRecs)
                        qRow = New M_BONUS_CODE
                        qRow = qRow.FromString(Mid(rgRecs(cRow), 1, RecSize), EntryPoint._MySocketProxy.ServerDataType)
                        _BonusCode(cRow) = qRow

                    Next cRow

                Case STR_04
                    _BonusCode = New M_BONUS_CODE(0) {}
                Case "05"

                    'not processed yet
            End Select

            _LastMessageHeader = MH

        Catch ex As System.Exception
            ' A conversion error discards partial results and returns the default array.
            _BonusCode = New M_BONUS_CODE(0) {}

        End Try

        _IsProcessing = False

    End Sub

#End Region

    ''' <summary>
    ''' Sends two requests on task "HRMFMNT" with empty keys, command "02" and then STR_03, both
    ''' with option "01", and waits for a reply to each. No reply data is kept, and it always
    ''' returns "". _booMetaDataSetup is set after both waits, whatever the replies contained.
    ''' </summary>
    Private Shared Function SetupMetaData(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy) As String

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        ' ProcessMetaData does not check the command or option, so the first reply of any kind
        ' ends this wait.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessMetaData
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim ServerTaskInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMNT", "GENERAL")

        With SearchSocket
            .SendCommand(ServerTaskInfo, _
                New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                         "02", _
                                                                                         "01", _
                                                                                         "00", _
                                                                                         "N", _
                                                                                         ""))

        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        '//Once we got it then try getting the Metadata
        '
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        ' The handlers are attached again because ProcessMetaData removed them after the first
        ' reply; without this, the second wait would have no handler to clear the flag.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessMetaData
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        With SearchSocket

            .SendCommand(ServerTaskInfo, _
               New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ServerTaskInfo, _
                                                                                        STR_03, _
                                                                                        "01", _
                                                                                        "00", _
                                                                                        "N", _
                                                                                        ""))

        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' Set only after both waits finish, so the record Get calls run this setup at most once
        ' per successful pass.
        _booMetaDataSetup = True

        Return ""

    End Function

    ''' <summary>
    ''' Shared by both metadata requests. It only detaches itself and HandleTimeout and releases the
    ''' wait, without reading MH or any records.
    ''' </summary>
    Private Shared Sub ProcessMetaData(ByVal sender As Object, _
        ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, _
        ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        'turn it off
        '-----------
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessMetaData
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
    End Sub

#Region "Get Linked Pay Schedule Routines:"
    ''' <summary>
    ''' Sends parms as text with command "12" and option "13" on task "HRPPMN" and waits for
    ''' ProcessGetLinkedPaySchedules. Unlike the record lookups, it skips the metadata step and
    ''' stores its task and command on SearchSocket itself before sending.
    ''' </summary>
    Friend Shared Function GetLinkedPaySchedules(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy, ByVal parms As PAY_SCHEDULE_REQUEST_BUFFER, ByRef opErrInfo As String) As PAY_SCHEDULE_RECORD()
        Dim strMsg As String = parms.ToString

        'get a new callback
        '------------------
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        'setup callback
        '--------------
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim GetLinkedPCTask As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")

        ' TaskInfo and CommandInfo stay set on SearchSocket after this call, unlike the other
        ' lookups, which pass new objects straight to SendCommand.
        SearchSocket.TaskInfo = GetLinkedPCTask
        Dim gs As New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "12", "13", "00", "N", strMsg)

        _IsProcessing = True

        ' The result is cleared before sending, so the function returns Nothing unless the handler
        ' assigns a result during the wait.
        _GetLinkedPaySchedulesResult = Nothing

        With SearchSocket
            .CommandInfo = gs
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' Both handlers are removed here after the wait, each in its own Try, so a failure
        ' removing one does not skip removing the other.
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
        Catch ex As System.Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As System.Exception

        End Try

        Return _GetLinkedPaySchedulesResult

    End Function
#End Region
End Class
