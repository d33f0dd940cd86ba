' Requests audit information from a server over TELTANORSocketProxy and decodes the fixed-width
' replies. GetAuditInfo, ForceAuditLog and GetAuditDetails each build a request buffer and attach
' handlers to the shared _SCB callback object. Each then sends one command with code 12 and option
' 06, 07 or 08, and pumps Windows messages until a reply handler or HandleTimeout clears
' _IsSearching. The shared fields carry the reply from the handlers back to the waiting method, so
' one request at a time can be in progress. AUDITDETAIL_DETAIL decodes audit detail replies into a
' header, column descriptors, data records and a grid of cell strings.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports System.Text

Partial Public Class AuditInfoManager
    ''' <summary>
    ''' Shared busy flag, set just before a command is sent and cleared by a reply handler or
    ''' HandleTimeout. All three request methods refuse to start while it is True, and their wait
    ''' loops spin on it.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    ''' <summary>
    ''' Reply slots that the handlers fill and the waiting method reads after its loop. Each request
    ''' resets them before sending.
    ''' </summary>
    Private Shared _GetAuditInfoResult As AUDIT_INFO
    Private Shared _GetAuditDetailResult As AUDITDETAIL_DETAIL
    ''' <summary>
    ''' Error text for the 12/06 and 12/07 calls. It is Nothing after a normal reply. Otherwise it
    ''' holds the server text from status 04 or the fixed busy or timeout message.
    ''' </summary>
    Private Shared _GetAuditInfoErrInfo As String

    Public Shared Sub DisplayAuditDetails(ByVal caller As Object, _
    ByVal theFormID As String, ByVal aud As AUDITDETAIL_DETAIL, ByVal EmployeeName As String)
        ' For a FormID of "AB  " this gives "AB_AuditDetail", which is used in both the message
        ' text and the title.
        Dim strAuditDetailName As String = Trim(theFormID) & "_AuditDetail"

        ' TwoDArrayOfRecords is Nothing when GetAuditDetails returned a default structure: when
        ' busy, not found, timed out, given an empty cache, or given fewer than two lines. That
        ' case ends with a warning box.
        If aud.TwoDArrayOfRecords Is Nothing Then
            MsgBox("No " & strAuditDetailName & " records found for " & EmployeeName, MsgBoxStyle.Exclamation, strAuditDetailName & " for " & EmployeeName)
            Return
        End If
    End Sub

