' Stand-in for the maker's framework: TELTANORSocketProxy, the client end of a connection to the
' back-end server. The real one talks over a socket; this one hands each command to the in-process
' back-end stand-in (TELTANORSystem.BackEnd.BackEndServer), whose replies come back to the
' ISocketCallback registered for the connection, on the UI thread, after SendCommand returns.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORSocketProxy

        ''' <summary>Header of one reply message.</summary>
        Public Structure MessageHeaderNET
            Public strCmd As String
            Public strOption As String
            Public strStatus As String
            Public strRec_Size As String
            Public strNum_Recs As String
        End Structure

        ''' <summary>Outcome the server reports with a reply message.</summary>
        Public Enum ServerRequestStatus
            Succeeded = 0
            Failed = 1
        End Enum

        Private _TaskInfo As ServerTaskInfo
        Private _CommandInfo As ServerCommandInfo
        Private ReadOnly _CallBack As ISocketCallback
        Friend ReadOnly Role As BackEndProxyRole
        Friend ReadOnly ServerModule As String
        Friend ReadOnly BackEndState As New Dictionary(Of String, Object)

        Friend Sub New(ByVal callBack As ISocketCallback, ByVal role As BackEndProxyRole, ByVal serverModule As String)
            _CallBack = callBack
            Me.Role = role
            Me.ServerModule = serverModule
        End Sub

        ''' <summary>The task the next command is meant for (kept as set by the program).</summary>
        Public Property TaskInfo() As ServerTaskInfo
            Get
                Return _TaskInfo
            End Get
            Set(ByVal value As ServerTaskInfo)
                _TaskInfo = value
            End Set
        End Property

        Public Property CommandInfo() As ServerCommandInfo
            Get
                Return _CommandInfo
            End Get
            Set(ByVal value As ServerCommandInfo)
                _CommandInfo = value
            End Set
        End Property

        ''' <summary>The callback that receives this connection's replies.</summary>
        Public ReadOnly Property MyCallBack() As ISocketCallback
            Get
                Return _CallBack
            End Get
        End Property

        ''' <summary>The record format of the back end's data base: the stand-in serves MPE layouts.</summary>
        Public ReadOnly Property ServerDataType() As String
            Get
                Return "MPE"
            End Get
        End Property

        ''' <summary>Sends a command for the given task.</summary>
        Public Sub SendCommand(ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo)
            BackEndServer.Execute(Me, task, command)
        End Sub

        ''' <summary>Sends a command for the task it carries.</summary>
        Public Sub SendCommand(ByVal command As ServerCommandInfo)
            BackEndServer.Execute(Me, command.TaskInfo, command)
        End Sub

    End Class

End Namespace
