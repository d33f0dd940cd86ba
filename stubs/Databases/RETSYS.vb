' Stand-in for the maker's framework: the RETSYS (retirement system) record layouts that the data
' classes (RetMaster, STRSTrans, PERSTrans, MTransCtl, GlobalServerCalls) and the forms read and
' write, and that the back-end stand-in keeps in its store (stubs/data/RETSYS.*.txt).
' Widths are the MPE ones (the data type the back end reports); dataType is accepted and ignored.
' Keys follow the client's own requests: district (2, as TELTANORClass.UserDiNo, e.g. "07"),
' then "0" (Ssn0) and the SSN (9) - the 12-character "DI0SSN" key.

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' The RETSYS database: record layouts of the retirement tables.
    ''' </summary>
    Partial Public Class RETSYS

        ''' <summary>
        ''' Retirement master name record: one active ("A") and any previous ("I") names per
        ''' employee. frmRetMaster reads the last, first and middle name and the status at the
        ''' fixed columns 13, 23, 31 and 33.
        ''' Layout (60): DrmDiNo 2 | DrmSsn0 1 | DrmSsn 9 | DrmLastName 10 | DrmFirstName 8 |
        ''' DrmMidInit 2 | DrmStatus 2 | DrmAuditId 8 | DrmAuditDate 8 | DrmAuditTime 10.
        ''' </summary>
        Public Structure D_RET_MASTER
            Public DrmDiNo As String
            Public DrmSsn0 As String
            Public DrmSsn As String
            Public DrmLastName As String
            Public DrmFirstName As String
            Public DrmMidInit As String
            Public DrmStatus As String
            Public DrmAuditId As String
            Public DrmAuditDate As Date
            Public DrmAuditTime As Integer

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_RET_MASTER(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_RET_MASTER
                Return New D_RET_MASTER(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(DrmDiNo, 2)
                f.Alpha(DrmSsn0, 1)
                f.Alpha(DrmSsn, 9)
                f.Alpha(DrmLastName, 10)
                f.Alpha(DrmFirstName, 8)
                f.Alpha(DrmMidInit, 2)
                f.Alpha(DrmStatus, 2)
                f.Alpha(DrmAuditId, 8)
                f.DateField(DrmAuditDate)
                f.Whole(DrmAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' STRS transaction: one row of a reporting period (year/month) for an employee, numbered by
        ''' DstSeqNo. Status "A" active, "I" inactive. Amounts carry their decimal point.
        ''' Layout (156): DstDiNo 2 | DstSsn0 1 | DstSsn 9 | DstRepYear 2 | DstRepMonth 2 |
        ''' DstSeqNo 3 | DstStatus 1 | DstSsn02 1 | DstSsn2 9 | DstMembCode 2 | DstRetAcctCode 2 |
        ''' DstUnits 7 (2 dec) | DstRetBaseSalary 10 (2) | DstRetPayCode 2 | DstRetGross 10 (2) |
        ''' DstRetRate 6 (3) | DstRetContCode 2 | DstRetContAmt 10 (2) | DstBoContRate 6 (3) |
        ''' DstBoContAmt 10 (2) | DstServBeganDate 8 | DstServEndedDate 8 | DstCcClassCode 2 |
        ''' DstCcBaseHours 7 (2) | DstWrNo 8 | DstAuditId 8 | DstAuditDate 8 | DstAuditTime 10.
        ''' </summary>
        Public Structure D_STRS_TRANS
            Public DstDiNo As String
            Public DstSsn0 As String
            Public DstSsn As String
            Public DstRepYear As String
            Public DstRepMonth As String
            Public DstSeqNo As Integer
            Public DstStatus As String
            Public DstSsn02 As String
            Public DstSsn2 As String
            Public DstMembCode As String
            Public DstRetAcctCode As String
            Public DstUnits As Double
            Public DstRetBaseSalary As Double
            Public DstRetPayCode As String
            Public DstRetGross As Double
            Public DstRetRate As Double
            Public DstRetContCode As String
            Public DstRetContAmt As Double
            Public DstBoContRate As Double
            Public DstBoContAmt As Double
            Public DstServBeganDate As Date
            Public DstServEndedDate As Date
            Public DstCcClassCode As String
            Public DstCcBaseHours As Double
            Public DstWrNo As String
            Public DstAuditId As String
            Public DstAuditDate As Date
            Public DstAuditTime As Integer
            ''' <summary>The screens' own marker ("Original", "New" ...); not part of the record.</summary>
            Public Tag As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_STRS_TRANS(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_STRS_TRANS
                Return New D_STRS_TRANS(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(DstDiNo, 2)
                f.Alpha(DstSsn0, 1)
                f.Alpha(DstSsn, 9)
                f.Alpha(DstRepYear, 2)
                f.Alpha(DstRepMonth, 2)
                f.Whole(DstSeqNo, 3)
                f.Alpha(DstStatus, 1)
                f.Alpha(DstSsn02, 1)
                f.Alpha(DstSsn2, 9)
                f.Alpha(DstMembCode, 2)
                f.Alpha(DstRetAcctCode, 2)
                f.Amount(DstUnits, 7, 2)
                f.Amount(DstRetBaseSalary, 10, 2)
                f.Alpha(DstRetPayCode, 2)
                f.Amount(DstRetGross, 10, 2)
                f.Amount(DstRetRate, 6, 3)
                f.Alpha(DstRetContCode, 2)
                f.Amount(DstRetContAmt, 10, 2)
                f.Amount(DstBoContRate, 6, 3)
                f.Amount(DstBoContAmt, 10, 2)
                f.DateField(DstServBeganDate)
                f.DateField(DstServEndedDate)
                f.Alpha(DstCcClassCode, 2)
                f.Amount(DstCcBaseHours, 7, 2)
                f.Alpha(DstWrNo, 8)
                f.Alpha(DstAuditId, 8)
                f.DateField(DstAuditDate)
                f.Whole(DstAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' PERS transaction: one row of a reporting period for an employee, numbered by DptSeqNo.
        ''' Status "A" active, "I" inactive. Amounts carry their decimal point.
        ''' Layout (150): DptDiNo 2 | DptSsn0 1 | DptSsn 9 | DptRepYear 2 | DptRepMonth 2 |
        ''' DptSeqNo 3 | DptStatus 1 | DptSsn02 1 | DptSsn2 9 | DptPersCoverageCode 5 |
        ''' DptWorkSched 4 | DptUnits 7 (2 dec) | DptRetBaseSalary 10 (2) | DptRetPayCode 2 |
        ''' DptRetGross 10 (2) | DptRetRate 6 (3) | DptRetContCode 2 | DptRetContAmt 10 (2) |
        ''' DptSurvBen 6 (2) | DptBoContCode 2 | DptBoContAmt 10 (2) | DptServYear 2 |
        ''' DptServMonth 2 | DptWrNo 8 | DptWrNo2 8 | DptAuditId 8 | DptAuditDate 8 | DptAuditTime 10.
        ''' </summary>
        Public Structure D_PERS_TRANS
            Public DptDiNo As String
            Public DptSsn0 As String
            Public DptSsn As String
            Public DptRepYear As String
            Public DptRepMonth As String
            Public DptSeqNo As Integer
            Public DptStatus As String
            Public DptSsn02 As String
            Public DptSsn2 As String
            Public DptPersCoverageCode As String
            Public DptWorkSched As String
            Public DptUnits As Decimal
            Public DptRetBaseSalary As Decimal
            Public DptRetPayCode As String
            Public DptRetGross As Decimal
            Public DptRetRate As Decimal
            Public DptRetContCode As String
            Public DptRetContAmt As Decimal
            Public DptSurvBen As Decimal
            Public DptBoContCode As String
            Public DptBoContAmt As Decimal
            Public DptServYear As String
            Public DptServMonth As String
            Public DptWrNo As String
            Public DptWrNo2 As String
            Public DptAuditId As String
            Public DptAuditDate As Date
            Public DptAuditTime As Integer
            ''' <summary>The screens' own marker ("Original", "New" ...); not part of the record.</summary>
            Public Tag As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PERS_TRANS(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_PERS_TRANS
                Return New D_PERS_TRANS(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(DptDiNo, 2)
                f.Alpha(DptSsn0, 1)
                f.Alpha(DptSsn, 9)
                f.Alpha(DptRepYear, 2)
                f.Alpha(DptRepMonth, 2)
                f.Whole(DptSeqNo, 3)
                f.Alpha(DptStatus, 1)
                f.Alpha(DptSsn02, 1)
                f.Alpha(DptSsn2, 9)
                f.Alpha(DptPersCoverageCode, 5)
                f.Alpha(DptWorkSched, 4)
                f.Amount(DptUnits, 7, 2)
                f.Amount(DptRetBaseSalary, 10, 2)
                f.Alpha(DptRetPayCode, 2)
                f.Amount(DptRetGross, 10, 2)
                f.Amount(DptRetRate, 6, 3)
                f.Alpha(DptRetContCode, 2)
                f.Amount(DptRetContAmt, 10, 2)
                f.Amount(DptSurvBen, 6, 2)
                f.Alpha(DptBoContCode, 2)
                f.Amount(DptBoContAmt, 10, 2)
                f.Alpha(DptServYear, 2)
                f.Alpha(DptServMonth, 2)
                f.Alpha(DptWrNo, 8)
                f.Alpha(DptWrNo2, 8)
                f.Alpha(DptAuditId, 8)
                f.DateField(DptAuditDate)
                f.Whole(DptAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' Reporting-period control: one record per retirement system ("01" STRS, "02" PERS),
        ''' 2-digit year and month. Status "O" open, "C" closed, "R" reopened.
        ''' Layout (58): MtcRetSystem 2 | MtcRepYear 2 | MtcRepMonth 2 | MtcStatus 2 |
        ''' MtcDateOpened 8 | MtcDateClosed 8 | MtcDateReopened 8 | MtcAuditId 8 | MtcAuditDate 8 |
        ''' MtcAuditTime 10.
        ''' </summary>
        Public Structure M_TRANS_CTL
            Public MtcRetSystem As String
            Public MtcRepYear As String
            Public MtcRepMonth As String
            Public MtcStatus As String
            Public MtcDateOpened As Date
            Public MtcDateClosed As Date
            Public MtcDateReopened As Date
            Public MtcAuditId As String
            Public MtcAuditDate As Date
            Public MtcAuditTime As Integer

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_TRANS_CTL(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_TRANS_CTL
                Return New M_TRANS_CTL(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(MtcRetSystem, 2)
                f.Alpha(MtcRepYear, 2)
                f.Alpha(MtcRepMonth, 2)
                f.Alpha(MtcStatus, 2)
                f.DateField(MtcDateOpened)
                f.DateField(MtcDateClosed)
                f.DateField(MtcDateReopened)
                f.Alpha(MtcAuditId, 8)
                f.DateField(MtcAuditDate)
                f.Whole(MtcAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' PERS (my|CalPERS) master row of an employee for a reporting year/month, with four retiree
        ''' entries (flag, coverage code, effective period yymm). District is "00" (MPE) as the screen
        ''' sends it. Widths from the screen's own notes (names 30, audit id 4, audit time S9(10)).
        ''' Layout (172): RmpDiNo 2 | RmpSsn0 1 | RmpSsn 9 | RmpRepYear 2 | RmpRepMonth 2 |
        ''' RmpLastName 30 | RmpFirstName 30 | RmpMid 30 | RmpRetireeFlag 4x1 | RmpRetireeCovCode 4x6 |
        ''' RmpRetireeEffRp 4x4 | RmpAuditId 4 | RmpAuditDate 8 | RmpAuditTime 10.
        ''' </summary>
        Public Structure D_MASTER_PERS
            Private Const RETIREES As Integer = 4
            Public RmpDiNo As String
            Public RmpSsn0 As String
            Public RmpSsn As String
            Public RmpRepYear As String
            Public RmpRepMonth As String
            Public RmpLastName As String
            Public RmpFirstName As String
            Public RmpMid As String
            Private _RetireeFlags As String
            Private _RetireeCovCodes As String
            Private _RetireeEffRps As String
            Public RmpAuditId As String
            Public RmpAuditDate As Date
            Public RmpAuditTime As Integer

            ''' <summary>Retiree entry i (0-3): "Y" or "N".</summary>
            Public Property RmpRetireeFlag(ByVal i As Integer) As String
                Get
                    Return RecordIO.GetSlot(_RetireeFlags, i, 1)
                End Get
                Set(ByVal value As String)
                    _RetireeFlags = RecordIO.SetSlot(_RetireeFlags, i, 1, value)
                End Set
            End Property

            ''' <summary>Retiree entry i (0-3): coverage code, 6 characters.</summary>
            Public Property RmpRetireeCovCode(ByVal i As Integer) As String
                Get
                    Return RecordIO.GetSlot(_RetireeCovCodes, i, 6)
                End Get
                Set(ByVal value As String)
                    _RetireeCovCodes = RecordIO.SetSlot(_RetireeCovCodes, i, 6, value)
                End Set
            End Property

            ''' <summary>Retiree entry i (0-3): effective reporting period, year (2) then month (2).</summary>
            Public Property RmpRetireeEffRp(ByVal i As Integer) As String
                Get
                    Return RecordIO.GetSlot(_RetireeEffRps, i, 4)
                End Get
                Set(ByVal value As String)
                    _RetireeEffRps = RecordIO.SetSlot(_RetireeEffRps, i, 4, value)
                End Set
            End Property

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_MASTER_PERS(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_MASTER_PERS
                Return New D_MASTER_PERS(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(RmpDiNo, 2)
                f.Alpha(RmpSsn0, 1)
                f.Alpha(RmpSsn, 9)
                f.Alpha(RmpRepYear, 2)
                f.Alpha(RmpRepMonth, 2)
                f.Alpha(RmpLastName, 30)
                f.Alpha(RmpFirstName, 30)
                f.Alpha(RmpMid, 30)
                f.Raw(_RetireeFlags, RETIREES * 1)
                f.Raw(_RetireeCovCodes, RETIREES * 6)
                f.Raw(_RetireeEffRps, RETIREES * 4)
                f.Alpha(RmpAuditId, 4)
                f.DateField(RmpAuditDate)
                f.Whole(RmpAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' PERS ID cross-reference: the PERS (my|CalPERS) id of an SSN.
        ''' Layout (42): PxrfSsn0 1 | PxrfSsn 9 | PxrfPersId 10 | PxrfAuditId 4 | PxrfAuditDate 8 |
        ''' PxrfAuditTime 10.
        ''' </summary>
        Public Structure D_PERS_ID_XREF
            Public PxrfSsn0 As String
            Public PxrfSsn As String
            Public PxrfPersId As String
            Public PxrfAuditId As String
            Public PxrfAuditDate As Date
            Public PxrfAuditTime As Integer

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PERS_ID_XREF(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_PERS_ID_XREF
                Return New D_PERS_ID_XREF(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(PxrfSsn0, 1)
                f.Alpha(PxrfSsn, 9)
                f.Alpha(PxrfPersId, 10)
                f.Alpha(PxrfAuditId, 4)
                f.DateField(PxrfAuditDate)
                f.Whole(PxrfAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' PERS appointment of an employee: appointment id, effective date and period, coverage,
        ''' last day of service, rate (RpaRetBase) and misc flags (slot 0 rate type, slot 1 "Y" =
        ''' inactive).
        ''' Layout (92): RpaDiNo 2 | RpaSsn0 1 | RpaSsn 9 | RpaApptEffDate 8 | RpaApptId 10 |
        ''' RpaEffYyB 2 | RpaEffMmB 2 | RpaEffYyE 2 | RpaEffMmE 2 | RpaCoverageCode 5 |
        ''' RpaLastDateOfService 8 | RpaRetBase 13 (2 dec) | RpaMiscFlag 10 | RpaAuditDate 8 |
        ''' RpaAuditTime 10.
        ''' </summary>
        Public Structure D_PERS_APPT
            Private Const MISC_FLAGS As Integer = 10
            Public RpaDiNo As String
            Public RpaSsn0 As String
            Public RpaSsn As String
            Public RpaApptEffDate As Date
            Public RpaApptId As String
            Public RpaEffYyB As String
            Public RpaEffMmB As String
            Public RpaEffYyE As String
            Public RpaEffMmE As String
            Public RpaCoverageCode As String
            Public RpaLastDateOfService As Date
            Public RpaRetBase As Double
            Private _MiscFlags As String
            Public RpaAuditDate As Date
            Public RpaAuditTime As Integer

            ''' <summary>
            ''' The misc flags: without an index the whole 10-character group, with an index the one
            ''' flag in that slot (0-based).
            ''' </summary>
            Public Property RpaMiscFlag(Optional ByVal i As Integer = -1) As String
                Get
                    If i < 0 Then Return RecordIO.GetSlot(_MiscFlags, 0, MISC_FLAGS)
                    Return RecordIO.GetSlot(_MiscFlags, i, 1)
                End Get
                Set(ByVal value As String)
                    If i < 0 Then
                        _MiscFlags = RecordIO.SetSlot(Nothing, 0, MISC_FLAGS, value)
                    Else
                        _MiscFlags = RecordIO.SetSlot(_MiscFlags, i, 1, value)
                    End If
                End Set
            End Property

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PERS_APPT(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_PERS_APPT
                Return New D_PERS_APPT(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(RpaDiNo, 2)
                f.Alpha(RpaSsn0, 1)
                f.Alpha(RpaSsn, 9)
                f.DateField(RpaApptEffDate)
                f.Alpha(RpaApptId, 10)
                f.Alpha(RpaEffYyB, 2)
                f.Alpha(RpaEffMmB, 2)
                f.Alpha(RpaEffYyE, 2)
                f.Alpha(RpaEffMmE, 2)
                f.Alpha(RpaCoverageCode, 5)
                f.DateField(RpaLastDateOfService)
                f.Amount(RpaRetBase, 13, 2)
                f.Raw(_MiscFlags, MISC_FLAGS)
                f.DateField(RpaAuditDate)
                f.Whole(RpaAuditTime, 10)
            End Sub
        End Structure

        ''' <summary>
        ''' PERS extra data of an employee; the program reads only its audit stamp.
        ''' </summary>
        Public Structure D_PERS_EXTRA
            Public RpeAuditDate As Date
            Public RpeAuditTime As Integer
        End Structure

    End Class

End Namespace
