' Sends requests for STRS transaction records to a server through a socket proxy and waits for
' each reply. Each request method attaches a completion handler, plus HandleTimeout and
' HandleError, to the shared EntryPoint._SCB callback object. It sends a fixed-width command and
' then pumps the Windows message loop with DoEvents until busy flags drop. Whichever handler fires
' first detaches all three, clears the flags and raises a Notify event. Results come back through
' instance state: _STRSTransData for a search, _AllRecords_Dataset for get-all, and
' _UpdateSucceeded for an update. Because flags and handlers are shared per instance, the wait
' loops assume one request in flight at a time.
Imports Microsoft.VisualBasic
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETBase.CoreRoutines

Partial Public Class STRSTrans


    ''' <summary>
    ''' Search key sent by GetSTRSTransRecord. ToString joins district, ID, year, month and status
    ''' at the widths 3, 9, 4, 2 and 2 given to GetFixedLengthString, then adds 20 spaces. With a
    ''' four-character year, that is 40 characters.
    ''' </summary>
    Public Structure STRSTransSearchParms
        Implements IComparable(Of STRSTransSearchParms)
        Private _District As String
        Private _STRSTransID As String
        Private _ServicePeriodYearYYYY As String
        Private _ServicePeriodMonthMM As String
        Private _Status As String


        ''' <summary>
        ''' A default structure leaves every field Nothing, and the year getter reads .Length, so
        ''' ToString would throw. This constructor blanks all five fields so the key can be built
        ''' before any property is set.
        ''' </summary>
        Friend Sub New(ByVal dummy As String)
            _District = ""
            _STRSTransID = ""
            _ServicePeriodYearYYYY = ""
            _ServicePeriodMonthMM = ""
            _Status = ""
        End Sub
        Friend Property District() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_District, 3, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property
        Friend Property STRSTransID() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_STRSTransID, 9, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _STRSTransID = Value
            End Set
        End Property
        Friend Property ServicePeriodYearYYYY() As String
            Get
                ' A year shorter than 4 characters is widened by getFullYear. Any value of 4 or
                ' more characters is returned untouched, so a 5-character value makes the whole
                ' key one character longer.
                If _ServicePeriodYearYYYY.Length < 4 Then
                    Return TELTANORSystem.TELTANORNetBase.CoreRoutines.getFullYear(_ServicePeriodYearYYYY)
                Else
                    Return _ServicePeriodYearYYYY
                End If
            End Get
            Set(ByVal Value As String)
                _ServicePeriodYearYYYY = Value
            End Set
        End Property
        Friend Property ServicePeriodMonthMM() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_ServicePeriodMonthMM, 2, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ServicePeriodMonthMM = Value
            End Set
        End Property
        Friend Property Status() As String
            Get
                ' Status is the only field here padded with spaces and passed True. The
                ' numeric-looking fields use '0' and False.
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_Status, 2, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _Status = Value
            End Set
        End Property
        ''' <summary>
        ''' The field order here is the layout the server reads. Reordering these appends, or
        ''' changing a width above, changes the message sent by GetSTRSTransRecord.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim tmp_StringBuilder As New System.Text.StringBuilder
            tmp_StringBuilder.Append(Me.District)
            tmp_StringBuilder.Append(Me.STRSTransID)
            tmp_StringBuilder.Append(Me.ServicePeriodYearYYYY)
            tmp_StringBuilder.Append(Me.ServicePeriodMonthMM)
            tmp_StringBuilder.Append(Me.Status)
            tmp_StringBuilder.Append(Space(20))
            Return tmp_StringBuilder.ToString
        End Function


        ''' <summary>
        ''' The arguments are passed other-first, so a sort with this comparer puts larger keys
        ''' first. Because the key starts with the district, district decides the order before the
        ''' ID does.
        ''' </summary>
        Public Function CompareTo(ByVal other As STRSTransSearchParms) As Integer Implements IComparable(Of STRSTransSearchParms).CompareTo
            Return String.Compare(other.ToString, ToString)
        End Function

    End Structure


    Partial Public Structure STRSTransData
        ''' <summary>
        ''' ProcessRecords creates one of these and overwrites this field for every received record,
        ''' reusing the same instance.
        ''' </summary>
        Public STRSTrans As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        ''' <summary>
        ''' A structure cannot declare a parameterless Sub New, so a parameter is taken and not used.
        ''' Starts with a blank record.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            STRSTrans = New TELTANORSystem.Databases.RETSYS.D_STRS_TRANS(Nothing)
        End Sub
    End Structure
    ''' <summary>
    ''' Header that Update puts in front of the record strings. ToString lays out district, SSN,
    ''' year, month and RecCount at widths 3, 9, 4, 2 and 3, then adds 20 spaces. There is no
    ''' blanking constructor, so the reporting year must be set before ToString, or its .Length
    ''' check throws.
    ''' </summary>
    Public Structure STRSTransUpdateParms
        Private _District As String
        Private _EmployeeSSN As String
        Private _ReportingPeriodYearYYYY As String
        Private _ReportingPeriodMonthMM As String
        Private _RecCount As Integer


        Friend Property District() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_District, 3, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property
        Friend Property EmployeeSSN() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_EmployeeSSN, 9, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _EmployeeSSN = Value
            End Set
        End Property
        Friend Property ReportingPeriodYearYYYY() As String
            Get
                ' As with the search key, a year under 4 characters goes through getFullYear, and
                ' anything longer is passed through as is.
                If _ReportingPeriodYearYYYY.Length < 4 Then
                    Return TELTANORSystem.TELTANORNetBase.CoreRoutines.getFullYear(_ReportingPeriodYearYYYY)
                Else
                    Return _ReportingPeriodYearYYYY
                End If
            End Get
            Set(ByVal Value As String)
                _ReportingPeriodYearYYYY = Value
            End Set
        End Property
        Friend Property ReportingPeriodMonthMM() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_ReportingPeriodMonthMM, 2, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ReportingPeriodMonthMM = Value
            End Set
        End Property

        ''' <summary>
        ''' Besides going into the header, RecCount is the divisor for the percentage worked out per
        ''' record in Update.
        ''' </summary>
        Friend Property RecCount() As Integer
            Get
                Return _RecCount
            End Get
            Set(ByVal Value As Integer)
                _RecCount = Value
            End Set
        End Property
        Public Overrides Function ToString() As String
            Dim tmp_StringBuilder As New System.Text.StringBuilder
            tmp_StringBuilder.Append(Me.District)
            tmp_StringBuilder.Append(Me.EmployeeSSN)
            tmp_StringBuilder.Append(Me.ReportingPeriodYearYYYY)
            tmp_StringBuilder.Append(Me.ReportingPeriodMonthMM)
            ' The integer count is handed straight to GetFixedLengthString, with width 3 and '0'
            ' padding like the other numeric fields.
            tmp_StringBuilder.Append(CoreRoutines.GetFixedLengthString(_RecCount, 3, "0"c, False))
            tmp_StringBuilder.Append(Space(20))
            Return tmp_StringBuilder.ToString
        End Function
    End Structure
    ''' <summary>
    ''' Each Notify event is raised from a completion handler after the server reply is handled,
    ''' while the requesting method is still in its wait loop.
    ''' </summary>
    Public Event NotifyRecordRetrieved()
    Public Event NotifyGetAllRecordsDone()
    Public Event NotifyRecordUpdated()
    Public Event NotifyRecordAdded()
    Public Event NotifyRecordDeleted()
    Public Event NotifyIDtoNameDescUpdated()
    ''' <summary>
    ''' Each request method sets one operation flag before sending. The matching completion handler,
    ''' or HandleTimeout or HandleError, clears it so the first wait loop exits.
    ''' </summary>
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsAdding As Boolean = False
    Private _IsDeleting As Boolean = False
    ''' <summary>
    ''' Set by a completion handler while it works, so the second wait loop in each request method
    ''' holds the caller until the handler has finished filling results.
    ''' </summary>
    Private _IsProcessing As Boolean = False
    ''' <summary>
    ''' Cleared at the start of Update and set only by UpdateDone for status 02 or 03. A timeout,
    ''' error or failure status therefore leaves Update returning False.
    ''' </summary>
    Private _UpdateSucceeded As Boolean = False
    Private _SearchParms As STRSTransSearchParms
    ''' <summary>
    ''' Search result array. GetSTRSTransRecord resets it to one default element before sending, and
    ''' ProcessSTRSTransRequest refills it from the reply.
    ''' </summary>
    Private _STRSTransData() As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
    Private _IsGettingAllRecords As Boolean = False
    ''' <summary>
    ''' GetAllRecords resets this set before each request, and ProcessRecords fills it. If the merge
    ''' in ProcessRecords throws, the field is set to Nothing and AllRecords then returns Nothing.
    ''' </summary>
    Private _AllRecords_Dataset As New System.Data.DataSet

    Public ReadOnly Property AllRecords() As System.Data.DataSet
        Get
            Return _AllRecords_Dataset
        End Get
    End Property

    Property SearchParms() As STRSTransSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal Value As STRSTransSearchParms)
            _SearchParms = Value
        End Set
    End Property
    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property
    ReadOnly Property Requested_STRSTrans() As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS()
        Get
            Return _STRSTransData
        End Get
    End Property
    ''' <summary>
    ''' Cuts every string in A into consecutive pieces of length L and returns all pieces in order
    ''' across the strings. Mid is 1-based, so rec1 starts at 1 and moves by L. If no string yields
    ''' a piece, retstr stays Nothing and Nothing is returned. An element that is Nothing throws on
    ''' .Length.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Dim I As Integer
        Dim cnt As Integer = 0, rec1, ParsedStringCount As Integer
        Dim retstr() As String = Nothing, tmp_string As String

        For I = LBound(A) To UBound(A)

            rec1 = 1
            ' The count is CInt of a real division, which rounds half to even. A 250-character
            ' string with L = 100 gives 2.5, which becomes 2 pieces, and the last 50 characters
            ' are dropped. A 350-character string gives 3.5, which becomes 4, and the fourth piece
            ' holds only 50 characters.
            ParsedStringCount = CInt(A(I).Length / L)
            For X As Integer = 0 To ParsedStringCount - 1

                cnt = cnt + 1
                ReDim Preserve retstr(cnt - 1)
                tmp_string = Mid(A(I), rec1, L)

                retstr(cnt - 1) = Mid(A(I), rec1, L)
                rec1 = rec1 + L

            Next
        Next
        Return retstr
    End Function


    ''' <summary>
    ''' Runs when the server does not answer in time. Only one completion handler is detached,
    ''' chosen by the first flag set, in the order GettingAll, Updating, Deleting, Adding, otherwise search.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        ' Each detach sits in its own Try so that a failure removing one handler still lets the
        ' flags reset and the status message show.
        Try
            If _IsGettingAllRecords Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsDeleting Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf DeleteDone
            ElseIf _IsAdding Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf AddDone
            Else
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSTRSTransRequest
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try
        ' Every flag is cleared, not just the one for the current request, so whichever wait loop
        ' a request method is in will exit.
        _IsSearching = False
        _IsGettingAllRecords = False
        _IsUpdating = False
        _IsDeleting = False
        _IsAdding = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub
    ''' <summary>
    ''' Follows HandleTimeout step for step: the same choice of completion handler to detach and the
    ''' same flag reset. Only the status text differs, carrying the server's error number and
    ''' description.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)
        Try
            If _IsGettingAllRecords Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsDeleting Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf DeleteDone
            ElseIf _IsAdding Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf AddDone
            Else
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSTRSTransRequest
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsGettingAllRecords = False
        _IsUpdating = False
        _IsDeleting = False
        _IsAdding = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)
    End Sub
    ''' <summary>
    ''' Sends one record as an add. The wait loops make the call return only after AddDone,
    ''' HandleTimeout or HandleError has run.
    ''' </summary>
    Protected Friend Sub Add(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal nde As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS)
        Dim szMessage As String
        ' The record size comes from EntryPoint._MySocketProxy's data type, even though the
        ' command goes out on UpdateSocket.
        Dim RecordSize As Integer = TELTANORSystem.Databases.RETSYS.D_STRS_TRANS.GetSize(EntryPoint._MySocketProxy.ServerDataType)

        ' Handlers are attached before SendCommand so a reply that arrives quickly still finds
        ' them.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf AddDone
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsAdding = True
        EntryPoint._mainForm.DisplayStatus("Processing STRSTrans Add")
        ' The record string is padded with spaces and cut to exactly RecordSize. With a size of
        ' 100, a 90-character record gains 10 spaces and a 110-character one loses its last 10.
        szMessage = Left(nde.AsString(EntryPoint._MySocketProxy.ServerDataType) & Space(RecordSize), RecordSize)
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "05", "02", "00", "Y", szMessage))
        ' The first loop waits for a handler to clear _IsAdding. The second waits while AddDone
        ' still has _IsProcessing set.
        Do While _IsAdding
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Completion handler for Add. It detaches itself and the timeout and error handlers so a later
    ''' server event does not reach this instance again.
    ''' </summary>
    Private Sub AddDone(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)


        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf AddDone
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' _IsProcessing is raised before _IsAdding drops, so Add moves from its first wait loop
        ' into the second rather than returning early.
        _IsProcessing = True
        _IsAdding = False
        ' Only statuses 04, 05 and 06 are reported, through a message box with the server's text.
        ' Any other status passes silently, and NotifyRecordAdded is raised either way.
        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record add." & vbCrLf &
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - " & "Operation Failed")
        End Select
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        _IsProcessing = False
        RaiseEvent NotifyRecordAdded()


    End Sub

    ''' <summary>
    ''' Sends the header from parms followed by every record in DST as one message. It returns
    ''' whether UpdateDone saw a success status.
    ''' </summary>
    Protected Friend Function Update(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As STRSTransUpdateParms, ByVal DST() As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS) As Boolean
        Dim MC As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
        Dim nde As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        Dim tmpstr As String
        Dim lngRecords As Integer
        Dim ShowProgress As Boolean
        Dim szMessage As String
        Dim recordCount As Integer
        Dim RecordSize As Integer = TELTANORSystem.Databases.RETSYS.D_STRS_TRANS.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        szMessage = parms.ToString

        ' Switching the callback to record caching and resetting it clears replies left over from
        ' an earlier request before this one is sent.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()

        ' Removing before adding keeps a second call from attaching UpdateDone or the other
        ' handlers twice.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError

        _IsUpdating = True
        _UpdateSucceeded = False
        EntryPoint._mainForm.DisplayStatus("Processing STRSTrans Update")

        ' With DST Nothing, only the 40-character header is sent.
        If Not (DST Is Nothing) Then
            ShowProgress = False

            ' An exception from AsString ends the loop. The command is still sent with the records
            ' appended before the failure.
            Try


                For Each nde In DST

                    recordCount = recordCount + 1
                    ' The result is 50 times the position over RecCount, clamped to 0–100. With
                    ' RecCount 10, the fourth record gives 20. A non-whole result such as 37.5
                    ' fails Integer.TryParse, which leaves lngRecords at 0.
                    Integer.TryParse(Format(((50 * recordCount) / parms.RecCount), ""), lngRecords)
                    If lngRecords < 0 Then
                        lngRecords = 0
                    ElseIf lngRecords > 100 Then
                        lngRecords = 100
                    End If

                    If ShowProgress Then
                        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Updating STRSTrans", lngRecords, True, False, 0)
                    End If

                    tmpstr = nde.AsString(EntryPoint._MySocketProxy.ServerDataType)
                    ' Unlike Add, records are appended at whatever length AsString returns, with
                    ' no padding to a fixed size.
                    szMessage = szMessage & tmpstr

                Next

            Catch ex As Exception

            End Try

        End If
        If ShowProgress Then
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Updating STRSTrans", 51, True, False, 0)
        End If
        ' The task info sent here is rebuilt from the socket's Task_App and Task_Task with
        ' "HRCART" between them, in place of UpdateSocket.TaskInfo.
        MC = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(UpdateSocket.TaskInfo.Task_App, "HRCART", UpdateSocket.TaskInfo.Task_Task), "04", "02", "00", "Y", szMessage)
        UpdateSocket.SendCommand(MC)

        Do While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        Return _UpdateSucceeded

    End Function
    ''' <summary>
    ''' Completion handler for Update. Statuses 02 and 03 set _UpdateSucceeded, which Update
    ''' returns. Statuses 04–06 show the server text, and any other status leaves the result False
    ''' without a message.
    ''' </summary>
    Private Sub UpdateDone(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim tmpRecs() As String
        Dim tmpArr() As String

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Same hand-off as AddDone: _IsProcessing goes up before _IsUpdating drops, so Update
        ' waits in its second loop until this handler finishes.
        _IsProcessing = True
        _IsUpdating = False
        Select Case MH.strStatus
            Case "02"
                _UpdateSucceeded = True
                ' For status 02, the cached records are read and split using the record size from
                ' the reply header.
                tmpRecs = EntryPoint._SCB.Records
                tmpArr = modGlobal.SplitRecords(tmpRecs, CInt(MH.strRec_Size))
            Case "03"
                _UpdateSucceeded = True

            Case "04", "05", "06"
                MsgBox("Problem encountered with record update." & vbCrLf &
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - " & "Operation Failed")
        End Select
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        _IsProcessing = False
        RaiseEvent NotifyRecordUpdated()


    End Sub
    ''' <summary>
    ''' Asks the server to delete one record and waits for DeleteDone, HandleTimeout or HandleError.
    ''' </summary>
    Protected Friend Sub Delete(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal RecordID As String)

        ' The key is UserDiNo followed by RecordID padded or cut to 12 characters, so "ABC" goes
        ' out as "ABC" plus nine spaces. RecordID is ByVal, so the caller's string is unchanged.
        RecordID = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & Left(RecordID & Space(12), 12)

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf DeleteDone
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsDeleting = True

        EntryPoint._mainForm.DisplayStatus("Processing Delete")
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "05", "04", "00", "Y", RecordID))

        Do While _IsDeleting
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Completion handler for Delete. Both branches clear the status, close progress, drop
    ''' _IsProcessing and raise NotifyRecordDeleted. Only statuses 04–06 also show the server's
    ''' message.
    ''' </summary>
    Private Sub DeleteDone(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)


        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf DeleteDone
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsDeleting = False

        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record deletion." & vbCrLf & _
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - " & "Operation Failed")
                EntryPoint._mainForm.DisplayStatus("")
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordDeleted()
            Case Else
                EntryPoint._mainForm.DisplayStatus("")
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordDeleted()
        End Select

    End Sub


    ''' <summary>
    ''' Sends _SearchParms as the search key and returns the array filled by
    ''' ProcessSTRSTransRequest. SearchParms must be set first, or built with its blanking
    ''' constructor, because ToString on a default structure throws on the year's length.
    ''' </summary>
    Protected Friend Function GetSTRSTransRecord(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS()


        Dim szMessage As String
        szMessage = _SearchParms.ToString

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSTRSTransRequest
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsSearching = True

        ' The array holds one default record until the reply replaces it. If the cache comes back
        ' empty, that single default element is what the caller gets.
        ReDim _STRSTransData(0)

        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(SearchSocket.TaskInfo.Task_App, "HRCART", SearchSocket.TaskInfo.Task_Task), New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(SearchSocket.TaskInfo.Task_App, "HRCART", SearchSocket.TaskInfo.Task_Task), "03", "02", "00", "Y", szMessage))

        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Return _STRSTransData

    End Function
    ''' <summary>
    ''' Completion handler for GetSTRSTransRecord. Unlike the other completion handlers, it never
    ''' reads MH.strStatus; the outcome depends only on whether the cache holds records.
    ''' </summary>
    Protected Friend Sub ProcessSTRSTransRequest(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strRecs() As String
        Dim Vals() As String
        Dim I, rsize As Integer
        Dim Y As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        Dim ShowProgress As Boolean

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSTRSTransRequest
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsSearching = False

        strRecs = EntryPoint._SCB.Records
        ShowProgress = False

        Application.DoEvents()
        If Not (strRecs(0) Is Nothing) Then
            rsize = TELTANORSystem.Databases.RETSYS.D_STRS_TRANS.GetSize(EntryPoint._MySocketProxy.ServerDataType)
            ' When the record size in the reply header differs from the locally computed one, the
            ' header wins. The split therefore always uses MH.strRec_Size.
            If rsize <> CInt(MH.strRec_Size) Then
                rsize = CInt(MH.strRec_Size)
            End If
            Vals = modGlobal.SplitRecords(strRecs, rsize)
            I = Vals.GetUpperBound(0)
            ' The array is sized to the number of pieces, so a reply of 3 records gives indexes 0
            ' to 2.
            ReDim _STRSTransData(I)
            ShowProgress = False

            Try
                Dim cntr As Integer = 0
                For Each rec In Vals
                    ' Records are read by cntr, not rec. If FromString throws, the Catch ends the
                    ' loop, and the elements after the failure keep their default values.
                    _STRSTransData(cntr) = _STRSTransData(cntr).FromString(Vals(cntr), EntryPoint._MySocketProxy.ServerDataType)
                    cntr = cntr + 1
                    If ShowProgress Then
                        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Retrieving STRSTrans", Math.Min(100, (100 * cntr) \ (I + 1)), True, False, 0)
                    End If
                Next
            Catch ex As Exception
            End Try

        End If
        EntryPoint._mainForm.DisplayStatus("")
        If ShowProgress Then
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Done Retrieving STRSTrans", 100, True, False, 0)
        End If
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        _IsProcessing = False

        RaiseEvent NotifyRecordRetrieved()


    End Sub
    ''' <summary>
    ''' Requests every record for UserDiNo and waits until ProcessRecords has rebuilt AllRecords.
    ''' </summary>
    Protected Friend Sub GetAllRecords(ByRef GetSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        ' DataSet.Reset removes all tables from the set, so the previous result is gone before the
        ' new request goes out.
        _AllRecords_Dataset.Reset()

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsGettingAllRecords = True
        With GetSocket
            .SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(GetSocket.TaskInfo, "05", "07", "00", "N", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo))
        End With

        Do While _IsGettingAllRecords
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub
    ''' <summary>
    ''' Completion handler for GetAllRecords. A failure status (04–06) shows the server's message
    ''' and raises NotifyGetAllRecordsDone with the set left empty. Any other status turns the
    ''' cached records into a DataTable and merges it into _AllRecords_Dataset.
    ''' </summary>
    Protected Friend Sub ProcessRecords(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strRecs() As String
        Dim Vals() As String
        Dim I, rsize As Integer
        Dim Rowndx As Integer

        Dim Y As STRSTransData
        Dim ShowProgress As Boolean
        Dim DC As System.Data.DataColumn
        Dim DRow As System.Data.DataRow
        Dim DTable As System.Data.DataTable

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsGettingAllRecords = False
        _IsProcessing = True
        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record retrieval." & vbCrLf & _
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - " & "Operation Failed")
                EntryPoint._mainForm.DisplayStatus("")
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyGetAllRecordsDone()
            Case Else
                ' Here the split uses the locally computed record size. The header's strRec_Size,
                ' which ProcessSTRSTransRequest prefers, is not consulted.
                rsize = TELTANORSystem.Databases.RETSYS.D_STRS_TRANS.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                strRecs = EntryPoint._SCB.Records
                ' One STRSTransData is reused for every record, so its field always holds the most
                ' recently parsed record.
                Y = New STRSTransData("dummy")

                DTable = New System.Data.DataTable

                'Create the columns that will be used to populate the dataview needed
                'for the searchlookup control.
                Try
                    DC = New DataColumn
                    DC.ColumnName = "District"
                    DC.MaxLength = 2
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "STRSTransID"
                    DC.MaxLength = 16
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "Name"
                    DC.MaxLength = 30
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "Abbreviation"
                    DC.MaxLength = 8
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "QueueDistrict"
                    DC.MaxLength = 2
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "QueueID"
                    DC.MaxLength = 12
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "RuleDistrict"
                    DC.MaxLength = 2
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "RuleID"
                    DC.MaxLength = 12
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "UseinRoute"
                    DC.MaxLength = 1
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "EvaluateRoute"
                    DC.MaxLength = 1
                    DTable.Columns.Add(DC)

                    DC = New DataColumn
                    DC.ColumnName = "POAssign"
                    DC.MaxLength = 1
                    DTable.Columns.Add(DC)

                    DC = New DataColumn
                    DC.ColumnName = "DefReferral"
                    DC.MaxLength = 1
                    DTable.Columns.Add(DC)

                    DC = New DataColumn
                    DC.ColumnName = "AuditDate"
                    ' AuditDate is typed as DateTime. A value that cannot convert throws on
                    ' assignment, and the surrounding Catch drops that row.
                    DC.DataType = System.Type.GetType("System.DateTime")
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "AuditTime"
                    DTable.Columns.Add(DC)
                    DC = New DataColumn
                    DC.ColumnName = "AuditID"
                    DC.MaxLength = 8
                    DTable.Columns.Add(DC)

                Catch ex As Exception
                End Try


                ShowProgress = False
                ' An empty cache skips the loop, and an empty table with the columns above is
                ' still merged into the set.
                If Not (strRecs(LBound(strRecs)) Is Nothing) Then

                    Vals = SplitRecords(strRecs, rsize)

                    ShowProgress = False

                    For I = LBound(Vals) To UBound(Vals)
                        Try
                            Application.DoEvents()
                            EntryPoint._mainForm.DisplayStatus("Loading " & I + 1 & " of " & UBound(Vals) + 1 & " STRSTrans records")
                            Try
                                ' If FromString throws, Y.STRSTrans keeps the previous record. The
                                ' row then repeats that record's values, or the blank starting
                                ' record for the first one.
                                Y.STRSTrans = Y.STRSTrans.FromString(Vals(I), EntryPoint._MySocketProxy.ServerDataType)
                            Catch ex As Exception

                            End Try

                            DRow = DTable.NewRow
                            ' The record fills the columns that it has a field for.
                            DRow("District") = Y.STRSTrans.DstDiNo
                            DRow("AuditDate") = Y.STRSTrans.DstAuditDate
                            DRow("AuditTime") = HPTimeToStr(Y.STRSTrans.DstAuditTime)
                            DRow("AuditID") = Y.STRSTrans.DstAuditId
                            DTable.Rows.Add(DRow)

                        Catch ex As Exception
                            DRow = Nothing
                        End Try
                    Next
                End If

                Try
                    DTable.AcceptChanges()

                    ' DataTableCollection.Add names an unnamed table Table1 when the set holds no
                    ' tables. That is the name checked here, so a later call clears and merges
                    ' into the same table.
                    If _AllRecords_Dataset.Tables.Contains("Table1") Then
                        _AllRecords_Dataset.Tables("Table1").Clear()
                        _AllRecords_Dataset.Tables("Table1").Merge(DTable)
                    Else
                        _AllRecords_Dataset.Tables.Add(DTable)
                    End If
                    _AllRecords_Dataset.AcceptChanges()

                Catch ex As Exception
                    _AllRecords_Dataset = Nothing
                End Try


                ' The event is raised before _IsProcessing drops, so subscribers run while
                ' GetAllRecords is still in its second wait loop.
                RaiseEvent NotifyGetAllRecordsDone()
                EntryPoint._mainForm.DisplayStatus("")
                If ShowProgress Then
                    TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Done Loading Data for All STRSTranss", 100, True, False, 0)
                End If
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
                _IsProcessing = False


        End Select
    End Sub
End Class
