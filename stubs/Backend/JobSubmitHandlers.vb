' Stand-in for the back-end server's payroll-job submission (HRE/HRCART 02/01 on the main
' connection), used by LoadSTRSorPERS.SubmitJob (STRS/PERS payroll loads, streams rca110st and
' rca120st) and PrelistFinalSTRSorPERS.SubmitJob (pre-list, final and interim-final reports,
' streams rca210st ... rca321st). Request: district(1:3) fiscal year(4:4) site(8:4) stream
' file(12:30), then the stream's own parameters (42:...). Reply: "01", one "02" per job-script
' line (72 characters), "03" whose info is the job number; the job is recorded by BackEndJobs.
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class JobSubmitHandlers

        Private Sub New()
        End Sub

        ''' <summary>Submits the job named by the request's stream file.</summary>
        <BackEndCommand("02", "01", TaskModule:="HRCART")>
        Public Shared Sub SubmitJob(ByVal req As BackEndRequest)
            Dim stream As String = req.Field(12, 30).Trim
            Dim parameters As String = "DI=" & req.Field(1, 3) & " FY=" & req.Field(4, 4) & " SITE=" & req.Field(8, 4) & _
                                       " " & If(req.Data.Length > 41, req.Data.Substring(41).TrimEnd, "")
            Dim number As String = BackEndJobs.Submit(req, stream)
            req.Reply.Start()
            req.Reply.Records(BackEndJobs.ScriptLines(number, stream, parameters))
            req.Reply.Done(number)
        End Sub

    End Class

End Namespace
