Partial Public Class HRJobLauncher
    ''' <summary>
    ''' Command and option codes sent with every launch; ProcessReport also checks them so that
    ''' replies to any other request arriving on the shared callback are ignored.
    ''' </summary>
    Private Const _COMMAND As String = "04"
    Private Const _OPTION As String = "01"
    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _ErrorDescription As String
    Private _LineCount As Integer
    Private _JobNumber As String
    Private _JobScriptLines() As String
    ''' <summary>
    ''' _IsSubmitting is set from the send until the first matching reply arrives, and _IsProcessing
    ''' while that reply is handled; SubmitJob waits until both are False.
    ''' </summary>
    Private _IsSubmitting As Boolean
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Task and command descriptors are rebuilt on each launch and handed to the socket proxy.
    ''' </summary>
    Private TI As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo
    Private CI As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo

    Public Sub New()

    End Sub
    Public Function GetReportMessage() As String
        GetReportMessage = _ReportMessage
    End Function
    Public Function GetStatusMessage() As String
        GetStatusMessage = _StatusMessage
    End Function
    Public Function GetErrorDescription() As String
        GetErrorDescription = _ErrorDescription
    End Function
    Public Function GetLineCount() As Integer
        GetLineCount = _LineCount
    End Function
    Public Function GetJobNumber() As String
        GetJobNumber = _JobNumber
    End Function
    Public Function GetJobScriptLines() As String()
        GetJobScriptLines = _JobScriptLines
    End Function
    Public Function SubmitJob(ByVal StreamData As String, ByVal LinkNodeText As String) As Boolean
        ' A second call while a job is in flight is refused with False and leaves the current
        ' state untouched; this can happen because the wait loop below pumps messages.
        If (_IsSubmitting Or _IsProcessing) Then Return False
        __LastLinkNodeText = LinkNodeText
        _ReportMessage = ""
        _StatusMessage = ""
        _ErrorDescription = ""
        _LineCount = 0
        _JobNumber = ""
        ' Until a reply replaces it, the script holds two empty slots.
        ReDim _JobScriptLines(1)
        _IsSubmitting = True
        _IsProcessing = False
        LaunchJob(StreamData)
        ' Only ProcessReport or HandleTimeout clear these flags, and the loop has no other exit;
        ' DoEvents keeps the form responsive and lets those handlers run.
        Do While ((_IsSubmitting) Or (_IsProcessing))
            Application.DoEvents()
        Loop
        ' Success means no error text was recorded. A timeout or any non-03 status sets the text,
        ' so the result is False, except that a non-03 reply with an empty strInfo leaves it
        ' empty.
        Return _ErrorDescription = ""
    End Function
    ''' <summary>
    ''' Sends the job stream to the HRE job-menu module on the main connection as 04/01. The job
    ''' number and script come back to ProcessReport through the _SCB record cache.
    ''' </summary>
    Private Sub LaunchJob(ByVal StreamData As String)
        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            ' Cached records are cleared first, so the records read in ProcessReport belong only
            ' to this reply.
            .ResetRecords()
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessReport
            ' Each handler is removed before it is added, which keeps exactly one subscription
            ' even when an earlier launch left its handlers attached.
            AddHandler .NotifyReceiveComplete, AddressOf ProcessReport
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        __LastJobTime = Now
        TI = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRJOBMNU", "GENERAL")
        CI = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(TI, _COMMAND, _OPTION, "00", "Y", StreamData)
        _MySocketProxy.SendCommand(TI, CI)
    End Sub
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim i As Integer
        ' Replies for other commands or options leave the flags and handlers as they are, so
        ' SubmitJob keeps waiting.
        If MH.strCmd <> _COMMAND Then Exit Sub
        If MH.strOption <> _OPTION Then Exit Sub
        ' _IsProcessing is raised before _IsSubmitting is dropped, so the wait loop never sees
        ' both False before the reply has been handled.
        _IsProcessing = True
        _IsSubmitting = False
        Select Case MH.strStatus
            Case "03"
                ' The job number is the first ten characters of strInfo, trimmed; for example,
                ' "JOB0042   rest" gives "JOB0042".
                __LastJobNumber = Microsoft.VisualBasic.Left(strInfo, 10).Trim
                _JobNumber = __LastJobNumber
                _StatusMessage = "Last Job " & __LastJobNumber
                _ReportMessage = "Job launched: " & __LastJobNumber
                ' Handlers are detached before the records are read, so later callbacks cannot
                ' enter this method again for the same job.
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                ' The record width passed to SplitRecords is 72 when __MPE is set, otherwise 128.
                If __MPE Then
                    i = 72
                Else
                    i = 128
                End If
                Dim s() As String = _SCB.Records
                Me._JobScriptLines = SplitRecords(s, i)
                Me._LineCount = _JobScriptLines.Length
                _IsProcessing = False
            Case Else
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                _StatusMessage = "Error launching Job! "
                _ReportMessage = _StatusMessage
                _ErrorDescription = strInfo
                _IsProcessing = False
        End Select
    End Sub
    ''' <summary>
    ''' The comparison uses the untrimmed text, so only exactly "PACT" becomes " !PACT", with no
    ''' line break. Every other value is trimmed, indented one space and ended with a line break.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        If s1 = "PACT" Then
            Return " !" & s1.Trim
        Else
            Return " " & s1.Trim & Environment.NewLine
        End If
    End Function
    ''' <summary>
    ''' Each removal has its own Try, so a failure on the first still lets the second run. Clearing
    ''' both flags ends SubmitJob's wait, and SubmitJob then returns False because of the timeout
    ''' text.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _StatusMessage = "Error launching Job! "
        _ReportMessage = _StatusMessage
        _ErrorDescription = "Server timeout"
        _IsSubmitting = False
        _IsProcessing = False
    End Sub

End Class
