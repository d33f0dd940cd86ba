' Stand-in for the back-end server's my|CalPERS services (HRE/HRCART): the employee's PERS master
' rows 03/08 + 04/04 (RETSYS.D_MASTER_PERS), the PERS ID cross-reference 03/09, 03/11 + 04/05
' (RETSYS.D_PERS_ID_XREF), the PERS appointments 03/10 + 04/06 (RETSYS.D_PERS_APPT), and the
' my|CalPERS XML files the batch jobs leave on the host: the file list 07/05 and the download of
' one file 07/06. A PERS ID update is refused (status "04" with the reason) when the user's RCA2PI
' string forbids the step or another employee holds the ID; the user's CAPDLXML string decides
' which XML files the user sees.
' XML tables:
'   RETSYS.PERS_XML_FILE  mode L/T/P(1:1) year or district(2:2) then the 140-character list
'                         record: month or code(4:2) file id D/S/E/F/X(6:1) file name(7:8)
'                         size(15:9) info(24:100) rfu(124:20)                            (143)
'   RETSYS.PERS_XML_LINE  mode(1:1) file name of the X record(2:8) one line of the file(10:...)
'                         (BackEndStore.Escape'd); the X record's size is its number of lines.
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class CalPERSHandlers

        Public Const MASTER_TABLE As String = "RETSYS.D_MASTER_PERS"
        Public Const XREF_TABLE As String = "RETSYS.D_PERS_ID_XREF"
        Public Const APPT_TABLE As String = "RETSYS.D_PERS_APPT"
        Public Const XML_FILE_TABLE As String = "RETSYS.PERS_XML_FILE"
        Public Const XML_LINE_TABLE As String = "RETSYS.PERS_XML_LINE"
        Private Const XML_RECORD_SIZE As Integer = 140
        ''' <summary>Characters of one 07/06 reply chunk.</summary>
        Private Const DOWNLOAD_CHUNK As Integer = 4000

        Private Sub New()
        End Sub

#Region " Common rules "

        ''' <summary>The audit id of a change: the user's name cut to the field's width.</summary>
        Private Shared Function AuditId(ByVal req As BackEndRequest, ByVal width As Integer) As String
            Return BackEndStore.Fit(req.UserName, width).TrimEnd
        End Function

        ''' <summary>A 2-digit district from a request's zero-padded district ("001" gives "01").</summary>
        Private Shared Function District2(ByVal district As String) As String
            Dim n As Integer
            If Integer.TryParse(Trim(district), n) Then Return n.ToString("00")
            Return Right("00" & Trim(district), 2)
        End Function

#End Region

#Region " 03/08, 04/04 PERS master rows "

        ''' <summary>The employee's PERS master rows: SSN(1:9).</summary>
        <BackEndCommand("03", "08", TaskModule:="HRCART")>
        Public Shared Sub GetMasterPers(ByVal req As BackEndRequest)
            Dim ssn As String = req.Field(1, 9)
            Dim size As Integer = RETSYS.D_MASTER_PERS.GetSize("MPE")
            req.Reply.RecordSize = size
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(MASTER_TABLE, size)
                If New RETSYS.D_MASTER_PERS(r).RmpSsn = ssn Then req.Reply.Record(r)
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No my|CalPERS master records for this employee") Else req.Reply.Done()
        End Sub

        ''' <summary>
        ''' The employee's complete new set of PERS master rows: SSN(1:9) count(10:3) 20 sp, then
        ''' per row the update type (A added, U changed, blank unchanged) and the record. Rows
        ''' left out are deleted; added and changed rows get the audit stamp.
        ''' </summary>
        <BackEndCommand("04", "04", TaskModule:="HRCART")>
        Public Shared Sub UpdateMasterPers(ByVal req As BackEndRequest)
            Dim ssn As String = req.Field(1, 9)
            Dim size As Integer = RETSYS.D_MASTER_PERS.GetSize("MPE")
            Dim count As Integer
            Integer.TryParse(req.Field(10, 3), count)
            Dim stamp As Date = Now
            Dim rows As New List(Of String)
            For i As Integer = 0 To count - 1
                Dim updateType As String = req.Field(33 + i * (1 + size), 1)
                Dim row As New RETSYS.D_MASTER_PERS(req.Field(34 + i * (1 + size), size))
                If updateType = "A" OrElse updateType = "U" Then
                    row.RmpAuditId = AuditId(req, 4)
                    row.RmpAuditDate = stamp.Date
                    row.RmpAuditTime = PeriodHandlers.HPTime(stamp)
                End If
                rows.Add(row.AsString("MPE"))
            Next
            Dim kept As List(Of String) = BackEndStore.ReadRecords(MASTER_TABLE, size).Where(Function(r) New RETSYS.D_MASTER_PERS(r).RmpSsn <> ssn).ToList()
            kept.AddRange(rows)
            BackEndStore.WriteTable(MASTER_TABLE, kept)
            req.Reply.Done()
        End Sub

#End Region

#Region " 03/09, 03/11, 04/05 PERS ID cross-reference "

        Private Shared Function XrefSize() As Integer
            Return RETSYS.D_PERS_ID_XREF.GetSize("MPE")
        End Function

        Private Shared Function FindXref(ByVal match As Func(Of RETSYS.D_PERS_ID_XREF, Boolean)) As String
            Return BackEndStore.ReadRecords(XREF_TABLE, XrefSize()).FirstOrDefault(Function(r) match(New RETSYS.D_PERS_ID_XREF(r)))
        End Function

        Private Shared Sub ReplyXref(ByVal req As BackEndRequest, ByVal rec As String, ByVal notFound As String)
            req.Reply.RecordSize = XrefSize()
            req.Reply.Start()
            If rec Is Nothing Then
                req.Reply.Fail(notFound)
            Else
                req.Reply.Record(rec)
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>The PERS ID of an employee: SSN(1:9).</summary>
        <BackEndCommand("03", "09", TaskModule:="HRCART")>
        Public Shared Sub GetXrefBySsn(ByVal req As BackEndRequest)
            Dim ssn As String = req.Field(1, 9)
            ReplyXref(req, FindXref(Function(x) x.PxrfSsn = ssn), "No PERS ID for this employee")
        End Sub

        ''' <summary>The employee holding a PERS ID: id(1:10).</summary>
        <BackEndCommand("03", "11", TaskModule:="HRCART")>
        Public Shared Sub GetXrefById(ByVal req As BackEndRequest)
            Dim id As String = req.Field(1, 10).Trim
            ReplyXref(req, FindXref(Function(x) x.PxrfPersId = id), "PERS ID " & id & " is not assigned")
        End Sub

        ''' <summary>
        ''' True when position (1 add, 2 change, 3 delete) of the user's RCA2PI string allows the
        ''' step: blank or "Y", as the screen reads it.
        ''' </summary>
        Private Shared Function Rca2piAllows(ByVal position As Integer) As Boolean
            Dim flag As String = Mid(BackEndXds.UserSecurity("RCA2PI"), position, 1)
            Return flag = "" OrElse flag = " " OrElse flag = "Y"
        End Function

        ''' <summary>
        ''' Adds, changes or deletes the employee's PERS ID: SSN(1:9) 20 sp record(30:42); a blank
        ''' record deletes. Refused: a step the user's RCA2PI forbids, an ID that another employee
        ''' holds.
        ''' </summary>
        <BackEndCommand("04", "05", TaskModule:="HRCART")>
        Public Shared Sub UpdateXref(ByVal req As BackEndRequest)
            Dim ssn As String = req.Field(1, 9)
            Dim body As String = req.Field(30, XrefSize())
            Dim existing As String = FindXref(Function(x) x.PxrfSsn = ssn)
            Dim ofEmployee As Func(Of String, Boolean) = Function(r) New RETSYS.D_PERS_ID_XREF(r).PxrfSsn = ssn

            If body.Trim = "" Then
                If Not Rca2piAllows(3) Then
                    req.Reply.Fail("User " & req.UserName & " is not allowed to delete PERS IDs")
                Else
                    BackEndStore.DeleteRecords(XREF_TABLE, ofEmployee)
                    req.Reply.Done()
                End If
                Return
            End If

            Dim rec As New RETSYS.D_PERS_ID_XREF(body)
            Dim id As String = rec.PxrfPersId
            If existing Is Nothing AndAlso Not Rca2piAllows(1) Then
                req.Reply.Fail("User " & req.UserName & " is not allowed to add PERS IDs")
            ElseIf existing IsNot Nothing AndAlso Not Rca2piAllows(2) Then
                req.Reply.Fail("User " & req.UserName & " is not allowed to change PERS IDs")
            ElseIf FindXref(Function(x) x.PxrfPersId = id AndAlso x.PxrfSsn <> ssn) IsNot Nothing Then
                req.Reply.Fail("PERS ID " & id & " is already in use by another employee")
            Else
                Dim stamp As Date = Now
                rec.PxrfSsn0 = "0"
                rec.PxrfAuditId = AuditId(req, 4)
                rec.PxrfAuditDate = stamp.Date
                rec.PxrfAuditTime = PeriodHandlers.HPTime(stamp)
                BackEndStore.UpsertRecord(XREF_TABLE, ofEmployee, rec.AsString("MPE"))
                req.Reply.Done()
            End If
        End Sub

#End Region

#Region " 03/10, 04/06 PERS appointments "

        ''' <summary>The employee's appointments: district(1:3) SSN(4:9).</summary>
        <BackEndCommand("03", "10", TaskModule:="HRCART")>
        Public Shared Sub GetAppointments(ByVal req As BackEndRequest)
            Dim district As String = District2(req.Field(1, 3))
            Dim ssn As String = req.Field(4, 9)
            Dim size As Integer = RETSYS.D_PERS_APPT.GetSize("MPE")
            req.Reply.RecordSize = size
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(APPT_TABLE, size)
                Dim a As New RETSYS.D_PERS_APPT(r)
                If District2(a.RpaDiNo) = district AndAlso a.RpaSsn = ssn Then req.Reply.Record(r)
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No appointment records for this employee") Else req.Reply.Done()
        End Sub

        ''' <summary>
        ''' The employee's complete new set of appointments: district(1:3) SSN(4:9) count(13:3)
        ''' 20 sp, then the records (the screen counts its rows, some of which it leaves out, so
        ''' the records sent are what counts; none deletes all). New and changed records get the
        ''' audit stamp; unchanged ones keep theirs.
        ''' </summary>
        <BackEndCommand("04", "06", TaskModule:="HRCART")>
        Public Shared Sub UpdateAppointments(ByVal req As BackEndRequest)
            Dim district As String = District2(req.Field(1, 3))
            Dim ssn As String = req.Field(4, 9)
            Dim size As Integer = RETSYS.D_PERS_APPT.GetSize("MPE")
            Dim auditSize As Integer = 18
            Dim ofEmployee As Func(Of String, Boolean) = Function(r)
                                                             Dim a As New RETSYS.D_PERS_APPT(r)
                                                             Return District2(a.RpaDiNo) = district AndAlso a.RpaSsn = ssn
                                                         End Function
            Dim before As List(Of String) = BackEndStore.ReadRecords(APPT_TABLE, size)
            Dim unchanged As New HashSet(Of String)(before.Where(ofEmployee).Select(Function(r) r.Substring(0, size - auditSize)))
            Dim stamp As Date = Now
            Dim rows As New List(Of String)
            Dim n As Integer = (req.Data.Length - 35) \ size
            For i As Integer = 0 To n - 1
                Dim r As String = req.Field(36 + i * size, size)
                Dim a As New RETSYS.D_PERS_APPT(r)
                a.RpaDiNo = district
                If Not unchanged.Contains(a.AsString("MPE").Substring(0, size - auditSize)) Then
                    a.RpaAuditDate = stamp.Date
                    a.RpaAuditTime = PeriodHandlers.HPTime(stamp)
                End If
                rows.Add(a.AsString("MPE"))
            Next
            Dim kept As List(Of String) = before.Where(Function(r) Not ofEmployee(r)).ToList()
            kept.AddRange(rows)
            BackEndStore.WriteTable(APPT_TABLE, kept)
            req.Reply.Done()
        End Sub

