Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Relays socket callbacks as events. In caching mode it collects "02" records into Records and
''' reports once the server signals the end of the batch.
''' </summary>
Public Class MyGLSocketCallBack
    Implements ISocketCallback

#Region " Declarations "
    'Events used to trigger an occurrence
    Public Event NotifyProcessCommand(ByVal sender As System.Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    ''' <summary>
    ''' The argument is ByRef, so a handler that changes lngErrorNum also changes the caller's
    ''' value.
    ''' </summary>
    Public Event NotifyErrorInfo(ByVal sender As System.Object, ByRef lngErrorNum As System.Int32, ByVal strErrorInformation As System.String)
    Public Event NotifyReceiveComplete(ByVal sender As System.Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyServerTimeout(ByVal sender As System.Object)

    'Caching Mode Constants
    Protected Friend Enum CACHING_MODE
        CACHE_RECORDS
        NO_CACHING
    End Enum

    ''' <summary>
    ''' The default mode is NO_CACHING, so every ProcessCommand goes straight to
    ''' NotifyProcessCommand.
    ''' </summary>
    Public Sub New()
        _Caching = CACHING_MODE.NO_CACHING
    End Sub

    Protected Friend Sub New(ByVal pCaching As CACHING_MODE)
        _Caching = pCaching
    End Sub

    Protected Friend Sub New(ByVal pCaching As CACHING_MODE, ByVal pSuppressStatus As Boolean)
        _Caching = pCaching
        _SuppressStatus = pSuppressStatus
    End Sub

#End Region

#Region " Properties "
    Private _Caching As CACHING_MODE
    ''' <summary>
    ''' Stays Nothing until a "01" header or ResetRecords allocates it.
    ''' </summary>
    Private _Records() As String
    Private _RecordsReceived As Integer = 0
    Private _SuppressStatus As Boolean = False
    Public ReadOnly Property Records() As String()
        Get
            Return _Records
        End Get
    End Property
    Protected Friend Property Caching() As CACHING_MODE
        Get
            Return _Caching
        End Get
        Set(ByVal value As CACHING_MODE)
            _Caching = value
        End Set
    End Property
    Protected Friend Property SuppressStatus() As Boolean
        Get
            Return _SuppressStatus
        End Get
        Set(ByVal value As Boolean)
            _SuppressStatus = value
        End Set
    End Property
#End Region

#Region " Methods "
    Public Sub ResetRecords()
        ' Description: Resets the values in the records cache
        ReDim _Records(0)
    End Sub
#End Region

#Region " Interface ISocketCallback Members "

    Public Sub SCK_CB_ErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Implements TELTANORSystem.TELTANORNetBase.ISocketCallback.SCK_CB_ErrorInfo
        ' call function to process error message sent from the server
        ' Socket Object raises an event when error occurs on the server-side.
        ' This allows for a way to attach a procedure on client-side for handling the error on some UI.
        If Not SuppressStatus Then EntryPoint._mainForm.DisplayStatus("Error occurred. Notifying Delegate...")
        RaiseEvent NotifyErrorInfo(sender, lngErrorNum, strErrorInformation)
    End Sub

    Public Sub SCK_CB_ProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Implements TELTANORSystem.TELTANORNetBase.ISocketCallback.SCK_CB_ProcessCommand
        ' Without caching the status codes are never read and NotifyReceiveComplete is never
        ' raised.
        If Caching = CACHING_MODE.NO_CACHING Then
            RaiseEvent NotifyProcessCommand(sender, MH, strInfo, ServerReqStatus)
            Exit Sub
        End If
        ' -- hanlde as cache; examine MH to see what is going on
        Select Case MH.strStatus
            ' "01" starts a new batch with count zero and one empty slot, dropping any earlier
            ' records. Status codes other than "01" to "04" are ignored while caching.
            Case "01"
                _RecordsReceived = 0
                ReDim _Records(_RecordsReceived)
            Case "02"
                ' One slot per record. After three "02" messages, indexes 0 to 2 hold them, and
                ' the first replaces the empty slot made by "01".
                _RecordsReceived += 1
                ReDim Preserve _Records(_RecordsReceived - 1)
                _Records(_RecordsReceived - 1) = strInfo
                If Not SuppressStatus Then EntryPoint._mainForm.DisplayStatus("Receiving records...")
            ' "03" and "04" both raise NotifyReceiveComplete, and handlers tell them apart by
            ' MH.strStatus.
            Case "03"
                If Not SuppressStatus Then EntryPoint._mainForm.DisplayStatus("Received all records. Notifying Delegate...")
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, ServerReqStatus)
            Case "04"
                If Not SuppressStatus Then EntryPoint._mainForm.DisplayStatus("No records found. Informing Delegate...")
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, ServerReqStatus)
        End Select
    End Sub

    ''' <summary>
    ''' The timeout is passed on with no status text, even when SuppressStatus is False.
    ''' </summary>
    Public Sub SCK_CB_ServerTimedOut(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.ISocketCallback.SCK_CB_ServerTimedOut
        RaiseEvent NotifyServerTimeout(sender)
    End Sub

#End Region

End Class
