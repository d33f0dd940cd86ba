Imports System.Reflection
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' ===================================================================================================
' Employee search protocol (main connection, task HRE/HRCART/GENERAL, cache mode on _SCB).
'
' Every request is one fixed-width string; every reply is "01", one "02" per record, then "03"
' (records sent, or none) or "04" (nothing found / error, strInfo = the message). Records are
' read in the widths below, whatever MH.strRec_Size says. Text fields are left-aligned and
' space-filled, numbers right-aligned and zero-filled, dates CCYYMMDD (blank = no date).
'
' 09/01  Search. Request = EMPLOYEE_SEARCH_SPEC (simple and advanced search) or
'        EMPLOYEE_SEARCH_SPEC_EX (extended advanced search); both start with the same header:
'          1:1   SearchType      0 = Simple, 1 = Advanced
'          2:1   SearchCoverage  0 = Employees
'          3:1   SearchCategory  0 = by SSN, 1 = by external reference, 2 = by last name
'          4:1   TermFlag        0 = active employees only, 1 = active and terminated,
'                                2 = terminated only (EMP_DATA.TermFlag "Y" = terminated)
'          5:2   District        the district searched
'          7:1   DistrictFilter  "N" (or District " A") = every district; otherwise only District
'          8:2   FiscalYear
'         10:40  Value           by SSN: 9 characters, "?" matches any digit ("123??????");
'                                by external reference: 6 digits, zero-filled;
'                                by last name: the start of the last name, any case; "*" = all
'        The rest of the spec (positions 50-524 of EMPLOYEE_SEARCH_SPEC, 50-1194 of
'        EMPLOYEE_SEARCH_SPEC_EX: the fields in their declaration order and widths) holds the
'        advanced criteria; a back end may apply them or not. Reply records: EMP_DATA.
' 09/02  Predefined employee lists. Request: 1:2 district, 3:30 user name. Reply records:
'        EMPLOYEE_LIST (1:26 list file name, 27:40 description).
' 09/03  Employees in a list. Request: 1:2 district, 3:26 list file name. Reply records:
'        EMP_DATA.
'
' EMP_DATA (233):
'    1:2 District     3:9 SSN          12:6 ExtRef      18:30 LName      48:20 FName
'   68:20 MName      88:30 HLName     118:20 HFName    138:20 HMName    158:30 PName
'  188:2 EmpType    190:1 Gender ("M", "F" or blank)   191:1 TermFlag ("Y" = terminated)
'  192:8 TermDate   200:4 WorkLocation                 204:14 WorkPhone (area 3, number 7,
'  extension 4)     218:2 BargainingUnit  220:2 ReportCode  222:2 LeaveGroup  224:10 SEID
' ===================================================================================================

''' <summary>
''' An employee: the person with the district employing them and the record the search
''' returned. Binary serialization keeps the district, SSN and names only.
''' </summary>
<Serializable()> _
Public Class Employee
    Inherits Person

