' Fetches M_TRANS_CTL records from a server and sends status updates for them, using fixed-width
' request strings built from the two search-parameter structures. Each operation first attaches
' handlers to the receive-complete, timeout and error events of _SCB. It then sends one command
' through SendCommand and pumps the Windows message loop with DoEvents until a callback clears the
' matching busy flag. The receive callbacks detach all three handlers and parse _SCB.Records into
' _MTransCtlData or _MTransCtlMultipleData; updates report through NotifyRecordUpdated instead.
' HandleTimeout and HandleError reset every flag so that any waiting loop ends. The busy flags are
' shared between the waiting loops and the callbacks, and each operation sets its flag before
' sending.
Option Explicit On
Imports System.Math
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class MTransCtl
#Region " Class Variables "
    Private _IsSearching As Boolean = False
    ''' <summary>
    ''' Keeps Update in its first wait loop; UpdateDone, HandleTimeout and HandleError are what
    ''' clear it.
    ''' </summary>
    Private _IsUpdating As Boolean = False
    Private _IsAdding As Boolean = False
    ''' <summary>
    ''' Set to True by a callback while it is still working on a reply, and it holds the caller in
    ''' its second wait loop until that work finishes.
    ''' </summary>
    Private _IsProcessing As Boolean = False
#End Region

#Region "Class Functions"
    ''' <summary>
    ''' The numeric value goes into requests as a two-digit code, so STRS is sent as 01 and PERS as
    ''' 02.
    ''' </summary>
    Enum eRetirementSystem
        STRS = 1
        PERS = 2
    End Enum

    Public Structure MTransCtlSearchParms
        Implements IComparable(Of MTransCtlSearchParms)

        Public RetirementSystem As eRetirementSystem
        Public Year As String
        Public Month As String
#Region "MoreCriteria"
        ''' <summary>
        ''' Builds the single-record request: a 2-character system code, the year, a 2-character
        ''' month and 20 spaces of filler. For example, STRS with Year 2023 and Month 7 gives
        ''' 01202307 followed by 20 spaces. Right keeps only the last two characters, so a month of
        ''' 7 becomes 07 and 12 stays 12. Year must be set, because its Length is read before
        ''' anything else is done with it.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder
            Dim item As String

            'Retirement_System Char 2 
            item = Right("00" & CInt(RetirementSystem), 2)
            sb.Append(item)
            'year
            If Year.Length < 4 Then
                ' A year shorter than four characters is expanded by CoreRoutines.getFullYear
                ' before it is appended.
                Year = CoreRoutines.getFullYear(Year)
            End If
            item = Year
            sb.Append(item)

            'Month
            item = Right("00" & Month, 2)
            sb.Append(item)

            item = Space(20) 'filler2
            sb.Append(item)

            Return sb.ToString
        End Function

        Public Function CompareTo(ByVal other As MTransCtlSearchParms) As Integer Implements IComparable(Of MTransCtlSearchParms).CompareTo
            ' Every pair of instances compares as equal.
            Return 0
        End Function
