' Sends appointment and XML search, update and download requests through a socket proxy, and
' blocks each caller until the matching reply has been parsed. Each public function prepares the
' shared callback object _SCB, attaches its own Process handler plus HandleTimeout, resets its
' shared result fields, sends one command and then pumps Application.DoEvents on the shared flags
' _IsSearching and _IsProcessing. Its handler ignores replies with a different command or option.
' On a match it raises _IsProcessing, clears _IsSearching, detaches itself and writes records or
' error text into the shared fields that the function returns. Because the flags and result fields
' are shared, only one of these requests can be in flight at a time.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.RETSYS

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Partial Public NotInheritable Class GlobalServerCalls


    ''' <summary>
    ''' Returns Nothing when another request is already running. Otherwise it returns the array that
    ''' ProcessGetDPERSAPPT builds, and any error text is left in _GetDPERSAPPTResultErrorMsg.
    ''' </summary>
    Public Shared Function GetDPERSAPPT(ByRef SearchSocket As TELTANORSocketProxy, DiNo As String, ssn9 As String) As DPERSAPPT()
        If _IsProcessing = True Or _IsSearching = True Then
            Exit Function
        End If

        Dim ssSrchCmd As ServerCommandInfo
        ' DiNo is forced into a 3-character field padded with "0", and ssn9 follows with no
        ' separator, so a 9-character ssn9 gives a 12-character parameter string.
        Dim Parms As String = CoreRoutines.GetFixedLengthString(DiNo, 3, "0"c, False) & ssn9

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            ' Removing the handler before adding it keeps it attached only once, even if an
            ' earlier call left it registered; a double registration would parse the same reply
            ' twice.
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        ' Only the handler clears _IsSearching, so the first wait loop below lasts until a reply
        ' with the matching command and option arrives.
        _IsProcessing = False
        _IsSearching = True
        ' The results are reset before sending, so an error reply leaves a one-element array whose
        ' only entry is Nothing instead of rows from an earlier call.
        ReDim _GetDPERSAPPTResults(0)
        _GetDPERSAPPTResult = New DPERSAPPT
        _GetDPERSAPPTResultErrorMsg = ""
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ssSrchCmd = New ServerCommandInfo(ssTask, STR_03, "10", "00", "N", Parms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        ' DoEvents lets queued window messages, including other UI events, be handled while this
        ' method blocks; any call in this class made from such an event returns early because
        ' _IsSearching is True.
        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        ' The second loop covers the time the handler is still parsing after it has cleared
        ' _IsSearching.
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        Return _GetDPERSAPPTResults

    End Function

    ''' <summary>
    ''' Runs on every completed receive while it is attached, and exits at once unless the reply
    ''' carries command STR_03 and option "10".
    ''' </summary>
    Private Shared Sub ProcessGetDPERSAPPT(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'perform processing here when server responds
        If MH.strCmd <> STR_03 Or MH.strOption <> "10" Then
            Exit Sub
        End If

        Try
            ' _IsProcessing is raised before _IsSearching is cleared, so the caller leaving its
            ' first loop never sees both flags False while parsing is still under way.
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                ' Detaching here makes the handler one-shot, so the next GetDPERSAPPT call has to
                ' attach it again.
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                ' The fixed record width for the proxy's ServerDataType is what SplitRecords uses
                ' to cut the cached strings into single records.
                Dim reclength As Integer = D_PERS_APPT.GetSize(_MySocketProxy.ServerDataType)
                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        ' list of records
                        Dim recs() As String
                        recs = SplitRecords(strrecs, reclength)

                        ' With 3 records the array gets indices 0 to 2. With no records, ReDim to
                        ' -1 gives an empty array, which the caller can tell apart from the
                        ' one-Nothing array left by an error.
                        ReDim _GetDPERSAPPTResults(recs.Length - 1)
                        For idx = 0 To recs.Length - 1
                            _GetDPERSAPPTResult = New DPERSAPPT
                            Dim rec As New D_PERS_APPT("")
                            ' A blank D_PERS_APPT parses one fixed-width record string under the
                            ' server data type, and the parsed value goes into the new element.
                            _GetDPERSAPPTResult.Value = rec.FromString(recs(idx), _MySocketProxy.ServerDataType)
                            _GetDPERSAPPTResults(idx) = _GetDPERSAPPTResult
                        Next
                    ' An error status carries the server's message in strInfo, which is kept
                    ' trimmed.
                    Case STR_04
                        _GetDPERSAPPTResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception
            ' Records already parsed before the exception stay in the results array.
            _GetDPERSAPPTResultErrorMsg = ex.Message
        Finally
            ' Clearing this flag in Finally lets the caller's wait loop end even when parsing
            ' throws. The exception's message is kept in the error text.
            _IsProcessing = False
        End Try

    End Sub


    ''' <summary>
    ''' Returns False at once when busy. Otherwise it returns True only if the reply handler left
    ''' _UpdateDPERSAPPTResultErrorMsg empty. The request is a single parameter string made of a
    ''' header followed by fixed-width records.
    ''' </summary>
    Public Shared Function UpdateDPERSAPPT(ByRef SearchSocket As TELTANORSocketProxy, Dino As String, ssn9 As String, reccount As Integer, updaterecs As DPERSAPPT()) As Boolean
        If _IsProcessing = True Or _IsSearching = True Then
            Return False
        End If

        Dim ssSrchCmd As ServerCommandInfo
        Dim Parms As String = ""


        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
            AddHandler .NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsProcessing = False
        _IsSearching = True
        _UpdateDPERSAPPTResultErrorMsg = ""

        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")

        Dim sizeofrecord As Integer = TELTANORSystem.Databases.RETSYS.D_PERS_APPT.GetSize(_MySocketProxy.ServerDataType)
        ' The header is a 3-character DiNo, then ssn9, a 3-character count and 20 spaces, which is
        ' 35 characters when ssn9 has 9. For example, reccount 4 with a 100-character record
        ' reserves 435. The capacity is only an initial size.
        Dim updatestr As New System.Text.StringBuilder(35 + sizeofrecord * reccount)

        ' The count field is taken from reccount, not from the number of records appended below.
        updatestr.Append(CoreRoutines.GetFixedLengthString(Dino, 3, "0"c, False) & ssn9 & CoreRoutines.GetFixedLengthString(reccount, 3, "0"c, False) & Space(20))

        For i = 0 To updaterecs.Length - 1
            ' Entries that are Nothing, or whose RpaSsn is Nothing or blank, are skipped. AndAlso
            ' stops at the first failed test, so Value is never read on a Nothing entry.
            If updaterecs(i) IsNot Nothing AndAlso
                updaterecs(i).Value.RpaSsn IsNot Nothing AndAlso
                Not CoreRoutines.BlankStringValue(updaterecs(i).Value.RpaSsn) Then
                updatestr.Append(updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
            End If
        Next
        Parms = updatestr.ToString
        ' Sent as command STR_04 with option "06", the pair that ProcessUpdateDPERSAPPT filters
        ' on.
        ssSrchCmd = New ServerCommandInfo(ssTask, STR_04, "06", "00", "N", Parms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        ' The Boolean result depends only on whether the error text is empty.
        Return _UpdateDPERSAPPTResultErrorMsg = ""

    End Function

    ''' <summary>
    ''' A status of STR_03 means the update was accepted and there is nothing to read; STR_04 stores
    ''' the server's error text, which makes UpdateDPERSAPPT return False.
    ''' </summary>
    Private Shared Sub ProcessUpdateDPERSAPPT(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'perform processing here when server responds
        If MH.strCmd <> STR_04 Or MH.strOption <> "06" Then
            Exit Sub
        End If

        Try
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        ' Returning from inside Try still runs Finally, so _IsProcessing is
                        ' cleared and the caller's wait ends.
                        Return
                    Case STR_04
                        _UpdateDPERSAPPTResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns Nothing when busy. Otherwise it returns the PERSXML array parsed from the reply, or
    ''' a one-Nothing array with the text in _GetPERSXMLResultErrorMsg on an error status. The
    ''' search parameters are serialised by parms.AsString.
    ''' </summary>
    Public Shared Function GetPERSXMLs(ByRef SearchSocket As TELTANORSocketProxy, parms As PERSXMLSearchParms) As PERSXML()
        If _IsProcessing = True Or _IsSearching = True Then
            Exit Function
        End If


        Dim ssSrchCmd As ServerCommandInfo
        Dim ssParms As String

        ssParms = parms.AsString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXML
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXML
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsProcessing = False
        _IsSearching = True
        ReDim _GetPERSXMLResults(0)
        _GetPERSXMLResult = New PERSXML
        _GetPERSXMLResultErrorMsg = ""
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Command "07" with option "05" is the same pair GetPPERSCAPDLXMLs sends, and each of the
        ' two handlers accepts any reply with that pair.
        ssSrchCmd = New ServerCommandInfo(ssTask, "07", "05", "00", "N", ssParms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        Do While _IsProcessing = True
            Application.DoEvents()
        Loop


        Return _GetPERSXMLResults

    End Function

    Private Shared Sub ProcessGetPERSXML(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'perform processing here when server responds
        If MH.strCmd <> "07" Or MH.strOption <> "05" Then
            Exit Sub
        End If

        Try
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXML
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        ' list of records
                        Dim recs() As String
                        ' The record width here comes from the reply header's strRec_Size rather
                        ' than from a fixed type size.
                        recs = SplitRecords(strrecs, MH.strRec_Size)

                        ReDim _GetPERSXMLResults(recs.Length - 1)
                        For idx = 0 To recs.Length - 1
                            _GetPERSXMLResult = New PERSXML
                            ' FromString's return value replaces the fresh instance, and that
                            ' returned object is what gets stored.
                            _GetPERSXMLResult = _GetPERSXMLResult.FromString(recs(idx))
                            _GetPERSXMLResults(idx) = _GetPERSXMLResult
                        Next
                    Case STR_04
                        _GetPERSXMLResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try

    End Sub


    ''' <summary>
    ''' Returns Nothing when busy. Otherwise it returns every cached reply record joined into one
    ''' string, or an empty string when the server answers with an error status.
    ''' </summary>
    Public Shared Function GetPERSXMLDownloads(ByRef SearchSocket As TELTANORSocketProxy, parms As GetPERSXMLDownloadsParms) As String
        If _IsProcessing = True Or _IsSearching = True Then
            Exit Function
        End If


        Dim ssSrchCmd As ServerCommandInfo
        Dim ssParms As String

        ssParms = parms.AsString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsProcessing = False
        _IsSearching = True
        _GetPERSXMLDownloadResult = ""
        _GetPERSXMLDownloadResultErrorMsg = ""
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Command "07" with option "06" is the pair ProcessGetPERSXMLDownload and
        ' ProcessGetPPERSCAPDLXMLDownload both accept.
        ssSrchCmd = New ServerCommandInfo(ssTask, "07", "06", "00", "N", ssParms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        Return _GetPERSXMLDownloadResult

    End Function

    Private Shared Sub ProcessGetPERSXMLDownload(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "07" Or MH.strOption <> "06" Then
            Exit Sub
        End If

        Try
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        Dim dpStringBuilder As New System.Text.StringBuilder()
                        Dim LenCount, AppendLen As Integer
                        ' Nothing entries are skipped, and the rest are joined in cache order with
                        ' no separator or trimming.
                        For rcount = 0 To strrecs.Length - 1
                            If strrecs(rcount) Is Nothing Then
                                Continue For
                            End If
                            AppendLen = strrecs(rcount).Length
                            LenCount += +AppendLen

                            dpStringBuilder.Append(strrecs(rcount))

                        Next


                        ' The joined text is stored before the Return below, which still runs
                        ' Finally and clears _IsProcessing.
                        _GetPERSXMLDownloadResult = dpStringBuilder.ToString
                        Return
                    Case STR_04
                        _GetPERSXMLDownloadResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same flow as GetPERSXMLs, including command "07" with option "05", but it
    ''' attaches ProcessGetPPERSCAPDLXML and fills the PPERSCAPDLXML result fields.
    ''' </summary>
    Public Shared Function GetPPERSCAPDLXMLs(ByRef SearchSocket As TELTANORSocketProxy, parms As PPERSCAPDLXMLSearchParms) As PPERSCAPDLXML()
        If _IsProcessing = True Or _IsSearching = True Then
            Exit Function
        End If


        Dim ssSrchCmd As ServerCommandInfo
        Dim ssParms As String

        ssParms = parms.AsString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsProcessing = False
        _IsSearching = True
        ReDim _GetPPERSCAPDLXMLResults(0)
        _GetPPERSCAPDLXMLResult = New PPERSCAPDLXML
        _GetPPERSCAPDLXMLResultErrorMsg = ""
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ssSrchCmd = New ServerCommandInfo(ssTask, "07", "05", "00", "N", ssParms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        Do While _IsProcessing = True
            Application.DoEvents()
        Loop


        Return _GetPPERSCAPDLXMLResults

    End Function

    ''' <summary>
    ''' Accepts the same command and option as ProcessGetPERSXML, then cuts records by the header's
    ''' strRec_Size and parses each one with PPERSCAPDLXML.FromString.
    ''' </summary>
    Private Shared Sub ProcessGetPPERSCAPDLXML(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'perform processing here when server responds
        If MH.strCmd <> "07" Or MH.strOption <> "05" Then
            Exit Sub
        End If

        Try
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        ' list of records
                        Dim recs() As String
                        recs = SplitRecords(strrecs, MH.strRec_Size)

                        ' An empty split gives an empty array, while an error status keeps the
                        ' one-Nothing array set before sending.
                        ReDim _GetPPERSCAPDLXMLResults(recs.Length - 1)
                        For idx = 0 To recs.Length - 1
                            _GetPPERSCAPDLXMLResult = New PPERSCAPDLXML
                            _GetPPERSCAPDLXMLResult = _GetPPERSCAPDLXMLResult.FromString(recs(idx))
                            _GetPPERSCAPDLXMLResults(idx) = _GetPPERSCAPDLXMLResult
                        Next
                    Case STR_04
                        _GetPPERSCAPDLXMLResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try

    End Sub


    ''' <summary>
    ''' Mirrors GetPERSXMLDownloads through ProcessGetPPERSCAPDLXMLDownload. It returns Nothing when
    ''' busy and an empty string on an error status.
    ''' </summary>
    Public Shared Function GetPPERSCAPDLXMLDownloads(ByRef SearchSocket As TELTANORSocketProxy, parms As GetPPERSCAPDLXMLDownloadsParms) As String
        If _IsProcessing = True Or _IsSearching = True Then
            Exit Function
        End If


        Dim ssSrchCmd As ServerCommandInfo
        Dim ssParms As String

        ssParms = parms.AsString

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
            AddHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _IsProcessing = False
        _IsSearching = True
        _GetPPERSCAPDLXMLDownloadResult = ""
        _GetPPERSCAPDLXMLDownloadResultErrorMsg = ""
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ssSrchCmd = New ServerCommandInfo(ssTask, "07", "06", "00", "N", ssParms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With


        Do While _IsSearching = True
            Application.DoEvents()
        Loop

        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        Return _GetPPERSCAPDLXMLDownloadResult

    End Function

    Private Shared Sub ProcessGetPPERSCAPDLXMLDownload(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "07" Or MH.strOption <> "06" Then
            Exit Sub
        End If

        Try
            _IsProcessing = True
            _IsSearching = False

            With _SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout

                Dim strrecs() As String = .Records

                Select Case MH.strStatus
                    Case STR_03
                        Dim dpStringBuilder As New System.Text.StringBuilder()
                        Dim LenCount, AppendLen As Integer
                        ' Joins the non-Nothing cached records in order into a single string, the
                        ' same way ProcessGetPERSXMLDownload does.
                        For rcount = 0 To strrecs.Length - 1
                            If strrecs(rcount) Is Nothing Then
                                Continue For
                            End If
                            AppendLen = strrecs(rcount).Length
                            LenCount += +AppendLen

                            dpStringBuilder.Append(strrecs(rcount))

                        Next


                        _GetPPERSCAPDLXMLDownloadResult = dpStringBuilder.ToString
                        Return
                    Case STR_04
                        _GetPPERSCAPDLXMLDownloadResultErrorMsg = Trim(strInfo)
                End Select

            End With

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the calls above, this one does not check the busy flags.
    ''' </summary>
    Friend Shared Function CallForPERSLoadHistory(ByRef SearchSocket As TELTANORSocketProxy, parms As String) As String()
        ' The result starts as a one-element array holding Nothing, and it is returned as is
        ' unless the reply handler replaces it.
        ReDim _PERSLoadHistoryRecords(0)

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
            AddHandler .NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        ' Only _IsProcessing is raised, and _IsSearching is left alone, so the single wait loop
        ' below waits on _IsProcessing alone.
        _IsProcessing = True
        Dim ssSrchCmd As ServerCommandInfo
        ' Uses a different task from the other calls and command "12" with option "08", with parms
        ' passed through unchanged.
        Dim ssTask As ServerTaskInfo = New ServerTaskInfo("HR01", "HRXSUB", "GENERAL")
        ssSrchCmd = New ServerCommandInfo(ssTask, "12", "08", "00", "N", parms)

        With SearchSocket
            .SendCommand(ssTask, ssSrchCmd)
        End With
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        Return _PERSLoadHistoryRecords

    End Function

End Class