#Region " Types "

    Public Enum EMP_SEARCH_TYPE
        Simple = 0
        Advanced = 1
    End Enum

    Public Enum EMP_SEARCH_COVERAGE
        Employees = 0
    End Enum

    Public Enum EMP_SEARCH_CATEGORY
        SearchBySSN = 0
        SearchByExternalReference = 1
        SearchByLastName = 2
    End Enum

    Public Enum EMP_TERM_FLAG
        ActiveOnly = 0
        Both = 1
        TerminatedOnly = 2
    End Enum

    ''' <summary>
    ''' Width of a field of a fixed-width record; Count is the number of entries of an array field.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Field)> _
    Private NotInheritable Class FieldWidth
        Inherits Attribute
        Public ReadOnly Width As Integer
        Public ReadOnly Count As Integer
        Public Sub New(ByVal theWidth As Integer, Optional ByVal theCount As Integer = 1)
            Width = theWidth
            Count = theCount
        End Sub
    End Class

    ''' <summary>
    ''' One employee as the search returns it.
    ''' </summary>
    Public Structure EMP_DATA
        <FieldWidth(2)> Private _District As String
        <FieldWidth(9)> Public SSN As String
        <FieldWidth(6)> Public ExtRef As String
        <FieldWidth(30)> Public LName As String
        <FieldWidth(20)> Public FName As String
        <FieldWidth(20)> Public MName As String
        <FieldWidth(30)> Public HLName As String
        <FieldWidth(20)> Public HFName As String
        <FieldWidth(20)> Public HMName As String
        <FieldWidth(30)> Public PName As String
        <FieldWidth(2)> Private _EmpType As String
        <FieldWidth(1)> Public Gender As GENDERINFO
        <FieldWidth(1)> Public TermFlag As String
        <FieldWidth(8)> Public TermDate As Date
        <FieldWidth(4)> Public WorkLocation As String
        <FieldWidth(14)> Public WorkPhone As PHONEINFO
        <FieldWidth(2)> Public BargainingUnit As String
        <FieldWidth(2)> Public ReportCode As String
        <FieldWidth(2)> Public LeaveGroup As String
        <FieldWidth(10)> Public SEID As String

        Public Shared ReadOnly SIZE As Integer = RecordWidth(GetType(EMP_DATA))

        Public Property District() As String
            Get
                Return _District
            End Get
            Set(ByVal value As String)
                _District = value
            End Set
        End Property

        Public Property EmpType() As String
            Get
                Return _EmpType
            End Get
            Set(ByVal value As String)
                _EmpType = value
            End Set
        End Property

        Public Shared Function FromString(ByVal theString As String) As EMP_DATA
            Return CType(RecordFromString(New EMP_DATA, theString), EMP_DATA)
        End Function

        Public Function AsString() As String
            Return RecordToString(Me)
        End Function
    End Structure

    ''' <summary>
    ''' A predefined list of employees the user may load into the search results.
    ''' </summary>
    Public Structure EMPLOYEE_LIST
        <FieldWidth(26)> Public ListFileName As String
        <FieldWidth(40)> Public Description As String

        Public Shared ReadOnly SIZE As Integer = RecordWidth(GetType(EMPLOYEE_LIST))
    End Structure

    ''' <summary>
    ''' The criteria of the simple and the advanced employee search; its fixed-width text is the
    ''' search request and the saved form of an advanced search.
    ''' </summary>
    Public Structure EMPLOYEE_SEARCH_SPEC
        <FieldWidth(1)> Public SearchType As EMP_SEARCH_TYPE
        <FieldWidth(1)> Public SearchCoverage As EMP_SEARCH_COVERAGE
        <FieldWidth(1)> Public SearchCategory As EMP_SEARCH_CATEGORY
        <FieldWidth(1)> Public TermFlag As EMP_TERM_FLAG
        <FieldWidth(2)> Public District As String
        <FieldWidth(1)> Public DistrictFilter As String
        <FieldWidth(2)> Public FiscalYear As String
        <FieldWidth(40)> Public Value As String
        <FieldWidth(30)> Public EmplStreetAddress As String
        <FieldWidth(18)> Public EmplCity As String
        <FieldWidth(10)> Public EmplZip As String
        <FieldWidth(2)> Public EmplState As String
        <FieldWidth(3)> Public EmplWorkAreaCode As String
        <FieldWidth(7)> Public EmplWorkPhoneNumber As String
        <FieldWidth(4)> Public EmplWorkExtension As String
        <FieldWidth(3)> Public EmplHomeAreaCode As String
        <FieldWidth(7)> Public EmplPhoneNumber As String
        <FieldWidth(1)> Public Gender As GENDERINFO
        <FieldWidth(2)> Public EmpType As String
        <FieldWidth(6)> Public JobCode As String
        <FieldWidth(2)> Public ReportCode As String
        <FieldWidth(2)> Public LeaveGroup As String
        <FieldWidth(2)> Public EthnicCode As String
        <FieldWidth(4)> Public WorkLocation As String
        <FieldWidth(4)> Public JobCategory As String
        <FieldWidth(2)> Public BargainingUnit As String
        <FieldWidth(2)> Public TerminationReasonCode As String
        <FieldWidth(10)> Public HireDateStart As String
        <FieldWidth(10)> Public HireDateEnd As String
        <FieldWidth(10)> Public OrigDateStart As String
        <FieldWidth(10)> Public OrigDateEnd As String
        <FieldWidth(10)> Public RehireDateStart As String
        <FieldWidth(10)> Public RehireDateEnd As String
        <FieldWidth(10)> Public TerminationDateStart As String
        <FieldWidth(10)> Public TerminationDateEnd As String
        <FieldWidth(10)> Public TBExpirationDateStart As String
        <FieldWidth(10)> Public TBExpirationDateEnd As String
        <FieldWidth(10)> Public FingerPrintDateStart As String
        <FieldWidth(10)> Public FingerPrintDateEnd As String
        <FieldWidth(10)> Public EvalDueDateStart As String
        <FieldWidth(10)> Public EvalDueDateEnd As String
        <FieldWidth(10)> Public LastCheckDateStart As String
        <FieldWidth(10)> Public LastCheckDateEnd As String
        <FieldWidth(10)> Public SeniorityDateStart As String
        <FieldWidth(10)> Public SeniorityDateEnd As String
        <FieldWidth(10)> Public PSenirotyDateStart As String
        <FieldWidth(10)> Public PSeniorityDateEnd As String
        <FieldWidth(10)> Public MiscDateStart As String
        <FieldWidth(10)> Public MiscDateEnd As String
        <FieldWidth(10)> Public BirthDateStart As String
        <FieldWidth(10)> Public BirthDateEnd As String
        <FieldWidth(5)> Public BirthDateMDStart As String
        <FieldWidth(5)> Public BirthDateMDEnd As String
        <FieldWidth(10)> Public LongBaseDateStart As String
        <FieldWidth(10)> Public LongBaseDateEnd As String
        <FieldWidth(5)> Public LongBaseDateMDStart As String
        <FieldWidth(5)> Public LongBaseDateMDEnd As String
        <FieldWidth(10)> Public AnniversaryBaseDateStart As String
        <FieldWidth(10)> Public AnniversaryBaseDateEnd As String
        <FieldWidth(5)> Public AnniversaryBaseDateMDStart As String
        <FieldWidth(5)> Public AnniversaryBaseDateMDEnd As String
        <FieldWidth(4)> Public PayLocation As String
        <FieldWidth(2)> Public PayCode As String
        <FieldWidth(4)> Public ControlGroup As String
        <FieldWidth(2)> Public RetirementSystem As String
        <FieldWidth(2)> Public BankTRType As String
        <FieldWidth(10)> Public BankABANumber As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_1 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_1 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_1 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_1 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_2 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_2 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_2 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_2 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_3 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_3 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_3 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_3 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_4 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_4 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_4 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_4 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_5 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_5 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_5 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_5 As String

        ''' <summary>
        ''' The fixed-width text of the spec; with TrimEnd the trailing blanks are left off.
        ''' </summary>
        Public Overloads Function ToString(ByVal TrimEnd As Boolean) As String
            Dim s As String = RecordToString(Me)
            If TrimEnd Then Return s.TrimEnd
            Return s
        End Function

        Public Shared Function fromString(ByVal theString As String) As EMPLOYEE_SEARCH_SPEC
            Return CType(RecordFromString(New EMPLOYEE_SEARCH_SPEC, theString), EMPLOYEE_SEARCH_SPEC)
        End Function
    End Structure

    ''' <summary>
    ''' The criteria of the extended advanced search: each code criterion is an operator (the
    ''' index chosen in its operator list) and up to ten codes.
    ''' </summary>
    Public Class EMPLOYEE_SEARCH_SPEC_EX
        Implements ICloneable

        <FieldWidth(1)> Public SearchType As EMP_SEARCH_TYPE
        <FieldWidth(1)> Public SearchCoverage As EMP_SEARCH_COVERAGE
        <FieldWidth(1)> Public SearchCategory As EMP_SEARCH_CATEGORY
        <FieldWidth(1)> Public TermFlag As EMP_TERM_FLAG
        <FieldWidth(2)> Public District As String
        <FieldWidth(1)> Public DistrictFilter As String
        <FieldWidth(2)> Public FiscalYear As String
        <FieldWidth(40)> Public Value As String
        <FieldWidth(30)> Public EmplStreetAddress As String
        <FieldWidth(18)> Public EmplCity As String
        <FieldWidth(10)> Public EmplZip As String
        <FieldWidth(2)> Public EmplState As String
        <FieldWidth(3)> Public EmplWorkAreaCode As String
        <FieldWidth(7)> Public EmplWorkPhoneNumber As String
        <FieldWidth(4)> Public EmplWorkExtension As String
        <FieldWidth(3)> Public EmplHomeAreaCode As String
        <FieldWidth(7)> Public EmplPhoneNumber As String
        <FieldWidth(1)> Public Gender As GENDERINFO
        <FieldWidth(2)> Public EmpTypeOperator As Integer
        <FieldWidth(2, 10)> Public EmpTypes() As String
        <FieldWidth(2)> Public JobCodeOperator As Integer
        <FieldWidth(6, 10)> Public JobCodes() As String
        <FieldWidth(2)> Public RepCodeOperator As Integer
        <FieldWidth(2, 10)> Public RepCodes() As String
        <FieldWidth(2)> Public LGOperator As Integer
        <FieldWidth(2, 10)> Public LGCodes() As String
        <FieldWidth(2)> Public EthnicOperator As Integer
        <FieldWidth(2, 10)> Public EthnicCodes() As String
        <FieldWidth(2)> Public RaceEthnicOperator As Integer
        <FieldWidth(2, 10)> Public RaceEthnicCodes() As String
        <FieldWidth(2)> Public RaceOperator As Integer
        <FieldWidth(3, 10)> Public RaceCodes() As String
        <FieldWidth(2)> Public WorkLocOperator As Integer
        <FieldWidth(4, 10)> Public WorkLocations() As String
        <FieldWidth(2)> Public JobCatOperator As Integer
        <FieldWidth(4, 10)> Public JobCats() As String
        <FieldWidth(2)> Public BUOperator As Integer
        <FieldWidth(2, 10)> Public BU() As String
        <FieldWidth(2)> Public TermOperator As Integer
        <FieldWidth(2, 10)> Public TermCodes() As String
        <FieldWidth(10)> Public HireDateStart As String
        <FieldWidth(10)> Public HireDateEnd As String
        <FieldWidth(10)> Public OrigDateStart As String
        <FieldWidth(10)> Public OrigDateEnd As String
        <FieldWidth(10)> Public RehireDateStart As String
        <FieldWidth(10)> Public RehireDateEnd As String
        <FieldWidth(10)> Public TerminationDateStart As String
        <FieldWidth(10)> Public TerminationDateEnd As String
        <FieldWidth(10)> Public TBExpirationDateStart As String
        <FieldWidth(10)> Public TBExpirationDateEnd As String
        <FieldWidth(10)> Public FingerPrintDateStart As String
        <FieldWidth(10)> Public FingerPrintDateEnd As String
        <FieldWidth(10)> Public EvalDueDateStart As String
        <FieldWidth(10)> Public EvalDueDateEnd As String
        <FieldWidth(10)> Public LastCheckDateStart As String
        <FieldWidth(10)> Public LastCheckDateEnd As String
        <FieldWidth(10)> Public SeniorityDateStart As String
        <FieldWidth(10)> Public SeniorityDateEnd As String
        <FieldWidth(10)> Public PSenirotyDateStart As String
        <FieldWidth(10)> Public PSeniorityDateEnd As String
        <FieldWidth(10)> Public MiscDateStart As String
        <FieldWidth(10)> Public MiscDateEnd As String
        <FieldWidth(10)> Public BirthDateStart As String
        <FieldWidth(10)> Public BirthDateEnd As String
        <FieldWidth(5)> Public BirthDateMDStart As String
        <FieldWidth(5)> Public BirthDateMDEnd As String
        <FieldWidth(10)> Public LongBaseDateStart As String
        <FieldWidth(10)> Public LongBaseDateEnd As String
        <FieldWidth(5)> Public LongBaseDateMDStart As String
        <FieldWidth(5)> Public LongBaseDateMDEnd As String
        <FieldWidth(10)> Public AnniversaryBaseDateStart As String
        <FieldWidth(10)> Public AnniversaryBaseDateEnd As String
        <FieldWidth(5)> Public AnniversaryBaseDateMDStart As String
        <FieldWidth(5)> Public AnniversaryBaseDateMDEnd As String
        <FieldWidth(2)> Public PayLocOperator As Integer
        <FieldWidth(4, 10)> Public PayLocs() As String
        <FieldWidth(2)> Public PayCodeOperator As Integer
        <FieldWidth(2, 10)> Public PayCodes() As String
        <FieldWidth(2)> Public CtrlGroupOperator As Integer
        <FieldWidth(4, 10)> Public CtrlGroups() As String
        <FieldWidth(2)> Public RetSysOperator As Integer
        <FieldWidth(2, 10)> Public RetSys() As String
        <FieldWidth(2)> Public BankTROperator As Integer
        <FieldWidth(2, 10)> Public BankTRCodes() As String
        <FieldWidth(2)> Public WorkCalendarOperator As Integer
        <FieldWidth(4, 10)> Public WorkCalendars() As String
        <FieldWidth(2)> Public SalaryScheduleOperator As Integer
        <FieldWidth(2, 10)> Public SalarySchedules() As String
        <FieldWidth(2)> Public PayScheduleOperator As Integer
        <FieldWidth(6, 10)> Public PaySchedules() As String
        <FieldWidth(2)> Public StatDedOperator As Integer
        <FieldWidth(6, 10)> Public StatDeds() As String
        <FieldWidth(2)> Public DPOFlagOperator As Integer
        <FieldWidth(2, 10)> Public DPOFlags() As String
        <FieldWidth(10)> Public BankABANumber As String
        <FieldWidth(6)> Public PayNameForPayrollSelect As String
        <FieldWidth(2)> Public FYForPayrollSelect As String
        <FieldWidth(10)> Public DatePaidForPayrollSelect As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_1 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_1 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_1 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_1 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_2 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_2 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_2 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_2 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_3 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_3 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_3 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_3 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_4 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_4 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_4 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_4 As String
        <FieldWidth(1)> Public TaxAuthorityStatusCode_5 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionStartCode_5 As String
        <FieldWidth(2)> Public TaxAuthorityExemptionEndCode_5 As String
        <FieldWidth(1)> Public taxAuthorityExemptionExempCode_5 As String

        Public Overloads Function ToString(ByVal TrimEnd As Boolean) As String
            Dim s As String = RecordToString(Me)
            If TrimEnd Then Return s.TrimEnd
            Return s
        End Function

        Public Shared Function fromString(ByVal theString As String) As EMPLOYEE_SEARCH_SPEC_EX
            Return CType(RecordFromString(New EMPLOYEE_SEARCH_SPEC_EX, theString), EMPLOYEE_SEARCH_SPEC_EX)
        End Function

        ''' <summary>
        ''' A copy that shares no array with this spec.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return fromString(ToString(False))
        End Function
    End Class

    ''' <summary>
    ''' Orders employee records by last, first and middle name (any case), then by SSN.
    ''' </summary>
    Public Class EmployeeSorterByName
        Implements IComparer(Of EMP_DATA)

        Public Function Compare(ByVal x As EMP_DATA, ByVal y As EMP_DATA) As Integer Implements IComparer(Of EMP_DATA).Compare
            Dim result As Integer = String.Compare(Trim(x.LName), Trim(y.LName), True)
            If result = 0 Then result = String.Compare(Trim(x.FName), Trim(y.FName), True)
            If result = 0 Then result = String.Compare(Trim(x.MName), Trim(y.MName), True)
            If result = 0 Then result = String.Compare(x.SSN, y.SSN)
            Return result
        End Function
    End Class

