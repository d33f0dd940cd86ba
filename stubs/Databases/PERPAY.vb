' Stand-in for the maker's framework: the PERPAY record layouts other than the master files (pay
' schedules, deduction profiles and schedules, payroll master, job codes, calendars, salary schedules,
' payments). The program cuts replies at GetSize and reads only the members below; where it reads no
' field at all, the layout keeps the record whole. Fixed sizes come from the replies that embed the
' record (M_PAY_SCHEDULE 502, M_STA_DED_PROFLE 174, M_DED_SCHEDULE 390, M_JOB_CODE 46).

Namespace TELTANORSystem.Databases

    Partial Public Class PERPAY

        ''' <summary>
        ''' Pay schedule of a district. The short pay-schedule list reads the code at column 3 and
        ''' the description at column 9, so the record starts with the district.
        ''' Layout (502): district 2 | MpsPaySched 6 | MpsPaySchedDesc 30 | MpsPayDefer 12x2 |
        ''' rest 440 (kept as read).
        ''' </summary>
        Public Structure M_PAY_SCHEDULE
            Private _DiNo As String
            Public MpsPaySched As String
            Public MpsPaySchedDesc As String
            Public MpsPayDefer() As String
            Private _Rest As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_PAY_SCHEDULE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_PAY_SCHEDULE
                Return New M_PAY_SCHEDULE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(_DiNo, 2)
                f.Alpha(MpsPaySched, 6)
                f.Alpha(MpsPaySchedDesc, 30)
                f.List(MpsPayDefer, 12, 2)
                f.Raw(_Rest, 440)
            End Sub
        End Structure

        ''' <summary>
        ''' State deduction profile; the program reads no field of it.
        ''' Layout (174): the record, kept whole.
        ''' </summary>
        Public Structure M_STA_DED_PROFLE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_STA_DED_PROFLE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_STA_DED_PROFLE
                Return New M_STA_DED_PROFLE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 174)
            End Sub
        End Structure

        ''' <summary>
        ''' Deduction schedule; the program reads no field of it.
        ''' Layout (390): the record, kept whole.
        ''' </summary>
        Public Structure M_DED_SCHEDULE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_DED_SCHEDULE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_DED_SCHEDULE
                Return New M_DED_SCHEDULE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 390)
            End Sub
        End Structure

        ''' <summary>
        ''' Payroll master of an employee (read and saved back whole by the W-4 code).
        ''' Layout (750): PpmSsn 9 | PpmRetSystem 2 | PpmPendRet 2 | rest 737 (kept as read).
        ''' </summary>
        Public Structure M_PAYROLL_MASTER
            Public PpmSsn As Integer
            Public PpmRetSystem As String
            Public PpmPendRet As String
            Private _Rest As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_PAYROLL_MASTER
                Return New M_PAYROLL_MASTER(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Whole(PpmSsn, 9)
                f.Alpha(PpmRetSystem, 2)
                f.Alpha(PpmPendRet, 2)
                f.Raw(_Rest, 737)
            End Sub
        End Structure

        ''' <summary>
        ''' Job code of a district; the program reads no field of it. 46 as the job-code list reply.
        ''' Layout (46): the record, kept whole.
        ''' </summary>
        Public Structure M_JOB_CODE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_JOB_CODE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_JOB_CODE
                Return New M_JOB_CODE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 46)
            End Sub
        End Structure

        ''' <summary>
        ''' Work calendar of a district and year; the program reads no field of it.
        ''' Layout (60): the record, kept whole.
        ''' </summary>
        Public Structure D_CALENDAR
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_CALENDAR(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_CALENDAR
                Return New D_CALENDAR(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 60)
            End Sub
        End Structure

        ''' <summary>
        ''' Position-control salary schedule; the program reads no field of it.
        ''' Layout (89): the record, kept whole (the width of the salary-schedule list reply).
        ''' </summary>
        Public Structure D_PC_SCHEDULE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PC_SCHEDULE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_PC_SCHEDULE
                Return New D_PC_SCHEDULE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 89)
            End Sub
        End Structure

        ''' <summary>
        ''' Salary schedule; the program only uses the type's name (to name a DataTable).
        ''' </summary>
        Public Structure D_SCHEDULE
            Private _Record As String
        End Structure

        ''' <summary>
        ''' Payment record; the program only compares a reply's record length with GetSize.
        ''' Layout (200): the record, kept whole.
        ''' </summary>
        Public Structure D_PAY_PAYMENT
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PAY_PAYMENT(Nothing).AsString(dataType).Length
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 200)
            End Sub
        End Structure

    End Class

End Namespace
