' Stores a string on a server under a key and reads it back, sending commands through a socket
' proxy with a settings record built from the key and a user name. A save sends an opening command
' with that record, then the string in chunks, then an empty closing command, and pumps the
' message loop until a reply or a timeout clears _IsSearching. A retrieve sends one request, and
' ProcessRetrieve gathers the reply pieces until status "03" or "04" ends the wait. The proxy and
' the wait flags are Shared, so every instance uses the same proxy and the same flags. The
' constructor must run first, because it sets the proxy that every method sends through.
Imports System.Runtime.InteropServices
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.SYSCTL

Public Class SerializedObjectSaver


    ''' <summary>
    ''' Shared, so each new instance replaces the proxy for all instances. Commands go through this
    ''' field, while the settings text is formatted with EntryPoint._MySocketProxy.ServerDataType, a
    ''' separate reference.
    ''' </summary>
    Private Shared _mySocketProxy As TELTANORSocketProxy
    ''' <summary>
    ''' True while a method waits. ProcessRetrieve clears it on status 03 or 04, and ProcessCommand,
    ''' HandleTimeout and the 5-second limit in the user-less save also clear it.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    ''' <summary>
    ''' Cleared alongside _IsSearching in ProcessCommand, HandleTimeout and the save time limit.
    ''' </summary>
    Private Shared _IsProcessing As Boolean

    Public __id As String


    ''' <summary>
    ''' Puts the shared callback EntryPoint._SCB into no-caching mode, clears its records and
    ''' suppresses status output; each retrieve and save repeats this setup before sending.
    ''' </summary>
    Public Sub New(ByRef pSearchSocket As TELTANORSocketProxy)

        _mySocketProxy = pSearchSocket

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        EntryPoint._SCB.ResetRecords()

        EntryPoint._SCB.SuppressStatus = True

    End Sub


    ''' <summary>
    ''' Collects reply text across ProcessRetrieve calls and is reset to Nothing when each retrieve
    ''' starts.
    ''' </summary>
    Private _returnString As String = Nothing
    ''' <summary>
    ''' Length the gathered reply is trimmed to on status 03. Zero or less gives "".
    ''' </summary>
    Private _returnStringLength As Integer = 0

    ''' <summary>
    ''' Builds a settings record for the current user with theKey as both section and key, and an
    ''' empty value. It sends that record as one command and blocks until ProcessRetrieve or
    ''' HandleTimeout clears _IsSearching. On status 04 or a timeout, whatever was gathered is
    ''' returned untrimmed, possibly Nothing.
    ''' </summary>
    Public Function RetrieveSerializedObject(ByVal theKey As String, ByVal noOfBytes As Integer) As String


        Dim MySettings As New D_SETTINGS(Nothing)

        Dim dataString As String

        Dim serverCommand As ServerCommandInfo

        _returnString = Nothing
        ' Used as a character count by Substring, so 10 keeps the first 10 characters of a longer
        ' reply.
        _returnStringLength = noOfBytes

        dataString = ""

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        EntryPoint._SCB.ResetRecords()

        EntryPoint._SCB.SuppressStatus = True

        MySettings.UserId = TELTANORClass.UserName

        MySettings.KeyUserId = TELTANORClass.UserName
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = TELTANORClass.UserName
        MySettings.Value = dataString

        ' Value was set to "" before formatting, so the request carries the key but no payload.
        dataString = MySettings.AsString(EntryPoint._MySocketProxy.ServerDataType)


        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")
        serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "01", "01", "Y", dataString)

        serverCommand.RecordSize = GetFixedLengthString(dataString.Length.ToString, 4, "0", False)

        ' Set before the handlers are attached and the command is sent, so a reply handled during
        ' the wait can end the loop.
        _IsSearching = True

        ' Removing before adding keeps ProcessRetrieve from being attached twice on repeated
        ' calls; removing a handler that is not attached does nothing.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        With _mySocketProxy
            .SendCommand(serverCommand)
        End With

        ' DoEvents lets the proxy callbacks run on this thread. This loop has no time limit of its
        ' own, so it ends only when a reply or NotifyServerTimeout clears the flag.
        Do Until _IsSearching = False
            Application.DoEvents()
        Loop

        ' Detached so later replies meant for other requests do not append to _returnString.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Return _returnString

    End Function

    ''' <summary>
    ''' Same exchange as the other overload, but userID fills every user field in place of
    ''' TELTANORClass.UserName.
    ''' </summary>
    Public Function RetrieveSerializedObject(ByVal userID As String, ByVal theKey As String, ByVal noOfBytes As Integer) As String


        Dim MySettings As New D_SETTINGS(Nothing)

        Dim dataString As String

        Dim serverCommand As ServerCommandInfo

        _returnString = Nothing
        _returnStringLength = noOfBytes

        dataString = ""

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        EntryPoint._SCB.ResetRecords()

        EntryPoint._SCB.SuppressStatus = True


        MySettings.UserId = userID

        MySettings.KeyUserId = userID
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = userID
        MySettings.Value = dataString

        dataString = MySettings.AsString(EntryPoint._MySocketProxy.ServerDataType)


        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")
        serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "01", "01", "Y", dataString)

        serverCommand.RecordSize = GetFixedLengthString(dataString.Length.ToString, 4, "0", False)

        _IsSearching = True

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        With _mySocketProxy
            .SendCommand(serverCommand)
        End With

        Do Until _IsSearching = False
            Application.DoEvents()
        Loop

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Return _returnString

    End Function


    ''' <summary>
    ''' Acts on MH.strStatus: "01" is ignored, "02" appends data, "03" trims and ends the wait, and
    ''' "04" ends the wait without trimming.
    ''' </summary>
    Private Sub ProcessRetrieve(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)


        Select Case MH.strStatus

            Case "01"

            Case "02"

                Dim ReadLength As Integer

                ' Record count times record size gives the usable length of strInfo; for example,
                ' "3" records of "100" take 300 characters. If strInfo is shorter, Substring
                ' throws and the empty Catch drops that piece.
                ReadLength = CInt(MH.strNum_Recs) * CInt(MH.strRec_Size)

                Try
                    _returnString &= strInfo.Substring(0, ReadLength)
                Catch e As System.Exception
                End Try

            Case "03"

                Try
                    ' With 300 characters gathered and 250 requested, the first 250 are kept. If
                    ' 400 were requested, Substring throws and the Catch leaves all 300 untrimmed.
                    If _returnStringLength > 0 AndAlso _returnString IsNot Nothing Then
                        _returnString = _returnString.Substring(0, _returnStringLength)
                    Else
                        ' When nothing was gathered or the length is not positive, the caller gets
                        ' "" rather than Nothing.
                        _returnString = ""
                    End If
                Catch e As System.Exception
                End Try
                _IsSearching = False

            Case "04"

                _IsSearching = False

        End Select

    End Sub


    ''' <summary>
    ''' Opens the exchange with InitSocketConnection and splits theString into chunks. Each chunk is
    ''' sent as an "08","02","02" command, followed by an empty "03" command, and the method then
    ''' waits for ProcessCommand or HandleTimeout for about 5 seconds at most.
    ''' </summary>
    Public Sub SaveSerializedObject(ByVal theKey As String, ByVal theString As String)

        InitSocketConnection(theKey)

        Dim MySettings As New D_SETTINGS(Nothing)

        ' 8000 has four digits, so a chunk of at most this size has a length that fits the
        ' 4-character RecordSize field.
        Dim maxLength As Integer = 8000

        Dim ar() As String = SplitStringIntoFixedSizeStringArray(theString, maxLength)
        Dim segment As String

        ' InitSocketConnection has already sent its opening command, so an empty split returns
        ' with that command sent and nothing after it.
        If ar Is Nothing Then Exit Sub
        If ar.Length <= 0 Then Exit Sub

        segment = Nothing

        Dim elapsed As TimeSpan
        Dim serverCommand As ServerCommandInfo

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        MySettings.UserId = TELTANORClass.UserName

        MySettings.KeyUserId = TELTANORClass.UserName
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = TELTANORClass.UserName
        MySettings.Value = theString


        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")
        serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "02", "Y", segment)


        Dim time As Date
        Dim s As String

        ' Chunks go out back to back with no wait between them. The handlers attached by
        ' InitSocketConnection stay attached during this loop.
        For Each s In ar

            segment = s

            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "02", "Y", segment)
            serverCommand.RecordSize = GetFixedLengthString(s.Length.ToString, 4, "0", False)

            With _mySocketProxy
                .SendCommand(serverCommand)
            End With

        Next

        ' Set only after the chunks are sent, so a ProcessCommand run that cleared the flag
        ' earlier does not end the final wait.
        _IsSearching = True

        segment = ""

        ' ProcessCommand detaches itself on its first call, so both handlers are attached again
        ' before the closing command.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        With _mySocketProxy
            ' The closing command carries an empty segment, so its RecordSize is built from a
            ' length of 0.
            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "03", "Y", segment)
            serverCommand.RecordSize = GetFixedLengthString(segment.Length.ToString, 4, "0", False)
            .SendCommand(serverCommand)
        End With

        time = Now : elapsed = Now - time

        Do Until _IsSearching = False

            Application.DoEvents()

            elapsed = Now - time

            ' After 5 seconds without a reply the wait ends anyway, and the method returns with no
            ' sign of whether the server answered.
            If elapsed.TotalSeconds >= 5 Then
                _IsSearching = False
                _IsProcessing = False
            End If

        Loop

        ' If ProcessCommand already removed these handlers, these calls find nothing to remove.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Casts the proxy's callback to MySocketCallBack and reads its handler count. Returns -1 if
    ''' the cast or the read throws, for example when MyCallBack is another type or Nothing.
    ''' </summary>
    Private Function CallbackHandlerCount(ByVal SockProxy As TELTANORSocketProxy) As Integer

        Dim MyCB As MySocketCallBack

        Try
            MyCB = CType(SockProxy.MyCallBack, MySocketCallBack)
            Return MyCB.CallbackNotifyProcessCommandEventHandlerCount
        Catch ex As Exception
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Same sequence as the user-less save, with userID in every user field, but the final wait has
    ''' no 5-second limit and ends only through ProcessCommand or HandleTimeout.
    ''' </summary>
    Public Sub SaveSerializedObject(ByVal userID As String, ByVal theKey As String, ByVal theString As String)

        InitSocketConnection(userID, theKey)

        Dim MySettings As New D_SETTINGS(Nothing)

        Dim maxLength As Integer = 8000

        Dim ar() As String = SplitStringIntoFixedSizeStringArray(theString, maxLength)
        Dim segment As String

        If ar Is Nothing Then Exit Sub
        If ar.Length < 0 Then Exit Sub

        segment = Nothing

        Dim serverCommand As ServerCommandInfo

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        MySettings.UserId = userID

        MySettings.KeyUserId = userID
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = userID
        MySettings.Value = theString


        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")
        serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "02", "Y", segment)

        Dim s As String

        For Each s In ar

            segment = s

            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "02", "Y", segment)
            serverCommand.RecordSize = GetFixedLengthString(s.Length.ToString, 4, "0", False)

            With _mySocketProxy
                .SendCommand(serverCommand)
            End With

        Next

        _IsSearching = True

        segment = ""

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        With _mySocketProxy
            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "03", "Y", segment)
            serverCommand.RecordSize = GetFixedLengthString(segment.Length.ToString, 4, "0", False)
            .SendCommand(serverCommand)
        End With


        Do Until _IsSearching = False
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Attaches ProcessCommand and HandleTimeout, then sends an "08","02","01" command carrying the
    ''' settings record for the current user and key with an empty value. It does not wait, so the
    ''' reply may arrive while the chunks are being sent.
    ''' </summary>
    Private Sub InitSocketConnection(ByVal theKey As String)

        Dim MySettings As New D_SETTINGS(Nothing)
        Dim dataString As String

        Dim serverCommand As ServerCommandInfo

        MySettings.UserId = TELTANORClass.UserName

        MySettings.KeyUserId = TELTANORClass.UserName
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = TELTANORClass.UserName
        MySettings.Value = ""

        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        dataString = MySettings.AsString(EntryPoint._MySocketProxy.ServerDataType)

        With _mySocketProxy
            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "01", "Y", dataString)
            serverCommand.RecordSize = GetFixedLengthString(dataString.Length.ToString, 4, "0", False)
            .SendCommand(serverCommand)
        End With

    End Sub

    ''' <summary>
    ''' Same opening command as the other overload, with userID in every user field.
    ''' </summary>
    Private Sub InitSocketConnection(ByVal userID As String, ByVal theKey As String)

        Dim MySettings As New D_SETTINGS(Nothing)
        Dim dataString As String

        Dim serverCommand As ServerCommandInfo

        MySettings.UserId = userID

        MySettings.KeyUserId = userID
        MySettings.KeyAppId = "QHRE"
        MySettings.KeyModId = "HRCART"
        MySettings.KeySection = theKey
        MySettings.KeyKey = theKey

        MySettings.SeAppId = "QHRE"
        MySettings.SeModId = "HRCART"
        MySettings.SeSection = theKey
        MySettings.SeUserId = userID
        MySettings.Value = ""

        _mySocketProxy.TaskInfo = New ServerTaskInfo("QHRE", "PROSET", "GENERAL")

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        dataString = MySettings.AsString(EntryPoint._MySocketProxy.ServerDataType)

        With _mySocketProxy
            serverCommand = New ServerCommandInfo(_mySocketProxy.TaskInfo, "08", "02", "01", "Y", dataString)
            serverCommand.RecordSize = GetFixedLengthString(dataString.Length.ToString, 4, "0", False)
            .SendCommand(serverCommand)
        End With

    End Sub

    ''' <summary>
    ''' Shared, so AddressOf from any instance names the same target and RemoveHandler matches it.
    ''' Ends any save wait on the first reply, whatever its status, without reading MH or strInfo.
    ''' It then detaches itself so later replies in the same exchange do not run it.
    ''' </summary>
    Protected Friend Shared Sub ProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCommand
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = False
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Ends whichever wait is active, retrieve or save, and shows a status message on the main
    ''' form. It stays attached; each caller removes it after its own loop.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        _IsSearching = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

End Class