#End Region

#Region " Fields and properties "

    Private _District As String
    ''' <summary>
    ''' The record this employee was made from, as EMP_DATA text; ToStructure returns it with the
    ''' current district, SSN and names.
    ''' </summary>
    <NonSerialized()> Private _Record As String

    ''' <summary>
    ''' When True, the employee requests do not write their progress to the main form's status
    ''' bar.
    ''' </summary>
    Public Shared SuppressProgressForEmpData As Boolean

    Public Sub New(ByVal theDistrict As String, ByVal theSSN As String)
        _District = theDistrict
        SSN = theSSN
    End Sub

    Public Property District() As String
        Get
            Return _District
        End Get
        Set(ByVal value As String)
            _District = value
        End Set
    End Property

#End Region

#Region " Comparison "

    ''' <summary>
    ''' Two employees are the same when their district and SSN are.
    ''' </summary>
    Public Shared Operator =(ByVal oneEmployee As Employee, ByVal otherEmployee As Employee) As Boolean
        If oneEmployee Is Nothing OrElse otherEmployee Is Nothing Then Return oneEmployee Is otherEmployee
        Return Trim(oneEmployee.District) = Trim(otherEmployee.District) AndAlso Trim(oneEmployee.SSN) = Trim(otherEmployee.SSN)
    End Operator

    Public Shared Operator <>(ByVal oneEmployee As Employee, ByVal otherEmployee As Employee) As Boolean
        Return Not oneEmployee = otherEmployee
    End Operator

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return TypeOf obj Is Employee AndAlso Me = CType(obj, Employee)
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return (Trim(District) & "|" & Trim(SSN)).GetHashCode
    End Function

#End Region

#Region " Conversions "

    Public Shared Function FromStructure(ByVal theData As EMP_DATA) As Employee
        Dim result As New Employee(theData.District, theData.SSN)
        With result
            .FirstName = Trim(theData.FName)
            .MiddleName = Trim(theData.MName)
            .LastName = Trim(theData.LName)
            ._Record = theData.AsString
        End With
        Return result
    End Function

    ''' <summary>
    ''' The employee's record with the current district, SSN and names. With theTarget, that
    ''' record is filled as well.
    ''' </summary>
    Public Shared Function ToStructure(ByVal theEmployee As Employee, Optional ByRef theTarget As EMP_DATA = Nothing) As EMP_DATA
        Dim result As EMP_DATA = EMP_DATA.FromString(theEmployee._Record)
        With result
            .District = theEmployee.District
            .SSN = theEmployee.SSN
            .FName = theEmployee.FirstName
            .MName = theEmployee.MiddleName
            .LName = theEmployee.LastName
        End With
        theTarget = result
        Return result
    End Function

    ''' <summary>
    ''' "Last, First Middle".
    ''' </summary>
    Public Shared Function getDisplayedName(ByVal theEmployee As Employee) As String
        Return DisplayedName(theEmployee.LastName, theEmployee.FirstName, theEmployee.MiddleName)
    End Function

    Public Shared Function getDisplayedName(ByVal theData As EMP_DATA) As String
        Return DisplayedName(theData.LName, theData.FName, theData.MName)
    End Function

    Private Shared Function DisplayedName(ByVal theLast As String, ByVal theFirst As String, ByVal theMiddle As String) As String
        Dim result As String = Trim(theLast) & ", " & Trim(theFirst)
        If Trim(theMiddle) <> "" Then result &= " " & Trim(theMiddle)
        Return result
    End Function

    ''' <summary>
    ''' The employee's state educator ID (SEID), trimmed with TrimValue.
    ''' </summary>
    Public Shared Function GetSEIDStringForEmployee(ByVal theEmployee As Employee, ByVal TrimValue As Boolean) As String
        Dim theSEID As String = ToStructure(theEmployee).SEID
        If TrimValue Then Return Trim(theSEID)
        Return theSEID
    End Function

    ''' <summary>
    ''' The termination flag of a search list's tag: " " excludes terminated employees, "I"
    ''' includes them, "O" finds only them; any other tag includes them.
    ''' </summary>
    Public Shared Function StringToTermFlag(ByVal theTag As String) As EMP_TERM_FLAG
        Select Case theTag
            Case Space(1)
                Return EMP_TERM_FLAG.ActiveOnly
            Case "O"
                Return EMP_TERM_FLAG.TerminatedOnly
            Case Else
                Return EMP_TERM_FLAG.Both
        End Select
    End Function

    Public Shared Function TermFlagToString(ByVal theFlag As EMP_TERM_FLAG) As String
        Select Case theFlag
            Case EMP_TERM_FLAG.ActiveOnly
                Return Space(1)
            Case EMP_TERM_FLAG.TerminatedOnly
                Return "O"
            Case Else
                Return "I"
        End Select
    End Function

#End Region

#Region " Server requests "

    Private Const EMP_COMMAND As String = "09"
    Private Const EMP_SEARCH As String = "01"
    Private Const EMP_LISTS As String = "02"
    Private Const EMP_LIST_MEMBERS As String = "03"

    Private Shared _IsSearching As Boolean
    Private Shared _IsProcessing As Boolean
    Private Shared _RequestOption As String
    Private Shared _RequestRecordSize As Integer
    Private Shared _RequestResults() As String

    ''' <summary>
    ''' The employees matching the spec, or Nothing when none match.
    ''' </summary>
    Public Shared Function Search(ByVal SearchSocket As TELTANORSocketProxy, ByVal theSpec As EMPLOYEE_SEARCH_SPEC) As EMP_DATA()
        Return ToEmpData(GetRecords(SearchSocket, EMP_SEARCH, theSpec.ToString(False), EMP_DATA.SIZE))
    End Function

    Public Shared Function Search(ByVal SearchSocket As TELTANORSocketProxy, ByVal theSpec As EMPLOYEE_SEARCH_SPEC_EX) As EMP_DATA()
        Return ToEmpData(GetRecords(SearchSocket, EMP_SEARCH, theSpec.ToString(False), EMP_DATA.SIZE))
    End Function

    ''' <summary>
    ''' The predefined employee lists the user may load in the district, or Nothing.
    ''' </summary>
    Public Shared Function GetEmployeeList(ByVal SearchSocket As TELTANORSocketProxy, ByVal theDistrict As String, ByVal theUserName As String) As EMPLOYEE_LIST()
        Dim request As String = Fit(theDistrict, 2) & Fit(theUserName, 30)
        Dim records() As String = GetRecords(SearchSocket, EMP_LISTS, request, EMPLOYEE_LIST.SIZE)
        If records Is Nothing Then Return Nothing
        Dim result(records.Length - 1) As EMPLOYEE_LIST
        For i As Integer = 0 To records.Length - 1
            result(i) = CType(RecordFromString(New EMPLOYEE_LIST, records(i)), EMPLOYEE_LIST)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The employees of a predefined list, or Nothing.
    ''' </summary>
    Public Shared Function GetEmployeesInList(ByVal SearchSocket As TELTANORSocketProxy, ByVal theDistrict As String, ByVal theListFileName As String) As EMP_DATA()
        Return ToEmpData(GetRecords(SearchSocket, EMP_LIST_MEMBERS, Fit(theDistrict, 2) & Fit(theListFileName, 26), EMP_DATA.SIZE))
    End Function

    ''' <summary>
    ''' The employee of that district and SSN, active or terminated, or Nothing.
    ''' </summary>
    Public Shared Function GetEmployeeFromDiSSN(ByVal theDistrict As String, ByVal theSSN As String) As Employee
        Dim spec As EMPLOYEE_SEARCH_SPEC
        With spec
            .SearchType = EMP_SEARCH_TYPE.Simple
            .SearchCoverage = EMP_SEARCH_COVERAGE.Employees
            .SearchCategory = EMP_SEARCH_CATEGORY.SearchBySSN
            .TermFlag = EMP_TERM_FLAG.Both
            .District = theDistrict
            .FiscalYear = TELTANORClass.UserYear
            .Value = theSSN
        End With
        Dim found() As EMP_DATA = Search(_MySocketProxy, spec)
        If found Is Nothing Then Return Nothing
        Return FromStructure(found(0))
    End Function

    Private Shared Function ToEmpData(ByVal records() As String) As EMP_DATA()
        If records Is Nothing Then Return Nothing
        Dim result(records.Length - 1) As EMP_DATA
        For i As Integer = 0 To records.Length - 1
            result(i) = EMP_DATA.FromString(records(i))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Sends a 09 command and waits for its records, cut at the record size. Returns Nothing when
    ''' nothing was found, on a server error or time-out, or when another employee request is
    ''' still waiting.
    ''' </summary>
    Private Shared Function GetRecords(ByVal SearchSocket As TELTANORSocketProxy, ByVal theOption As String, ByVal theRequest As String, ByVal theRecordSize As Integer) As String()
        If _IsSearching Or _IsProcessing Then Return Nothing

        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = SuppressProgressForEmpData
            RemoveHandler .NotifyReceiveComplete, AddressOf ProcessRecords
            AddHandler .NotifyReceiveComplete, AddressOf ProcessRecords
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With
        _RequestOption = theOption
        _RequestRecordSize = theRecordSize
        _RequestResults = Nothing
        _IsProcessing = False
        _IsSearching = True

        Dim theTask As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        SearchSocket.SendCommand(theTask, New ServerCommandInfo(theTask, EMP_COMMAND, theOption, "00", "N", theRequest))

        Do While _IsSearching
            Application.DoEvents()
        Loop
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return _RequestResults
    End Function

    Private Shared Sub ProcessRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> EMP_COMMAND OrElse MH.strOption <> _RequestOption Then Exit Sub
        _IsProcessing = True
        _IsSearching = False
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            If MH.strStatus = "03" Then
                Dim records() As String = _SCB.Records
                If records IsNot Nothing AndAlso records(LBound(records)) IsNot Nothing Then
                    _RequestResults = SplitRecords(records, _RequestRecordSize)
                End If
            End If
        Catch ex As Exception
            _RequestResults = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _RequestResults = Nothing
        _IsSearching = False
        _IsProcessing = False
    End Sub

