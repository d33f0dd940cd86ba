' Fetches payname records from the server synchronously. GetPaynames sends command 12/01 through
' the socket proxy, then pumps the message loop until ProcessGetPaynames, raised through the
' shared _SCB callback, clears _IsSearching. The two methods share _IsSearching and
' _GetPaynamesResult. GetPaynames resets both before sending, and ProcessGetPaynames fills the
' result from the records _SCB cached.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI.Forms.BaseForms

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

#Region "Options Tab Support"

#End Region

#Region "Key Constants"
    Public Function GetPaynames(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As PAYNAME_REQUEST_BUFFER, ByRef opErrInfo As String) As PAYNAME_RECORD()
        Dim Request As String
        Dim strRcd As String
        Dim CmdInfo As ServerCommandInfo

        Request = parms.ToString

        ' Caching is switched on and the buffer reset, so _SCB.Records holds only this reply's
        ' records when status 03 arrives.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPaynames
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        With SearchSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRXSUB", "GENERAL")
            CmdInfo = New ServerCommandInfo(SearchSocket.TaskInfo, "12", "01", "00", "N", Request)
        End With

        ' Both are set before sending, so a reply arriving during SendCommand still ends the wait,
        ' and a previous call's result is not returned.
        _IsSearching = True
        _GetPaynamesResult = Nothing
        With SearchSocket
            .CommandInfo = CmdInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' DoEvents lets socket events run on this thread, and the loop exits once _IsSearching is
        ' cleared.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' ProcessGetPaynames detaches only on statuses 03 and 04 but ends the wait on any status,
        ' so the handlers are removed again here.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPaynames
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' This is Nothing when the reply carried no records or ended with a status other than 03.
        GetPaynames = _GetPaynamesResult
    End Function

    Private Sub ProcessGetPaynames(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim Records() As String = Nothing
        Dim FormattedRecs() As String
        Dim rcdcnt As Integer
        Dim rcd As String

        With MH
            Select Case .strCmd
                Case "12"
                    Select Case .strOption
                        Case "01"

                            Select Case .strStatus
                                Case "03"
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPaynames
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                    Records = _SCB.Records

                                    ' An empty reply leaves the result as Nothing, and Exit Select
                                    ' still reaches the flag reset below.
                                    If Records(LBound(Records)) Is Nothing Then
                                        Exit Select
                                    End If

                                    ' The cached text is cut into PAYNAME_RECORD.SIZE chunks, and
                                    ' the array is sized to match: three chunks give indexes 0 to
                                    ' 2.
                                    FormattedRecs = SplitRecords(Records, PAYNAME_RECORD.SIZE)
                                    ReDim _GetPaynamesResult(UBound(FormattedRecs))
                                    rcdcnt = 0

                                    For Each rcd In FormattedRecs
                                        _GetPaynamesResult(rcdcnt) = PAYNAME_RECORD.FromString(rcd)
                                        rcdcnt += 1
                                    Next

                                Case "04"
                                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPaynames
                                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                            End Select

                            ' Any status for command 12 option 01 ends the wait, while replies to
                            ' other commands leave it running.
                            _IsSearching = False

                    End Select

            End Select
        End With
    End Sub
#End Region

    ''' <summary>
    ''' WithEvents lets methods of this class handle the form's events with Handles clauses.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

End Class
