' Sends one command to a server through a socket proxy and blocks the calling UI thread until a
' reply or a timeout ends the wait. A MESSAGE_COMMAND, given to the constructor or to
' SetServerCommand, fills the fields that name the task, the command and option codes, the request
' text and the pass and fail status codes. ExecuteQueryCommand and ExecuteNonQueryCommand attach a
' reply handler and HandleTimeout to _SCB, send, and then pump window messages until a handler
' clears _IsProcessing. ProcessData or ProcessStatus then decides the result from the reply's
' status code, and only a pass reply to ExecuteQueryCommand yields records.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace DataManager
Public Class DataManager

    Private _Application As String
    Private _Module As String
    Private _Task As String
    Private _SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Private _RequestBuffer As String
    Private _MessageCommand As String
    Private _MessageOption As String
    ''' <summary>
    ''' The reply handlers compare strStatus exactly against these two fields. A matching reply with
    ''' any other status still ends the wait, and the call then reports success.
    ''' </summary>
    Private _MessageStatusPass As String
    Private _MessageStatusFail As String
    ''' <summary>
    ''' Passed to SplitRecords when a pass reply is split into records.
    ''' </summary>
    Private _RecordSize As Integer

    Private _MC As MESSAGE_COMMAND
    Private _DataRecords() As String
    ''' <summary>
    ''' _IsProcessing is the only guard against overlapping sends on this instance. It is set just
    ''' before sending and cleared in the Finally of ProcessData, ProcessStatus or HandleTimeout,
    ''' and clearing it is what ends the wait loops.
    ''' </summary>
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Reset to False before each send. It is set True by a fail status, by an exception while
    ''' handling the reply, or by a timeout, and the execute methods return its negation.
    ''' </summary>
    Private _Error As Boolean

    ''' <summary>
    ''' SearchSocket must still be assigned before either execute method runs, since both
    ''' dereference it.
    ''' </summary>
    Public Sub New()
        _Application = "HRE"
        _Module = "HRPPMN"
        _Task = "GENERAL"
        _SearchSocket = Nothing
        _RequestBuffer = ""
        _RecordSize = 0
        _MessageCommand = ""
        _MessageOption = ""
        _MessageStatusPass = "03"
        _MessageStatusFail = "04"
    End Sub

    Public Sub New(ByVal command As MESSAGE_COMMAND)
        PrepareServerCommand(command)

    End Sub

    ''' <summary>
    ''' Application, Module, Task and the status codes fall back to the same defaults as the
    ''' parameterless constructor when they are Nothing. RequestBuffer is converted with ToString
    ''' and so must be set.
    ''' </summary>
    Private Sub PrepareServerCommand(ByVal command As MESSAGE_COMMAND)
        _MC = command

        _Application = IIf(command.Application Is Nothing, "HRE", command.Application).ToString
        _Module = IIf(command.Module Is Nothing, "HRPPMN", command.Module).ToString
        _Task = IIf(command.Task Is Nothing, "GENERAL", command.Task).ToString

        _SearchSocket = command.SearchSocket
        _RequestBuffer = command.RequestBuffer.ToString
        _RecordSize = command.RecordSize
        _MessageCommand = command.MessageCommand
        _MessageOption = command.MessageOption
        _MessageStatusPass = IIf(command.MessageStatusPass Is Nothing, "03", command.MessageStatusPass).ToString
        _MessageStatusFail = IIf(command.MessageStatusFail Is Nothing, "04", command.MessageStatusFail).ToString
    End Sub

    Public Sub SetServerCommand(ByVal command As MESSAGE_COMMAND)

        ' Ignored while this instance waits for a reply, so the waiting command keeps its own.
        If _IsProcessing Then Return
        PrepareServerCommand(command)

    End Sub

    Public Function ExecuteNonQueryCommand() As Boolean

        Return GetCommandStatus()

    End Function

    Public ReadOnly Property MC() As MESSAGE_COMMAND
        Get
            Return _MC
        End Get
    End Property
    Public Property [Module]() As String
        Get
            Return _Module
        End Get
        Set(ByVal Value As String)
            _Module = Value
        End Set
    End Property

    Public Property Application() As String
        Get
            Return _Application
        End Get
        Set(ByVal Value As String)
            _Application = Value
        End Set
    End Property

    ''' <summary>
    ''' These setters bypass the _IsProcessing check in SetServerCommand. The values are read at the
    ''' next send, and MessageCommand, MessageOption and both status codes are also what the reply
    ''' handlers match against.
    ''' </summary>
    Public Property MessageCommand() As String
        Get
            Return _MessageCommand
        End Get
        Set(ByVal Value As String)
            _MessageCommand = Value
        End Set
    End Property

    Public Property MessageOption() As String
        Get
            Return _MessageOption
        End Get
        Set(ByVal Value As String)
            _MessageOption = Value
        End Set
    End Property

    Public Property MessageStatusPass() As String
        Get
            Return _MessageStatusPass
        End Get
        Set(ByVal Value As String)
            _MessageStatusPass = Value
        End Set
    End Property

    Public Property MessageStatusFail() As String
        Get
            Return _MessageStatusFail
        End Get
        Set(ByVal Value As String)
            _MessageStatusFail = Value
        End Set
    End Property

    Public ReadOnly Property RequestBuffer()
        Get
            Return _RequestBuffer
        End Get

    End Property

    Public Property SearchSocket() As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        Get
            Return _SearchSocket
        End Get
        Set(ByVal Value As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
            _SearchSocket = Value
        End Set
    End Property

    Public Property Task() As String
        Get
            Return _Task
        End Get
        Set(ByVal Value As String)
            _Task = Value
        End Set
    End Property

    Public Property RecordSize() As Integer
        Get
            Return _RecordSize
        End Get
        Set(ByVal Value As Integer)
            _RecordSize = Value
        End Set
    End Property


    ''' <summary>
    ''' On a pass status it returns True with records set to the reply's records. A fail status, an
    ''' error or a timeout returns False with records Nothing. A matching reply with neither status
    ''' code returns True with records Nothing.
    ''' </summary>
    Public Function ExecuteQueryCommand(ByRef records() As String) As Boolean

        ' A second command on this instance while it still waits (from a UI event during the
        ' DoEvents below) fails and leaves records as given, so each wait ends on its own reply.
        If _IsProcessing Then Return False
        Dim theRequestBuffer As String = _RequestBuffer.ToString
        ' _SCB is configured, its records are reset, and both handlers are attached before the
        ' send, so a reply raised during SendCommand is already handled.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessData
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.TaskInfo = New ServerTaskInfo(_Application, _Module, _Task)
        Dim sc As New ServerCommandInfo(SearchSocket.TaskInfo, _MessageCommand, _MessageOption, "00", "N", theRequestBuffer)
        ' This is set before SendCommand. If a reply were handled during the send and cleared the
        ' flag, setting it afterwards would leave the loop below with nothing to end it.
        _IsProcessing = True
        _Error = False
        ' Cleared so that a timeout or a fail reply hands back Nothing rather than rows from an
        ' earlier call.
        _DataRecords = Nothing
        With SearchSocket
            .CommandInfo = sc
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' The loop has no limit of its own. It ends only when ProcessData handles a reply with the
        ' same command and option, or when HandleTimeout fires. DoEvents lets other UI events run
        ' while waiting; a command they start on this instance is refused above.
        Do While _IsProcessing

            System.Windows.Forms.Application.DoEvents()

        Loop

        ' ProcessData removes both handlers on a pass or fail status. These removals cover the
        ' timeout path, where only the timeout handler was removed, and replies that carry neither
        ' status code.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessData
        Catch ex As Exception
            'Empty
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'Empty
        End Try

        records = _DataRecords

        Return Not _Error

    End Function

    ''' <summary>
    ''' Runs for every reply _SCB reports while it is attached. A reply whose strCmd or strOption
    ''' differs from the sent codes is skipped and the wait continues, although _DataRecords is
    ''' still cleared. For example, with command 13, option 04 and the default codes, a 13/04/03
    ''' reply takes the pass branch and a 13/04/04 reply takes the fail branch.
    ''' </summary>
    Private Sub ProcessData(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        _DataRecords = Nothing

        Select Case MH.strCmd 'The routine is primarily driven by the command type (strCmd).
            Case _MessageCommand
                Select Case MH.strOption 'The command type is further qualified by the option type (strOption).
                    Case _MessageOption
                        Try
                            Select Case MH.strStatus
                                Case _MessageStatusPass
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessData
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                    ' If Records is Nothing, LBound throws and the Catch marks the
                                    ' call as failed. Otherwise a non-Nothing first entry is split
                                    ' by _RecordSize. When the first entry is Nothing, or the
                                    ' split yields Nothing, the unsplit array is returned instead.
                                    Dim theResultRecords() As String = _SCB.Records
                                    If theResultRecords(LBound(theResultRecords)) IsNot Nothing Then
                                        _DataRecords = SplitRecords(theResultRecords, _RecordSize)
                                    End If
                                    If _DataRecords Is Nothing And theResultRecords IsNot Nothing Then
                                        _DataRecords = theResultRecords
                                    End If
                                    _Error = False
                                Case _MessageStatusFail
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessData
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                    _Error = True

                            End Select

                        Catch ex As Exception
                            _Error = True

                        Finally
                            'Must do this as last step of processing
                            _IsProcessing = False
                        End Try
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same send-and-wait sequence as ExecuteQueryCommand, but with ProcessStatus as the
    ''' reply handler. No records are handed back, so only the status decides the result.
    ''' </summary>
    Private Function GetCommandStatus() As Boolean
        ' Refused while this instance waits, as in ExecuteQueryCommand.
        If _IsProcessing Then Return False
        Dim theRequestBuffer As String = _RequestBuffer.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessStatus
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.TaskInfo = New ServerTaskInfo(_Application, _Module, _Task)
        Dim sc As New ServerCommandInfo(SearchSocket.TaskInfo, _MessageCommand, _MessageOption, "00", "N", theRequestBuffer)
        _IsProcessing = True
        _Error = False
        With SearchSocket
            .CommandInfo = sc
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessStatus
        Catch ex As Exception
            'Empty
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'Empty
        End Try

        Return Not _Error

    End Function

    ''' <summary>
    ''' Matches replies the same way ProcessData does but only sets _Error. It clears nothing on a
    ''' reply meant for another command.
    ''' </summary>
    Private Sub ProcessStatus(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Select Case MH.strCmd
            Case _MessageCommand
                Select Case MH.strOption
                    Case _MessageOption
                        Try
                            Select Case MH.strStatus
                                Case _MessageStatusPass
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessStatus
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                    _Error = False
                                Case _MessageStatusFail
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessStatus
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                    _Error = True

                            End Select

                        Catch ex As Exception
                            _Error = True

                        Finally
                            'Must do this as last step of processing
                            _IsProcessing = False
                        End Try
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Both execute paths share this handler, so it removes only the timeout handler. The waiting
    ''' method removes its own reply handler after its loop ends. _Error is set before _IsProcessing
    ''' is cleared, so the waiting method returns False.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            'Let the client know that there is a problem.
            _Error = True
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'Empty

        Finally
            'Must do this as last step of processing
            _IsProcessing = False
        End Try
    End Sub

End Class
End Namespace
