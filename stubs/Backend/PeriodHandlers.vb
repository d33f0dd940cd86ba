' Stand-in for the back-end server's reporting-period control (table RETSYS.M_TRANS_CTL, one
' 58-character M_TRANS_CTL record per retirement system "01" STRS / "02" PERS, 2-digit year and
' month): 03/04 one period, 03/05 the periods matching a search key, 07/01 open, close or reopen a
' period (the store changes: status, the date of the step and the audit fields).
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class PeriodHandlers

        Public Const MTC_TABLE As String = "RETSYS.M_TRANS_CTL"

        Private Sub New()
        End Sub

        Private Shared ReadOnly Property MtcSize() As Integer
            Get
                Return RETSYS.M_TRANS_CTL.GetSize("MPE")
            End Get
        End Property

        ''' <summary>All periods of the store, parsed.</summary>
        Private Shared Function AllPeriods() As List(Of RETSYS.M_TRANS_CTL)
            Return BackEndStore.ReadRecords(MTC_TABLE, MtcSize).Select(Function(r) New RETSYS.M_TRANS_CTL(r)).ToList()
        End Function

        ''' <summary>The 2-digit year of a year sent with 2 or 4 digits.</summary>
        Private Shared Function Year2(ByVal year As String) As String
            Return Right("00" & Trim(year), 2)
        End Function

        ''' <summary>
        ''' One period: system(1:2) year(3:4) month(7:2). Found: the record; none: "04" (the
        ''' screens then treat the period as new).
        ''' </summary>
        <BackEndCommand("03", "04", TaskModule:="HRCART")>
        Public Shared Sub GetPeriod(ByVal req As BackEndRequest)
            Dim sys As String = req.Field(1, 2)
            Dim year As String = Year2(req.Field(3, 4))
            Dim month As String = Right("00" & Trim(req.Field(7, 2)), 2)
            req.Reply.RecordSize = MtcSize
            req.Reply.Start()
            For Each p As RETSYS.M_TRANS_CTL In AllPeriods()
                If p.MtcRetSystem = sys AndAlso p.MtcRepYear = year AndAlso p.MtcRepMonth = month Then
                    req.Reply.Record(p.AsString("MPE"))
                    Exit For
                End If
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("Reporting period " & month & "/" & year & " is not set up")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>True when the date lies in from..to (a blank bound is open).</summary>
        Private Shared Function InRange(ByVal value As Date, ByVal fromText As String, ByVal toText As String) As Boolean
            Dim fromDate As Date = CoreRoutines.getDateFromCCYYMMDDString(fromText)
            Dim toDate As Date = CoreRoutines.getDateFromCCYYMMDDString(toText)
            If fromDate = Date.MinValue AndAlso toDate = Date.MinValue Then Return True
            If value = Date.MinValue Then Return False
            If fromDate <> Date.MinValue AndAlso value < fromDate Then Return False
            If toDate <> Date.MinValue AndAlso value > toDate Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Periods matching system(1:2), year(3:4), month(7:2), status(9:2) and the date ranges
        ''' opened(11:8-19:8), closed(27:8-35:8), reopened(43:8-51:8); a blank criterion matches
        ''' all. Ordered by year and month.
        ''' </summary>
        <BackEndCommand("03", "05", TaskModule:="HRCART")>
        Public Shared Sub GetPeriods(ByVal req As BackEndRequest)
            Dim sys As String = Trim(req.Field(1, 2))
            Dim year As String = Trim(req.Field(3, 4))
            Dim month As String = Trim(req.Field(7, 2))
            Dim status As String = Trim(req.Field(9, 2))
            req.Reply.RecordSize = MtcSize
            req.Reply.Start()
            For Each p As RETSYS.M_TRANS_CTL In AllPeriods().OrderBy(Function(x) x.MtcRetSystem & x.MtcRepYear & x.MtcRepMonth)
                If sys <> "" AndAlso p.MtcRetSystem <> sys Then Continue For
                If year <> "" AndAlso p.MtcRepYear <> Year2(year) Then Continue For
                If month <> "" AndAlso p.MtcRepMonth <> Right("00" & month, 2) Then Continue For
                If status <> "" AndAlso Trim(p.MtcStatus) <> status Then Continue For
                If Not InRange(p.MtcDateOpened, req.Field(11, 8), req.Field(19, 8)) Then Continue For
                If Not InRange(p.MtcDateClosed, req.Field(27, 8), req.Field(35, 8)) Then Continue For
                If Not InRange(p.MtcDateReopened, req.Field(43, 8), req.Field(51, 8)) Then Continue For
                req.Reply.Record(p.AsString("MPE"))
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No reporting periods found")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>
        ''' The status a period may go to from its current one: none to Open, Open to Closed,
        ''' Closed to Reopened, Reopened to Closed.
        ''' </summary>
        Private Shared Function NextStatus(ByVal current As String) As String
            Select Case Trim(current)
                Case "O" : Return "C"
                Case "C" : Return "R"
                Case "R" : Return "C"
                Case Else : Return "O"
            End Select
        End Function

        ''' <summary>The time of day in the host's clock packing (hours, minutes, seconds, tenths).</summary>
        Public Shared Function HPTime(ByVal value As Date) As Integer
            Return (value.Hour << 24) Or (value.Minute << 16) Or (value.Second << 8) Or (value.Millisecond \ 100)
        End Function

        ''' <summary>
        ''' Open, close or reopen a period: system(2) + year(2 or 4) + month(2) + status (one
        ''' letter; the period screen pads it to 2) + 20 filler, read from the right. The new
        ''' status must be the one the current status leads to; the date of the step and the audit
        ''' fields are stamped.
        ''' </summary>
        <BackEndCommand("07", "01")>
        Public Shared Sub UpdatePeriod(ByVal req As BackEndRequest)
            Dim body As String = req.Data.TrimEnd
            Dim status As String = Right(body, 1)
            Dim month As String = body.Substring(body.Length - 3, 2)
            Dim sys As String = body.Substring(0, 2)
            Dim year As String = Year2(body.Substring(2, body.Length - 5))
            Dim key As Func(Of String, Boolean) = Function(r) BackEndStore.Field(r, 1, 6) = sys & year & month

            Dim found As List(Of String) = BackEndStore.SelectRecords(MTC_TABLE, key)
            Dim rec As RETSYS.M_TRANS_CTL
            If found.Count > 0 Then
                rec = New RETSYS.M_TRANS_CTL(found(0))
            Else
                rec = New RETSYS.M_TRANS_CTL(Nothing)
                rec.MtcRetSystem = sys
                rec.MtcRepYear = year
                rec.MtcRepMonth = month
            End If
            Dim allowed As String = NextStatus(rec.MtcStatus)
            If status <> allowed Then
                req.Reply.Fail("Reporting period " & month & "/" & year & " is " & StatusName(rec.MtcStatus) & _
                               "; it can only be " & StatusName(allowed).ToLower)
                Return
            End If
            Dim stamp As Date = Now
            rec.MtcStatus = status
            Select Case status
                Case "O" : rec.MtcDateOpened = stamp.Date
                Case "C" : rec.MtcDateClosed = stamp.Date
                Case "R" : rec.MtcDateReopened = stamp.Date
            End Select
            rec.MtcAuditId = req.UserName
            rec.MtcAuditDate = stamp.Date
            rec.MtcAuditTime = HPTime(stamp)
            BackEndStore.UpsertRecord(MTC_TABLE, key, rec.AsString("MPE"))
            req.Reply.Done("Reporting period " & month & "/" & year & " " & StatusName(status).ToLower)
        End Sub

        Private Shared Function StatusName(ByVal status As String) As String
            Select Case Trim(status)
                Case "O" : Return "Open"
                Case "C" : Return "Closed"
                Case "R" : Return "Reopened"
                Case Else : Return "New"
            End Select
        End Function

    End Class

End Namespace