#Region " Get Audit Info "
    ''' <summary>
    ''' All three request methods attach this handler to NotifyServerTimeout. It detaches only
    ''' itself; the waiting method removes the reply handler once the cleared flag ends its loop.
    ''' Setting _GetAuditInfoResult to Nothing gives a default AUDIT_INFO, whose IsNull is True.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _GetAuditInfoErrInfo = "Server timed out"
        _GetAuditInfoResult = Nothing
        _IsSearching = False
    End Sub

    ''' <summary>
    ''' Parameter string for the 12/06 and 12/07 commands: the key as given, then FormID passed
    ''' through GetFixedLengthString with length 4 and a space filler, then 20 spaces. BUFFERSIZE is
    ''' only the StringBuilder's starting capacity, so a longer key is not cut.
    ''' </summary>
    Public Structure AUDIT_INFO_REQUEST_BUFFER
        Private Shared ReadOnly BUFFERSIZE As Integer = 36
        Public DI0SSNKey As String
        Public FormID As String
        Private RFU As String

        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder(BUFFERSIZE)

            ' RFU is refilled on every call because a structure built through its default
            ' constructor leaves it Nothing.
            RFU = Space(20)
            With sb
                .Append(DI0SSNKey)
                .Append(GetFixedLengthString(FormID, 4, Space(1), True))
                .Append(RFU)
            End With
            Return sb.ToString
        End Function

        Public Sub New(ByVal theDI0SSN As String, ByVal theFormID As String)
            DI0SSNKey = theDI0SSN
            FormID = theFormID
        End Sub
    End Structure

    ''' <summary>
    ''' Sends command 12/06 and blocks the caller, while still pumping messages, until a 12/06 reply
    ''' with status 03 or 04 arrives or the server times out. It returns the last status-02 record
    ''' or a default AUDIT_INFO. opErrInfo gets the server text, the busy or timeout message, or
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetAuditInfo(ByRef SearchSocket As TELTANORSocketProxy, _
                                     ByVal theDI0SSN As String, ByVal theFormID As String, ByRef opErrInfo As String) As AUDIT_INFO

        ' A second call made while a request is outstanding, including one re-entered through
        ' DoEvents, returns at once without touching the socket or the handlers.
        If _IsSearching Then
            _GetAuditInfoResult = Nothing
            _GetAuditInfoErrInfo = "AuditinfoManager is busy processing a previous command"
            opErrInfo = _GetAuditInfoErrInfo
            Return _GetAuditInfoResult
        End If

        Dim AIRB As New AUDIT_INFO_REQUEST_BUFFER(theDI0SSN, theFormID)
        Dim ParamBuffer As String = AIRB.ToString

        ' With caching off, replies are handled message by message through NotifyProcessCommand,
        ' not collected for NotifyReceiveComplete as in GetAuditDetails.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        AddHandler _SCB.NotifyProcessCommand, AddressOf GetAuditInfoProcessCommand
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The flag is raised after the handlers are attached and before the send. A reply handled
        ' during SendCommand therefore clears it, and the loop below ends instead of spinning
        ' forever.
        _IsSearching = True
        _GetAuditInfoResult = Nothing
        _GetAuditInfoErrInfo = Nothing

        Dim taskinf As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim comd As New ServerCommandInfo(taskinf, "12", "06", "00", "N", ParamBuffer)
        With SearchSocket
            .SendCommand(taskinf, comd)
        End With
        ' The loop has no exit of its own other than the flag. It relies on a reply with status 03
        ' or 04, or on HandleTimeout.
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        ' Both handlers are detached here because the reply handler never detaches itself. A
        ' left-over subscription would stay attached to _SCB for later requests.
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf GetAuditInfoProcessCommand
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        opErrInfo = _GetAuditInfoErrInfo
        Return _GetAuditInfoResult
    End Function

    ''' <summary>
    ''' Handles the 12/06 reply messages: "02" carries the audit record, "03" ends the reply and
    ''' "04" ends it with the error text.
    ''' </summary>
    Private Shared Sub GetAuditInfoProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                                  ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Filtering on command and option lets this handler ignore other replies raised through
        ' the same _SCB event.
        If MH.strCmd <> "12" OrElse MH.strOption <> "06" Then Exit Sub
        ProcessAuditInfoMessage(MH, strInfo)
    End Sub

    ''' <summary>
    ''' Handles the 12/07 reply messages in the same way.
    ''' </summary>
    Private Shared Sub ForceAuditLogProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                                   ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "12" OrElse MH.strOption <> "07" Then Exit Sub
        ProcessAuditInfoMessage(MH, strInfo)
    End Sub

    ''' <summary>
    ''' Status 02 may arrive more than once, and each one overwrites the result, so the last one is
    ''' kept. A 04 after a 02 keeps the parsed record and also sets the error text. Any other status
    ''' is ignored and leaves the wait running.
    ''' </summary>
    Private Shared Sub ProcessAuditInfoMessage(ByVal MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String)
        Select Case MH.strStatus
            Case "02"
                _GetAuditInfoResult = New AUDIT_INFO(strInfo)
            Case "03"
                _IsSearching = False
            Case "04"
                _GetAuditInfoErrInfo = Trim(strInfo)
                _IsSearching = False
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same sequence as GetAuditInfo, but with option 07 and
    ''' ForceAuditLogProcessCommand. The request buffer and reply layout are the same, and both
    ''' methods share the busy flag and the result fields.
    ''' </summary>
    Friend Shared Function ForceAuditLog(ByRef SearchSocket As TELTANORSocketProxy, _
                                     ByVal theDI0SSN As String, ByVal theFormID As String, ByRef opErrInfo As String) As AUDIT_INFO

        If _IsSearching Then
            _GetAuditInfoResult = Nothing
            _GetAuditInfoErrInfo = "AuditinfoManager is busy processing a previous command"
            opErrInfo = _GetAuditInfoErrInfo
            Return _GetAuditInfoResult
        End If

        Dim AIRB As New AUDIT_INFO_REQUEST_BUFFER(theDI0SSN, theFormID)
        Dim ParamBuffer As String = AIRB.ToString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        AddHandler _SCB.NotifyProcessCommand, AddressOf ForceAuditLogProcessCommand
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True
        _GetAuditInfoResult = Nothing
        _GetAuditInfoErrInfo = Nothing

        Dim taskinf As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim comd As New ServerCommandInfo(taskinf, "12", "07", "00", "N", ParamBuffer)
        With SearchSocket
            .SendCommand(taskinf, comd)
        End With
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ForceAuditLogProcessCommand
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        opErrInfo = _GetAuditInfoErrInfo
        Return _GetAuditInfoResult
    End Function

    ''' <summary>
    ''' Reply record for 12/06 and 12/07, 46 characters long: FormID 0-3, AuditDate 4-13, AuditID
    ''' 14-17 and AuditTime 18-25. The last 20 characters are not read.
    ''' </summary>
    Friend Structure AUDIT_INFO
        Private Shared ReadOnly BUFFERSIZE As Integer = 46
        Public FormID As String
        Public AuditDate As String
        Public AuditID As String
        Public AuditTime As String
        Private RFU As String

        Public Sub New(ByVal theString As String)
            FromString(theString)
        End Sub

        Private Sub SetDefaults()
            FormID = Nothing
            AuditDate = Nothing
            AuditID = Nothing
            RFU = Space(20)
        End Sub

        ''' <summary>
        ''' Blank or short input keeps the defaults, so IsNull reports True. Longer input is cut to
        ''' 46 characters; a 50-character reply, for example, loses its last 4 characters before the
        ''' fields are sliced.
        ''' </summary>
        Friend Sub FromString(ByVal theString As String)
            SetDefaults()
            If String.IsNullOrEmpty(Trim(theString)) Then
                Return
            End If

            If theString.Length < BUFFERSIZE Then Return
            If theString.Length > BUFFERSIZE Then
                theString = theString.Substring(0, BUFFERSIZE)
            End If
            FormID = theString.Substring(0, 4)
            AuditDate = theString.Substring(4, 10)
            AuditID = theString.Substring(14, 4)
            AuditTime = theString.Substring(18, 8)
        End Sub

        ''' <summary>
        ''' True for a default structure, for blank or too-short reply text, and for a record whose
        ''' FormID field is all spaces.
        ''' </summary>
        Friend Function IsNull() As Boolean
            Return String.IsNullOrEmpty(Trim(FormID))
        End Function

        ''' <summary>
        ''' Produces AuditID-AuditDate-AuditTime and trims only the ID. For example, an ID of "A1  "
        ''' gives "A1-" followed by the untrimmed date and time fields.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder

            With sb
                .Append(Trim(AuditID))
                .Append("-")
                .Append(AuditDate)
                .Append("-")
                .Append(AuditTime)
            End With
            Return sb.ToString
        End Function
    End Structure
