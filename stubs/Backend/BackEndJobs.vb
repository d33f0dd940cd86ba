' Stand-in for the back-end server's batch-job scheduler: a submitted job gets the next job number
' (counter JOB in BACKEND.COUNTERS), is recorded in table BACKEND.JOBS (job number(1:10) submitted
' at(11:19) user(30:20) stream file(50:30) request data(80:...)), and its job script is echoed as
' fixed-width lines (72 characters on an MPE host). Command handlers that launch jobs (02/01, the
' job-menu 03/01, 04/01 RCA610) use these helpers for their replies.
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class BackEndJobs

        Public Const JOB_TABLE As String = "BACKEND.JOBS"
        Private Const MPE_LINE_WIDTH As Integer = 72

        Private Sub New()
        End Sub

        ''' <summary>Gives the job its number and records it; returns the number (left-justified text).</summary>
        Public Shared Function Submit(ByVal req As BackEndRequest, ByVal streamFile As String) As String
            Dim number As String = BackEndStore.NextNumber("JOB").ToString()
            BackEndStore.AddRecord(JOB_TABLE, BackEndStore.Fit(number, 10) & Now.ToString("yyyy-MM-dd HH:mm:ss") & _
                                   BackEndStore.Fit(req.UserName, 20) & BackEndStore.Fit(Trim(streamFile), 30) & BackEndStore.Escape(req.Data))
            Return number
        End Function

        ''' <summary>
        ''' The job's script as the scheduler echoes it: the job card, the stream file with the
        ''' user's parameters (the request data in pieces), the end card; each line padded to the MPE width.
        ''' </summary>
        Public Shared Function ScriptLines(ByVal jobNumber As String, ByVal streamFile As String, ByVal parameters As String) As List(Of String)
            Dim stream As String = Trim(streamFile)
            Dim jobName As String = Split(stream, ".")(0).ToUpper
            Dim lines As New List(Of String)
            lines.Add("!JOB " & jobName & "," & BackEndXds.CurrentUser.Name & ".HR;OUTCLASS=,1")
            lines.Add("!COMMENT JOB NUMBER #J" & jobNumber & " SUBMITTED " & Now.ToString("MM/dd/yyyy HH:mm"))
            lines.Add("!STREAM " & stream.ToUpper)
            Dim piece As Integer = MPE_LINE_WIDTH - 10
            Dim p As String = If(parameters, "")
            For i As Integer = 0 To p.Length - 1 Step piece
                lines.Add("!PARM " & p.Substring(i, Math.Min(piece, p.Length - i)))
            Next
            lines.Add("!EOJ")
            Return lines.Select(Function(l) BackEndStore.Fit(l, MPE_LINE_WIDTH)).ToList()
        End Function

    End Class

End Namespace
