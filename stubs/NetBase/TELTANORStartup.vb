' Stand-in for the maker's framework: TELTANORStartup, which starts the framework (sign-on, the
' connection to the control center, the server connections) and requests XDS settings. The
' connections are made to the in-process back-end stand-in; PORT and SID come from the command
' line (TELTANORGlobal.CmdLineDictionary) or, when absent there, from the string resources.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORStartup

        Private Shared _ClientSocket As TELTANORSocketProxy
        Private Shared _Started As Boolean

        ''' <summary>The connection made by the latest SetupComms.</summary>
        Public Shared ReadOnly Property ClientSocket() As TELTANORSocketProxy
            Get
                Return _ClientSocket
            End Get
        End Property

        ''' <summary>
        ''' Starts the framework: signs the user on from the store. The three arguments are the
        ''' start-up options of the real framework; the stand-in does not need them.
        ''' </summary>
        Public Shared Sub TELTANORStartUp(ByVal pOption As Boolean, ByVal pLevel As Integer, ByVal pTimeOut As Integer)
            BackEndXds.SignOn()
            _Started = True
        End Sub

        ''' <summary>Sets up communication to the control center: the server's PORT and SID.</summary>
        Public Shared Sub SetupQCC()
            If Not _Started Then TELTANORStartUp(False, 0, 0)
            BackEndServer.Connect(CommandLineOrResource("PORT"), CommandLineOrResource("SID"))
        End Sub

        Private Shared Function CommandLineOrResource(ByVal key As String) As String
            Dim cmd As Dictionary(Of String, String) = TELTANORGlobal.CmdLineDictionary
            If cmd IsNot Nothing AndAlso cmd.ContainsKey(key) AndAlso Not String.IsNullOrEmpty(cmd(key)) Then Return cmd(key)
            Return TELTANORGlobal.GetTELTANORStringRes(key)
        End Function

        ''' <summary>
        ''' Opens a connection to the server of (app, module) for the task; its replies go to the
        ''' socket callback registered at this moment (TELTANORGlobal.RegisterSocketCallBack). The
        ''' connection becomes ClientSocket.
        ''' </summary>
        Public Sub SetupComms(ByVal pTaskInfo As ServerTaskInfo, ByVal pApp As String, ByVal pModule As String)
            If BackEndServer.Port Is Nothing Then SetupQCC()
            Dim proxy As New QSSSystem.QSSNetBase.QSSSocketProxy(TELTANORGlobal.SocketCallBack, BackEndServer.RoleFor(Me), pModule)
            proxy.TaskInfo = pTaskInfo
            _ClientSocket = proxy
        End Sub

        ''' <summary>
        ''' Requests the user's settings of one section (all sections when section is empty) of an
        ''' application module; XDS_CB_DoneGettingSettings on the registered XDS callback follows.
        ''' </summary>
        Public Shared Sub GetSettings(ByVal pUserName As String, ByVal pApp As String, ByVal pModule As String, ByVal pSection As String, ByVal pKey As String, ByVal pOption1 As Boolean, ByVal pOption2 As Boolean)
            QSSXDSProxy.RequestSettings(pUserName, pApp, pModule, pSection, pKey)
        End Sub

    End Class

End Namespace
