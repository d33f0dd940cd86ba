' Stand-in for the back-end server's employee search service (HRE/HRCART 09/01-09/03, the
' program's own Employee class, src/Employee.vb, whose header gives the request and record
' layouts): the employee search, the predefined employee lists of a user and the employees of a
' list. Tables:
'   HRCART.EMPLOYEE         one record per employee: the EMP_DATA record (1:233, what the
'                           searches send), then the fields the advanced search reads:
'                           street address(234:30) city(264:18) zip(282:10) state(292:2)
'                           home phone: area code(294:3) number(297:7); codes: job code(304:6)
'                           ethnic(310:2) race/ethnicity(312:2) race(314:3) job category(317:4)
'                           termination reason(321:2); dates CCYYMMDD: hire(323) original hire(331)
'                           rehire(339) TB expiration(347) fingerprint(355) evaluation due(363)
'                           last check(371) seniority(379) P seniority(387) miscellaneous(395)
'                           birth(403) longevity base(411) anniversary base(419); codes: pay
'                           location(427:4) pay code(431:2) control group(433:4) retirement
'                           system(437:2) bank transaction type(439:2) work calendar(441:4)
'                           salary schedule(445:2) pay schedule(447:6) state deduction
'                           profile(453:6) DPO flag(459:2); bank ABA number(461:10); five tax
'                           authorities (federal, state, county, city, local) of 4 from 471:
'                           status(1) exemptions(2) exempt code(1)                         (490)
'   HRCART.EMP_LIST         district(1:2) user(3:20, "*" = every user) list file name(23:26)
'                           description(49:40)
'   HRCART.EMP_LIST_MEMBER  list file name(1:26) employee district(27:2) SSN(29:9)
' The advanced search's payroll selection reads the payments of the payroll-history files
' (HRXSUB.PAY_HIST_FILE, PayrollLoadHandlers).
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class EmployeeHandlers

        Public Const EMPLOYEE_TABLE As String = "HRCART.EMPLOYEE"
        Public Const LIST_TABLE As String = "HRCART.EMP_LIST"
        Public Const MEMBER_TABLE As String = "HRCART.EMP_LIST_MEMBER"
        Public Const EMP_DATA_SIZE As Integer = 233
        Private Const EMPLOYEE_SIZE As Integer = 490
        Private Const LIST_SIZE As Integer = 66
        ' Length of the extended advanced search spec (EMPLOYEE_SEARCH_SPEC_EX); the plain spec is shorter.
        Private Const SPEC_EX_SIZE As Integer = 1194

        Private Sub New()
        End Sub

#Region " 09/01 search "

        ''' <summary>
        ''' The employees matching the search spec: category (SSN with "?" wildcards, external
        ''' reference, last name), district, every district (" A", filter "N") or every district
        ''' the user may access (" a", CHGDIS), active/terminated, and for an
        ''' advanced search its criteria.
        ''' </summary>
        <BackEndCommand("09", "01", TaskModule:="HRCART")>
        Public Shared Sub Search(ByVal req As BackEndRequest)
            Dim spec As String = req.Data
            Dim category As String = BackEndStore.Field(spec, 3, 1)
            Dim termFlag As String = BackEndStore.Field(spec, 4, 1)
            Dim district As String = BackEndStore.Field(spec, 5, 2)
            If IsNumeric(district) Then district = CInt(district).ToString("00")
            Dim allDistricts As Boolean = BackEndStore.Field(spec, 7, 1) = "N" OrElse district = " A" OrElse district.Trim = ""
            Dim accessibleOnly As Boolean = district = " a"
            Dim allowed As String = AccessibleDistricts()
            Dim value As String = BackEndStore.Field(spec, 10, 40).Trim
            Dim advanced As Boolean = BackEndStore.Field(spec, 1, 1) = "1"

            req.Reply.RecordSize = EMP_DATA_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(EMPLOYEE_TABLE, EMPLOYEE_SIZE)
                If accessibleOnly Then
                    If Not DistrictAllowed(BackEndStore.Field(r, 1, 2), allowed) Then Continue For
                ElseIf Not allDistricts AndAlso BackEndStore.Field(r, 1, 2) <> district Then
                    Continue For
                End If
                Dim terminated As Boolean = BackEndStore.Field(r, 191, 1).ToUpper = "Y"
                If termFlag = "0" AndAlso terminated Then Continue For
                If termFlag = "2" AndAlso Not terminated Then Continue For
                Select Case category
                    Case "0"
                        If Not SsnMatches(BackEndStore.Field(r, 3, 9), value) Then Continue For
                    Case "1"
                        If value = "" OrElse BackEndStore.Field(r, 12, 6) <> value.PadLeft(6, "0"c) Then Continue For
                    Case Else
                        If Not NameMatches(r, value) Then Continue For
                End Select
                If advanced AndAlso Not AdvancedMatches(r, spec) Then Continue For
                req.Reply.Record(r.Substring(0, EMP_DATA_SIZE))
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No employees matching the specification were found")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>
        ''' The user's district access as the client reads it: CHGDIS0 and CHGDIS1 trimmed, 50
        ''' characters each, with the user's own district allowed.
        ''' </summary>
        Private Shared Function AccessibleDistricts() As String
            Dim allowed As New System.Text.StringBuilder(BackEndStore.Fit(Trim(BackEndXds.UserSecurity("CHGDIS0")), 50) & BackEndStore.Fit(Trim(BackEndXds.UserSecurity("CHGDIS1")), 50))
            Dim own As Integer
            If Integer.TryParse(BackEndXds.CurrentUser.DistrictNo, own) AndAlso own >= 1 AndAlso own <= allowed.Length Then allowed(own - 1) = "Y"c
            Return allowed.ToString
        End Function

        ''' <summary>District n is accessible when character n of the access string is "Y".</summary>
        Private Shared Function DistrictAllowed(ByVal district As String, ByVal allowed As String) As Boolean
            Dim n As Integer
            Return Integer.TryParse(district, n) AndAlso n >= 1 AndAlso n <= allowed.Length AndAlso allowed(n - 1) = "Y"c
        End Function

        ''' <summary>An SSN pattern: nine characters, "?" matches any digit.</summary>
        Private Shared Function SsnMatches(ByVal ssn As String, ByVal pattern As String) As Boolean
            If pattern.Length <> 9 Then Return False
            For i As Integer = 0 To 8
                If pattern(i) <> "?"c AndAlso pattern(i) <> ssn(i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' The name syntax of the search: "Last, First" (the last name by its start or its sound),
        ''' "Last/, First" (the last name exactly); the first name, when given, by its start; "*"
        ''' matches every employee. Any case.
        ''' </summary>
        Private Shared Function NameMatches(ByVal r As String, ByVal value As String) As Boolean
            If value = "" Then Return False
            If value = "*" Then Return True
            Dim lastName As String = BackEndStore.Field(r, 18, 30).Trim.ToUpper
            Dim firstName As String = BackEndStore.Field(r, 48, 20).Trim.ToUpper
            Dim parts() As String = value.ToUpper.Split(","c)
            Dim wantedLast As String = parts(0).Trim
            Dim wantedFirst As String = If(parts.Length > 1, parts(1).Trim, "")
            If wantedLast.EndsWith("/") Then
                If lastName <> wantedLast.TrimEnd("/"c).Trim Then Return False
            ElseIf wantedLast <> "" Then
                If Not lastName.StartsWith(wantedLast) AndAlso Soundex(lastName) <> Soundex(wantedLast) Then Return False
            End If
            Return wantedFirst = "" OrElse firstName.StartsWith(wantedFirst)
        End Function

        ''' <summary>The American Soundex code of a name (letter and three digits).</summary>
        Private Shared Function Soundex(ByVal name As String) As String
            Const codes As String = "01230120022455012623010202"
            Dim letters As String = New String(name.ToUpper.Where(Function(c) c >= "A"c AndAlso c <= "Z"c).ToArray)
            If letters = "" Then Return ""
            Dim result As New System.Text.StringBuilder(letters.Substring(0, 1))
            Dim last As Char = codes(Asc(letters(0)) - 65)
            For i As Integer = 1 To letters.Length - 1
                Dim c As Char = letters(i)
                Dim code As Char = codes(Asc(c) - 65)
                If code <> "0"c AndAlso code <> last Then result.Append(code)
                If c <> "H"c AndAlso c <> "W"c Then last = code
                If result.Length = 4 Then Exit For
            Next
            Return result.ToString.PadRight(4, "0"c)
        End Function

        ''' <summary>
        ''' The advanced criteria: gender, then for the extended spec every criterion of
        ''' ExCriteria and the payroll selection; for the plain spec the employee type, report
        ''' code, leave group, work location and bargaining unit (one code each).
        ''' </summary>
        Private Shared Function AdvancedMatches(ByVal r As String, ByVal spec As String) As Boolean
            Dim gender As String = BackEndStore.Field(spec, 134, 1)
            If gender.Trim <> "" AndAlso BackEndStore.Field(r, 190, 1) <> gender Then Return False
            If spec.Length >= SPEC_EX_SIZE Then
                Return ExCriteria.All(Function(c) CriterionMatches(c, r, spec)) AndAlso PaidInPayroll(r, spec)
            End If
            Return OneCodeMatches(BackEndStore.Field(r, 188, 2), BackEndStore.Field(spec, 135, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 220, 2), BackEndStore.Field(spec, 143, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 222, 2), BackEndStore.Field(spec, 145, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 200, 4), BackEndStore.Field(spec, 149, 4)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 218, 2), BackEndStore.Field(spec, 157, 2))
        End Function

        ''' <summary>The kinds of criteria of the extended spec, each answered by one rule.</summary>
        Private Enum CriterionKind
            ''' <summary>Operator EQ/NE/IB/NI (0-3) and ten codes (CodeMatches).</summary>
            CodeList
            ''' <summary>Start and end MM/DD/YYYY around the record's CCYYMMDD date (RangeMatches).</summary>
            DateRange
            ''' <summary>Start and end MM/DD around the month and day (MMDD) of the record's date.</summary>
            MonthDayRange
            ''' <summary>Start and end numbers around the record's zero-filled number.</summary>
            NumberRange
            ''' <summary>The record's text holds the text given (TextMatches).</summary>
            Text
        End Enum

        ''' <summary>
        ''' A criterion of the extended spec and the employee record's field it reads: the spec's
        ''' position and width (of a range: its start, the end follows), the record's position and
        ''' width.
        ''' </summary>
        Private Structure Criterion
            Public Kind As CriterionKind
            Public SpecPosition, SpecWidth, RecordPosition, RecordWidth As Integer

            Public Sub New(ByVal theKind As CriterionKind, ByVal theSpecPosition As Integer, ByVal theSpecWidth As Integer, ByVal theRecordPosition As Integer, ByVal theRecordWidth As Integer)
                Kind = theKind
                SpecPosition = theSpecPosition
                SpecWidth = theSpecWidth
                RecordPosition = theRecordPosition
                RecordWidth = theRecordWidth
            End Sub
        End Structure

        ''' <summary>The criteria of EMPLOYEE_SEARCH_SPEC_EX (src/Employee.vb) in its field order.</summary>
        Private Shared ReadOnly ExCriteria() As Criterion = {
            New Criterion(CriterionKind.Text, 50, 30, 234, 30),             ' street address
            New Criterion(CriterionKind.Text, 80, 18, 264, 18),             ' city
            New Criterion(CriterionKind.Text, 98, 10, 282, 10),             ' zip
            New Criterion(CriterionKind.Text, 108, 2, 292, 2),              ' state
            New Criterion(CriterionKind.Text, 110, 3, 204, 3),              ' work phone area code
            New Criterion(CriterionKind.Text, 113, 7, 207, 7),              ' work phone number
            New Criterion(CriterionKind.Text, 120, 4, 214, 4),              ' work phone extension
            New Criterion(CriterionKind.Text, 124, 3, 294, 3),              ' home phone area code
            New Criterion(CriterionKind.Text, 127, 7, 297, 7),              ' home phone number
            New Criterion(CriterionKind.CodeList, 135, 2, 188, 2),          ' employee type
            New Criterion(CriterionKind.CodeList, 157, 6, 304, 6),          ' job code
            New Criterion(CriterionKind.CodeList, 219, 2, 220, 2),          ' report code
            New Criterion(CriterionKind.CodeList, 241, 2, 222, 2),          ' leave group
            New Criterion(CriterionKind.CodeList, 263, 2, 310, 2),          ' ethnic code
            New Criterion(CriterionKind.CodeList, 285, 2, 312, 2),          ' race/ethnicity
            New Criterion(CriterionKind.CodeList, 307, 3, 314, 3),          ' race
            New Criterion(CriterionKind.CodeList, 339, 4, 200, 4),          ' work location
            New Criterion(CriterionKind.CodeList, 381, 4, 317, 4),          ' job category
            New Criterion(CriterionKind.CodeList, 423, 2, 218, 2),          ' bargaining unit
            New Criterion(CriterionKind.CodeList, 445, 2, 321, 2),          ' termination reason
            New Criterion(CriterionKind.DateRange, 467, 10, 323, 8),        ' hire date
            New Criterion(CriterionKind.DateRange, 487, 10, 331, 8),        ' original hire date
            New Criterion(CriterionKind.DateRange, 507, 10, 339, 8),        ' rehire date
            New Criterion(CriterionKind.DateRange, 527, 10, 192, 8),        ' termination date
            New Criterion(CriterionKind.DateRange, 547, 10, 347, 8),        ' TB expiration date
            New Criterion(CriterionKind.DateRange, 567, 10, 355, 8),        ' fingerprint date
            New Criterion(CriterionKind.DateRange, 587, 10, 363, 8),        ' evaluation due date
            New Criterion(CriterionKind.DateRange, 607, 10, 371, 8),        ' last check date
            New Criterion(CriterionKind.DateRange, 627, 10, 379, 8),        ' seniority date
            New Criterion(CriterionKind.DateRange, 647, 10, 387, 8),        ' P seniority date
            New Criterion(CriterionKind.DateRange, 667, 10, 395, 8),        ' miscellaneous date
            New Criterion(CriterionKind.DateRange, 687, 10, 403, 8),        ' birth date
            New Criterion(CriterionKind.MonthDayRange, 707, 5, 407, 4),     ' birth month/day
            New Criterion(CriterionKind.DateRange, 717, 10, 411, 8),        ' longevity base date
            New Criterion(CriterionKind.MonthDayRange, 737, 5, 415, 4),     ' longevity base month/day
            New Criterion(CriterionKind.DateRange, 747, 10, 419, 8),        ' anniversary base date
            New Criterion(CriterionKind.MonthDayRange, 767, 5, 423, 4),     ' anniversary base month/day
            New Criterion(CriterionKind.CodeList, 777, 4, 427, 4),          ' pay location
            New Criterion(CriterionKind.CodeList, 819, 2, 431, 2),          ' pay code
            New Criterion(CriterionKind.CodeList, 841, 4, 433, 4),          ' control group
            New Criterion(CriterionKind.CodeList, 883, 2, 437, 2),          ' retirement system
            New Criterion(CriterionKind.CodeList, 905, 2, 439, 2),          ' bank transaction type
            New Criterion(CriterionKind.CodeList, 927, 4, 441, 4),          ' work calendar
            New Criterion(CriterionKind.CodeList, 969, 2, 445, 2),          ' salary schedule
            New Criterion(CriterionKind.CodeList, 991, 6, 447, 6),          ' pay schedule
            New Criterion(CriterionKind.CodeList, 1053, 6, 453, 6),         ' state deduction profile
            New Criterion(CriterionKind.CodeList, 1115, 2, 459, 2),         ' DPO flag
            New Criterion(CriterionKind.Text, 1137, 10, 461, 10),           ' bank ABA number
            New Criterion(CriterionKind.Text, 1165, 1, 471, 1),             ' federal: status
            New Criterion(CriterionKind.NumberRange, 1166, 2, 472, 2),      '   exemptions
            New Criterion(CriterionKind.Text, 1170, 1, 474, 1),             '   exempt code
            New Criterion(CriterionKind.Text, 1171, 1, 475, 1),             ' state
            New Criterion(CriterionKind.NumberRange, 1172, 2, 476, 2),
            New Criterion(CriterionKind.Text, 1176, 1, 478, 1),
            New Criterion(CriterionKind.Text, 1177, 1, 479, 1),             ' county
            New Criterion(CriterionKind.NumberRange, 1178, 2, 480, 2),
            New Criterion(CriterionKind.Text, 1182, 1, 482, 1),
            New Criterion(CriterionKind.Text, 1183, 1, 483, 1),             ' city
            New Criterion(CriterionKind.NumberRange, 1184, 2, 484, 2),
            New Criterion(CriterionKind.Text, 1188, 1, 486, 1),
            New Criterion(CriterionKind.Text, 1189, 1, 487, 1),             ' local
            New Criterion(CriterionKind.NumberRange, 1190, 2, 488, 2),
            New Criterion(CriterionKind.Text, 1194, 1, 490, 1)}

        ''' <summary>One criterion of the spec against the employee record, by its kind's rule.</summary>
        Private Shared Function CriterionMatches(ByVal c As Criterion, ByVal r As String, ByVal spec As String) As Boolean
            Dim value As String = BackEndStore.Field(r, c.RecordPosition, c.RecordWidth)
            Select Case c.Kind
                Case CriterionKind.CodeList
                    Return CodeMatches(value, spec, c.SpecPosition, c.SpecWidth)
                Case CriterionKind.Text
                    Return TextMatches(value, BackEndStore.Field(spec, c.SpecPosition, c.SpecWidth))
                Case Else
                    Return RangeMatches(value, RangeKey(c.Kind, BackEndStore.Field(spec, c.SpecPosition, c.SpecWidth), c.RecordWidth),
                                        RangeKey(c.Kind, BackEndStore.Field(spec, c.SpecPosition + c.SpecWidth, c.SpecWidth), c.RecordWidth))
            End Select
        End Function

        ''' <summary>A text criterion: blank, or found in the record's field (any case).</summary>
        Private Shared Function TextMatches(ByVal value As String, ByVal wanted As String) As Boolean
            Return wanted.Trim = "" OrElse value.ToUpper.Contains(wanted.Trim.ToUpper)
        End Function

        ''' <summary>
        ''' A range in the record's form: no bound where the start or the end is blank, no
        ''' criterion where both are; a blank record field is in no range.
        ''' </summary>
        Private Shared Function RangeMatches(ByVal value As String, ByVal low As String, ByVal high As String) As Boolean
            If low = "" AndAlso high = "" Then Return True
            If value.Trim = "" Then Return False
            Return (low = "" OrElse String.CompareOrdinal(value, low) >= 0) AndAlso (high = "" OrElse String.CompareOrdinal(value, high) <= 0)
        End Function

        ''' <summary>
        ''' A start or end of a range as the record holds it: the date MM/DD/YYYY as CCYYMMDD, the
        ''' month and day MM/DD as MMDD, a number zero-filled to the width; blank stays "".
        ''' </summary>
        Private Shared Function RangeKey(ByVal kind As CriterionKind, ByVal text As String, ByVal width As Integer) As String
            Dim digits As String = New String(text.Where(Function(ch) Char.IsDigit(ch)).ToArray)
            If digits = "" Then Return ""
            If kind = CriterionKind.DateRange Then Return Right(digits, 4) & Left(digits, 4)
            Return digits.PadLeft(width, "0"c)
        End Function

        ''' <summary>
        ''' The payroll selection (pay name(1147:6), fiscal year(1153:2), date paid
        ''' MM/DD/YYYY(1155:10)): with a pay name, the employee is among the payments of a
        ''' payroll-history file of its district with that pay name, of that year and paid on that
        ''' date where they are given.
        ''' </summary>
        Private Shared Function PaidInPayroll(ByVal r As String, ByVal spec As String) As Boolean
            Dim payName As String = BackEndStore.Field(spec, 1147, 6).Trim
            If payName = "" Then Return True
            Dim year As String = BackEndStore.Field(spec, 1153, 2).Trim
            Dim paid As String = RangeKey(CriterionKind.DateRange, BackEndStore.Field(spec, 1155, 10), 8)
            For Each f As String In BackEndStore.ReadTable(PayrollLoadHandlers.PAY_FILE_TABLE)
                If BackEndStore.Field(f, 1, 2) <> BackEndStore.Field(r, 1, 2) OrElse BackEndStore.Field(f, 45, 6).Trim <> payName Then Continue For
                If year <> "" AndAlso BackEndStore.Field(f, 43, 2) <> year Then Continue For
                If paid <> "" AndAlso BackEndStore.Field(f, 51, 8) <> paid Then Continue For
                For p As Integer = 59 To f.Length - 8 Step 9
                    If BackEndStore.Field(f, p, 9) = BackEndStore.Field(r, 3, 9) Then Return True
                Next
            Next
            Return False
        End Function

        Private Shared Function OneCodeMatches(ByVal code As String, ByVal wanted As String) As Boolean
            Return wanted.Trim = "" OrElse code.Trim = wanted.Trim
        End Function

        ''' <summary>An operator (2 digits at position) followed by ten codes of the width.</summary>
        Private Shared Function CodeMatches(ByVal code As String, ByVal spec As String, ByVal position As Integer, ByVal width As Integer) As Boolean
            Dim op As Integer = CInt(Val(BackEndStore.Field(spec, position, 2)))
            Dim codes As New List(Of String)
            For i As Integer = 0 To 9
                Dim c As String = BackEndStore.Field(spec, position + 2 + i * width, width).Trim
                If c <> "" Then codes.Add(c)
            Next
            If codes.Count = 0 Then Return True
            code = code.Trim
            Select Case op
                Case 2, 3
                    Dim low As String = codes(0)
                    Dim high As String = If(codes.Count > 1, codes(1), codes(0))
                    Dim inside As Boolean = String.CompareOrdinal(code, low) >= 0 AndAlso String.CompareOrdinal(code, high) <= 0
                    Return inside = (op = 2)
                Case 1
                    Return Not codes.Contains(code)
                Case Else
                    Return codes.Contains(code)
            End Select
        End Function

#End Region

#Region " 09/02 and 09/03 lists "

        ''' <summary>The predefined lists of the district that the user (or every user) may load.</summary>
        <BackEndCommand("09", "02", TaskModule:="HRCART")>
        Public Shared Sub EmployeeLists(ByVal req As BackEndRequest)
            Dim district As String = req.Field(1, 2)
            Dim user As String = req.Field(3, 30).Trim.ToUpper
            req.Reply.RecordSize = LIST_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(LIST_TABLE, 88)
                Dim owner As String = BackEndStore.Field(r, 3, 20).Trim.ToUpper
                If BackEndStore.Field(r, 1, 2) = district AndAlso (owner = "*" OrElse owner = user) Then
                    req.Reply.Record(BackEndStore.Field(r, 23, LIST_SIZE))
                End If
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No employee lists found")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>The employee records of the members of a list of the district.</summary>
        <BackEndCommand("09", "03", TaskModule:="HRCART")>
        Public Shared Sub EmployeesInList(ByVal req As BackEndRequest)
            Dim district As String = req.Field(1, 2)
            Dim listName As String = req.Field(3, 26)
            req.Reply.RecordSize = EMP_DATA_SIZE
            req.Reply.Start()
            Dim listExists As Boolean = BackEndStore.ReadRecords(LIST_TABLE, 88).Any( _
                Function(l) BackEndStore.Field(l, 1, 2) = district AndAlso BackEndStore.Field(l, 23, 26) = listName)
            If listExists Then
                Dim employees As List(Of String) = BackEndStore.ReadRecords(EMPLOYEE_TABLE, EMP_DATA_SIZE)
                For Each m As String In BackEndStore.ReadRecords(MEMBER_TABLE, 37)
                    If BackEndStore.Field(m, 1, 26) <> listName Then Continue For
                    Dim key As String = BackEndStore.Field(m, 27, 11)
                    For Each r As String In employees
                        If r.StartsWith(key) Then req.Reply.Record(r)
                    Next
                Next
            End If
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No employees found in the list")
            Else
                req.Reply.Done()
            End If
        End Sub

#End Region

    End Class

End Namespace
