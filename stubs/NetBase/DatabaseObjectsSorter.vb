' Stand-in for the maker's framework: DatabaseObjectsSorter, the comparers that order the PERPAY
' master-file records (districts, locations, codes ...) by code or by name for the search lists.
' It is a module, so its classes are also reached by their own names wherever
' TELTANORSystem.TELTANORNetBase is imported.
Imports System.Collections
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.TELTANORNetBase

    Public Module DatabaseObjectsSorter

        ''' <summary>
        ''' Orders by code: two codes of digits only compare as numbers, other codes as text
        ''' (case ignored); equal codes are ordered by name.
        ''' </summary>
        Private Function ByCode(ByVal codeX As String, ByVal codeY As String, ByVal nameX As String, ByVal nameY As String) As Integer
            Dim result As Integer = CompareCodes(codeX, codeY)
            If result = 0 Then result = CompareNames(nameX, nameY)
            Return result
        End Function

        ''' <summary>
        ''' Orders by name (case ignored, blanks around it ignored); equal names are ordered by code.
        ''' </summary>
        Private Function ByName(ByVal codeX As String, ByVal codeY As String, ByVal nameX As String, ByVal nameY As String) As Integer
            Dim result As Integer = CompareNames(nameX, nameY)
            If result = 0 Then result = CompareCodes(codeX, codeY)
            Return result
        End Function

        Private Function CompareCodes(ByVal x As String, ByVal y As String) As Integer
            Dim a As String = If(x, "").Trim
            Dim b As String = If(y, "").Trim
            Dim na As Long, nb As Long
            If IsDigits(a) AndAlso IsDigits(b) AndAlso Long.TryParse(a, na) AndAlso Long.TryParse(b, nb) Then
                Return na.CompareTo(nb)
            End If
            Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function CompareNames(ByVal x As String, ByVal y As String) As Integer
            Return String.Compare(If(x, "").Trim, If(y, "").Trim, StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Function IsDigits(ByVal s As String) As Boolean
            If s.Length = 0 Then Return False
            For Each c As Char In s
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return True
        End Function

#Region "Districts"
        Public Class DistrictSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.DISTRICT = CType(x, PERPAY.DISTRICT), b As PERPAY.DISTRICT = CType(y, PERPAY.DISTRICT)
                Return ByCode(a.No, b.No, a.Name, b.Name)
            End Function
        End Class

        Public Class DistrictSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.DISTRICT = CType(x, PERPAY.DISTRICT), b As PERPAY.DISTRICT = CType(y, PERPAY.DISTRICT)
                Return ByName(a.No, b.No, a.Name, b.Name)
            End Function
        End Class
#End Region

#Region "Locations"
        Public Class LocationSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.LOCATION = CType(x, PERPAY.LOCATION), b As PERPAY.LOCATION = CType(y, PERPAY.LOCATION)
                Return ByCode(a.No, b.No, a.Name, b.Name)
            End Function
        End Class

        Public Class LocationSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.LOCATION = CType(x, PERPAY.LOCATION), b As PERPAY.LOCATION = CType(y, PERPAY.LOCATION)
                Return ByName(a.No, b.No, a.Name, b.Name)
            End Function
        End Class
#End Region

#Region "Leave groups"
        Public Class LeaveGroupSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_ABT_LV_GROUP = CType(x, PERPAY.M_ABT_LV_GROUP), b As PERPAY.M_ABT_LV_GROUP = CType(y, PERPAY.M_ABT_LV_GROUP)
                Return ByCode(a.LvgCode, b.LvgCode, a.LvgName, b.LvgName)
            End Function
        End Class

        Public Class LeaveGroupSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_ABT_LV_GROUP = CType(x, PERPAY.M_ABT_LV_GROUP), b As PERPAY.M_ABT_LV_GROUP = CType(y, PERPAY.M_ABT_LV_GROUP)
                Return ByName(a.LvgCode, b.LvgCode, a.LvgName, b.LvgName)
            End Function
        End Class
#End Region

#Region "Control groups"
        Public Class ControlGroupSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_CONTROL_GROUP = CType(x, PERPAY.M_CONTROL_GROUP), b As PERPAY.M_CONTROL_GROUP = CType(y, PERPAY.M_CONTROL_GROUP)
                Return ByCode(a.McgGroup, b.McgGroup, a.McgName, b.McgName)
            End Function
        End Class

        Public Class ControlGroupSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_CONTROL_GROUP = CType(x, PERPAY.M_CONTROL_GROUP), b As PERPAY.M_CONTROL_GROUP = CType(y, PERPAY.M_CONTROL_GROUP)
                Return ByName(a.McgGroup, b.McgGroup, a.McgName, b.McgName)
            End Function
        End Class
#End Region

#Region "Retirement systems"
        Public Class RetirementSystemSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_RET_SYSTEM = CType(x, PERPAY.M_RET_SYSTEM), b As PERPAY.M_RET_SYSTEM = CType(y, PERPAY.M_RET_SYSTEM)
                Return ByCode(a.MrsCode, b.MrsCode, a.MrsName, b.MrsName)
            End Function
        End Class

        Public Class RetirementSystemSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_RET_SYSTEM = CType(x, PERPAY.M_RET_SYSTEM), b As PERPAY.M_RET_SYSTEM = CType(y, PERPAY.M_RET_SYSTEM)
                Return ByName(a.MrsCode, b.MrsCode, a.MrsName, b.MrsName)
            End Function
        End Class
#End Region

#Region "Pay codes"
        Public Class PayCodeSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_PAY_CODE = CType(x, PERPAY.M_PAY_CODE), b As PERPAY.M_PAY_CODE = CType(y, PERPAY.M_PAY_CODE)
                Return ByCode(a.No, b.No, a.Name, b.Name)
            End Function
        End Class

        Public Class PayCodeSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_PAY_CODE = CType(x, PERPAY.M_PAY_CODE), b As PERPAY.M_PAY_CODE = CType(y, PERPAY.M_PAY_CODE)
                Return ByName(a.No, b.No, a.Name, b.Name)
            End Function
        End Class
#End Region

#Region "Code and name lists (employee types, job categories, report codes, bargaining units, termination reasons, ethnicities)"
        Public Class EmployeeTypeSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_EMP_TYPE = CType(x, PERPAY.M_EMP_TYPE), b As PERPAY.M_EMP_TYPE = CType(y, PERPAY.M_EMP_TYPE)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class EmployeeTypeSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_EMP_TYPE = CType(x, PERPAY.M_EMP_TYPE), b As PERPAY.M_EMP_TYPE = CType(y, PERPAY.M_EMP_TYPE)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class JobCategorySorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_JOB_CAT = CType(x, PERPAY.M_JOB_CAT), b As PERPAY.M_JOB_CAT = CType(y, PERPAY.M_JOB_CAT)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class JobCategorySorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_JOB_CAT = CType(x, PERPAY.M_JOB_CAT), b As PERPAY.M_JOB_CAT = CType(y, PERPAY.M_JOB_CAT)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class ReportCodeSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_REPORT_CODE = CType(x, PERPAY.M_REPORT_CODE), b As PERPAY.M_REPORT_CODE = CType(y, PERPAY.M_REPORT_CODE)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class ReportCodeSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_REPORT_CODE = CType(x, PERPAY.M_REPORT_CODE), b As PERPAY.M_REPORT_CODE = CType(y, PERPAY.M_REPORT_CODE)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class BargainingUnitSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_BARG_UNIT = CType(x, PERPAY.M_BARG_UNIT), b As PERPAY.M_BARG_UNIT = CType(y, PERPAY.M_BARG_UNIT)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class BargainingUnitSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_BARG_UNIT = CType(x, PERPAY.M_BARG_UNIT), b As PERPAY.M_BARG_UNIT = CType(y, PERPAY.M_BARG_UNIT)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class TerminationReasonSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_TERM_CODE = CType(x, PERPAY.M_TERM_CODE), b As PERPAY.M_TERM_CODE = CType(y, PERPAY.M_TERM_CODE)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class TerminationReasonSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_TERM_CODE = CType(x, PERPAY.M_TERM_CODE), b As PERPAY.M_TERM_CODE = CType(y, PERPAY.M_TERM_CODE)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class EthnicitySorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_ETHNIC = CType(x, PERPAY.M_ETHNIC), b As PERPAY.M_ETHNIC = CType(y, PERPAY.M_ETHNIC)
                Return ByCode(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class

        Public Class EthnicitySorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim a As PERPAY.M_ETHNIC = CType(x, PERPAY.M_ETHNIC), b As PERPAY.M_ETHNIC = CType(y, PERPAY.M_ETHNIC)
                Return ByName(a.Code, b.Code, a.Name, b.Name)
            End Function
        End Class
#End Region

#Region "Job codes"
        ' The search form keeps job codes in its own reply records (JobCode, JobCodeName), so these
        ' two read the fields by name.
        Public Class JobCodeSorterByCode
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Return ByCode(CStr(x.JobCode), CStr(y.JobCode), CStr(x.JobCodeName), CStr(y.JobCodeName))
            End Function
        End Class

        Public Class JobCodeSorterByName
            Implements IComparer
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Return ByName(CStr(x.JobCode), CStr(y.JobCode), CStr(x.JobCodeName), CStr(y.JobCodeName))
            End Function
        End Class
#End Region

    End Module

End Namespace
