' Stand-in for the back end's HRE job-menu server (HRJOBMNU) and for the code lists the report
' screens' pickers read: the job-menu launch 03/01 (job-menu connection, no-cache job sequence),
' the HRJobLauncher launch 04/01 (module HRJOBMNU on the main connection, cached job sequence),
' comment types 03/06, retirement account codes 03/07 and pay schedules (short) HRE/PCTSUB 12/05.
'
' Tables:
'   RETSYS.M_COMMENT_TYPE  code(1:2) description(3:30)                                    (32)
'   RETSYS.M_RET_AC        ret system(1:2) account code(3:2) PC(5:2) CC(7:2) description(9:28) (36)
'   PCTSUB.PAY_SCHEDULE    fiscal year(1:2) schedule code(3:6) description(9:30)              (38)
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class ReportHandlers

        Public Const COMMENT_TYPE_TABLE As String = "RETSYS.M_COMMENT_TYPE"
        Public Const COMMENT_TYPE_SIZE As Integer = 32
        Public Const COMMENT_TYPE_CODE_SIZE As Integer = 2
        Public Const RET_AC_TABLE As String = "RETSYS.M_RET_AC"
        Public Const RET_AC_SIZE As Integer = 36
        Public Const PAY_SCHEDULE_TABLE As String = "PCTSUB.PAY_SCHEDULE"
        Public Const PAY_SCHEDULE_SIZE As Integer = 38

        ''' <summary>Job-menu request header: stream(1:30) 8 sp district(39:2) site(41:4) year(45:2) account(47:26) length(73:4).</summary>
        Private Const JOB_MENU_HEADER As Integer = 76
        ''' <summary>HRJobLauncher request header: "00" district(3:3) year(6:4) site(10:4) 37 sp stream(51:30).</summary>
        Private Const LAUNCHER_HEADER As Integer = 80

        Private Sub New()
        End Sub

#Region " Job launches "

        ''' <summary>
        ''' Why the scheduler refuses a launch ("" = accepted): the district is not one of the
        ''' store's.
        ''' </summary>
        Private Shared Function LaunchRefusal(ByVal district As String) As String
            Dim di As String = Trim(district).TrimStart("0"c)
            If di <> "" AndAlso Not BackEndStore.ReadTable("PERPAY.DISTRICT").Any(Function(r) Trim(BackEndStore.Field(r, 1, 2)).TrimStart("0"c) = di) Then
                Return "District " & district & " is not known"
            End If
            Return ""
        End Function

        ''' <summary>
        ''' Launch of a report job (job-menu connection): on success the job number (03/00), the
        ''' job script in 72-character lines (03/01 status 02, one line each) and the end (03/01
        ''' status 03); a refused launch is 01/01 status 02 with the reason (then the end, 03/01
        ''' status 04).
        ''' </summary>
        <BackEndCommand("03", "01", Proxy:=BackEndProxyRole.JobMenu)>
        Public Shared Sub JobMenuLaunch(ByVal req As BackEndRequest)
            Dim streamFile As String = req.Field(1, 30)
            Dim declared As Integer
            Dim refusal As String = LaunchRefusal(req.Field(39, 2))
            Integer.TryParse(req.Field(73, 4), declared)
            req.Reply.Send("01", "01", "00", "")
            If refusal <> "" Then
                req.Reply.Send("01", "01", "02", refusal)
                req.Reply.Fail(refusal)
                Exit Sub
            End If
            Dim parameters As String = BackEndStore.Field(req.Data, JOB_MENU_HEADER + 1, declared)
            Dim number As String = BackEndJobs.Submit(req, streamFile)
            req.Reply.Send("03", "00", "03", BackEndStore.Fit(number, 10))
            For Each line As String In BackEndJobs.ScriptLines(number, streamFile, parameters)
                req.Reply.Send("03", "01", "02", line)
            Next
            req.Reply.Done()
        End Sub

        ''' <summary>
        ''' Launch of a report job through HRJobLauncher (main connection, module HRJOBMNU, cache
        ''' mode): the job script lines as records and the job number in the "03".
        ''' </summary>
        <BackEndCommand("04", "01", TaskModule:="HRJOBMNU")>
        Public Shared Sub LauncherLaunch(ByVal req As BackEndRequest)
            Dim streamFile As String = req.Field(51, 30)
            Dim number As String = BackEndJobs.Submit(req, streamFile)
            req.Reply.Start()
            req.Reply.Records(BackEndJobs.ScriptLines(number, streamFile, Mid(req.Data, LAUNCHER_HEADER + 1)))
            req.Reply.Done(BackEndStore.Fit(number, 10))
        End Sub

#End Region

#Region " Picker code lists "

        ''' <summary>Comment types (the district is "000" = every district): the 2-character codes.</summary>
        <BackEndCommand("03", "06", TaskModule:="HRCART")>
        Public Shared Sub CommentTypes(ByVal req As BackEndRequest)
            req.Reply.RecordSize = COMMENT_TYPE_CODE_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(COMMENT_TYPE_TABLE, COMMENT_TYPE_SIZE)
                req.Reply.Record(BackEndStore.Field(r, 1, COMMENT_TYPE_CODE_SIZE))
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No comment types found") Else req.Reply.Done()
        End Sub

        ''' <summary>
        ''' Retirement account codes of the retirement systems in the filter (five 2-character
        ''' system codes; blank = every system).
        ''' </summary>
        <BackEndCommand("03", "07", TaskModule:="HRCART")>
        Public Shared Sub RetirementAccountCodes(ByVal req As BackEndRequest)
            Dim systems As New List(Of String)
            For i As Integer = 1 To 9 Step 2
                Dim s As String = Trim(req.Field(i, 2))
                If s <> "" Then systems.Add(s.PadLeft(2, "0"c))
            Next
            req.Reply.RecordSize = RET_AC_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(RET_AC_TABLE, RET_AC_SIZE)
                If systems.Count = 0 OrElse systems.Contains(BackEndStore.Field(r, 1, 2)) Then req.Reply.Record(r)
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No retirement account codes found") Else req.Reply.Done()
        End Sub

        ''' <summary>Pay schedules of the requested fiscal year.</summary>
        <BackEndCommand("12", "05", TaskModule:="PCTSUB")>
        Public Shared Sub PayScheduleShortRecords(ByVal req As BackEndRequest)
            Dim year As String = Trim(req.Data).PadLeft(2, "0"c)
            req.Reply.RecordSize = PAY_SCHEDULE_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(PAY_SCHEDULE_TABLE, PAY_SCHEDULE_SIZE)
                If BackEndStore.Field(r, 1, 2) = year Then req.Reply.Record(r)
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No pay schedules found for year " & year) Else req.Reply.Done()
        End Sub

#End Region

    End Class

End Namespace
