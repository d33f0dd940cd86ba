' Runs blocking request-reply exchanges with the server: one fetches a RetirementStateInfo, and
' the others read or write DMasterPERS and DPERSIDXREF records by SSN or by cross-reference id.
' Each public function sets the shared callback _SCB to cache records, attaches its own Process
' handler plus HandleTimeout, raises the shared busy flags, sends a command and then pumps
' messages until the flags drop. The matching handler checks the reply's command and option,
' detaches itself, then either parses _SCB.Records or stores the server's error text in a shared
' field, and clears _IsProcessing. Because the flags and result fields are shared, the functions
' other than GetRetirementStateInfo return at once, sending nothing, when either flag is set.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Partial Public NotInheritable Class GlobalServerCalls


#Region "Get System Parameter Related"


    ''' <summary>
    ''' get retirement state parameters
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    ''' the result is kept and returned on later calls
    ''' </remarks>
    Public Shared Function GetRetirementStateInfo(ByRef SearchSocket As TELTANORSocketProxy) As RetirementStateInfo
        ' A stored result skips the round trip. A failed or empty reply leaves the field Nothing,
        ' so the next call asks the server again.
        If _getRetirementStateInfo IsNot Nothing Then Return _getRetirementStateInfo
        ' Waits for any exchange already using _SCB, so its handlers and record cache are not
        ' reset under it. DoEvents keeps window messages processing while the loop spins.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim aStr As String = ""

        ' ResetRecords clears records left from an earlier exchange, so Records(0) in the handler
        ' belongs to this reply.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        ' Handlers are attached before the send so that a prompt reply still finds them.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'create a command and send to server
        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        ' Command 12, option 20, with an empty data string. ProcessGetRetirementStateInfo ignores
        ' every other command and option pair.
        Dim cmdInfo As New ServerCommandInfo(SearchSocket.TaskInfo, "12", "20", "00", "N", aStr)
        With SearchSocket
            ' The flag is raised before SendCommand because the handler clears it. Without this,
            ' the wait loop below would fall straight through.
            _IsProcessing = True
            _getRetirementStateInfo = Nothing
            'DO NOT USE SEARCHSOCKET.SENDCOMMAND IN READCOMMAND SUB!!!
            .CommandInfo = cmdInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Unlike the other functions, this one waits only on _IsProcessing and never sets
        ' _IsSearching.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        'remove add handlers if any
        '------------------------------------------------------------
        Try
            ' The handler detaches itself only on a success or failure status. Any other 12/20
            ' status still clears _IsProcessing, so these removals detach the handlers in that
            ' case.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' Nothing when the server reported failure or the first record was missing.
        Return _getRetirementStateInfo
    End Function
    ''' <summary>
    ''' Any 12/20 reply ends the caller's wait, but only a success status with a first record fills
    ''' the stored RetirementStateInfo.
    ''' </summary>
    Private Shared Sub ProcessGetRetirementStateInfo(ByVal sender As Object, _
                                                     ByRef MH As MessageHeaderNET, _
                                                     ByVal strInfo As String, _
                                                     ByVal ServerReqStatus As ServerRequestStatus)

        ' Replies to other commands reaching the shared callback do not end this wait.
        If Not ((MH.strCmd = "12") AndAlso (MH.strOption = "20")) Then Exit Sub

        If (MH.strStatus = STR_03) Then 'success
            'Get command record set and parse result accordingly
            '-------------------------------------------------------

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim Records() As String
            Records = _SCB.Records

            ' Guards against an empty or missing record set, which would make Records(0) throw
            ' inside the event handler. LBound of a .NET array is 0, so it checks the same element
            ' that is parsed.
            If (Records IsNot Nothing) AndAlso (Records.Length > 0) AndAlso (Records(LBound(Records)) IsNot Nothing) Then
                _getRetirementStateInfo = New RetirementStateInfo(Records(0))
            End If

        ElseIf (MH.strStatus = STR_04) Then 'fail

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        End If
        _IsProcessing = False
    End Sub
#End Region

