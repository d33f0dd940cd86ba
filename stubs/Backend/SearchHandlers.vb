' Stand-in for the back-end services behind the advanced employee search's code lists: job codes
' (HRE/PCTSUB 12/03), salary schedules (HRE/PCTSUB 12/01), pay names (HRE/HRXSUB 12/01), the
' district's linked pay schedules, state deduction profiles and pay codes (HRE/HRPPMN 12/13, 12/14,
' 12/15) and work calendars (HRE/HRMFMN2 12/19). Tables:
'   PERPAY.M_JOB_CODE        district(1:2) job code(3:6) name(9:30) abbreviation(39:8)          (46)
'   PCTSUB.SALARY_SCHEDULE   district(1:2) year(3:2) schedule(5:2) model(7:2) name(9:30) type(39:1),
'                            filler                                                                (89)
'   HRXSUB.PAY_NAME          fiscal year(1:2) pay name(3:6), reserved                              (58)
'   PERPAY.M_STA_DED_PROFLE  district(1:2) fiscal year(3:2) profile code(5:6) name(11:30), rest   (174)
'   PERPAY.D_CALENDAR        district(1:3) fiscal year(4:2) calendar code(6:4) name(10:30), rest   (60)
'   PCTSUB.PAY_SCHEDULE      (the pay schedules of ReportHandlers: fiscal year, code, description)
'   PERPAY.M_PAY_CODE        (the pay-code master file: code, name)
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class SearchHandlers

        Public Const JOB_CODE_TABLE As String = "PERPAY.M_JOB_CODE"
        Public Const SALARY_SCHEDULE_TABLE As String = "PCTSUB.SALARY_SCHEDULE"
        Public Const PAY_NAME_TABLE As String = "HRXSUB.PAY_NAME"
        Public Const STAT_DED_TABLE As String = "PERPAY.M_STA_DED_PROFLE"
        Public Const CALENDAR_TABLE As String = "PERPAY.D_CALENDAR"
        Private Const PAY_CODE_TABLE As String = "PERPAY.M_PAY_CODE"

        Private Const JOB_CODE_SIZE As Integer = 46
        Private Const SALARY_SCHEDULE_SIZE As Integer = 89
        Private Const PAY_NAME_SIZE As Integer = 58
        Private Const STAT_DED_SIZE As Integer = 174
        Private Const CALENDAR_SIZE As Integer = 60
        ' Linked-record replies: code, name, the embedded master record, a 2-digit sequence, filler.
        Private Const PAY_SCHEDULE_RECORD_SIZE As Integer = 502
        Private Const PAY_CODE_RECORD_SIZE As Integer = 32

        Private Sub New()
        End Sub

        ''' <summary>Sends the records or, when there are none, fails with the message.</summary>
        Private Shared Sub Answer(ByVal req As BackEndRequest, ByVal size As Integer, ByVal records As IEnumerable(Of String), ByVal noneMessage As String)
            req.Reply.RecordSize = size
            req.Reply.Start()
            req.Reply.Records(records)
            If req.Reply.RecordCount = 0 Then req.Reply.Fail(noneMessage) Else req.Reply.Done()
        End Sub

        ''' <summary>Job codes of a district: district(2) + job code(6), blank = every code.</summary>
        <BackEndCommand("12", "03", TaskModule:="PCTSUB")>
        Public Shared Sub JobCodes(ByVal req As BackEndRequest)
            Dim district As String = req.Field(1, 2)
            Dim code As String = req.Field(3, 6).Trim
            Answer(req, JOB_CODE_SIZE, BackEndStore.ReadRecords(JOB_CODE_TABLE, JOB_CODE_SIZE).Where( _
                Function(r) BackEndStore.Field(r, 1, 2) = district AndAlso (code = "" OrElse BackEndStore.Field(r, 3, 6).Trim = code)), _
                "No job codes found")
        End Sub

        ''' <summary>Salary schedules of a district and year: district(2) year(2) placement mode(1).</summary>
        <BackEndCommand("12", "01", TaskModule:="PCTSUB")>
        Public Shared Sub SalarySchedules(ByVal req As BackEndRequest)
            Dim districtAndYear As String = req.Field(1, 4)
            Answer(req, SALARY_SCHEDULE_SIZE, BackEndStore.ReadRecords(SALARY_SCHEDULE_TABLE, SALARY_SCHEDULE_SIZE).Where( _
                Function(r) r.StartsWith(districtAndYear)), "No salary schedules found")
        End Sub

        ''' <summary>Pay names of a fiscal year: fiscal year(2).</summary>
        <BackEndCommand("12", "01", TaskModule:="HRXSUB")>
        Public Shared Sub PayNames(ByVal req As BackEndRequest)
            Dim fy As String = req.Field(1, 2)
            Answer(req, PAY_NAME_SIZE, BackEndStore.ReadRecords(PAY_NAME_TABLE, PAY_NAME_SIZE).Where( _
                Function(r) r.StartsWith(fy)), "No pay names found")
        End Sub

        ''' <summary>
        ''' Pay schedules of the fiscal year for a district: district(2) fiscal year(2) send-all(1)
        ''' code(6); a code is a filter unless send-all is "Y" or the code is blank. Reply (578):
        ''' code, name, the M_PAY_SCHEDULE record (502), 20 reserved, sequence(2), 18 filler.
        ''' </summary>
        <BackEndCommand("12", "13", TaskModule:="HRPPMN")>
        Public Shared Sub LinkedPaySchedules(ByVal req As BackEndRequest)
            Dim district As String = req.Field(1, 2)
            Dim fy As String = req.Field(3, 2)
            Dim code As String = If(req.Field(5, 1) = "Y", "", req.Field(6, 6).Trim)
            Dim result As New List(Of String)
            For Each r As String In BackEndStore.ReadRecords(ReportHandlers.PAY_SCHEDULE_TABLE, ReportHandlers.PAY_SCHEDULE_SIZE)
                Dim schedule As String = BackEndStore.Field(r, 3, 6)
                If BackEndStore.Field(r, 1, 2) <> fy OrElse (code <> "" AndAlso schedule.Trim <> code) Then Continue For
                Dim name As String = BackEndStore.Field(r, 9, 30)
                Dim embedded As String = BackEndStore.Fit(district & schedule & name, PAY_SCHEDULE_RECORD_SIZE)
                result.Add(schedule & name & embedded & Space(20) & (result.Count + 1).ToString("00") & Space(18))
            Next
            Answer(req, 36 + PAY_SCHEDULE_RECORD_SIZE + 40, result, "No pay schedules found")
        End Sub

        ''' <summary>State deduction profiles of the district and fiscal year (request as 12/13).</summary>
        <BackEndCommand("12", "14", TaskModule:="HRPPMN")>
        Public Shared Sub LinkedStatDedProfiles(ByVal req As BackEndRequest)
            Dim districtAndYear As String = req.Field(1, 4)
            Dim code As String = If(req.Field(5, 1) = "Y", "", req.Field(6, 6).Trim)
            Dim result As New List(Of String)
            For Each r As String In BackEndStore.ReadRecords(STAT_DED_TABLE, STAT_DED_SIZE)
                If Not r.StartsWith(districtAndYear) OrElse (code <> "" AndAlso BackEndStore.Field(r, 5, 6).Trim <> code) Then Continue For
                result.Add(BackEndStore.Field(r, 5, 36) & r & (result.Count + 1).ToString("00") & Space(18))
            Next
            Answer(req, 36 + STAT_DED_SIZE + 20, result, "No state deduction profiles found")
        End Sub

        ''' <summary>Pay codes a district may use: code, name, abbreviation, the master record.</summary>
        <BackEndCommand("12", "15", TaskModule:="HRPPMN")>
        Public Shared Sub LinkedPayCodes(ByVal req As BackEndRequest)
            Dim result As New List(Of String)
            For Each r As String In BackEndStore.ReadRecords(PAY_CODE_TABLE, PAY_CODE_RECORD_SIZE)
                result.Add(r & Space(8) & r & Space(20))
            Next
            Answer(req, 60 + PAY_CODE_RECORD_SIZE, result, "No pay codes found")
        End Sub

        ''' <summary>Work calendars: district(3, zero-filled) + fiscal year(4) + 4 spaces.</summary>
        <BackEndCommand("12", "19", TaskModule:="HRMFMN2")>
        Public Shared Sub WorkCalendars(ByVal req As BackEndRequest)
            Dim district As String = req.Field(1, 3)
            Dim fy As String = req.Field(4, 4).Trim
            Answer(req, CALENDAR_SIZE, BackEndStore.ReadRecords(CALENDAR_TABLE, CALENDAR_SIZE).Where( _
                Function(r) BackEndStore.Field(r, 1, 3) = district AndAlso fy.EndsWith(BackEndStore.Field(r, 4, 2))), _
                "No work calendars found")
        End Sub

    End Class

End Namespace
