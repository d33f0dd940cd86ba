' Stand-in for the maker's framework: the callback interfaces through which the framework's socket
' layer, XDS layer, server timer, status reporting and shut-down reach the program
' (ISocketCallback, IXDSCallBack, IServerTimerCallBack, IServerStatus, ITerminator).
Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Receives the replies of the back end to commands sent through a TELTANORSocketProxy.</summary>
    Public Interface ISocketCallback
        Sub SCK_CB_ProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Sub SCK_CB_ErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String)
        Sub SCK_CB_ServerTimedOut(ByVal sender As Object)
    End Interface

    ''' <summary>Receives the completion of XDS requests (settings, master files).</summary>
    Public Interface IXDSCallBack
        Sub XDS_CB_BadSessionID(ByVal sender As Object)
        Sub XDS_CB_DoneGettingMF(ByVal sender As Object)
        Sub XDS_CB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)
        Sub XDS_CB_DoneUpdatingSettings(ByVal sender As Object)
        Sub XDS_CB_MFStatus(ByVal sender As Object, ByVal currFileName As String)
        Sub XDS_CB_RequestSettingsStatus(ByVal sender As Object)
    End Interface

    ''' <summary>Ticks of the framework's server timer.</summary>
    Public Interface IServerTimerCallBack
        Sub Tick()
    End Interface

    ''' <summary>Progress and status messages of the framework (TELTANORGlobal.ShowProgress, AddStatus ...).</summary>
    Public Interface IServerStatus
        Sub NotifyClient(ByVal sender As Object, ByVal Msg As String)
        Sub NotifyCloseProgress(ByVal sender As Object)
        Sub NotifyProgress(ByVal sender As Object, ByVal percentage As Integer, ByVal Msg As String)
        Sub NotifyStartProgress(ByVal sender As Object)
    End Interface

    ''' <summary>The object the framework asks to end the application.</summary>
    Public Interface ITerminator
        Sub TerminateApplication(ByVal sender As Object, ByVal reason As String)
    End Interface

End Namespace
