' Stand-in for the back-end server's employee search service (HRE/HRCART 09/01-09/03, the
' program's own Employee class, src/Employee.vb, whose header gives the request and record
' layouts): the employee search, the predefined employee lists of a user and the employees of a
' list. Tables:
'   HRCART.EMPLOYEE         one EMP_DATA record (233) per employee
'   HRCART.EMP_LIST         district(1:2) user(3:20, "*" = every user) list file name(23:26)
'                           description(49:40)
'   HRCART.EMP_LIST_MEMBER  list file name(1:26) employee district(27:2) SSN(29:9)
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class EmployeeHandlers

        Public Const EMPLOYEE_TABLE As String = "HRCART.EMPLOYEE"
        Public Const LIST_TABLE As String = "HRCART.EMP_LIST"
        Public Const MEMBER_TABLE As String = "HRCART.EMP_LIST_MEMBER"
        Public Const EMP_DATA_SIZE As Integer = 233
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
        ''' advanced search the gender and the code criteria the employee record holds.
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
            For Each r As String In BackEndStore.ReadRecords(EMPLOYEE_TABLE, EMP_DATA_SIZE)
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
                req.Reply.Record(r)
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
        ''' The advanced criteria the employee record can answer: gender, and the employee type,
        ''' report code, leave group, work location and bargaining unit codes (the extended spec:
        ''' operator EQ/NE/IB/NI = 0-3 and up to ten codes; the plain spec: one code each).
        ''' </summary>
        Private Shared Function AdvancedMatches(ByVal r As String, ByVal spec As String) As Boolean
            Dim gender As String = BackEndStore.Field(spec, 134, 1)
            If gender.Trim <> "" AndAlso BackEndStore.Field(r, 190, 1) <> gender Then Return False
            If spec.Length >= SPEC_EX_SIZE Then
                Return CodeMatches(BackEndStore.Field(r, 188, 2), spec, 135, 2) _
                    AndAlso CodeMatches(BackEndStore.Field(r, 220, 2), spec, 219, 2) _
                    AndAlso CodeMatches(BackEndStore.Field(r, 222, 2), spec, 241, 2) _
                    AndAlso CodeMatches(BackEndStore.Field(r, 200, 4), spec, 339, 4) _
                    AndAlso CodeMatches(BackEndStore.Field(r, 218, 2), spec, 423, 2)
            End If
            Return OneCodeMatches(BackEndStore.Field(r, 188, 2), BackEndStore.Field(spec, 135, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 220, 2), BackEndStore.Field(spec, 143, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 222, 2), BackEndStore.Field(spec, 145, 2)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 200, 4), BackEndStore.Field(spec, 149, 4)) _
                AndAlso OneCodeMatches(BackEndStore.Field(r, 218, 2), BackEndStore.Field(spec, 157, 2))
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
