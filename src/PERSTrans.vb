' Runs blocking requests against a server over a TELTANORSocketProxy: a single-record search, a
' load of all records into a DataSet, an add, a multi-record update and a delete. Each request
' method attaches a completion handler plus HandleTimeout and HandleError to the shared _SCB
' callback object and sends one command. It then pumps the Windows message loop with DoEvents
' until its busy flag drops and _IsProcessing clears. The completion handler detaches all three
' handlers, reads the reply, clears the flags and raises a Notify event. The timeout and error
' handlers detach and clear the same flags so the waiting caller returns. The busy flags are
' shared instance state that HandleTimeout and HandleError use to pick which handler to detach, so
' a second request should not start until the first one's wait loops have returned.
#Region "Imports Statements"

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS

Imports System.Data
Imports System.Text

#End Region

''' <summary>
''' Keeps the results of the last search and the last full load between calls; callers read them
''' through Requested_PERSTrans and AllRecords.
''' </summary>
Public Class PERSTrans

#Region "Constructor"

    Public Sub New()


        ' GetAllRecords resets it in place, and creates it again only after a failed load.
        Me._AllRecords_Dataset = New DataSet


    End Sub

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Take an array where each of the elements potentially contains an 
    ''' infinite number of concatenated records and split them so each entry 
    ''' of the array has only one record per entry.
    ''' </summary>
    ''' <param name="A">Incoming array containing all entries potentially containing multiple records</param>
    ''' <param name="L">Incoming length of the records in each array entry</param>
    ''' <returns>New array that contains one record per entry.</returns>
    ''' <remarks></remarks>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        ' tmp starts as Nothing and grows by one slot per record, so if A yields no records the
        ' function returns Nothing rather than an empty array.
        Dim tmp() As String = Nothing
        Dim iCount As Integer
        Dim iOffset As Integer
        Dim NumRecs As Integer

        Dim strdbg As String


        ' iCount is not reset per entry, so records from all entries land in one continuous output
        ' array in input order; for example A = {"AAABBB", "CCC"} with L = 3 gives {"AAA", "BBB",
        ' "CCC"}.
        For i As Integer = LBound(A) To UBound(A)

            ' Mid is 1-based, so each entry's first record starts at offset 1 and each later one
            ' starts L characters further on.
            iOffset = 1
            ' Length / L is a Double that is rounded into the Integer, so a leftover of more than
            ' half a record becomes a short last entry and a smaller leftover is dropped; for
            ' example length 8 with L = 3 gives 3 entries, the last holding 2 characters. L = 0
            ' makes the quotient infinite or NaN, and the conversion throws.
            NumRecs = A(i).Length / L

            For j As Integer = 0 To NumRecs - 1

                iCount += 1

                ReDim Preserve tmp(iCount - 1)

                strdbg = Mid(A(i), iOffset, L)

                tmp(iCount - 1) = Mid(A(i), iOffset, L)
                iOffset = iOffset + L

            Next j

        Next i


        Return tmp


    End Function

    ''' <summary>
    ''' Runs when the server does not answer in time. The flags are tested in this order, so only
    ''' the first match's handler is detached. A search sets no flag tested here and falls to the
    ''' Else branch, which detaches ProcessPERSTransRequest.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            If _IsGettingAllRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf Me._IsAdding Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
            ElseIf Me._IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsDeleting Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
            Else
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
            End If
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception

        End Try

        ' Clearing every busy flag is what releases the DoEvents wait loops in GetPERSTransRecord,
        ' GetAllRecords, Add, Update and Delete; without it the caller would keep spinning after a
        ' timeout. No Notify event is raised on this path.
        Me._IsSearching = False
        Me._IsGettingAllRecords = False
        Me._IsUpdating = False
        Me._IsProcessing = False
        Me._IsDeleting = False
        Me._IsAdding = False

        _mainForm.DisplayStatus("Server timed out")

    End Sub

    ''' <summary>
    ''' Does the same clean-up as HandleTimeout for a server error report; errnum and errdesc only
    ''' feed the status text, for example errnum 12 with "bad key" shows "Error 12 returned from
    ''' server: bad key".
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)

        Try
            If _IsGettingAllRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf Me._IsAdding Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
            ElseIf Me._IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsDeleting Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
            Else
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
            End If
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        ' Once these flags clear, Update returns False because UpdateDone never set
        ' _UpdateSucceeded, and GetPERSTransRecord returns the one-element array it allocated
        ' before sending.
        Me._IsSearching = False
        Me._IsGettingAllRecords = False
        Me._IsUpdating = False
        Me._IsProcessing = False
        Me._IsDeleting = False
        Me._IsAdding = False

        _mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)

    End Sub

#End Region

#Region "Private Member Variables"

    ''' <summary>
    ''' Each request method sets its busy flag before sending, and its completion handler clears it;
    ''' the caller spins on that flag with DoEvents.
    ''' </summary>
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsAdding As Boolean = False
    Private _IsDeleting As Boolean = False
    ''' <summary>
    ''' Raised by a completion handler while it works on the reply, so the caller's second wait loop
    ''' also covers the parsing.
    ''' </summary>
    Private _IsProcessing As Boolean = False

    ''' <summary>
    ''' Update resets this to False before sending, and only UpdateDone sets it True, for statuses
    ''' 02 and 03; Update returns its value.
    ''' </summary>
    Private _UpdateSucceeded As Boolean = False

    Private _SearchParms As PERSTransSearchParms
    ''' <summary>
    ''' Replaced by GetPERSTransRecord and ProcessPERSTransRequest on each search;
    ''' GetPERSTransRecord returns it and Requested_PERSTrans exposes it.
    ''' </summary>
    Private _PERSTransData() As D_PERS_TRANS
    Private _IsGettingAllRecords As Boolean = False
    ''' <summary>
    ''' Filled by ProcessRecords, and set to Nothing when merging the loaded table fails.
    ''' </summary>
    Private _AllRecords_Dataset As DataSet