#End Region  'Compare
    End Structure

    Public Structure MTransCtlSearchMultipleParms
        Public RetirementSystem As eRetirementSystem
        Public Year As String
        Public Month As String
        Public Status As String
        Public DateOpenStartValue As Date
        Public DateOpenEndValue As Date
        Public DateClosedStartValue As Date
        Public DateClosedEndValue As Date
        Public DateReopenedStartValue As Date
        Public DateReopenedEndValue As Date

        ''' <summary>
        ''' Builds the multi-record search request, where any field that is not usable is sent as
        ''' blanks of the same width. The layout is 2 characters of system code, 4 of year, 2 of
        ''' month, 2 of status, six 8-character dates and 20 of filler, which is the 78 characters
        ''' reserved for the builder.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder(78)
            Dim item As String
            If IsNumeric(RetirementSystem) Then
                item = Right("00" & CInt(RetirementSystem), 2)
            Else
                item = Space(2)
            End If
            sb.Append(item)
            'Year
            If IsNumeric(Year) Then
                If Year.Length < 4 Then
                    Year = CoreRoutines.getFullYear(Year)
                End If
                item = Year
            Else
                item = Space(4)
            End If
            sb.Append(item)
            If IsNumeric(Month) Then
                item = Right("00" & Month, 2)
            Else
                item = Space(2)
            End If
            sb.Append(item)
            ' Status is trimmed and upper-cased before the test, so an input of " o" is sent as O
            ' followed by one space; anything other than O, C or R becomes two blanks.
            If Trim(UCase(Status)) = "O" OrElse Trim(UCase(Status)) = "C" OrElse Trim(UCase(Status)) = "R" Then
                item = Trim(UCase(Status)) & Space(1)
            Else
                item = Space(2)
            End If
            sb.Append(item)
            'date oepn start
            If Not isZeroDate(DateOpenStartValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateOpenStartValue))
            Else
                sb.Append(Space(8))
            End If
            'Date Open End Value
            If Not isZeroDate(DateOpenEndValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateOpenEndValue))
            Else
                sb.Append(Space(8))
            End If
            'Date_Closed_ST_Value
            If Not isZeroDate(DateClosedStartValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateClosedStartValue))
            Else
                sb.Append(Space(8))
            End If
            'Date_Closed_End_Value
            If Not isZeroDate(DateClosedEndValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateClosedEndValue))
            Else
                sb.Append(Space(8))
            End If
            'Date_Reopened_ST_value
            If Not isZeroDate(DateReopenedStartValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateReopenedStartValue))
            Else
                sb.Append(Space(8))
            End If
            'Date_Reopened_End_value
            If Not isZeroDate(DateReopenedEndValue) Then
                sb.Append(getCCYYMMDDStringFromDate(DateReopenedEndValue))
            Else
                sb.Append(Space(8))
            End If
            sb.Append(Space(20)) 'FILLER
            Return sb.ToString
        End Function
    End Structure

    ''' <summary>
    ''' Cuts every string in A into consecutive pieces of length L and returns all the pieces in one
    ''' array, in input order. For example, a 56-character string with L of 28 yields two entries. B
    ''' grows by one slot per piece, and it stays Nothing if no piece is produced.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Dim i As Integer = 0
        Dim k As Integer
        Dim k0, k1 As Integer, B() As String = Nothing, C As String
        Dim j As Integer

        For k0 = LBound(A) To UBound(A)
            k = 1
            ' The piece count comes from the string length divided by L, and the division result
            ' is converted to Integer on assignment.
            k1 = A(k0).Length / L
            For j = 0 To k1 - 1
                i = i + 1
                ReDim Preserve B(i - 1)
                C = Mid(A(k0), k, L)
                B(i - 1) = Mid(A(k0), k, L)
                k = k + L
            Next
        Next k0

        Return B

    End Function
#End Region

#Region "Class Properties and Events"
    ''' <summary>
    ''' Raised by GetRecords and GetMultipleRecords once their waits end, whether the request
    ''' succeeded, failed, timed out or was cancelled.
    ''' </summary>
    Public Event NotifyGetRecordsDone()
    ''' <summary>
    ''' On the success path the flag is True with an empty message; every other outcome passes False
    ''' with the server's text.
    ''' </summary>
    Public Event NotifyRecordUpdated(ByVal success As Boolean, ByVal msg As String)
    Public Event NotifyRecordAdded()
    Public Event DisplayStatusMessage(ByVal msg As String)

    ''' <summary>
    ''' GetRecords sends the ToString of this value as its payload, so it must be filled in before
    ''' that call.
    ''' </summary>
    Public Property SearchParms As MTransCtlSearchParms
    Public Property SearchMultipleParms As MTransCtlSearchMultipleParms


    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property

    Public ReadOnly Property Requested_MTransCtl As RETSYS.M_TRANS_CTL
        Get
            Return _MTransCtlData
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until a multi-record reply has been parsed, because GetMultipleRecords clears
    ''' it before sending.
    ''' </summary>
    Public ReadOnly Property Requested_MTransCtlMultipleData() As RETSYS.M_TRANS_CTL()
        Get
            Return _MTransCtlMultipleData
        End Get
    End Property

#End Region

#Region "Class Methods"

#Region "updates"
    ''' <summary>
    ''' Ends whichever wait is in progress when the server times out. It detaches the receive
    ''' handler that the current flags point to, along with the timeout and error handlers, and
    ''' ignores any exception from those removals. It then clears every flag, so the DoEvents loops
    ''' in Update, GetRecords and GetMultipleRecords all exit.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            If _IsGettingRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            End If
        Catch ex As Exception
        End Try
        Try
            If _IsGettingMultipleRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMultipleRecords
            ElseIf _IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try

        _IsSearching = False
        _IsGettingRecords = False
        _IsUpdating = False
        _IsProcessing = False
        _IsGettingMultipleRecords = False
        _mainForm.DisplayStatus("Server timed out")

    End Sub


    ''' <summary>
    ''' Mirrors HandleTimeout for server errors. It detaches the active handlers, clears all flags
    ''' so that the waiting caller returns, and shows the error number and description on the main
    ''' form.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)
        Try
            If _IsGettingRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            End If
        Catch ex As Exception
        End Try
        Try
            If _IsGettingMultipleRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMultipleRecords
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        _IsGettingRecords = False
        _IsGettingMultipleRecords = False
        _mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)
    End Sub


    ''' <summary>
    ''' Sends an update for one record and blocks, while still pumping UI messages, until UpdateDone
    ''' or a timeout or error handler clears the flags. The payload is the system, year, month and
    ''' status fields joined as they are, plus 20 spaces, so the field widths come from the values
    ''' in mtc.
    ''' </summary>
    Protected Friend Sub Update(ByRef UpdateSocket As TELTANORSocketProxy,
                                ByVal mtc As RETSYS.M_TRANS_CTL)
        AddHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        ' Set before sending, so that a reply handled during SendCommand still ends the wait
        ' below.
        _IsUpdating = True
        _mainForm.DisplayStatus("Processing MTransCtl Update")

        Dim mTcUpdateString As String = mtc.MtcRetSystem & mtc.MtcRepYear & mtc.MtcRepMonth &
                                            mtc.MtcStatus &
                                            Microsoft.VisualBasic.Space(20)
        SendCommand("MTransCtl.Update", UpdateSocket, UpdateSocket.TaskInfo, New ServerCommandInfo(UpdateSocket.TaskInfo, "07", "01", "00", "Y", mTcUpdateString))
        While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        End While

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub


    ''' <summary>
    ''' Handles the server's reply to an update and chooses the outcome by the header status code.
    ''' It detaches all three handlers first, so that a later event does not enter this method
    ''' again.
    ''' </summary>
    Private Sub UpdateDone(ByVal sender As Object,
                           ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                           ByVal strInfo As String,
                           ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Select Case MH.strStatus
            Case "03"
                'completed successfully
                _IsProcessing = True
                _IsUpdating = False
                Try
                    If _TransCtlFormIsLoaded Then _TransCtlForm.DisplayStatus("Requested action completed successfully.")
                Catch ex As Exception
                End Try

                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordUpdated(True, "")
            Case "04"
                ' completed with warning
                _IsProcessing = True
                _IsUpdating = False
                Try
                    If _TransCtlFormIsLoaded Then _TransCtlForm.DisplayStatus(strInfo)
                Catch ex As Exception
                End Try
                _mainForm.DisplayStatus(strInfo)
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordUpdated(False, strInfo)
            Case "05", "06"
                ' partial or completed with error
                _IsProcessing = True
                _IsUpdating = False
                ' Only the partial and error codes interrupt the user with a message box; a
                ' warning is shown as status text only.
                MsgBox("Problem encountered with record update." & Chr(13) & Chr(10) & "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
                If _TransCtlFormIsLoaded Then _TransCtlForm.DisplayStatus(strInfo)
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordUpdated(False, strInfo)
            ' Any other status is reported as a failure without touching _IsProcessing.
            Case Else
                _IsUpdating = False
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordUpdated(False, strInfo)
        End Select

    End Sub

#End Region

#Region "get recs"

    ''' <summary>
    ''' Releases the wait in GetRecords; that method then still raises NotifyGetRecordsDone, with
    ''' _MTransCtlData holding whatever it held at the time.
    ''' </summary>
    Public Sub CancelGetRecords()
        _IsProcessing = False
        _IsGettingRecords = False
    End Sub
    ''' <summary>
    ''' Replaced with a new, empty record at the start of each GetRecords call, so an empty or
    ''' failed reply leaves that empty record rather than an earlier result.
    ''' </summary>
    Dim _MTransCtlData As RETSYS.M_TRANS_CTL
    Dim _IsGettingRecords As Boolean = False
    ''' <summary>
    ''' Requests one record matching SearchParms with command 03, option 04, and waits until
    ''' ProcessRecords or a timeout or error handler clears the flags. Each handler is removed
    ''' before it is added again, so a handler left over from an earlier call is not attached twice
    ''' and the callback does not run twice.
    ''' </summary>
    Protected Friend Sub GetRecords(ByRef GetSocket As TELTANORSocketProxy)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' Records are cached on _SCB and cleared here, so ProcessRecords reads only the rows from
        ' this request.
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _MTransCtlData = New RETSYS.M_TRANS_CTL
        _IsGettingRecords = True

        Dim S As String = Me.SearchParms.ToString
        With GetSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        End With
        SendCommand("MTransCtl.GetRecords", GetSocket, GetSocket.TaskInfo, New ServerCommandInfo(GetSocket.TaskInfo, "03", "04", "00", "N", S))
        While _IsGettingRecords
            System.Windows.Forms.Application.DoEvents()
        End While

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        RaiseEvent NotifyGetRecordsDone()
    End Sub
    ''' <summary>
    ''' Acts only on a reply whose command is 03 and option is 04; any other reply leaves the
    ''' handlers attached and GetRecords still waiting.
    ''' </summary>
    Protected Friend Sub ProcessRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "03" Then
            ' get record or RetServ History record
            If MH.strOption = "04" Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

                ' Set flags so that only one receive event is processed (probably not required - just a precaution)
                _IsProcessing = True
                _IsGettingRecords = False

                Dim results As String() = _SCB.Records
                ' A reply with no first record closes the progress display and leaves
                ' _MTransCtlData as the empty record created in GetRecords.
                If results(LBound(results)) Is Nothing Then
                    TELTANORGlobal.CloseProgress()
                    _IsProcessing = False
                    Exit Sub
                End If
                'at this time all the results the same
                _MTransCtlData = _MTransCtlData.FromString(results(0), _MySocketProxy.ServerDataType)
                _IsProcessing = False


            End If
        End If
    End Sub

    'used when expecting more than one record
    Dim _MTransCtlMultipleData As RETSYS.M_TRANS_CTL()
    Dim _IsGettingMultipleRecords As Boolean = False
    ''' <summary>
    ''' The multi-record form of GetRecords: it sends SearchMultipleParms with command 03, option
    ''' 05, and follows the same handler, flag and wait sequence.
    ''' </summary>
    Protected Friend Sub GetMultipleRecords(ByRef GetSocket As TELTANORSocketProxy)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMultipleRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMultipleRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _MTransCtlMultipleData = Nothing
        _IsGettingMultipleRecords = True

        Dim S As String = Me.SearchMultipleParms.ToString
        With GetSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        End With
        SendCommand("MTransCtl.GetMultipleRecords", GetSocket, GetSocket.TaskInfo, New ServerCommandInfo(GetSocket.TaskInfo, "03", "05", "00", "N", S))
        While _IsGettingMultipleRecords
            System.Windows.Forms.Application.DoEvents()
        End While

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        RaiseEvent NotifyGetRecordsDone()
    End Sub

    ''' <summary>
    ''' Parses a multi-record reply into _MTransCtlMultipleData. The record width is taken from
    ''' M_TRANS_CTL.GetSize for the server data type, and the cached strings are split into pieces
    ''' of that width. The array is then sized to the number of pieces, and each piece is converted
    ''' with FromString in order, with i starting at 0.
    ''' </summary>
    Protected Friend Sub ProcessMultipleRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim s As Integer
        If MH.strCmd = "03" Then
            ' get record or RetServ History record
            If MH.strOption = "05" Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMultipleRecords
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

                ' Set flags so that only one receive event is processed (probably not required - just a precaution)
                _IsProcessing = True
                _IsGettingMultipleRecords = False

                Dim results As String() = _SCB.Records
                ' A reply with no first record ends processing and leaves _MTransCtlMultipleData
                ' as Nothing.
                If results(LBound(results)) Is Nothing Then
                    TELTANORGlobal.CloseProgress()
                    _IsProcessing = False
                    Exit Sub
                End If
                s = RETSYS.M_TRANS_CTL.GetSize(_MySocketProxy.ServerDataType)
                Dim strTmp As String() = modGlobal.SplitRecords(results, s)
                ReDim _MTransCtlMultipleData(strTmp.Length - 1)
                Dim t As RETSYS.M_TRANS_CTL
                Dim sTmp As String, i As Integer
                For Each sTmp In strTmp
                    t = _MTransCtlData.FromString(sTmp, _MySocketProxy.ServerDataType)
                    _MTransCtlMultipleData(i) = t
                    i += 1
                Next
                _IsProcessing = False


            End If
        End If

    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Holds a single M_TRANS_CTL record as the only field of its own structure.
    ''' </summary>
    Public Structure MTransCtlData
        Public MTransCtl As RETSYS.M_TRANS_CTL
    End Structure

End Class