#Region "Update Master PER/SERV"

    ''' <summary>
    ''' Fetches every DMasterPERS for an SSN with command 03 option 08. Exit Function returns
    ''' Nothing when busy, so Nothing means no request was sent, not that no records exist.
    ''' </summary>
    Public Shared Function GetDMasterPERSs(ByRef SearchSocket As TELTANORSocketProxy, _
                                           ByVal ssn As String) As GlobalServerCalls.DMasterPERS()

        If (_IsProcessing) Or (_IsSearching) Then Exit Function

        Dim aStr As String = ssn
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        ' Removing before adding keeps a single subscription. If a previous call left the handler
        ' attached, a second AddHandler would run it twice per reply.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' _IsSearching means waiting for a reply. The handler swaps it for _IsProcessing while
        ' parsing, so the two loops below together wait until parsing is done.
        _IsProcessing = False
        _IsSearching = True
        ' Starts as a one-element array holding a default element, so the caller gets an array
        ' even when the reply fails.
        ReDim _GetDMasterPERSResults(0)
        _GetDMasterPERSResult = New DMasterPERS
        _GetDMasterPERSResultErrorMsg = ""

        'create a command and send to server
        Dim svrtask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim cmdInfo As New ServerCommandInfo(svrtask, STR_03, "08", "00", "N", aStr)
        SearchSocket.SendCommand(svrtask, cmdInfo)

        ' The first loop ends when the handler accepts a 03/08 reply. The second ends when it has
        ' finished filling _GetDMasterPERSResults.
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        Return _GetDMasterPERSResults

    End Function

    ''' <summary>
    ''' Parses a 03/08 reply into _GetDMasterPERSResults, or keeps the error text, then releases the
    ''' caller's waits.
    ''' </summary>
    Private Shared Sub ProcessGetDMasterPERS(ByVal sender As Object, _
                                             ByRef MH As MessageHeaderNET, _
                                             ByVal strInfo As String, _
                                             ByVal ServerReqStatus As ServerRequestStatus)
        ' A reply is accepted only when the command is 03 and the option is 08.
        If MH.strCmd = STR_03 And MH.strOption = "08" Then
            Try
                Dim Records() As String
                ' Set in this order so the caller leaves its _IsSearching loop and then blocks on
                ' _IsProcessing until the results are complete.
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                'Get command record set and parse result accordingly
                '-------------------------------------------------------

                Records = _SCB.Records


                Select Case MH.strStatus
                    Case STR_03        'success

                        Dim NumOfFields As Integer
                        Dim res() As String

                        ' SplitRecords receives the cached record set and the size
                        ' D_MASTER_PERS.GetSize reports for the server's data type. Each string it
                        ' returns becomes one DMasterPERS.
                        NumOfFields = D_MASTER_PERS.GetSize(_MySocketProxy.ServerDataType)
                        res = SplitRecords(Records, NumOfFields)
                        ' The array is sized to exactly the split count. Zero pieces gives
                        ' ReDim(-1), which is an empty array.
                        ReDim _GetDMasterPERSResults(res.Length - 1)
                        For i As Integer = 0 To res.Length - 1
                            _GetDMasterPERSResult = New DMasterPERS
                            ' A blank D_MASTER_PERS is created only to call FromString, whose
                            ' result becomes Value.
                            Dim _D_MASTER_PERS As New D_MASTER_PERS("")
                            _GetDMasterPERSResult.Value = _D_MASTER_PERS.FromString(res(i), _MySocketProxy.ServerDataType)
                            _GetDMasterPERSResults(i) = _GetDMasterPERSResult
                        Next
                    Case STR_04
                        ' On failure the array keeps the single default element set by the caller,
                        ' and the server's text is stored trimmed.
                        _GetDMasterPERSResultErrorMsg = Trim(strInfo)

                End Select


            Catch ex As Exception
                'can't find the entry send error msg
                ReDim _GetDMasterPERSResults(0)
                _GetDMasterPERSResultErrorMsg = ex.Message
            End Try
            ' Cleared whether parsing succeeded or threw, which releases the caller's second loop.
            _IsProcessing = False
        End If


    End Sub

    ''' <summary>
    ''' Sends the update records for an SSN with command 04 option 04 and returns True when no reply
    ''' reported an error. When busy, Exit Function leaves the Boolean at False without sending.
    ''' </summary>
    Public Shared Function UpdateDMasterPERSs(ByRef SearchSocket As TELTANORSocketProxy, _
                                              ByVal ssn9 As String, _
                                              ByVal reccount As Integer, _
                                              ByVal updaterecs() As GlobalServerCalls.DMasterPERS) As Boolean

        If (_IsProcessing) Or (_IsSearching) Then Exit Function

        Dim aStr As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True
        _UpdateDMasterPERSResultErrorMsg = ""
        Dim svrtask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim cmdInfo As ServerCommandInfo
        Dim i As Integer
        Dim blks As Integer = D_MASTER_PERS.GetSize(_MySocketProxy.ServerDataType)
        Dim n As Integer = 1 + blks '1 for record type
        ' Int truncates. For example, blks = 199 gives n = 200 and numrec = 8000 / 200 = 40
        ' records per message.
        Dim numrec As Integer = Int(8000 / n)
        ' Only an update larger than one message's limit is split into several sends.
        If reccount > numrec Then
            ' The capacity is only an initial size. The 32 leaves room for the header before the
            ' records.
            Dim str2 As New System.Text.StringBuilder(32 + numrec * n)
            ' i starts at 0 because a local Integer defaults to zero. Each pass sends numrec
            ' records and leaves i just past them.
            Do
            str2.Length = 0
            str2.Append(ssn9 & Format(numrec, "000") & Space(20))
            ' The For upper bound is evaluated once on entry. For i = 40 and numrec = 40, it runs
            ' from 40 to 79 and exits with i = 80.
            For i = i To i + numrec - 1
                str2.Append(updaterecs(i).UpdateType & updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
            Next
            aStr = str2.ToString
            cmdInfo = New ServerCommandInfo(svrtask, STR_04, STR_04, "00", "N", aStr)

            ' Flags and handlers are reset for every batch because the handler detaches itself and
            ' clears the flags after each reply.
            _IsProcessing = False
            _IsSearching = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            SearchSocket.SendCommand(svrtask, cmdInfo)

            ' Each batch waits for its own reply before the next is built, so a failure is seen
            ' before later batches go out.
            While _IsSearching
                System.Windows.Forms.Application.DoEvents()
            End While
            While _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While
            ' When the server rejects a batch, the remaining batches are never sent and False is
            ' returned.
            If _UpdateDMasterPERSResultErrorMsg <> "" Then Return False
            Loop While updaterecs.Length - i > numrec

            ' Traced with numrec = 40 and 100 records: the loop sends 0–39 and 40–79, 20 remain,
            ' which is not more than 40, so this batch carries 80–99. With exactly 80 records, the
            ' loop sends one batch and this one sends 40–79. The count comes from
            ' updaterecs.Length, not reccount.
            str2 = New System.Text.StringBuilder(32 + (updaterecs.Length - i) * n)
            ' The last header counts every array element after the full batches. Format pads to
            ' at least three digits, so 7 becomes "007".
            str2.Append(ssn9 & Format(updaterecs.Length - i, "000") & Space(20))
            ' i keeps its value from the loop above, which ends after the last full batch. This batch
            ' therefore starts at the first record that was not sent and runs to the end of the array.
            For i = i To updaterecs.Length - 1
                str2.Append(updaterecs(i).UpdateType & updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
            Next
            aStr = str2.ToString
            cmdInfo = New ServerCommandInfo(svrtask, STR_04, STR_04, "00", "N", aStr)
            ' _IsProcessing is already False after the last batch's wait, so only _IsSearching is
            ' raised. The waits after End If cover this final reply.
            _IsSearching = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            SearchSocket.SendCommand(svrtask, cmdInfo)
        Else
            ' Single-message path. It reads reccount records from index 0, so updaterecs must hold
            ' at least that many elements.
            Dim str2 As New System.Text.StringBuilder(32 + reccount * n)
            str2.Append(ssn9 & Format(reccount, "000") & Space(20))
            For i = 0 To reccount - 1
                str2.Append(updaterecs(i).UpdateType & updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
            Next
            ' aStr is still empty here, so the data is just the header and the records.
            aStr = aStr & str2.ToString
            cmdInfo = New ServerCommandInfo(svrtask, STR_04, STR_04, "00", "N", aStr)
            ' NumberOfRecords is set only on this path, and it comes from the array length, which
            ' can differ from the reccount written into the header.
            cmdInfo.NumberOfRecords = Format(updaterecs.Length, "000")
            SearchSocket.SendCommand(svrtask, cmdInfo)
        End If
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' An empty message means success. Failure text stored by ProcessUpdateDMasterPERS turns
        ' this into False.
        Return (_UpdateDMasterPERSResultErrorMsg = "")

    End Function
    ''' <summary>
    ''' Accepts only 04/04 replies. It stores the server's trimmed text on failure and needs no
    ''' parsing on success.
    ''' </summary>
    Private Shared Sub ProcessUpdateDMasterPERS(ByVal sender As Object, _
                                                ByRef MH As MessageHeaderNET, _
                                                ByVal strInfo As String, _
                                                ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd = STR_04 And MH.strOption = STR_04 Then
            ' An exception inside the Try leaves _UpdateDMasterPERSResultErrorMsg unchanged.
            Try
                Dim Records() As String

                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                'Get command record set and parse result accordingly
                '-------------------------------------------------------

                Records = _SCB.Records


                Select Case MH.strStatus
                    Case STR_03        'success


                    Case STR_04
                        _UpdateDMasterPERSResultErrorMsg = Trim(strInfo)

                End Select


            Catch ex As Exception
                'can't find the entry send error msg
            End Try
            ' Cleared for every accepted reply, including one that threw, so UpdateDMasterPERSs
            ' can continue.
            _IsProcessing = False
        End If
    End Sub
#End Region

#Region "Update D_Pers_Id_Xref"

    ''' <summary>
    ''' Looks up one DPERSIDXREF by SSN with command 03 option 09. It returns Nothing without
    ''' sending when either flag is set.
    ''' </summary>
    Public Shared Function GetDPERSIDXREF(ByRef SearchSocket As TELTANORSocketProxy, _
                                           ByVal ssn9 As String) As GlobalServerCalls.DPERSIDXREF

        If (_IsProcessing) Or (_IsSearching) Then Exit Function

        Dim aStr As String = ssn9
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True
        ' A fresh object means a failure or a parse error returns an empty DPERSIDXREF rather than
        ' the previous lookup's result.
        _GetDPERSIDXREFResult = New DPERSIDXREF
        _GetDPERSIDXREFResultErrorMsg = ""

        'create a command and send to server
        Dim svrtask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim cmdInfo As New ServerCommandInfo(svrtask, STR_03, "09", "00", "N", aStr)
        SearchSocket.SendCommand(svrtask, cmdInfo)

        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        Return _GetDPERSIDXREFResult

    End Function

    Private Shared Sub ProcessGetDPERSIDXREF(ByVal sender As Object, _
                                             ByRef MH As MessageHeaderNET, _
                                             ByVal strInfo As String, _
                                             ByVal ServerReqStatus As ServerRequestStatus)
        ' Accepts only 03/09 replies and parses the first record on success.
        If MH.strCmd = STR_03 And MH.strOption = "09" Then
            Try
                Dim Records() As String
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                'Get command record set and parse result accordingly
                '-------------------------------------------------------

                Records = _SCB.Records


                Select Case MH.strStatus
                    Case STR_03        'success

                        _GetDPERSIDXREFResult = New DPERSIDXREF
                        Dim _D_PERS_ID_XREF As New D_PERS_ID_XREF("")
                        ' Only the first record is used. With no records, Records(0) throws, the
                        ' Catch swallows it, and the caller receives the empty object created in
                        ' GetDPERSIDXREF.
                        _GetDPERSIDXREFResult.Value = _D_PERS_ID_XREF.FromString(Records(0), _MySocketProxy.ServerDataType)


                    Case STR_04
                        _GetDPERSIDXREFResultErrorMsg = Trim(strInfo)

                End Select


            Catch ex As Exception
                'can't find the entry send error msg
            End Try
            _IsProcessing = False
        End If

    End Sub

    ''' <summary>
    ''' Writes one DPERSIDXREF for an SSN with command 04 option 05 and returns True when the reply
    ''' carried no error text. It returns False without sending when busy.
    ''' </summary>
    Public Shared Function UpdateDPERSIDXREF(ByRef SearchSocket As TELTANORSocketProxy, _
                                             ByVal ssn9 As String, _
                                              ByVal updaterec As GlobalServerCalls.DPERSIDXREF) As Boolean

        If (_IsProcessing) Or (_IsSearching) Then Exit Function

        Dim aStr As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True
        _UpdateDPERSIDXREFResultErrorMsg = ""
        Dim svrtask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim cmdInfo As ServerCommandInfo
        Dim blks As Integer = D_PERS_ID_XREF.GetSize(_MySocketProxy.ServerDataType)
        ' The initial capacity covers ssn9, the 20 spaces and one record of blks size.
        Dim str2 As New System.Text.StringBuilder(29 + blks)
        str2.Append(ssn9 & Space(20))
        ' Unlike the DMasterPERS path, AsString is called here with no server data type.
        str2.Append(updaterec.AsString)
        aStr = str2.ToString
        cmdInfo = New ServerCommandInfo(svrtask, STR_04, "05", "00", "N", aStr)
        SearchSocket.SendCommand(svrtask, cmdInfo)

        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' True unless ProcessUpdateDPERSIDXREF stored failure text for this reply.
        Return (_UpdateDPERSIDXREFResultErrorMsg = "")

    End Function
    Private Shared Sub ProcessUpdateDPERSIDXREF(ByVal sender As Object, _
                                                ByRef MH As MessageHeaderNET, _
                                                ByVal strInfo As String, _
                                                ByVal ServerReqStatus As ServerRequestStatus)

        ' A reply is accepted only when the command is 04 and the option is 05.
        If MH.strCmd = STR_04 And MH.strOption = "05" Then
            Try
                Dim Records() As String

                _IsProcessing = True
                _IsSearching = False

                ' The handler detaches itself so a later exchange on _SCB does not trigger it.
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                'Get command record set and parse result accordingly
                '-------------------------------------------------------

                Records = _SCB.Records


                Select Case MH.strStatus
                    Case STR_03        'success


                    Case STR_04
                        _UpdateDPERSIDXREFResultErrorMsg = Trim(strInfo)

                End Select


            Catch ex As Exception
                'can't find the entry send error msg
            End Try
            ' Releases the caller's second wait loop whether or not the Try threw.
            _IsProcessing = False
        End If
    End Sub
#End Region

#Region "Update D_Pers_Id_Xref using xref id"

    ''' <summary>
    ''' Looks up one DPERSIDXREF by cross-reference id with command 03 option 11. It returns Nothing
    ''' without sending when busy.
    ''' </summary>
    Public Shared Function GetDPERSIDXREF_BY_XREF(ByRef SearchSocket As TELTANORSocketProxy, _
                                           ByVal id As String) As GlobalServerCalls.DPERSIDXREF

        If (_IsProcessing) Or (_IsSearching) Then Exit Function

        ' The id is passed to GetFixedLengthString with a length of 10 and a space fill character
        ' before being sent.
        Dim aStr As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(id, 10, " "c, True)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        _SCB.SuppressStatus = True 'doesn't want to get too many status message
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True
        ' A fresh object, so a failed lookup does not return the previous result.
        _GetDPERSIDXREFResultByXref = New DPERSIDXREF
        _GetDPERSIDXREFResultByXrefErrorMsg = ""

        'create a command and send to server
        Dim svrtask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim cmdInfo As New ServerCommandInfo(svrtask, STR_03, "11", "00", "N", aStr)
        SearchSocket.SendCommand(svrtask, cmdInfo)

        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        Return _GetDPERSIDXREFResultByXref

    End Function

    Private Shared Sub ProcessGetDPERSIDXREF_BY_XREF(ByVal sender As Object, _
                                             ByRef MH As MessageHeaderNET, _
                                             ByVal strInfo As String, _
                                             ByVal ServerReqStatus As ServerRequestStatus)
        ' A reply is accepted only when the command is 03 and the option is 11.
        If MH.strCmd = STR_03 And MH.strOption = "11" Then
            Try
                Dim Records() As String
                _IsProcessing = True
                _IsSearching = False

                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                'Get command record set and parse result accordingly
                '-------------------------------------------------------

                Records = _SCB.Records


                Select Case MH.strStatus
                    Case STR_03        'success

                        _GetDPERSIDXREFResultByXref = New DPERSIDXREF
                        Dim _D_PERS_ID_XREF As New D_PERS_ID_XREF("")
                        ' Only Records(0) is parsed. An empty or missing record set throws into
                        ' the silent Catch, and the caller gets the empty object.
                        _GetDPERSIDXREFResultByXref.Value = _D_PERS_ID_XREF.FromString(Records(0), _MySocketProxy.ServerDataType)


                    Case STR_04
                        ' Stored without Trim, unlike the other handlers, so callers may see
                        ' padding from the server's text.
                        _GetDPERSIDXREFResultByXrefErrorMsg = strInfo

                End Select


            Catch ex As Exception
                'can't find the entry send error msg
            End Try
            ' Cleared for every accepted 03/11 reply, ending GetDPERSIDXREF_BY_XREF's second loop.
            _IsProcessing = False
        End If


    End Sub
#End Region


End Class