#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns Nothing after a failed load, until the next GetAllRecords call creates a new
    ''' DataSet.
    ''' </summary>
    Public ReadOnly Property AllRecords As DataSet
        Get
            Return Me._AllRecords_Dataset
        End Get
    End Property

    ''' <summary>
    ''' GetPERSTransRecord sends ToString of this value as the command data.
    ''' </summary>
    Public Structure PERSTransSearchParms
        Implements IComparable(Of PERSTransSearchParms)

        ''' <summary>
        ''' A structure cannot declare a parameterless constructor, so this one takes an argument it
        ''' never reads and starts every field as an empty string. The year getter reads Length and
        ''' would throw on a field left as Nothing.
        ''' </summary>
        Friend Sub New(ByVal dummy As String)
            _District = ""
            _PERSTransID = ""
            _ServicePeriodYearYYYY = ""
            _ServicePeriodMonthMM = ""
            _Status = ""
        End Sub

        Friend Property District As String
            Get
                Return GetFixedLengthString(_District, 3, "0")
            End Get
            Set(ByVal value As String)
                _District = value
            End Set
        End Property
        Private _District As String

        Friend Property PERSTransID As String
            Get
                Return GetFixedLengthString(_PERSTransID, 9, "0")
            End Get
            Set(ByVal value As String)
                _PERSTransID = value
            End Set
        End Property
        Private _PERSTransID As String


        ''' <summary>
        ''' Values shorter than four characters go through getFullYear, and anything four or longer
        ''' is returned unchanged.
        ''' </summary>
        Friend Property ServicePeriodYearYYYY As String
            Get
                If _ServicePeriodYearYYYY.Length < 4 Then
                    Return getFullYear(_ServicePeriodYearYYYY)
                End If
                Return _ServicePeriodYearYYYY
            End Get
            Set(ByVal value As String)
                _ServicePeriodYearYYYY = value
            End Set
        End Property
        Private _ServicePeriodYearYYYY As String

        Friend Property ServicePeriodMonthMM As String
            Get
                Return GetFixedLengthString(_ServicePeriodMonthMM, 2, "0")
            End Get
            Set(ByVal value As String)
                _ServicePeriodMonthMM = value
            End Set
        End Property
        Private _ServicePeriodMonthMM As String

        Friend Property Status As String
            Get
                Return GetFixedLengthString(_Status, 2, " ", True)
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property
        Private _Status As String

        ''' <summary>
        ''' Builds the fixed-layout key from district, ID, year, month and status, using the widths
        ''' 3, 9, 2 and 2 passed to GetFixedLengthString, then appends 20 blanks.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder

            sb.Append(Me.District)
            sb.Append(Me.PERSTransID)
            sb.Append(Me.ServicePeriodYearYYYY)
            sb.Append(Me.ServicePeriodMonthMM)
            sb.Append(Me.Status)

            sb.Append(Space(20))

            Return sb.ToString

        End Function

        ''' <summary>
        ''' The arguments are in reverse order, so a larger key compares as smaller, and sorting
        ''' these values gives descending key order.
        ''' </summary>
        Public Function CompareTo(ByVal other As PERSTransSearchParms) As Integer Implements IComparable(Of PERSTransSearchParms).CompareTo

            Return String.Compare(other.ToString, Me.ToString)

        End Function
    End Structure

    ''' <summary>
    ''' Because the value is a structure, the getter hands back a copy; set fields on a local
    ''' variable and assign it back here before calling GetPERSTransRecord.
    ''' </summary>
    Public Property SearchParms As PERSTransSearchParms
        Get
            Return Me._SearchParms
        End Get
        Set(ByVal value As PERSTransSearchParms)
            Me._SearchParms = value
        End Set
    End Property

    Protected Friend ReadOnly Property IsSearching As Boolean
        Get
            Return Me._IsSearching
        End Get
    End Property

    ''' <summary>
    ''' Each search allocates a fresh array, so a reference taken before a later search keeps its
    ''' old contents.
    ''' </summary>
    Public ReadOnly Property Requested_PERSTrans As D_PERS_TRANS()
        Get
            Return Me._PERSTransData
        End Get
    End Property

    ''' <summary>
    ''' ProcessRecords uses this as the holder for the record currently being parsed.
    ''' </summary>
    Public Structure PERSTransData
        Public PERSTrans As D_PERS_TRANS
    End Structure

    ''' <summary>
    ''' This is the header for Update. It has no constructor, so its string fields start as Nothing,
    ''' and the year must be assigned before ToString because its getter reads Length.
    ''' </summary>
    Public Structure PERSTransUpdateParms
        Friend Property District As String
            Get
                Return GetFixedLengthString(_District, 3, "0")
            End Get
            Set(ByVal value As String)
                _District = value
            End Set
        End Property
        Private _District As String

        Friend Property EmployeeSSN As String
            Get
                Return GetFixedLengthString(_EmployeeSSN, 9, "0")
            End Get
            Set(ByVal value As String)
                _EmployeeSSN = value
            End Set
        End Property
        Private _EmployeeSSN As String

        Friend Property ReportingPeriodYearYYYY As String
            Get
                If _ReportingPeriodYearYYYY.Length < 4 Then
                    Return getFullYear(_ReportingPeriodYearYYYY)
                End If
                Return _ReportingPeriodYearYYYY
            End Get
            Set(ByVal value As String)
                _ReportingPeriodYearYYYY = value
            End Set
        End Property
        Private _ReportingPeriodYearYYYY As String

        Friend Property ReportingPeriodMonthMM As String
            Get
                Return GetFixedLengthString(_ReportingPeriodMonthMM, 2, "0")
            End Get
            Set(ByVal value As String)
                _ReportingPeriodMonthMM = value
            End Set
        End Property
        Private _ReportingPeriodMonthMM As String

        Friend Property RecCount As Integer
            Get
                Return _RecCount
            End Get
            Set(ByVal value As Integer)
                _RecCount = value
            End Set
        End Property
        Private _RecCount As Integer

        ''' <summary>
        ''' The header layout is district, SSN, year, month and RecCount, with widths 3, 9, 2 and 3
        ''' passed to GetFixedLengthString with "0" fill, then 20 blanks; Update appends the record
        ''' bodies right after it.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder

            sb.Append(Me.District)
            sb.Append(Me.EmployeeSSN)
            sb.Append(Me.ReportingPeriodYearYYYY)
            sb.Append(Me.ReportingPeriodMonthMM)
            sb.Append(GetFixedLengthString(_RecCount, 3, "0"))

            sb.Append(Space(20))

            Return sb.ToString

        End Function

    End Structure

