' Sends one command to a server through a socket proxy shared by all instances, then blocks the
' caller in a message-pumping loop until a callback reports completion, timeout or error. GetData
' attaches ProcessData, HandleTimeout and ProcessErrorData to EntryPoint._SCB, builds the command
' from the command key, sends it and waits on the shared _IsProcessing flag. ProcessData either
' passes the reply status to the send delegates or cuts the cached records into a record array for
' the insert delegates. Because the wait flags and the socket are Shared, one request's completion
' releases every waiting instance. After GetData returns, the command key and insert delegates are
' cleared.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports QSSNETShared

Public Class DataprocessorX

#Region "Building datagrids with call to server"
    Private _ParentForm As IDataForm
    Private _CommandKey As CommandKey
    Private _InsertRecordDelegate As InsertRecordDelegate
    ''' <summary>
    ''' Shared, so each constructor call replaces the socket used by every instance.
    ''' </summary>
    Private Shared _SearchSocket As TELTANORSocketProxy
    ''' <summary>
    ''' Cleared by whichever handler finishes the request; GetData spins while it is True.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _IsSearching As Boolean
    Private Shared _WaitingForPerPay As Boolean
    Private _SendRecDelegate As SendRecordDelegate
    Private _InsertRecordMessageDelegate As InsertRecordsMessageDelegate
    Private _UseDynamicBuffer As Boolean
    ''' <summary>
    ''' SendData makes ProcessData hand the reply status to the send delegates instead of building
    ''' records.
    ''' </summary>
    Private _DatAction As DataActions = DataActions.RetrieveData
    ''' <summary>
    ''' Maps a two-character record code to the full record length, code included, for the dynamic
    ''' buffer parse.
    ''' </summary>
    Private _PositionLenDict As New Dictionary(Of String, Integer)
    Private _RecordTracker As RecordNumberOf

    Public WriteOnly Property ParentForm() As IDataForm
        Set(ByVal value As IDataForm)
            _ParentForm = value
        End Set
    End Property

    Public WriteOnly Property InsertRecordDelegate() As InsertRecordDelegate
        Set(ByVal value As InsertRecordDelegate)
            _InsertRecordDelegate = value
        End Set
    End Property

    Public WriteOnly Property InsertRecordMessDelegate() As InsertRecordsMessageDelegate
        Set(ByVal value As InsertRecordsMessageDelegate)
            _InsertRecordMessageDelegate = value
        End Set
    End Property
    Public WriteOnly Property [CommandKey]() As CommandKey
        Set(ByVal value As CommandKey)
            _CommandKey = value
        End Set
    End Property

    ''' <summary>
    ''' The socket is stored in the Shared field, and the dynamic buffer starts off until
    ''' UseDynamicBuffer is set.
    ''' </summary>
    Public Sub New(ByVal frm As IDataForm, ByVal ck As CommandKey, ByVal InsertRecDelegate As InsertRecordDelegate, ByRef SSocket As TELTANORSocketProxy)
        ParentForm = frm
        _CommandKey = ck
        _InsertRecordDelegate = InsertRecDelegate
        _SearchSocket = SSocket
        _UseDynamicBuffer = False
    End Sub

#End Region
    ''' <summary>
    ''' Same request path as GetData; callers choose send behaviour beforehand with
    ''' SetDatAction(SendData) and a send delegate.
    ''' </summary>
    Public Sub SaveData()
        GetData()
    End Sub
    Public Sub SetDatAction(ByVal value As DataActions)
        _DatAction = value

    End Sub
    ''' <summary>
    ''' Blocking request: it returns only after a handler clears _IsProcessing, and it leaves the
    ''' instance without a command key or insert delegates.
    ''' </summary>
    Public Sub GetData()
        Dim ck As ServerCommandInfo
        Dim RecordQueried() As String = Nothing
        With EntryPoint._SCB
            ' Records are accumulated in the callback's cache and reset here, so ProcessData reads
            ' only this request's reply.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = False
            EntryPoint._mainForm.DisplayStatus("Registering Callback Delegate..")
            AddHandler .NotifyReceiveComplete, AddressOf ProcessData
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyErrorInfo, AddressOf ProcessErrorData
        End With

        ' With CK_BypassWait set, the wait loop below is skipped and the handlers are detached
        ' straight after sending.
        _IsProcessing = Not _CommandKey.CK_BypassWait

        EntryPoint._mainForm.DisplayStatus("Sending query to server..")
        With _SearchSocket
            .TaskInfo = New ServerTaskInfo(_CommandKey.CK_TaskApp, _CommandKey.CK_TaskModule, _CommandKey.CK_TaskTask)
            ck = New ServerCommandInfo(_SearchSocket.TaskInfo, _CommandKey.CK_Command, _CommandKey.CK_Option, _CommandKey.CK_ipStatus, _CommandKey.CK_ipEncrypt, _CommandKey.CK_Key)
            'check if ck.ipstatus is equal to 02 then take the number of records and record size from the command key
            If _CommandKey.CK_ipStatus = "02" Then
                ck.NumberOfRecords = CoreRoutines.GetFixedLengthString(_CommandKey.CK_NumberofRecords.ToString, 4, "0"c, False)
                ck.RecordSize = CoreRoutines.GetFixedLengthString(_CommandKey.CK_RecordSize, 4, "0"c, False)
            End If
            .CommandInfo = CType(ck, ServerCommandInfo)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        EntryPoint._mainForm.DisplayStatus("Query sent waiting for server..")

        Call SetFormDisplayStatus(_ParentForm, "Query sent waiting for server..")

        ' Has no timeout of its own. It ends only when ProcessData, ProcessErrorData or
        ' HandleTimeout clears the flag, and DoEvents lets user input run meanwhile.
        While _IsProcessing : System.Windows.Forms.Application.DoEvents() : End While
        Try
            With EntryPoint._SCB
                ' The error handler is removed only here, because remAccumEventHandels detaches
                ' just the completion and timeout handlers.
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessData
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
                RemoveHandler .NotifyErrorInfo, AddressOf ProcessErrorData

            End With
        Catch ex As Exception
        End Try
        ' Resets state so a reused instance must be given its command key and insert delegates
        ' again before the next GetData.
        Me.CommandKey = Nothing
        _InsertRecordMessageDelegate = Nothing
        Me.InsertRecordDelegate = Nothing
    End Sub
    ''' <summary>
    ''' Reports strError, gives the plain insert delegate a Nothing record array with False (success
    ''' paths pass True), then releases the wait loop.
    ''' </summary>
    Private Sub ProcessErrorData(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strError As String)
        Static AccumEventFlag As Boolean

        EntryPoint._mainForm.DisplayStatus(_CommandKey.CK_StatusMessageFail)
        AddStatus(0, strError)
        AccumEventFlag = True
        Dim records() As String = Nothing

        _InsertRecordDelegate.Invoke(records, False)
        AccumEventFlag = True

        remAccumEventHandels()
        _IsProcessing = False

    End Sub

    'handles the given data, parses info, inserts datarows into datatable, and creates grid
    Private Sub ProcessData(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Static AccumEventFlag As Boolean
        Dim iRecordSize As Integer
        Dim RecordCount As Integer
        Dim intRecordLength As Integer

        ''This check to see if this event function has already been triggered is done because when the '
        'Server does an accumulative return of data, an event for each previous (It doesn't remove the '
        'EventHandler. So we reinstantiate the the Records as a string array each time to fill it and setting
        'it to nothing so that the process doesn't repeat itself. ' 
        Dim RecordCollection() As String = Nothing
        Dim RecordQueried() As String = Nothing
        Dim buf As Integer
        buf = _CommandKey.CK_BufferSize
        ' Send path: the message delegate wins over the status-only delegate, delegate exceptions
        ' are swallowed, and Finally always detaches handlers and releases the wait.
        If _DatAction = DataActions.SendData Then
            Try
                If _SendRecMessageDelegate IsNot Nothing Then
                    _SendRecMessageDelegate.Invoke(MH.strStatus, strInfo)
                Else
                    If _SendRecDelegate IsNot Nothing Then
                        _SendRecDelegate.Invoke(MH.strStatus)
                    End If
                End If

            Catch ex As Exception
            Finally
                AccumEventFlag = True
                remAccumEventHandels()
                _IsProcessing = False
            End Try

            Exit Sub
        End If
        If Not AccumEventFlag Then AccumEventFlag = False        'set the flag false making it ready to be set true at the end for the accumulative returns '

        'Flag to indicate to error popup message
        Dim ShowErrFlag As Boolean = False

        ' A header size that is not numeric leaves the size at zero, whatever the status.
        Integer.TryParse(MH.strRec_Size, iRecordSize)

        ' Only "03" (data) and "04" (failure) are handled; any other status just falls through to
        ' clear _IsProcessing, leaving handler removal to GetData.
        Select Case MH.strStatus
            Case "03"

                'Test if the accumulator is filled or not
                Dim ValueFound As Boolean = False
                Dim item As String

                'Test for nothing
                For Each item In EntryPoint._SCB.Records
                    If item IsNot Nothing Then
                        ValueFound = True
                        Exit For
                    End If
                Next
                If Not ValueFound Then
                    ' Cleared before the delegates run because Exit Sub skips the final reset at
                    ' the end of the method.
                    _IsProcessing = False
                    If _InsertRecordMessageDelegate IsNot Nothing Then
                        _InsertRecordMessageDelegate.Invoke(RecordCollection, strInfo.Trim, True)
                    Else
                        If _InsertRecordDelegate IsNot Nothing Then
                            _InsertRecordDelegate.Invoke(RecordCollection, True)
                        End If
                    End If
                    remAccumEventHandels()
                    Exit Sub
                End If

                RecordQueried = EntryPoint._SCB.Records
                ' Dynamic parse: each cached string is cut into records whose length depends on
                ' their first two characters.
                If _UseDynamicBuffer Then
                    Dim tmpPos As Integer = 0
                    Dim tmpStr As String = Nothing
                    Dim tmpCode As String
                    Dim tmpLngth As Integer
                    Dim i As Integer
                    Dim NewCol() As String = Nothing
                    For i = LBound(RecordQueried) To UBound(RecordQueried)
                        ' Worked case with lengths AB=5 and CD=3: "AB123CDx" yields "AB123", then
                        ' "CDx", and the string ends empty. "AB12" yields "AB12", because the
                        ' length is clipped to what remains.
                        Do While RecordQueried(i) IsNot Nothing AndAlso RecordQueried(i).Length > 0
                            tmpCode = Mid(RecordQueried(i), 1, 2)
                            ' A blank or one-character code ends the parse of this string by
                            ' discarding its remainder.
                            If tmpCode.Trim().Length < 2 Then
                                RecordQueried(i) = ""
                            Else
                                If _PositionLenDict.ContainsKey(tmpCode) Then
                                    tmpLngth = _PositionLenDict(tmpCode)
                                    If tmpLngth > RecordQueried(i).Length Then tmpLngth = RecordQueried(i).Length
                                    tmpStr = Mid(RecordQueried(i), 1, tmpLngth)

                                    If tmpLngth <> RecordQueried(i).Length Then
                                        RecordQueried(i) = RecordQueried(i).Remove(0, tmpLngth)
                                    Else
                                        RecordQueried(i) = ""
                                    End If
                                    ' The array grows by one slot per record, so it stays Nothing
                                    ' if no record was found.
                                    If NewCol Is Nothing Then ReDim NewCol(0) Else ReDim Preserve NewCol(NewCol.Length)
                                    NewCol(NewCol.Length - 1) = tmpStr
                                Else
                                    ' An unknown code leaves the whole For loop, so any later
                                    ' cached strings are not parsed at all.
                                    Exit For
                                End If
                            End If
                        Loop
                    Next i
                    RecordCollection = NewCol
                Else
                    ' The record count sits inside the first string at StartIndex for Length
                    ' characters; CInt throws if that text is not numeric. Everything after the
                    ' header is kept as the first record.
                    If _RecordTracker.UseRecordHeader Then
                        _RecordTracker.Count = CInt(RecordQueried(0).Substring(RecordTracker.StartIndex, RecordTracker.Length))
                        RecordQueried(0) = RecordQueried(0).Substring(RecordTracker.StartIndex + RecordTracker.Length)
                    End If
                    ' A positive buffer size has SplitRecords re-cut the cache by that size;
                    ' otherwise the cached strings are passed on unchanged.
                    If buf > 0 Then
                        RecordCollection = SplitRecords(RecordQueried, buf)
                    Else
                        RecordCollection = RecordQueried
                    End If
                End If
                ' The message delegate, which also gets the trimmed info text, takes precedence
                ' over the plain insert delegate.
                If _InsertRecordMessageDelegate IsNot Nothing Then
                    _InsertRecordMessageDelegate.Invoke(RecordCollection, strInfo.Trim, True)
                Else
                    If _InsertRecordDelegate IsNot Nothing Then
                        _InsertRecordDelegate.Invoke(RecordCollection, True)
                    End If
                End If
                EntryPoint._mainForm.DisplayStatus(_CommandKey.CK_StatusMessageSuccess)
                remAccumEventHandels()

            ' Failure: the status text is logged and the insert delegate still gets a Nothing
            ' array with True, so the form's completion logic runs.
            Case "04"
                EntryPoint._mainForm.DisplayStatus(_CommandKey.CK_StatusMessageFail)
                AddStatus(0, strInfo)
                AccumEventFlag = True
                If _InsertRecordMessageDelegate IsNot Nothing Then
                    _InsertRecordMessageDelegate.Invoke(RecordCollection, strInfo.Trim, True)
                Else
                    If _InsertRecordDelegate IsNot Nothing Then
                        _InsertRecordDelegate.Invoke(RecordCollection, True)
                    End If
                End If
                AccumEventFlag = True

                remAccumEventHandels()

        End Select
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Leaves NotifyErrorInfo attached; GetData removes it once the wait loop ends.
    ''' </summary>
    Private Sub remAccumEventHandels()
        Try
            With EntryPoint._SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessData
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Each handler is removed in its own Try so a failure on one still lets the other be detached.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            With EntryPoint._SCB
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessData
            End With

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        Try
            With EntryPoint._SCB
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            End With
        Catch ex As Exception
            Console.WriteLine(ex.Message)

        End Try

        ' Clears all three shared flags, releasing this instance's wait and any other code waiting
        ' on the search or pay flags.
        _WaitingForPerPay = False
        _IsSearching = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
        Try
            ' The progress display is closed unless employee data loading has suppressed it.
            If Not Employee.SuppressProgressForEmpData Then
                CloseProgress()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Receives only the reply status; used on the send path when no SendRecordMessageDelegate is
    ''' set.
    ''' </summary>
    Public Delegate Sub SendRecordDelegate(ByVal Status As String)
    ''' <summary>
    ''' Read only when UseDynamicBuffer is off. If UseRecordHeader is set, ProcessData fills Count
    ''' from the header in the first record.
    ''' </summary>
    Public Property RecordTracker() As RecordNumberOf
        Get
            Return _RecordTracker
        End Get
        Set(ByVal value As RecordNumberOf)
            _RecordTracker = value
        End Set
    End Property
    ''' <summary>
    ''' Receives the status plus the info text, and takes precedence over SendRecordDelegate on the
    ''' send path.
    ''' </summary>
    Public Delegate Sub SendRecordMessageDelegate(ByVal Status As String, ByVal strInfo As String)
    Public Property SendRecMessageDelegate() As SendRecordMessageDelegate
        Get
            Return _SendRecMessageDelegate
        End Get
        Set(ByVal value As SendRecordMessageDelegate)
            _SendRecMessageDelegate = value
        End Set
    End Property
    Private _SendRecMessageDelegate As SendRecordMessageDelegate
    Public Property SendRecDelegate() As SendRecordDelegate
        Get
            Return _SendRecDelegate
        End Get
        Set(ByVal value As SendRecordDelegate)
            _SendRecDelegate = value
        End Set
    End Property
    ''' <summary>
    ''' When True, records are cut using PositionLenDict and the command key buffer size is ignored.
    ''' </summary>
    Public Property UseDynamicBuffer() As Boolean
        Get
            Return _UseDynamicBuffer
        End Get
        Set(ByVal value As Boolean)
            _UseDynamicBuffer = value
        End Set
    End Property
    ''' <summary>
    ''' Replacing the dictionary changes the code-to-length table for the next reply parsed with the
    ''' dynamic buffer.
    ''' </summary>
    Public Property PositionLenDict() As Dictionary(Of String, Integer)
        Get
            Return _PositionLenDict
        End Get
        Set(ByVal value As Dictionary(Of String, Integer))
            _PositionLenDict = value
        End Set
    End Property
    ''' <summary>
    ''' Chooses which branch ProcessData takes for a reply; set through SetDatAction.
    ''' </summary>
    Public Enum DataActions
        RetrieveData = 0
        SendData = 1
    End Enum

End Class
