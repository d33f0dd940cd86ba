' Sends search and update commands for D_RET_MASTER records to a server through a socket proxy and
' reports the outcome through events. GetRecords and Update each hook handlers on the shared
' callback object EntryPoint._SCB, send one command, then spin on Application.DoEvents until a
' callback clears the busy flags. ProcessRecords or UpdateDone handles the reply. HandleTimeout
' and HandleError unhook whichever handler is active and reset the busy flags so the wait loops
' end. Search results are kept as fixed-width strings in a Collection exposed by
' Requested_RetMaster.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports System.Text

Public Class RetMaster

    ''' <summary>
    ''' Search key sent to the server; ToString builds the fixed 34-character request body from it.
    ''' </summary>
    Public Structure RetMasterSearchParms
        Implements IComparable(Of RetMasterSearchParms)
        Dim District As String
        Dim SSN As String
        Dim Status As String
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder

            ' The district is zero-filled on the left and cut to its last three characters, the
            ' SSN is space-filled or cut to 9, and the status to 2, followed by 20 spaces:
            ' 3+9+2+20 = 34. Example: District "7", SSN "123", Status "A" gives "007", then "123"
            ' plus six spaces, then "A" plus one space, then the 20 spaces.
            sb.Append(Right("000" & District, 3))
            sb.Append(Left(SSN & Space(9), 9))
            sb.Append(Left(Status & Space(2), 2))
            sb.Append(Space(20))
            Return sb.ToString
        End Function

        Public Function CompareTo(ByVal other As RetMasterSearchParms) As Integer Implements System.IComparable(Of RetMasterSearchParms).CompareTo
            Return 0
        End Function
    End Structure
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsAdding As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _SearchParms As RetMasterSearchParms
    ''' <summary>
    ''' Holds the last search result as raw fixed-width record strings; GetRecords replaces it with
    ''' a new Collection at the start of each search.
    ''' </summary>
    Private _RetMasterData As Collection
    Public Structure RetMasterData
        Dim RetMaster As D_RET_MASTER
    End Structure

    Private _IsGettingRecords As Boolean = False
    Public Property SearchParms() As RetMasterSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal value As RetMasterSearchParms)
            _SearchParms = value
        End Set
    End Property
    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property
    Public ReadOnly Property Requested_RetMaster() As Collection
        Get
            Return _RetMasterData
        End Get
    End Property
    ''' <summary>
    ''' Cuts every string in A into consecutive pieces of length L and gathers them into one flat
    ''' array in input order. Example: two 200-character strings with L = 100 yield four elements.
    ''' Returns Nothing when no piece is produced.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()

        Dim B As String
        Dim C As Integer
        Dim i, j, K, Y As Integer
        Dim retarray() As String = Nothing
        C = 0

        For i = LBound(A) To UBound(A)
            Y = 1
            ' The division is floating point and is rounded when stored in the Integer, so the
            ' piece count is exact only when each string length is a multiple of L.
            K = A(i).Length / L

            For j = 0 To K - 1
                C = C + 1
                ReDim Preserve retarray(C - 1)
                B = Mid$(A(i), Y, L)
                retarray(C - 1) = Mid$(A(i), Y, L)
                Y = Y + L
            Next
        Next

        Return retarray

    End Function
    ''' <summary>
    ''' Runs when the server does not answer in time. Unhooks the receive handler for the current
    ''' operation plus the timeout and error handlers, then clears the busy flags so the DoEvents
    ''' loops in GetRecords or Update exit.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        'server has not responded in predefined period of time so notify user
        If _IsGettingRecords = True Then
            ' Failures while unhooking are ignored so the flags below are still reset.
            Try
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            Catch ex As Exception

            End Try
        ElseIf _IsUpdating = True Then
            Try
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
            Catch ex As Exception

            End Try
        End If
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception

        End Try
        _IsSearching = False
        _IsGettingRecords = False
        _IsUpdating = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("RetMaster.HandleTimeout: Server timed out")
    End Sub
    ''' <summary>
    ''' Same cleanup as HandleTimeout, but for an error reported by the server; the error number and
    ''' description are shown in the status bar.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)

        If _IsGettingRecords = True Then
            Try
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            Catch ex As Exception

            End Try
        ElseIf _IsUpdating = True Then
            Try
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
            Catch ex As Exception

            End Try
        End If
        Try
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        _IsGettingRecords = False
        EntryPoint._mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)
    End Sub
    Public Event NotifyGetRecordsDone()
    Public Event NotifyRecordAdded()
    Public Event NotifyRecordUpdated(ByVal UpdateStatus As String, ByVal msg As String)
    Dim _UpdateSucceeded As Boolean = False
    Dim _UpdateStatus As String = ""
    Dim _UpdateInfo As String = ""
    ''' <summary>
    ''' Sends one record update and blocks, pumping the message loop, until UpdateDone,
    ''' HandleTimeout or HandleError clears _IsUpdating. It then raises NotifyRecordUpdated with the
    ''' server status and trimmed message. After a timeout or error both are empty strings, since
    ''' only UpdateDone sets them.
    ''' </summary>
    Protected Friend Sub Update(ByRef UpdateSocket As TELTANORSocketProxy, ByVal dist As String, ByVal ssn As String, _
                                ByVal retmstr As D_RET_MASTER)

        Dim sci As ServerCommandInfo
        Dim sti As ServerTaskInfo
        Dim size As Integer = D_RET_MASTER.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ' Removing before adding keeps each handler subscribed once, even if an earlier call left
        ' it attached.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsUpdating = True
        _UpdateSucceeded = False
        _UpdateStatus = ""
        _UpdateInfo = ""
        EntryPoint._mainForm.DisplayStatus("Processing Update")
        ' Request body: district and SSN exactly as passed, with no padding, then 20 spaces, then
        ' the record text padded with spaces or cut to exactly size characters. Example: if size
        ' were 100 and the record string 90 characters long, 10 spaces would be added.
        Dim sendstr As String = dist & ssn & Space(20)
        sendstr = sendstr & Left(retmstr.AsString(EntryPoint._MySocketProxy.ServerDataType) & Space(size), size)
        sti = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        sci = New ServerCommandInfo(sti, "04", "01", "00", "Y", sendstr)
        UpdateSocket.SendCommand(sti, sci)
        Do While _IsUpdating = True
            Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop
        RaiseEvent NotifyRecordUpdated(_UpdateStatus, Trim(_UpdateInfo))
    End Sub

    ''' <summary>
    ''' Reply handler for Update. Unhooks all three handlers so a later reply or timeout cannot
    ''' reach this operation, and saves the status and message that Update reports.
    ''' </summary>
    Private Sub UpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                              ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _UpdateStatus = MH.strStatus
        _UpdateInfo = strInfo
        Select Case MH.strStatus
            ' Statuses 04, 05 and 06 count as failure and are shown to the user in a message box;
            ' any other status counts as success and sets _UpdateSucceeded.
            Case "04", "05", "06"
                MsgBox("Problem encountered with record update." & vbCrLf & _
                       "The server returned the following message: " & strInfo, _
                       MsgBoxStyle.Exclamation, _
                       TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
                EntryPoint._mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                _IsUpdating = False
            Case Else
                _IsProcessing = True
                _IsUpdating = False
                EntryPoint._mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                _UpdateSucceeded = True
        End Select
    End Sub
    ''' <summary>
    ''' Runs a search with SearchParms and blocks until the reply is processed, then raises
    ''' NotifyGetRecordsDone and closes the progress display. The record cache in EntryPoint._SCB is
    ''' switched to caching mode and emptied first, so ProcessRecords reads only this reply.
    ''' </summary>
    Protected Friend Sub GetRecords(ByRef GetSocket As TELTANORSocketProxy)
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        _RetMasterData = New Collection
        ' A non-blank SSN that is not numeric skips the server request. Control jumps to label 10,
        ' so NotifyGetRecordsDone still fires, with an empty collection.
        If Trim(SearchParms.SSN) <> "" Then
            If Not IsNumeric(SearchParms.SSN) Then
                _IsGettingRecords = False
                _IsProcessing = False
                GoTo 10
            End If
        End If

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError

        _IsGettingRecords = True
        _IsProcessing = False
        Dim st_retmstr As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sci As New ServerCommandInfo(st_retmstr, "03", "01", "00", "N", SearchParms.ToString)
        With GetSocket
            .SendCommand(st_retmstr, sci)
        End With
        ' The first loop ends when ProcessRecords, HandleTimeout or HandleError clears
        ' _IsGettingRecords; the second waits while ProcessRecords fills the collection.
        Do While _IsGettingRecords = True
            Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop
10:

        RaiseEvent NotifyGetRecordsDone()
        TELTANORGlobal.CloseProgress()
    End Sub
    ''' <summary>
    ''' Reply handler for GetRecords. Reads every cached reply string, splits them into pieces of
    ''' the D_RET_MASTER size, and stores each piece as one entry in the collection.
    ''' </summary>
    Protected Friend Sub ProcessRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                  ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' _IsProcessing is set before _IsGettingRecords is cleared, so the second wait loop in
        ' GetRecords still has something to wait for as soon as the first one ends.
        _IsProcessing = True
        _IsGettingRecords = False
        Dim Tmp() As String
        Dim arr As String() = EntryPoint._SCB.Records

        ' An empty first cache slot means no data came back, so the collection is left empty.
        If arr(LBound(arr)) Is Nothing = True Then
            _IsProcessing = False
            Exit Sub
        End If

        Tmp = modGlobal.SplitRecords(arr, D_RET_MASTER.GetSize(EntryPoint._MySocketProxy.ServerDataType))

        _RetMasterData.Clear()
        Dim i As Integer
        For i = LBound(Tmp) To UBound(Tmp)
            ' Pumping messages per item keeps the UI responsive while a long result is loaded.
            Application.DoEvents()
            _RetMasterData.Add(Tmp(i))
        Next i
        _IsProcessing = False

    End Sub
End Class