#End Region

#Region "Get a PERSTrans Record"


    ''' <summary>
    ''' Blocks until the search reply is parsed, the server times out or an error arrives, then
    ''' returns _PERSTransData.
    ''' </summary>
    Protected Friend Function GetPERSTransRecord(ByRef SearchSocket As TELTANORSocketProxy) As D_PERS_TRANS()

        Dim strSearchCriteria As String = Me._SearchParms.ToString

        ' Records are cached in _SCB and cleared first, so ProcessPERSTransRequest sees only this
        ' reply in _SCB.Records.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Me._IsSearching = True
        ' A one-element array is set up front, so if the reply holds no records, or the request
        ' times out or fails, the caller gets a single default entry rather than Nothing.
        ReDim _PERSTransData(0)

        With SearchSocket
            ' The search task is built from the socket's own application and task values together
            ' with the fixed task name shown.
            Dim SearchTask As New ServerTaskInfo(.TaskInfo.Task_App, "HRCART", SearchSocket.TaskInfo.Task_Task)
            .SendCommand(SearchTask, New ServerCommandInfo(SearchTask, "03", "03", "00", "Y", strSearchCriteria))
        End With


        ' DoEvents lets the socket callbacks run on this thread; the loop ends when
        ' ProcessPERSTransRequest, HandleTimeout or HandleError clears _IsSearching.
        While Me._IsSearching

            System.Windows.Forms.Application.DoEvents()

        End While
        ' This second loop waits out a completion handler that has cleared the request flag but is
        ' still working on the reply.
        While Me._IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return Me._PERSTransData

    End Function

    ''' <summary>
    ''' This is the completion handler for the search. It detaches itself and the timeout and error
    ''' handlers first, then splits the cached reply into fixed-size records and parses each one.
    ''' </summary>
    Protected Friend Sub ProcessPERSTransRequest(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Me._IsProcessing = True
        Me._IsSearching = False

        Dim SearchResults() As String = _SCB.Records


        System.Windows.Forms.Application.DoEvents()

        ' Only the first cache slot is checked; when it is Nothing, _PERSTransData keeps the
        ' one-element array from GetPERSTransRecord.
        If SearchResults(0) IsNot Nothing Then
            'process the records received
            Dim tmp() As String
            Dim NumRecs As Integer
            ' The record width comes from the server's data type; a reply of three widths' worth
            ' of characters yields three records.
            Dim RecSize As Integer = D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)

            tmp = modGlobal.SplitRecords(SearchResults, RecSize)
            ' GetUpperBound gives the last index, so redimensioning to it makes exactly one slot
            ' per split record.
            NumRecs = tmp.GetUpperBound(0)
            ReDim Me._PERSTransData(NumRecs)

            Dim idx As Integer
            ' Any parse failure ends the loop without a message, leaving the later slots at their
            ' default values.
            Try
                idx = 0
                For Each strRec As String In tmp

                    ' FromString is called on the current slot, and its result is stored back into
                    ' that same slot.
                    Me._PERSTransData(idx) = Me._PERSTransData(idx).FromString(tmp(idx), _MySocketProxy.ServerDataType)

                    idx = idx + 1
                Next
            Catch ex As Exception

            End Try
        End If

        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()

        Me._IsProcessing = False


        ' Raised after _IsProcessing is cleared, whereas ProcessRecords raises its event before
        ' clearing it.
        RaiseEvent NotifyRecordRetrieved()

    End Sub

    ''' <summary>
    ''' Loads every record into _AllRecords_Dataset and blocks until ProcessRecords, HandleTimeout
    ''' or HandleError ends the request. On a timeout or error no event is raised, and the DataSet
    ''' stays empty after its Reset.
    ''' </summary>
    Protected Friend Sub GetAllRecords(ByRef GetSocket As TELTANORSocketProxy)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        ' Reset drops all tables, so the table is rebuilt on each call. The DataSet object itself
        ' is kept unless an earlier load failed, so the reference handed out by AllRecords does not change.
        If Me._AllRecords_Dataset Is Nothing Then Me._AllRecords_Dataset = New DataSet
        Me._AllRecords_Dataset.Reset()

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Me._IsGettingAllRecords = True
        With GetSocket
            ' TELTANORClass.UserDiNo is sent as the request data, and this command goes to the
            ' socket's own task rather than one built with a fixed name.
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "05", "07", "00", "N", TELTANORClass.UserDiNo))
        End With

        While Me._IsGettingAllRecords

            System.Windows.Forms.Application.DoEvents()

        End While

        While Me._IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

    End Sub

    ''' <summary>
    ''' This is the completion handler for GetAllRecords. Statuses 04, 05 and 06 count as failures,
    ''' and any other status builds a fresh table and loads it into the DataSet.
    ''' </summary>
    Protected Friend Sub ProcessRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim t As DataTable
        Dim c As DataColumn
        Dim r As DataRow

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Me._IsGettingAllRecords = False
        Me._IsProcessing = True

        ' The failure branch shows the server's message and leaves the DataSet empty as
        ' GetAllRecords reset it. It then raises NotifyGetAllRecordsDone and exits before the
        ' shared clean-up at the end.
        Select Case MH.strStatus
            Case "04", "05", "06"

                MsgBox("Problem encountered with record retrieval." & vbNewLine & _
                       "The server returned the following message: " & strInfo, _
                       MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                Me._IsProcessing = False

                RaiseEvent NotifyGetAllRecordsDone()
                Exit Sub

            Case Else

                Dim iRecLen As Integer = D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)
                Dim RECS() As String = _SCB.Records
                Dim dat As New PERSTransData

                ' The table has no name, so DataSet.Tables.Add below names it "Table1" when the
                ' collection is empty.
                t = New DataTable

                Try
                    ' Builds fifteen columns. AuditDate is typed DateTime and all the others hold
                    ' strings; a MaxLength makes any longer value throw on assignment.
                    c = New DataColumn
                    c.ColumnName = "District"
                    c.MaxLength = 2
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "PERSTransID"
                    c.MaxLength = 16
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "Name"
                    c.MaxLength = 30
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "Abbreviation"
                    c.MaxLength = 8
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "QueueDistrict"
                    c.MaxLength = 2
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "QueueID"
                    c.MaxLength = 12
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "RuleDistrict"
                    c.MaxLength = 2
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "RuleID"
                    c.MaxLength = 12
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "UseinRoute"
                    c.MaxLength = 1
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "EvaluateRoute"
                    c.MaxLength = 1
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "POAssign"
                    c.MaxLength = 1
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "DefReferral"
                    c.MaxLength = 1
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "AuditDate"
                    c.DataType = System.Type.GetType("System.DateTime")
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "AuditTime"
                    t.Columns.Add(c)
                    c = New DataColumn
                    c.ColumnName = "AuditID"
                    c.MaxLength = 8
                    t.Columns.Add(c)

                Catch ex As Exception

                End Try

                ' Only the first cache slot is checked for Nothing; with no data, the empty table
                ' is still stored and the event is still raised.
                If RECS(LBound(RECS)) IsNot Nothing Then
                    ' The private SplitRecords is used here, while ProcessPERSTransRequest uses
                    ' modGlobal.SplitRecords.
                    Dim records() As String = SplitRecords(RECS, iRecLen)
                    For i As Integer = LBound(records) To UBound(records)
                        System.Windows.Forms.Application.DoEvents()
                        ' The count shown starts at 1; for example index 2 of 40 records shows
                        ' "Loading 3 of 40 PERSTrans records".
                        _mainForm.DisplayStatus("Loading " & (i + 1) & " of " & UBound(records) + 1 & " PERSTrans records")

                        Try
                            ' dat is reused for every record, so a record that fails to parse
                            ' leaves dat holding the previous record's values for the row that
                            ' follows.
                            dat.PERSTrans = dat.PERSTrans.FromString(records(i), _MySocketProxy.ServerDataType)
                        Catch ex As Exception

                        End Try

                        Try
                            ' An assignment that exceeds a column's MaxLength or cannot convert to
                            ' DateTime throws, and the Catch drops that row while the loop goes
                            ' on.
                            r = t.NewRow
                            ' The record fills the columns that it has a field for.
                            r("District") = dat.PERSTrans.DptDiNo
                            r("AuditDate") = dat.PERSTrans.DptAuditDate
                            r("AuditTime") = HPTimeToStr(dat.PERSTrans.DptAuditTime)
                            r("AuditID") = dat.PERSTrans.DptAuditId
                            t.Rows.Add(r)
                        Catch ex As Exception
                            r = Nothing
                        End Try


                    Next i
                End If

                Try
                    ' When "Table1" already exists, its rows are cleared and the new table is
                    ' merged in, so the existing DataTable object stays in place; otherwise the
                    ' new table is added.
                    t.AcceptChanges()
                    If Me._AllRecords_Dataset.Tables.Contains("Table1") Then
                        Me._AllRecords_Dataset.Tables("Table1").Clear()
                        Me._AllRecords_Dataset.Tables("Table1").Merge(t)
                    Else
                        Me._AllRecords_Dataset.Tables.Add(t)
                    End If
                    Me._AllRecords_Dataset.AcceptChanges()
                Catch ex As Exception
                    ' A failure here leaves AllRecords returning Nothing until GetAllRecords runs
                    ' again.
                    Me._AllRecords_Dataset = Nothing
                End Try

                ' Raised while _IsProcessing is still True and before the status line is cleared.
                RaiseEvent NotifyGetAllRecordsDone()

        End Select

        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()

        Me._IsProcessing = False

    End Sub

    ''' <summary>
    ''' ProcessRecords raises NotifyGetAllRecordsDone, AddDone raises NotifyRecordAdded, DeleteDone
    ''' raises NotifyRecordDeleted, UpdateDone raises NotifyRecordUpdated, and
    ''' ProcessPERSTransRequest raises NotifyRecordRetrieved. HandleTimeout and HandleError raise
    ''' none of them.
    ''' </summary>
    Public Event NotifyGetAllRecordsDone()
    Public Event NotifyRecordAdded()
    Public Event NotifyRecordDeleted()
    Public Event NotifyRecordUpdated()
    Public Event NotifyIDtoNameDescUpdated()
    Public Event NotifyRecordRetrieved()

#End Region

#Region "Add a New Record"

    ''' <summary>
    ''' Unlike search and update, Add does not reset the record cache or set caching, because
    ''' AddDone reads only the reply status.
    ''' </summary>
    Protected Friend Sub Add(ByRef UpdateSocket As TELTANORSocketProxy, ByVal ptd As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)

        Dim MaxDataSize As Integer = D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Me._IsAdding = True

        _mainForm.DisplayStatus("Processing PERSTrans Add")

        ' The record text is padded with blanks or cut to exactly GetSize characters; for example,
        ' with a size of 10, "ABC" is sent as "ABC" followed by seven blanks.
        Dim sAdd As String = Microsoft.VisualBasic.Left(ptd.AsString(_MySocketProxy.ServerDataType) & Space(MaxDataSize), MaxDataSize)
        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "05", "02", "00", "Y", sAdd))

        While Me._IsAdding

            System.Windows.Forms.Application.DoEvents()

        End While

        While Me._IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

    End Sub

    ''' <summary>
    ''' NotifyRecordAdded is raised whatever the status, so the event alone does not tell success
    ''' from failure; failures are shown by MsgBox first.
    ''' </summary>
    Private Sub AddDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Me._IsProcessing = True
        Me._IsAdding = False

        Select Case MH.strStatus
            Case "04", "05", "06"

                MsgBox("Problem encountered with record add." & vbNewLine & _
                       "The server returned the following message: " & strInfo, _
                       MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")

        End Select


        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()

        Me._IsProcessing = False

        RaiseEvent NotifyRecordAdded()


    End Sub

#End Region

#Region "Update an Existing Record"


    ''' <summary>
    ''' Sends the header from parms and every record in DPT in one command, then blocks for the
    ''' reply. It returns True only when UpdateDone saw status 02 or 03, and False after a timeout
    ''' or error.
    ''' </summary>
    Protected Friend Function Update(ByRef UpdateSocket As TELTANORSocketProxy, ByVal parms As PERSTransUpdateParms, ByVal DPT() As D_PERS_TRANS) As Boolean

        Dim MaxDataSize As Integer = D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)
        ' The data starts with the header, and each record is appended unpadded at whatever length
        ' AsString gives it.
        Dim strData As String = parms.ToString
        Dim PercentDone As Integer
        Dim t As Integer

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Me._IsUpdating = True
        Me._UpdateSucceeded = False

        _mainForm.DisplayStatus("Processing PERSTrans Update")

        ' An exception in the loop is swallowed, and whatever was built so far is still sent.
        Try
            For Each ptd As D_PERS_TRANS In DPT
                t += 1
                Integer.TryParse(Format((50 * t) / parms.RecCount, ""), PercentDone)
                If PercentDone < 0 Then
                    PercentDone = 0
                ElseIf PercentDone > 100 Then
                    PercentDone = 100
                End If

                Dim strDat As String = ptd.AsString(_MySocketProxy.ServerDataType)

                strData = strData & strDat
            Next
        Catch ex As Exception

        End Try

        ' Uses the same fixed task name as the search command, built from the socket's own
        ' application and task values.
        UpdateSocket.SendCommand(New ServerCommandInfo(New ServerTaskInfo(UpdateSocket.TaskInfo.Task_App, "HRCART", UpdateSocket.TaskInfo.Task_Task), "04", "03", "00", "Y", strData))


        While Me._IsUpdating

            System.Windows.Forms.Application.DoEvents()

        End While

        While Me._IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

        Return Me._UpdateSucceeded

    End Function

    ''' <summary>
    ''' Statuses 02 and 03 both count as success, and 02 also splits the cached reply by the record
    ''' size given in the message header. Statuses 04 to 06 show the server message, and any other
    ''' status leaves _UpdateSucceeded False without a message.
    ''' </summary>
    Private Sub UpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim tt() As String
        Dim strUpdate() As String

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Me._IsProcessing = True
        Me._IsUpdating = False

        Select Case MH.strStatus
            Case "02"
                Me._UpdateSucceeded = True
                'here I have to get the records
                strUpdate = _SCB.Records
                tt = modGlobal.SplitRecords(strUpdate, CInt(MH.strRec_Size))
            Case "03"
                Me._UpdateSucceeded = True
            Case "04", "05", "06"

                MsgBox("Problem encountered with record update." & vbNewLine & _
                       "The server returned the following message: " & strInfo, _
                       MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")

        End Select

        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()

        Me._IsProcessing = False

        RaiseEvent NotifyRecordUpdated()

    End Sub

#End Region

#Region "Delete an existing record"

    ''' <summary>
    ''' Blocks until DeleteDone, HandleTimeout or HandleError ends the request.
    ''' </summary>
    Protected Friend Sub Delete(ByRef UpdateSocket As TELTANORSocketProxy, ByVal RecordID As String)

        ' The record ID is padded with blanks or cut to exactly 12 characters, then prefixed with
        ' TELTANORClass.UserDiNo. For example, "A17" becomes "A17" followed by nine blanks.
        RecordID = TELTANORClass.UserDiNo & Microsoft.VisualBasic.Left(RecordID & Space(12), 12)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        Me._IsDeleting = True

        _mainForm.DisplayStatus("Processing Delete")

        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "05", "04", "00", "Y", RecordID))

        While Me._IsDeleting

            System.Windows.Forms.Application.DoEvents()

        End While

        While Me._IsProcessing

            System.Windows.Forms.Application.DoEvents()

        End While

    End Sub

    ''' <summary>
    ''' Both branches do the same clean-up and raise NotifyRecordDeleted, so the event fires on
    ''' success and on a server-reported failure alike; only the failure shows a MsgBox first.
    ''' </summary>
    Private Sub DeleteDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Me._IsProcessing = True
        Me._IsDeleting = False

        Select Case MH.strStatus
            Case "04", "05", "06"

                MsgBox("Problem encountered with record deletion." & vbNewLine & _
                       "The server returned the following message: " & strInfo, _
                       MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")

                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()

                Me._IsProcessing = False

                RaiseEvent NotifyRecordDeleted()
                Exit Select

            Case Else
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()

                Me._IsProcessing = False

                RaiseEvent NotifyRecordDeleted()
                Exit Select

        End Select

    End Sub

#End Region

End Class
