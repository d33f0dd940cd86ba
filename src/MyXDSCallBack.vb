Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Relays each IXDSCallBack call as a same-named event. Handlers run on the thread that made the
''' callback.
''' </summary>
Public Class MyXDSCallBack
    Implements IXDSCallBack

#Region " Implement Events "
    Public Event BadSessionID(ByVal sender As Object)
    Public Event DoneGettingMF(ByVal sender As Object)
    Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)
    Public Event DoneUpdatingSettings(ByVal sender As Object)
    Public Event MFStatus(ByVal sender As Object, ByVal currFileName As String)
    Public Event RequestSettingsStatus(ByVal sender As Object)

    ''' <summary>
    ''' Raised with only the sender, and no other detail is passed on.
    ''' </summary>
    Public Sub XDS_CB_BadSessionID(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_BadSessionID
        RaiseEvent BadSessionID(sender)
    End Sub

    Public Sub XDS_CB_DoneGettingMF(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneGettingMF
        RaiseEvent DoneGettingMF(sender)
    End Sub

    ''' <summary>
    ''' The array is passed by reference, so every handler sees the same entries and any change
    ''' another handler makes.
    ''' </summary>
    Public Sub XDS_CB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneGettingSettings
        RaiseEvent DoneGettingSettings(sender, settingsEntry)
    End Sub

    Public Sub XDS_CB_DoneUpdatingSettings(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneUpdatingSettings
        RaiseEvent DoneUpdatingSettings(sender)
    End Sub

    Public Sub XDS_CB_MFStatus(ByVal sender As Object, ByVal currFileName As String) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_MFStatus
        RaiseEvent MFStatus(sender, currFileName)
    End Sub

    Public Sub XDS_CB_RequestSettingsStatus(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_RequestSettingsStatus
        RaiseEvent RequestSettingsStatus(sender)
    End Sub
#End Region

End Class