#End Region

#Region " Fixed-width records "
    ' The records above are read and written field by field in declaration order, each field in
    ' the width its FieldWidth gives.

    Private Shared Function RecordFields(ByVal theType As Type) As FieldInfo()
        Return theType.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance) _
                      .Where(Function(f) f.IsDefined(GetType(FieldWidth), False)) _
                      .OrderBy(Function(f) f.MetadataToken).ToArray
    End Function

    Private Shared Function WidthOf(ByVal theField As FieldInfo) As FieldWidth
        Return CType(theField.GetCustomAttributes(GetType(FieldWidth), False)(0), FieldWidth)
    End Function

    Private Shared Function RecordWidth(ByVal theType As Type) As Integer
        Dim total As Integer = 0
        For Each f As FieldInfo In RecordFields(theType)
            total += WidthOf(f).Width * WidthOf(f).Count
        Next
        Return total
    End Function

    Private Shared Function Fit(ByVal theText As String, ByVal theWidth As Integer) As String
        If theText Is Nothing Then Return Space(theWidth)
        If theText.Length >= theWidth Then Return theText.Substring(0, theWidth)
        Return theText.PadRight(theWidth)
    End Function

    Private Shared Function RecordToString(ByVal theRecord As Object) As String
        Dim sb As New StringBuilder
        For Each f As FieldInfo In RecordFields(theRecord.GetType)
            Dim w As FieldWidth = WidthOf(f)
            Dim value As Object = f.GetValue(theRecord)
            If f.FieldType.IsArray Then
                Dim entries() As String = CType(value, String())
                For i As Integer = 0 To w.Count - 1
                    If entries IsNot Nothing AndAlso i < entries.Length Then sb.Append(Fit(entries(i), w.Width)) Else sb.Append(Space(w.Width))
                Next
            ElseIf f.FieldType Is GetType(GENDERINFO) Then
                sb.Append(Fit(GenderInfoToString(CType(value, GENDERINFO)), w.Width))
            ElseIf f.FieldType.IsEnum OrElse f.FieldType Is GetType(Integer) Then
                sb.Append(CInt(value).ToString.PadLeft(w.Width, "0"c))
            ElseIf f.FieldType Is GetType(Date) Then
                If isZeroDate(value) Then sb.Append(Space(w.Width)) Else sb.Append(Format(CDate(value), "yyyyMMdd"))
            ElseIf f.FieldType Is GetType(PHONEINFO) Then
                Dim phone As PHONENUMBER = CType(value, PHONEINFO).Number
                sb.Append(Fit(phone.AreaCode, 3) & Fit(phone.Number, 7) & Fit(phone.Extension, 4))
            Else
                sb.Append(Fit(CStr(value), w.Width))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Fills the record from the text; missing text reads as blanks. A structure is filled through
    ''' its ValueType box, which Visual Basic does not copy as it copies an Object's.
    ''' </summary>
    Private Shared Function RecordFromString(ByVal theRecord As ValueType, ByVal theString As String) As ValueType
        ReadFields(theRecord.GetType, theString, Sub(f, value) f.SetValue(theRecord, value))
        Return theRecord
    End Function

    Private Shared Function RecordFromString(ByVal theRecord As Object, ByVal theString As String) As Object
        ReadFields(theRecord.GetType, theString, Sub(f, value) f.SetValue(theRecord, value))
        Return theRecord
    End Function

    Private Shared Sub ReadFields(ByVal theType As Type, ByVal theString As String, ByVal SetField As Action(Of FieldInfo, Object))
        Dim pos As Integer = 0
        For Each f As FieldInfo In RecordFields(theType)
            Dim w As FieldWidth = WidthOf(f)
            If f.FieldType.IsArray Then
                Dim entries(w.Count - 1) As String
                For i As Integer = 0 To w.Count - 1
                    entries(i) = Fit(Mid(theString & "", pos + 1, w.Width), w.Width).TrimEnd
                    pos += w.Width
                Next
                SetField(f, entries)
                Continue For
            End If
            Dim text As String = Fit(Mid(theString & "", pos + 1, w.Width), w.Width)
            pos += w.Width
            If f.FieldType Is GetType(GENDERINFO) Then
                SetField(f, StringToGenderInfo(text))
            ElseIf f.FieldType.IsEnum Then
                SetField(f, [Enum].ToObject(f.FieldType, CInt(Val(text))))
            ElseIf f.FieldType Is GetType(Integer) Then
                SetField(f, CInt(Val(text)))
            ElseIf f.FieldType Is GetType(Date) Then
                If Trim(text) = "" Then SetField(f, Nothing) Else SetField(f, CoreRoutines.getDateFromCCYYMMDDString(text))
            ElseIf f.FieldType Is GetType(PHONEINFO) Then
                Dim phone As PHONEINFO
                phone.Number.AreaCode = text.Substring(0, 3)
                phone.Number.Number = text.Substring(3, 7)
                phone.Number.Extension = text.Substring(10, 4)
                SetField(f, phone)
            Else
                SetField(f, text.TrimEnd)
            End If
        Next
    End Sub

#End Region

End Class
