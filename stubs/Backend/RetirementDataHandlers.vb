' Stand-in for the back-end server's employee retirement data services (HRE/HRCART):
'   03/01  retirement master names of an employee   04/01  change the active name
'   03/02  STRS transactions of a reporting period  04/02  add or change STRS transactions
'   03/03  PERS transactions of a reporting period  04/03  add or change PERS transactions
' Tables (records in the RETSYS layouts' AsString("MPE") form):
'   RETSYS.D_RET_MASTER   one active ("A") and any previous ("I") names per employee
'   RETSYS.D_STRS_TRANS   STRS rows per employee and reporting period, numbered by DstSeqNo
'   RETSYS.D_PERS_TRANS   PERS rows per employee and reporting period, numbered by DptSeqNo
' Requests carry the district in 3 digits ("001"), the records in 2 ("01"); the reporting year
' comes in 4 digits and is kept in 2.
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class RetirementDataHandlers

        Public Const RET_MASTER_TABLE As String = "RETSYS.D_RET_MASTER"
        Public Const STRS_TABLE As String = "RETSYS.D_STRS_TRANS"
        Public Const PERS_TABLE As String = "RETSYS.D_PERS_TRANS"

        ''' <summary>Length of the transaction update header: district, SSN, year, month, count, filler.</summary>
        Private Const UPDATE_HEADER_SIZE As Integer = 41

        Private Sub New()
        End Sub

        ''' <summary>The 2-digit district of a request's 3-digit district.</summary>
        Private Shared Function District2(ByVal district As String) As String
            Return Right("00" & Trim(district), 2)
        End Function