#End Region

#Region "GetAuditDetails"
    ''' <summary>
    ''' Sends command 12/08 and waits like GetAuditInfo, but with record caching on. _SCB collects
    ''' the reply lines, and ProcessGetAuditDetails parses them when NotifyReceiveComplete fires. It
    ''' returns a default AUDITDETAIL_DETAIL when busy, not found or timed out, and gives no error
    ''' text.
    ''' </summary>
    Public Shared Function GetAuditDetails(ByRef SearchSocket As TELTANORSocketProxy, _
    ByVal ADRB As AUDIT_DETAIL_REQUEST_BUFFER) As AUDITDETAIL_DETAIL
        Dim ParamBuffer As String = ADRB.ToString
        Dim taskinf As ServerTaskInfo
        Dim comd As ServerCommandInfo

        If _IsSearching Then Return Nothing

        ' Caching is on here, unlike in the other two requests, because the handler reads the
        ' collected _SCB.Records rather than single messages.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        _mainForm.DisplayStatus("Registering Callback Delegate..")
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAuditDetails
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        taskinf = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        comd = New ServerCommandInfo(taskinf, "12", "08", "00", "N", ParamBuffer)
        ' Cleared before the send so that a timeout, which never touches this field, returns
        ' Nothing.
        _GetAuditDetailResult = Nothing
        _IsSearching = True
        With SearchSocket
            .SendCommand(taskinf, comd)
        End With

        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAuditDetails
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _mainForm.DisplayStatus(Nothing)
        Return _GetAuditDetailResult
    End Function

    ''' <summary>
    ''' Any 12/08 notification ends the wait, whatever its status, because _IsSearching is cleared
    ''' after the inner Select. Statuses other than 03 and 04 leave the result Nothing. The handlers
    ''' are detached here and again by GetAuditDetails after its loop.
    ''' </summary>
    Private Shared Sub ProcessGetAuditDetails(ByVal sender As Object, _
            ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
            ByVal strInfo As String, _
    ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim theRecords() As String = Nothing

        If MH.strCmd = "12" Then
            Select Case MH.strOption
                Case "08"
                    Select Case MH.strStatus
                        Case "03" 'Completed
                            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAuditDetails
                            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                            theRecords = _SCB.Records
                            ' A Nothing first element marks an empty cache. Otherwise all cached
                            ' lines go to FromStringArray, which expects the first line to hold
                            ' the header and the column descriptors.
                            If theRecords(LBound(theRecords)) Is Nothing Then
                                _GetAuditDetailResult = Nothing
                            Else
                                _GetAuditDetailResult = New AUDITDETAIL_DETAIL().FromStringArray(theRecords)
                            End If
                        Case "04" 'Not found
                            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetAuditDetails
                            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                            _GetAuditDetailResult = Nothing
                    End Select
                    _IsSearching = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Parameter string for 12/08: the key followed by FormID through GetFixedLengthString with
    ''' length 4 and a space filler, without the 20-space tail of the 12/06 buffer. The value 16 is
    ''' only the builder's starting capacity.
    ''' </summary>
    Public Structure AUDIT_DETAIL_REQUEST_BUFFER
        Private Shared ReadOnly BUFFERSIZE As Integer = 16
        Public DI0SSNKey As String
        Public FormID As String

        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder(BUFFERSIZE)

            With sb
                .Append(DI0SSNKey)
                .Append(GetFixedLengthString(FormID, 4, Space(1), True))
            End With
            Return sb.ToString
        End Function

        Public Sub New(ByVal theDI0SSN As String, ByVal theFormID As String)
            DI0SSNKey = theDI0SSN
            FormID = theFormID
        End Sub
    End Structure

    ''' <summary>
    ''' Decodes the first 200 characters of the first reply line: indicator at 0, output type at 1,
    ''' record length at 2-5, and the rest as RFU. Short or Nothing input returns a default header
    ''' whose RecordLength is 0.
    ''' </summary>
    Public Structure AUDITDETAIL_HEADER
        Public Const Size As Integer = 200
        Public HeaderIndicator As String
        Public OutputType As String
        Public RecordLength As Integer
        Public RFU As String

        Public Shared Function FromString(ByVal theString As String) As AUDITDETAIL_HEADER
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Return Nothing
            If theString.Length > Size Then
                theString = theString.Substring(0, Size)
            End If

            Dim oHeader As New AUDITDETAIL_HEADER
            oHeader.HeaderIndicator = theString.Substring(0, 1)
            oHeader.OutputType = theString.Substring(1, 1)
            Try
                ' A length that cannot be parsed becomes 0; the field "0120", for example, gives
                ' 120.
                oHeader.RecordLength = Int32.Parse(Trim(theString.Substring(2, 4)))
            Catch ex As Exception
                oHeader.RecordLength = 0
            End Try
            oHeader.RFU = theString.Substring(6)
            Return oHeader
        End Function
    End Structure

    ''' <summary>
    ''' Decodes one 200-character column description: number 1-2, start 3-5, length 6-7, type 8 and
    ''' header 9-58. Key, sequence, hide and justification flags sit at 59-62, followed by an
    ''' 8-character identifier at 63-70. Numbers that cannot be parsed become 0.
    ''' </summary>
    Public Structure AUDITDETAIL_COLUMN_DESCRIPTOR
        Public Const Size As Integer = 200
        Public ColumnDescIndicator As String
        Public ColumnNumber As Integer
        Public ColumnStart As Integer
        Public ColumnLength As Integer
        Public ColumnDataType As String
        Public ColumnHeader As String
        Public KeyFlag As String
        Public SequenceFlag As String
        Public ColumnHideFlag As String
        Public ColumnJustification As String
        Public FormalColumnIdentifier As String
        Public RFU As String

        Public Shared Function FromString(ByVal theString As String) As AUDITDETAIL_COLUMN_DESCRIPTOR
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Return Nothing
            If theString.Length > Size Then
                theString = theString.Substring(0, Size)
            End If

            Dim oColDesc As New AUDITDETAIL_COLUMN_DESCRIPTOR
            oColDesc.ColumnDescIndicator = theString.Substring(0, 1)
            Try
                oColDesc.ColumnNumber = Int32.Parse(Trim(theString.Substring(1, 2)))
            Catch ex As Exception
                oColDesc.ColumnNumber = 0
            End Try
            Try
                ' ColumnStart is 1-based, because FromStringArray subtracts 1. A start of "015"
                ' with a length of "08" reads ActualData characters 14 to 21.
                oColDesc.ColumnStart = Int32.Parse(Trim(theString.Substring(3, 3)))
            Catch ex As Exception
                oColDesc.ColumnStart = 0
            End Try
            Try
                oColDesc.ColumnLength = Int32.Parse(Trim(theString.Substring(6, 2)))
            Catch ex As Exception
                oColDesc.ColumnLength = 0
            End Try
            oColDesc.ColumnDataType = theString.Substring(8, 1)
            oColDesc.ColumnHeader = Trim(theString.Substring(9, 50))
            oColDesc.KeyFlag = Trim(theString.Substring(59, 1))
            oColDesc.SequenceFlag = Trim(theString.Substring(60, 1))
            oColDesc.ColumnHideFlag = Trim(theString.Substring(61, 1))
            oColDesc.ColumnJustification = Trim(theString.Substring(62, 1))
            oColDesc.FormalColumnIdentifier = Trim(theString.Substring(63, 8))

            oColDesc.RFU = theString.Substring(71)
            Return oColDesc
        End Function
    End Structure

    ''' <summary>
    ''' Size is a shared field, not a constant. FromStringArray sets it to the header's RecordLength
    ''' before each parse, so it affects every data record parsed afterwards.
    ''' </summary>
    Public Structure AUDITDETAIL_DATARECORD
        Public Shared Size As Integer
        Public DataRecordIndicator As String
        Public ActualData As String

        Public Shared Function FromString(ByVal theString As String) As AUDITDETAIL_DATARECORD
            If theString Is Nothing Then Return Nothing
            If theString.Length < Size Then Return Nothing
            If theString.Length > Size Then
                theString = theString.Substring(0, Size)
            End If

            Dim oDataRecord As New AUDITDETAIL_DATARECORD
            oDataRecord.DataRecordIndicator = theString.Substring(0, 1)
            ' ActualData leaves out the indicator character, so column positions count from the
            ' character after it.
            oDataRecord.ActualData = theString.Substring(1)
            Return oDataRecord
        End Function
    End Structure

    ''' <summary>
    ''' Parsed 12/08 reply. FromStringArray fills this instance and returns Me, so the caller gets a
    ''' copy with Header, ColumnDescriptors, DataRecords and the rows-by-columns cell grid.
    ''' </summary>
    Public Structure AUDITDETAIL_DETAIL
        Public Header As AUDITDETAIL_HEADER
        Public ColumnDescriptors() As AUDITDETAIL_COLUMN_DESCRIPTOR
        Public DataRecords() As AUDITDETAIL_DATARECORD

        Private mTwoDArrayOfRecords(,) As String
        Public ReadOnly Property TwoDArrayOfRecords() As String(,)
            Get
                Return mTwoDArrayOfRecords
            End Get
        End Property

        Public Function FromStringArray(ByVal theStringArray() As String) As AUDITDETAIL_DETAIL
            If theStringArray Is Nothing Then Return Nothing
            If theStringArray.Length < 2 Then Return Nothing

            Dim RecordIdx As Integer
            Dim DataRowIdx As Integer
            Dim KeyColumnID As Integer
            Dim SeqColumnID As Integer
            Dim RowIdx As Integer

            Try
                Header = AUDITDETAIL_HEADER.FromString(theStringArray(0).Substring(0, AUDITDETAIL_HEADER.Size))
            Catch ex As Exception

            End Try

            'Get Column Descriptors
            Try
                Dim arr(0) As String
                arr(0) = theStringArray(0).Substring(AUDITDETAIL_HEADER.Size)
                ' The text after the header goes to SplitRecords with the 200-character descriptor
                ' size. KeyColumnID and SeqColumnID end up as the index of the last descriptor
                ' flagged Y, and stay 0 when none is flagged.
                Dim arr2() As String = SplitRecords(arr, AUDITDETAIL_COLUMN_DESCRIPTOR.Size)
                For Each record As String In arr2
                    ReDim Preserve ColumnDescriptors(RecordIdx)
                    ColumnDescriptors(RecordIdx) = AUDITDETAIL_COLUMN_DESCRIPTOR.FromString(record)
                    If UCase(ColumnDescriptors(RecordIdx).KeyFlag) = "Y" Then
                        KeyColumnID = RecordIdx
                    End If
                    If UCase(ColumnDescriptors(RecordIdx).SequenceFlag) = "Y" Then
                        SeqColumnID = RecordIdx
                    End If
                    RecordIdx += 1
                Next

            Catch ex As Exception

            End Try

            'Load the Records into DataRecords
            Try
                ' Each data line goes to SplitRecords with Header.RecordLength. All-blank pieces
                ' are skipped, so padding adds no rows.
                For RecordIdx = 1 To theStringArray.Length - 1
                    Dim arr(0) As String
                    arr(0) = theStringArray(RecordIdx)
                    Dim arr2() As String = SplitRecords(arr, Header.RecordLength)
                    For Each record As String In arr2
                        If String.IsNullOrEmpty(Trim(record)) Then Continue For
                        ReDim Preserve DataRecords(DataRowIdx)
                        AUDITDETAIL_DATARECORD.Size = Header.RecordLength
                        DataRecords(DataRowIdx) = AUDITDETAIL_DATARECORD.FromString(record)
                        DataRowIdx += 1
                    Next
                Next
            Catch ex As Exception

            End Try

            'Populate the Two Dimensional array
            RecordIdx = 0
            DataRowIdx = 0

            ' Output type M groups records by the key column; any other value gives one grid row
            ' per data record.
            Dim bIsMultiRecord As Boolean = (UCase(Header.OutputType) = "M")
            Dim TwoDArray(,) As String = Nothing
            Dim SingleRecordArray(,) As String = Nothing
            Dim FoundRow As Integer = 0

            If bIsMultiRecord AndAlso DataRecords IsNot Nothing Then
                ' The working grid gets one row per data record, the most the grouping can need,
                ' and is trimmed at the end.
                ReDim TwoDArray(UBound(DataRecords), ColumnDescriptors.Length - 1)
            End If

            Try
                If Not bIsMultiRecord Then
                    ReDim Preserve mTwoDArrayOfRecords(UBound(DataRecords), ColumnDescriptors.Length - 1)
                Else
                    ReDim SingleRecordArray(0, ColumnDescriptors.Length - 1)
                End If

                For Each dRec As AUDITDETAIL_DATARECORD In DataRecords
                    For Each colDesc As AUDITDETAIL_COLUMN_DESCRIPTOR In ColumnDescriptors
                        If bIsMultiRecord Then
                            ' RecordIdx serves here as the column index and is reset to 0 after
                            ' each record.
                            SingleRecordArray(0, RecordIdx) = dRec.ActualData.Substring(colDesc.ColumnStart - 1, colDesc.ColumnLength)
                        Else
                            mTwoDArrayOfRecords(DataRowIdx, RecordIdx) = dRec.ActualData.Substring(colDesc.ColumnStart - 1, colDesc.ColumnLength)
                        End If
                        RecordIdx += 1
                    Next

                    If bIsMultiRecord Then
                        ' The lookup compares trimmed key cells. With records keyed A, B, A, the
                        ' third record finds row 0, so there are two rows. Each non-key cell of
                        ' row 0 becomes the first value, a CR LF, then the third record's value.
                        FoundRow = GetRowForKeyEntry(TwoDArray, KeyColumnID, SingleRecordArray(0, KeyColumnID))
                        If FoundRow < 0 Then
                            For RowIdx = 0 To UBound(SingleRecordArray, 2)
                                TwoDArray(DataRowIdx, RowIdx) = SingleRecordArray(0, RowIdx)
                            Next
                            DataRowIdx += 1
                        Else
                            'Append the Detail to the record in the grid
                            For RowIdx = 0 To UBound(SingleRecordArray, 2)
                                If RowIdx <> KeyColumnID Then
                                    TwoDArray(FoundRow, RowIdx) &= vbCrLf & SingleRecordArray(0, RowIdx)
                                End If
                            Next
                        End If
                    Else
                        DataRowIdx += 1
                    End If
                    RecordIdx = 0
                Next
            Catch ex As Exception

            End Try

            'Resize the array and free up some space
            If bIsMultiRecord AndAlso DataRecords IsNot Nothing Then
                ' Multi-dimensional arrays copy in row-major order, so copying DataRowIdx times
                ' the column count moves exactly the filled rows. With 2 rows and 5 columns, for
                ' example, 10 cells are copied.
                ReDim mTwoDArrayOfRecords(DataRowIdx - 1, ColumnDescriptors.Length - 1)
                Array.Copy(TwoDArray, 0,
                    mTwoDArrayOfRecords, 0, DataRowIdx * ColumnDescriptors.Length)
            End If
            Return Me

        End Function

        ''' <summary>
        ''' Returns the first row whose trimmed key cell equals the trimmed entry, or -1. Unfilled
        ''' rows hold Nothing in the key column and are skipped, so only rows already added can
        ''' match.
        ''' </summary>
        Private Shared Function GetRowForKeyEntry(ByVal the2DArray(,) As String, _
    ByVal keyColIdx As Integer, ByVal keyColEntry As String) As Integer
            If the2DArray Is Nothing Then Return -1
            For RowIdx As Integer = LBound(the2DArray) To UBound(the2DArray)
                If the2DArray(RowIdx, keyColIdx) Is Nothing Then Continue For
                If Trim(the2DArray(RowIdx, keyColIdx)) = Trim(keyColEntry) Then
                    Return RowIdx
                End If
            Next
            Return -1
        End Function
    End Structure
#End Region

End Class
