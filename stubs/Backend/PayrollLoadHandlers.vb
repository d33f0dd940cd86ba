' Stand-in for the back-end server's payroll-load services used by the STRS/PERS load screens:
' HRE/HRCART 07/02 (do the payroll-history files exist?), HR01/HRCART 07/04 (which of them were
' already loaded), HR01/HRCART 07/03 (log the files of a submitted load job) and HR01/HRXSUB 12/08
' (payroll-history files in a range of file IDs or dates). Payroll-history files are named "PA" +
' the file ID (MMDDYY on an MPE host); the screens send the IDs without "PA".
'
' Tables (the user's district in columns 1-2):
'   HRXSUB.PAY_HIST_FILE  district(1:2) file name(3:10) description(13:30), then the payroll's
'                         fiscal year(43:2) pay name(45:6) date paid CCYYMMDD(51:8) and the SSNs
'                         of its payments (59:9 each; the employee search's payroll selection)
'   RETSYS.LOAD_LOG       district(1:2) retirement type(3:1) then the 73-character logged-file
'                         record: file name(4:10) process(14:20) audit id(34:8)
'                         date MM/dd/yyyy(42:10) time HH:mm(52:5) rfu(57:20)                 (76)
Imports System.Globalization

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class PayrollLoadHandlers

        Public Const PAY_FILE_TABLE As String = "HRXSUB.PAY_HIST_FILE"
        Public Const LOAD_LOG_TABLE As String = "RETSYS.LOAD_LOG"
        Private Const FILE_SLOTS As Integer = 50
        Private Const CHECK_SIZE As Integer = 2 + FILE_SLOTS * 11
        Private Const LOGGED_SIZE As Integer = 73

        Private Sub New()
        End Sub

        Private Shared Function UserDistrict() As String
            Return Right("00" & Trim(BackEndXds.CurrentUser.DistrictNo), 2)
        End Function

        ''' <summary>The host file name of a file ID: "PA" + the ID (a leading "PA" kept once).</summary>
        Private Shared Function HostName(ByVal fileId As String) As String
            Dim id As String = Trim(fileId).ToUpper
            If id.StartsWith("PA") Then Return id
            Return "PA" & id
        End Function

        ''' <summary>The payroll-history files of the user's district (host names).</summary>
        Private Shared Function DistrictFiles() As List(Of String)
            Dim di As String = UserDistrict()
            Return BackEndStore.ReadTable(PAY_FILE_TABLE).Where(Function(r) BackEndStore.Field(r, 1, 2) = di) _
                   .Select(Function(r) Trim(BackEndStore.Field(r, 3, 10))).ToList()
        End Function

        ''' <summary>
        ''' File check: count(2) then count × (name(10) + status(1)). Reply: the same names in
        ''' 50 slots of name(10) + flag(1) ("Y" = the file exists, "N" = it does not).
        ''' </summary>
        <BackEndCommand("07", "02", TaskModule:="HRCART")>
        Public Shared Sub CheckFiles(ByVal req As BackEndRequest)
            Dim count As Integer
            Integer.TryParse(req.Field(1, 2), count)
            Dim existing As List(Of String) = DistrictFiles()
            Dim sb As New Text.StringBuilder(req.Field(1, 2))
            For i As Integer = 0 To Math.Min(count, FILE_SLOTS) - 1
                Dim name As String = req.Field(3 + i * 11, 10)
                sb.Append(name)
                sb.Append(If(Trim(name) <> "" AndAlso existing.Contains(HostName(name)), "Y", "N"))
            Next
            req.Reply.Start()
            req.Reply.Record(BackEndStore.Fit(sb.ToString, CHECK_SIZE))
            req.Reply.Done()
        End Sub

        ''' <summary>Retirement type(1) and the host names of a LogInfo request (count(2), names 10 each).</summary>
        Private Shared Function LoggedNames(ByVal req As BackEndRequest, ByRef retType As String) As List(Of String)
            retType = req.Field(1, 1)
            Dim count As Integer
            Integer.TryParse(req.Field(2, 2), count)
            Dim names As New List(Of String)
            For i As Integer = 0 To Math.Min(count, FILE_SLOTS) - 1
                Dim name As String = Trim(req.Field(4 + i * 10, 10))
                If name <> "" Then names.Add(HostName(name))
            Next
            Return names
        End Function

        ''' <summary>
        ''' Already-loaded check: every log entry of the user's district and the retirement type for
        ''' the files named (one 73-character record each); none: "04".
        ''' </summary>
        <BackEndCommand("07", "04", TaskModule:="HRCART")>
        Public Shared Sub CheckLoggedFiles(ByVal req As BackEndRequest)
            Dim retType As String = ""
            Dim names As List(Of String) = LoggedNames(req, retType)
            Dim prefix As String = UserDistrict() & retType
            req.Reply.RecordSize = LOGGED_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(LOAD_LOG_TABLE, 3 + LOGGED_SIZE)
                If r.StartsWith(prefix) AndAlso names.Contains(Trim(BackEndStore.Field(r, 4, 10))) Then
                    req.Reply.Record(r.Substring(3))
                End If
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("None of the files has been loaded")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>
        ''' Logs the files of the load job just submitted: one entry per file (a file loaded again
        ''' gets another entry), naming the user's latest load job of that retirement system.
        ''' </summary>
        <BackEndCommand("07", "03", TaskModule:="HRCART")>
        Public Shared Sub LogFiles(ByVal req As BackEndRequest)
            Dim retType As String = ""
            Dim names As List(Of String) = LoggedNames(req, retType)
            Dim stream As String = If(retType = "1", "RCA110ST", "RCA120ST")
            Dim process As String = stream
            For Each j As String In BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
                If Trim(BackEndStore.Field(j, 30, 20)) = req.UserName AndAlso BackEndStore.Field(j, 50, 30).ToUpper.StartsWith(stream) Then
                    process = stream & " #J" & Trim(BackEndStore.Field(j, 1, 10))
                End If
            Next
            Dim stamp As Date = Now
            For Each name As String In names
                BackEndStore.AddRecord(LOAD_LOG_TABLE, UserDistrict() & retType & BackEndStore.Fit(name, 10) & BackEndStore.Fit(process, 20) & _
                                       BackEndStore.Fit(req.UserName, 8) & stamp.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & _
                                       stamp.ToString("HH:mm", CultureInfo.InvariantCulture) & Space(20))
            Next
            req.Reply.Done()
        End Sub

        ''' <summary>The date of a file ID (MMDDYY or MMDDYYYY), or Nothing.</summary>
        Private Shared Function IdDate(ByVal fileId As String) As Date?
            Dim id As String = Trim(fileId)
            If id.StartsWith("PA", StringComparison.OrdinalIgnoreCase) Then id = id.Substring(2)
            Dim d As Date
            If Date.TryParseExact(id, New String() {"MMddyy", "MMddyyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>
        ''' Payroll-history files of the user's district between from(3:8) and to(11:8): with
        ''' flag(19:1) "Y" the IDs are read as dates, otherwise compared as numbers. One record per
        ''' file ("PA" + ID), in date order.
        ''' </summary>
        <BackEndCommand("12", "08", TaskModule:="HRXSUB")>
        Public Shared Sub FileHistory(ByVal req As BackEndRequest)
            Dim fromId As String = Trim(req.Field(3, 8))
            Dim toId As String = Trim(req.Field(11, 8))
            Dim asDate As Boolean = req.Field(19, 1) = "Y"
            Dim found As New List(Of String)
            For Each name As String In DistrictFiles()
                Dim id As String = name.Substring(2)
                If asDate Then
                    Dim d As Date? = IdDate(id)
                    Dim dFrom As Date? = IdDate(fromId)
                    Dim dTo As Date? = IdDate(toId)
                    If d Is Nothing OrElse dFrom Is Nothing OrElse dTo Is Nothing Then Continue For
                    If d.Value < dFrom.Value OrElse d.Value > dTo.Value Then Continue For
                Else
                    Dim n, nFrom, nTo As Long
                    If Not (Long.TryParse(id, n) AndAlso Long.TryParse(fromId, nFrom) AndAlso Long.TryParse(toId, nTo)) Then Continue For
                    If n < nFrom OrElse n > nTo Then Continue For
                End If
                found.Add(name)
            Next
            Dim width As Integer = If(found.Count = 0, 8, found.Max(Function(f) f.Length))
            req.Reply.RecordSize = width
            req.Reply.Start()
            For Each name As String In found.OrderBy(Function(f) If(IdDate(f), Date.MaxValue)).ThenBy(Function(f) f)
                req.Reply.Record(BackEndStore.Fit(name, width))
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No payroll files found")
            Else
                req.Reply.Done()
            End If
        End Sub

    End Class

End Namespace