#Region " Retirement master "

        ''' <summary>
        ''' The names of an employee: district(1:3), SSN(4:9, blank = every employee of the
        ''' district), status(13:2, blank = any). Active name first, then the previous names, the
        ''' latest first.
        ''' </summary>
        <BackEndCommand("03", "01", TaskModule:="HRCART")>
        Public Shared Sub GetRetMaster(ByVal req As BackEndRequest)
            Dim district As String = District2(req.Field(1, 3))
            Dim ssn As String = Trim(req.Field(4, 9))
            Dim status As String = Trim(req.Field(13, 2))
            Dim size As Integer = RETSYS.D_RET_MASTER.GetSize("MPE")
            Dim found = BackEndStore.ReadRecords(RET_MASTER_TABLE, size).Select(Function(r) New RETSYS.D_RET_MASTER(r)) _
                .Where(Function(m) m.DrmDiNo = district AndAlso (ssn = "" OrElse m.DrmSsn = ssn) AndAlso (status = "" OrElse m.DrmStatus = status)) _
                .OrderBy(Function(m) m.DrmSsn).ThenBy(Function(m) If(m.DrmStatus = "A", 0, 1)) _
                .ThenByDescending(Function(m) m.DrmAuditDate).ThenByDescending(Function(m) m.DrmAuditTime).ToList()
            req.Reply.RecordSize = size
            req.Reply.Start()
            For Each m As RETSYS.D_RET_MASTER In found
                req.Reply.Record(m.AsString("MPE"))
            Next
            If found.Count = 0 Then
                req.Reply.Fail("No retirement master records found")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>
        ''' A new active name: district(1:3) + SSN(4:9) + 20 filler + the D_RET_MASTER record. The
        ''' active name it replaces stays as a previous name ("I") stamped with the change's user,
        ''' date and time; the new name gets the same stamp.
        ''' </summary>
        <BackEndCommand("04", "01", TaskModule:="HRCART")>
        Public Shared Sub UpdateRetMaster(ByVal req As BackEndRequest)
            Dim district As String = District2(req.Field(1, 3))
            Dim ssn As String = Trim(req.Field(4, 9))
            Dim size As Integer = RETSYS.D_RET_MASTER.GetSize("MPE")
            Dim rec As New RETSYS.D_RET_MASTER(req.Field(33, size))

            Dim stamp As Date = Now
            Dim all As List(Of RETSYS.D_RET_MASTER) = BackEndStore.ReadRecords(RET_MASTER_TABLE, size).Select(Function(r) New RETSYS.D_RET_MASTER(r)).ToList()
            For i As Integer = 0 To all.Count - 1
                Dim m As RETSYS.D_RET_MASTER = all(i)
                If m.DrmDiNo = district AndAlso m.DrmSsn = ssn AndAlso m.DrmStatus = "A" Then
                    m.DrmStatus = "I"
                    m.DrmAuditId = req.UserName
                    m.DrmAuditDate = stamp.Date
                    m.DrmAuditTime = PeriodHandlers.HPTime(stamp)
                    all(i) = m
                End If
            Next
            rec.DrmSsn0 = "0"
            rec.DrmStatus = "A"
            rec.DrmAuditId = req.UserName
            rec.DrmAuditDate = stamp.Date
            rec.DrmAuditTime = PeriodHandlers.HPTime(stamp)
            all.Add(rec)
            BackEndStore.WriteTable(RET_MASTER_TABLE, all.Select(Function(m) m.AsString("MPE")))
            req.Reply.Done("Retirement master updated")
        End Sub

#End Region

#Region " STRS and PERS transactions "

        ''' <summary>What the two transaction tables differ in: the table and the layout.</summary>
        Private NotInheritable Class TransKind
            Public Name As String
            Public Table As String
            Public Size As Integer
            ''' <summary>District(2) + SSN(9) + year(2) + month(2) of a record.</summary>
            Public Key As Func(Of String, String)
            Public SeqNo As Func(Of String, Integer)
            Public Status As Func(Of String, String)
            ''' <summary>The record with the sequence number and the audit stamp (user, time) set.</summary>
            Public Stamp As Func(Of String, Integer, String, Date, String)
        End Class

        Private Shared ReadOnly Strs As New TransKind With {
            .Name = "STRS", .Table = STRS_TABLE,
            .Size = RETSYS.D_STRS_TRANS.GetSize("MPE"),
            .Key = Function(r)
                       Dim t As New RETSYS.D_STRS_TRANS(r)
                       Return BackEndStore.Fit(t.DstDiNo, 2) & BackEndStore.Fit(t.DstSsn, 9) & BackEndStore.Fit(t.DstRepYear, 2) & BackEndStore.Fit(t.DstRepMonth, 2)
                   End Function,
            .SeqNo = Function(r) New RETSYS.D_STRS_TRANS(r).DstSeqNo,
            .Status = Function(r) New RETSYS.D_STRS_TRANS(r).DstStatus,
            .Stamp = Function(r, seq, user, stamp)
                         Dim t As New RETSYS.D_STRS_TRANS(r)
                         t.DstSeqNo = seq
                         t.DstAuditId = user
                         t.DstAuditDate = stamp.Date
                         t.DstAuditTime = PeriodHandlers.HPTime(stamp)
                         Return t.AsString("MPE")
                     End Function}

        Private Shared ReadOnly Pers As New TransKind With {
            .Name = "PERS", .Table = PERS_TABLE,
            .Size = RETSYS.D_PERS_TRANS.GetSize("MPE"),
            .Key = Function(r)
                       Dim t As New RETSYS.D_PERS_TRANS(r)
                       Return BackEndStore.Fit(t.DptDiNo, 2) & BackEndStore.Fit(t.DptSsn, 9) & BackEndStore.Fit(t.DptRepYear, 2) & BackEndStore.Fit(t.DptRepMonth, 2)
                   End Function,
            .SeqNo = Function(r) New RETSYS.D_PERS_TRANS(r).DptSeqNo,
            .Status = Function(r) New RETSYS.D_PERS_TRANS(r).DptStatus,
            .Stamp = Function(r, seq, user, stamp)
                         Dim t As New RETSYS.D_PERS_TRANS(r)
                         t.DptSeqNo = seq
                         t.DptAuditId = user
                         t.DptAuditDate = stamp.Date
                         t.DptAuditTime = PeriodHandlers.HPTime(stamp)
                         Return t.AsString("MPE")
                     End Function}

        <BackEndCommand("03", "02", TaskModule:="HRCART")>
        Public Shared Sub GetStrsTrans(ByVal req As BackEndRequest)
            SearchTrans(req, Strs)
        End Sub

        <BackEndCommand("04", "02", TaskModule:="HRCART")>
        Public Shared Sub UpdateStrsTrans(ByVal req As BackEndRequest)
            UpdateTrans(req, Strs)
        End Sub

        <BackEndCommand("03", "03", TaskModule:="HRCART")>
        Public Shared Sub GetPersTrans(ByVal req As BackEndRequest)
            SearchTrans(req, Pers)
        End Sub

        <BackEndCommand("04", "03", TaskModule:="HRCART")>
        Public Shared Sub UpdatePersTrans(ByVal req As BackEndRequest)
            UpdateTrans(req, Pers)
        End Sub

        ''' <summary>The request's district(1:3) + SSN(4:9) + year(13:4) + month(17:2) as a record key.</summary>
        Private Shared Function RequestKey(ByVal req As BackEndRequest) As String
            Return District2(req.Field(1, 3)) & req.Field(4, 9) & Right(req.Field(13, 4), 2) & req.Field(17, 2)
        End Function

        ''' <summary>
        ''' The rows of an employee's reporting period: district(1:3), SSN(4:9), year(13:4),
        ''' month(17:2), status(19:2, blank = any), in sequence order.
        ''' </summary>
        Private Shared Sub SearchTrans(ByVal req As BackEndRequest, ByVal kind As TransKind)
            Dim key As String = RequestKey(req)
            Dim status As String = Trim(req.Field(19, 2))
            Dim found As List(Of String) = BackEndStore.ReadRecords(kind.Table, kind.Size) _
                .Where(Function(r) kind.Key(r) = key AndAlso (status = "" OrElse kind.Status(r) = status)) _
                .OrderBy(Function(r) kind.SeqNo(r)).ToList()
            req.Reply.RecordSize = kind.Size
            req.Reply.Start()
            req.Reply.Records(found)
            If found.Count = 0 Then
                req.Reply.Fail("No " & kind.Name & " transactions found for the reporting period")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>
        ''' Header district(1:3) SSN(4:9) year(13:4) month(17:2) count(19:3) + 20 filler, then count
        ''' records of the employee's period. A row whose sequence number is 0 or unknown is added
        ''' with the next number; any other replaces the row of that number (status "I" makes it
        ''' inactive). Every row sent gets the user's audit stamp.
        ''' </summary>
        Private Shared Sub UpdateTrans(ByVal req As BackEndRequest, ByVal kind As TransKind)
            Dim key As String = RequestKey(req)
            Dim count As Integer
            Dim body As String = If(req.Data.Length > UPDATE_HEADER_SIZE, req.Data.Substring(UPDATE_HEADER_SIZE), "")
            Integer.TryParse(req.Field(19, 3), count)

            Dim all As List(Of String) = BackEndStore.ReadRecords(kind.Table, kind.Size)
            Dim stamp As Date = Now
            For i As Integer = 0 To count - 1
                Dim rec As String = body.Substring(i * kind.Size, kind.Size)
                Dim seq As Integer = kind.SeqNo(rec)
                Dim at As Integer = If(seq = 0, -1, all.FindIndex(Function(r) kind.Key(r) = key AndAlso kind.SeqNo(r) = seq))
                If at < 0 Then
                    seq = all.Where(Function(r) kind.Key(r) = key).Select(Function(r) kind.SeqNo(r)).DefaultIfEmpty(0).Max() + 1
                    all.Add(kind.Stamp(rec, seq, req.UserName, stamp))
                Else
                    all(at) = kind.Stamp(rec, seq, req.UserName, stamp)
                End If
            Next
            BackEndStore.WriteTable(kind.Table, all)
            req.Reply.Done(count & " " & kind.Name & " transaction(s) updated")
        End Sub

#End Region

    End Class

End Namespace
