Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Relays each IServerStatus call as an event with the same arguments. With no handler attached,
''' the call does nothing.
''' </summary>
Public Class MyServerStatusCallBack
    Implements IServerStatus

#Region " Progress calls "
    Public Event StartProgress(ByVal sender As System.Object)
    Public Event Progress(ByVal sender As System.Object, ByVal percentage As System.Int32, ByVal msg As System.String)
    Public Event CloseProgress(ByVal sender As System.Object)
    Public Sub NotifyClient(ByVal sender As Object, ByVal Msg As String) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyClient
        ' announce message
        RaiseEvent Notify(sender, Msg)
    End Sub

    Public Sub NotifyCloseProgress(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyCloseProgress
        ' close processing progress
        RaiseEvent CloseProgress(sender)
    End Sub

    Public Sub NotifyStartProgress(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyStartProgress
        ' start processing progress
        RaiseEvent StartProgress(sender)
    End Sub

    ''' <summary>
    ''' Percentage and message pass through unchanged, and no range check is made here.
    ''' </summary>
    Public Sub NotifyProgress(ByVal sender As Object, ByVal percentage As System.Int32, ByVal Msg As String) Implements TELTANORSystem.TELTANORNetBase.IServerStatus.NotifyProgress
        ' update progress of processing
        RaiseEvent Progress(sender, percentage, Msg)
    End Sub
#End Region

#Region " Other Events "
    ''' <summary>
    ''' Raised by NotifyClient above.
    ''' </summary>
    Public Event Notify(ByVal sender As Object, ByVal msg As String)
#End Region
End Class
