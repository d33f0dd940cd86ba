' Requests job codes from a server, loads the reply into the Jobcodecdt table, and sets a group
' box caption from a user-security value. GetJobCodesEx sets up the shared _SCB callback object to
' cache records and hooks ProcessGetJobCodesEx and HandleTimeout. It then sends the command and
' pumps messages until _IsProcessing turns False. ProcessGetJobCodesEx runs on completion, parses
' the cached records and fills the table.
#Region "Imports"

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

#End Region

#Region "Control Paramters"

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits Form
    Implements IDataForm

#End Region

#Region "Job Codes"

#Region "Variables & Constants"


#End Region

#Region "Functions"


    Protected Friend Sub GetJobCodesEx(ByRef SearchSocket As TELTANORSocketProxy, ByVal Key As String)
        Dim strCommand As String, strInfo As String

        strCommand = Key

        ' Records are cached and cleared first because the reply handler reads the whole result
        ' from _SCB.Records, not from strInfo.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetJobCodesEx
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = True
        _JobCodesCurr = Nothing

        _SearchSocket = SearchSocket

        _SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        _SearchSocket.CommandInfo = New ServerCommandInfo(_SearchSocket.TaskInfo, "12", "03", "00", "N", strCommand)

        _IsProcessing = True
        With _SearchSocket
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Blocks the caller while keeping the UI responsive. The loop ends only when a handler
        ' sets _IsProcessing to False, as every exit path of ProcessGetJobCodesEx does.
        While _IsProcessing = True
            Application.DoEvents()
        End While

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

    End Sub

    Protected Friend Sub ProcessGetJobCodesEx(ByVal sender As Object,
                                    ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                    ByVal strInfo As String,
                                    ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim i As Integer, strRecords() As String, strData() As String
        Dim objJobCode As JobCodeResponse

        ' Unhooks itself at once so a later reply does not run this handler again; GetJobCodesEx
        ' removes the timeout handler after its wait.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetJobCodesEx

        _IsProcessing = True
        _IsSearching = False

        Jobcodecdt.Clear()

        With _SCB
            strRecords = .Records
            If strRecords Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            If strRecords(LBound(strRecords)) Is Nothing _
          Then
                _IsProcessing = False
                Exit Sub
            End If


            ' Cuts the cached records into fixed-length entries of JOBCODE_BUFFER_LENGTH
            ' characters, one per job code.
            strData = SplitRecords(strRecords, JOBCODE_BUFFER_LENGTH)
        End With

        ' The table is cleared before any early exit, so an empty reply leaves no earlier rows
        ' in the table.
        If strData Is Nothing _
     Then
            _IsProcessing = False
            Exit Sub
        End If

        If strData(LBound(strData)) Is Nothing _
     Then
            _IsProcessing = False
            Exit Sub
        End If

        Application.DoEvents()

        With Jobcodecdt
            .Clear()

            For i = LBound(strData) To UBound(strData)
                ReDim Preserve _JobCodesCurr(i)

                Application.DoEvents()
                objJobCode = JobCodeResponse.FromString(strData(i))

                ' Columns go in the order code, name, abbreviation, district, which must match
                ' Jobcodecdt's layout.
                .Rows.Add(New Object() {
                  objJobCode.JobCode, objJobCode.JobCodeName, objJobCode.JobCodeAbbrev, objJobCode.DistrictCode
                  })

            Next i

            .AcceptChanges()
        End With

        _IsProcessing = False

    End Sub

    Private Sub LoadMiscellaneousDateCaption()

        Dim objUserSecurity As New UserSecurityManager.USERSEC_PP02MAMD

        objUserSecurity.Initialize()

        Try
            ' Colons become spaces and the result is trimmed, so "Misc:" yields "Misc Date". On
            ' any exception the caption keeps its previous text.
            GroupBox10.Text = Trim(objUserSecurity.Value.Replace(":", Space(1))) & " Date"
        Catch ex As Exception

        End Try


    End Sub

#End Region

#End Region



End Class