#End Region

#Region " 07/05, 07/06 my|CalPERS XML files "

        ''' <summary>
        ''' Why the user's CAPDLXML string (1 pre-payroll, 2 test, 3 live, 4 other districts) does
        ''' not allow the list or download of a mode; "" when allowed.
        ''' </summary>
        Private Shared Function XmlRefusal(ByVal mode As String, ByVal district As String) As String
            Dim sec As String = BackEndXds.UserSecurity("CAPDLXML").PadRight(4)
            Select Case mode
                Case "L" : If sec(2) <> "Y"c Then Return "Live XML files are not available to user " & BackEndXds.CurrentUser.Name
                Case "T" : If sec(1) <> "Y"c Then Return "Test XML files are not available to user " & BackEndXds.CurrentUser.Name
                Case "P"
                    If sec(0) <> "Y"c Then Return "Pre-payroll XML files are not available to user " & BackEndXds.CurrentUser.Name
                    If district IsNot Nothing AndAlso sec(3) <> "Y"c AndAlso district <> District2(BackEndXds.CurrentUser.DistrictNo) Then
                        Return "Pre-payroll XML files of district " & district & " are not available to user " & BackEndXds.CurrentUser.Name
                    End If
            End Select
            Return ""
        End Function

        ''' <summary>The lines of one XML file (mode and the X record's file name).</summary>
        Private Shared Function XmlLines(ByVal mode As String, ByVal name As String) As List(Of String)
            Return BackEndStore.ReadTable(XML_LINE_TABLE).Where(Function(r) BackEndStore.Field(r, 1, 9) = mode & name) _
                                                        .Select(Function(r) BackEndStore.Unescape(r.Substring(9))).ToList()
        End Function

        ''' <summary>
        ''' The XML files of a type: type L/T/P(1:1), year (L, T) or district (P)(2:2), month or
        ''' blank(4:2); one 140-character record per file, the X record's size being its lines.
        ''' </summary>
        <BackEndCommand("07", "05", TaskModule:="HRCART")>
        Public Shared Sub GetXmlFiles(ByVal req As BackEndRequest)
            Dim mode As String = req.Field(1, 1)
            Dim yearOrDistrict As String = If(mode = "P", District2(req.Field(2, 2)), req.Field(2, 2))
            Dim month As String = req.Field(4, 2).Trim
            Dim refusal As String = XmlRefusal(mode, If(mode = "P", yearOrDistrict, Nothing))
            If refusal <> "" Then
                req.Reply.Fail(refusal)
                Return
            End If
            req.Reply.RecordSize = XML_RECORD_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(XML_FILE_TABLE, 3 + XML_RECORD_SIZE)
                If BackEndStore.Field(r, 1, 3) <> mode & yearOrDistrict Then Continue For
                If month <> "" AndAlso BackEndStore.Field(r, 4, 2).Trim <> month Then Continue For
                Dim rec As String = r.Substring(3)
                If BackEndStore.Field(rec, 3, 1) = "X" Then
                    rec = rec.Substring(0, 11) & XmlLines(mode, BackEndStore.Field(rec, 4, 8)).Count.ToString("000000000") & rec.Substring(20)
                End If
                req.Reply.Record(rec)
            Next
            If req.Reply.RecordCount = 0 Then req.Reply.Fail("No XML files found") Else req.Reply.Done()
        End Sub

        ''' <summary>
        ''' One XML file: mode L/T/P(1:1), the X record's file name(2:8). The lines go out as a
        ''' run of 4-digit length + text, cut into chunks of any size.
        ''' </summary>
        <BackEndCommand("07", "06", TaskModule:="HRCART")>
        Public Shared Sub DownloadXmlFile(ByVal req As BackEndRequest)
            Dim mode As String = req.Field(1, 1)
            Dim name As String = req.Field(2, 8)
            Dim refusal As String = XmlRefusal(mode, Nothing)
            If refusal <> "" Then
                req.Reply.Fail(refusal)
                Return
            End If
            Dim lines As List(Of String) = XmlLines(mode, name)
            If lines.Count = 0 Then
                req.Reply.Fail("XML file " & name.Trim & " was not found")
                Return
            End If
            Dim body As New System.Text.StringBuilder
            For Each line As String In lines
                Dim piece As String = Left(line, 9999)
                body.Append(piece.Length.ToString("0000")).Append(piece)
            Next
            Dim text As String = body.ToString
            req.Reply.RecordSize = DOWNLOAD_CHUNK
            req.Reply.Start()
            For i As Integer = 0 To text.Length - 1 Step DOWNLOAD_CHUNK
                req.Reply.Record(text.Substring(i, Math.Min(DOWNLOAD_CHUNK, text.Length - i)))
            Next
            req.Reply.Done()
        End Sub

#End Region

    End Class

End Namespace
