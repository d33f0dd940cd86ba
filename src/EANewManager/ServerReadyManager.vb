' Sends start and end notifications to the server and waits for the reply while keeping the
' Windows message loop running. Each Notify method attaches its reply handler and HandleTimeout to
' the shared _SCB callback, then sends command 11 through _MySocketProxy (option 23 for start, 24
' for end). It then spins on DoEvents until a handler clears _IsProcessing. All state is Shared,
' so overlapping calls would share one _IsProcessing flag.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures

Namespace EANewManager
Public Class ServerReadyManager
    Private Shared _IsProcessing As Boolean
    Private Shared _NotifyStartResult As Boolean
    Private Shared _NotifyEndResult As Boolean
    Private Shared _IsBusy As Boolean

    Public Shared Function NotifyStart() As Boolean
        Dim Request As String = ""
        ' _IsBusy stays True until the reply or timeout has been handled and the handlers are
        ' detached.
        _IsBusy = True
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        ' Handlers are attached before SendCommand so that a reply cannot arrive while no handler
        ' is listening.
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessNotifyStart
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        ' Preset to False so that a timeout, which sets no result, makes the method return False.
        _NotifyStartResult = False

        With _MySocketProxy
            .TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            .SendCommand(New TELTANORDataStructures.ServerCommandInfo(_MySocketProxy.TaskInfo,
                                                                 "11",
                                                                 "23",
                                                                 "00",
                                                                 "N",
                                                                 Request))
        End With

        ' Busy-waits on the UI thread; DoEvents lets socket callbacks and other window messages
        ' run, so user actions can re-enter code during the wait. If no status 03, no status 04
        ' and no timeout arrives, this loop never ends.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Each RemoveHandler sits in its own Try, so a failure to detach one handler still lets
        ' the other be removed and the method return.
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessNotifyStart
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsBusy = False
        Return _NotifyStartResult

    End Function

    Private Shared Sub ProcessNotifyStart(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Status 03 sets the result to True and 04 sets it to False, and both end the wait. Any
        ' other status leaves _IsProcessing True, so the loop keeps waiting.
        Select Case MH.strStatus

            Case "03"
                _NotifyStartResult = True
                _IsProcessing = False

            Case "04"
                _NotifyStartResult = False
                _IsProcessing = False
        End Select
    End Sub

    Public Shared Function NotifyEnd(ByVal theDI0SSNKey As String) As Boolean
        ' The key is followed by 20 spaces, so a 10-character key gives a 30-character request.
        Dim Request As String = theDI0SSNKey + Space(20)
        _IsBusy = True
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessNotifyEnd
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _NotifyEndResult = False

        With _MySocketProxy
            .TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            .SendCommand(New TELTANORDataStructures.ServerCommandInfo(_MySocketProxy.TaskInfo,
                                                                 "11",
                                                                 "24",
                                                                 "00",
                                                                 "N",
                                                                 Request))
        End With

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessNotifyEnd
        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsBusy = False
        Return _NotifyEndResult
    End Function

    Private Shared Sub ProcessNotifyEnd(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Select Case MH.strStatus

            Case "03"
                _NotifyEndResult = True
                _IsProcessing = False

            Case "04"
                _NotifyEndResult = False
                _IsProcessing = False
        End Select
    End Sub

    ''' <summary>
    ''' Detaches itself and then releases the waiting loop; the pending Notify method's result keeps
    ''' its preset False unless a reply had already set it.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsProcessing = False
    End Sub

End Class
End Namespace
