' Holds the search form's nested types, its operator-combo and fiscal-year handlers, and
' fixed-width request and response layouts for job codes and paynames. One handler is shared by
' every operator combo: it finds the matching code selector and switches it between single-value
' and range entry based on the chosen operator index. When the fiscal year box is validated with a
' new year, the form is disabled while paynames and the year-dependent masterfiles reload in a
' fixed order. The request types build fixed-width strings by concatenating padded fields. The
' response and record parsers read fields back by character offset.
Imports System.Text
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Utilities
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetData

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region "Nested Declarations"
    ''' <summary>
    ''' Its values start at 1, not 0.
    ''' </summary>
    Public Enum POSCTL_MODE
        Standard = 1
        Enhanced = 2
    End Enum

    ''' <summary>
    ''' Unspecified is -1, which keeps it apart from the two real sort orders at 0 and 1.
    ''' </summary>
    Public Enum MasterfileSortMode
        Unspecified = -1
        ByCode = 0
        ByName = 1
    End Enum

    ''' <summary>
    ''' The operator handler sets this on each code selector: Value for single-code operators, Range
    ''' for range operators.
    ''' </summary>
    Public Enum MasterfileCodeSelectionType
        Value = 0
        Range = 1
    End Enum

    ''' <summary>
    ''' Describes a masterfile code format as a kind (numeric or alphanumeric) plus a length; two
    ''' definitions match only when both fields agree.
    ''' </summary>
    Public Structure MasterfileCodeDef
        Public Enum CodeType
            Numeric = 0
            Alphanumeric = 1
        End Enum

        Public Type As CodeType
        Public Length As Integer

        Sub New(ByVal type As CodeType, ByVal length As Integer)
            Me.Type = type
            Me.Length = length
        End Sub

        ''' <summary>
        ''' Compares Type first and then Length, returning False at the first difference; for
        ''' example (Numeric, 4) against (Numeric, 6) passes the Type check and fails on Length.
        ''' </summary>
        Public Shared Operator =(ByVal item1 As MasterfileCodeDef, ByVal item2 As MasterfileCodeDef) As Boolean
            With item1
                If .Type <> item2.Type Then Return False
                If .Length <> item2.Length Then Return False
            End With
            Return True
        End Operator

        Public Shared Operator <>(ByVal item1 As MasterfileCodeDef, ByVal item2 As MasterfileCodeDef) As Boolean
            ' Defined as the negation of =, so the two operators can never disagree.
            Return Not (item1 = item2)
        End Operator
    End Structure

#End Region

    ''' <summary>
    ''' Every combo in the Handles list has a matching Case below that pairs it with its own code
    ''' selector, so adding a new operator combo needs both a Handles entry and a Case.
    ''' </summary>
    Private Sub cmbEmpTypeOP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEmpTypeOP.SelectedIndexChanged, cmbRepCodeOP.SelectedIndexChanged, cmbLeaveGrpOP.SelectedIndexChanged, cmbTerminationReasonOP.SelectedIndexChanged, cmbBargainingUnitOP.SelectedIndexChanged, cmbEthnicCodeOP.SelectedIndexChanged, cmbRetSysOP.SelectedIndexChanged, cmbPayCodeOP.SelectedIndexChanged, cmbJobCatOP.SelectedIndexChanged, cmbWorkLocOP.SelectedIndexChanged, cmbPayLocOP.SelectedIndexChanged, cmbControlGrpOP.SelectedIndexChanged, cmbBankTRTypeOP.SelectedIndexChanged, cmbJobCodeOP.SelectedIndexChanged, cmbPayScheduleOP.SelectedIndexChanged, cmbRaceEthnicOP.SelectedIndexChanged, cmbStatDedProfileOP.SelectedIndexChanged, cmbDPOOP.SelectedIndexChanged, cmbRaceOP.SelectedIndexChanged, cmbSalaryScheduleOP.SelectedIndexChanged, cmbWorkCalendarOP.SelectedIndexChanged
        Dim c As TELTANORComboBox

        Try
            ' The sender is cast without a type check. A sender that is not a TELTANORComboBox
            ' throws here, the exception is caught below, and the handler does nothing.
            c = sender
            ' Select Case True with Is compares object references, so the first Case whose combo
            ' is the sender runs and the rest are skipped.
            Select Case True
                Case c Is cmbEmpTypeOP
                    ' SelectedIndex is -1 when the combo has no selection, for example after it is
                    ' cleared, and the selector is then left as it is.
                    If c.SelectedIndex < 0 Then Exit Sub
                    ' Operator indices 0 and 1 map to single-value entry, and index 2 and above
                    ' map to range entry; for example index 1 gives Value and index 3 gives Range.
                    ' This depends on the order of the combo's items.
                    If c.SelectedIndex <= 1 Then
                        ' Returns early when the selector already has the wanted mode, so an
                        ' unchanged mode is never assigned again.
                        If ucEmpType.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucEmpType.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucEmpType.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucEmpType.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                ' Each remaining Case repeats the same index-to-mode rule for its own selector.
                Case c Is cmbRepCodeOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucRepCode.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucRepCode.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucRepCode.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucRepCode.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbLeaveGrpOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucLeaveGrp.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucLeaveGrp.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucLeaveGrp.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucLeaveGrp.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbEthnicCodeOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucEthnicCode.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucEthnicCode.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucEthnicCode.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucEthnicCode.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbBargainingUnitOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucBargainingUnit.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucBargainingUnit.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucBargainingUnit.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucBargainingUnit.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbTerminationReasonOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucTerminationReason.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucTerminationReason.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucTerminationReason.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucTerminationReason.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbPayCodeOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucPayCode.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucPayCode.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucPayCode.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucPayCode.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbRetSysOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucRetSys.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucRetSys.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucRetSys.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucRetSys.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbJobCatOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucJobCategory.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucJobCategory.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucJobCategory.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucJobCategory.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbWorkLocOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucWorkLocation.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucWorkLocation.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucWorkLocation.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucWorkLocation.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbPayLocOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucPayLocation.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucPayLocation.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucPayLocation.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucPayLocation.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbControlGrpOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucControlGroup.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucControlGroup.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucControlGroup.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucControlGroup.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbBankTRTypeOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucBankTRType.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucBankTRType.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucBankTRType.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucBankTRType.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbJobCodeOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucJobCode.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucJobCode.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucJobCode.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucJobCode.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbRaceEthnicOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucRaceEthnic.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucRaceEthnic.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucRaceEthnic.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucRaceEthnic.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                ' Race and RaceEthnic are separate combos, each paired with its own selector.
                Case c Is cmbRaceOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucRace.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucRace.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucRace.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucRace.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbWorkCalendarOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucWorkCalendar.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucWorkCalendar.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucWorkCalendar.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucWorkCalendar.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbSalaryScheduleOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucSalarySchedule.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucSalarySchedule.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucSalarySchedule.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucSalarySchedule.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbPayScheduleOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucPaySchedule.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucPaySchedule.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucPaySchedule.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucPaySchedule.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                Case c Is cmbStatDedProfileOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucStatDedProfile.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucStatDedProfile.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucStatDedProfile.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucStatDedProfile.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

                ' The DPO combo is paired with ucDPO.
                Case c Is cmbDPOOP
                    If c.SelectedIndex < 0 Then Exit Sub
                    If c.SelectedIndex <= 1 Then
                        If ucDPO.CurrSelectionType = MasterfileCodeSelectionType.Value Then Exit Sub
                        ucDPO.CurrSelectionType = MasterfileCodeSelectionType.Value
                    Else
                        If ucDPO.CurrSelectionType = MasterfileCodeSelectionType.Range Then Exit Sub
                        ucDPO.CurrSelectionType = MasterfileCodeSelectionType.Range
                    End If

            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the fiscal-year-dependent data only when the validated year differs from CurrFY.
    ''' </summary>
    Private Sub txtFY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        Dim theText As String
        Dim txt As TELTANORTextBox

        ' With On Error Resume Next, a failing step moves on to the next line. Because of this,
        ' the form is still re-enabled at the end even if a load throws.
        On Error Resume Next
        txt = sender
        ' The text is read after FormatNumericTextBox runs, so the comparison below uses the
        ' formatted value.
        FormatNumericTextBox(txt)
        theText = txt.Text

        ' A blank or whitespace-only entry falls back to UserYear. Only the local value changes;
        ' the textbox text is not rewritten.
        If String.IsNullOrEmpty(Trim(theText)) Then theText = UserYear

        ' If the year is unchanged, nothing reloads and the form is never disabled.
        If theText = CurrFY Then Exit Sub

        Me.Enabled = False
        ' CurrFY is updated before the loads so LoadFYDependentMasterfiles receives the new year.
        Me.CurrFY = theText

        Me.DisplayMessage("Filtering masterfiles, please wait...")
        ' The order is paynames first, then the masterfiles that depend on the district and year,
        ' then the general masterfile load, with a status message shown before each phase.
        Me.LoadPaynames()
        Me.LoadFYDependentMasterfiles(Me.SelectedDist, Me.CurrFY)
        Me.DisplayMessage("Loading masterfiles, please wait...")
        Me.LoadMasterFileDataEx(False, True, False)
        Me.ClearMessage()
        Me.Enabled = True
    End Sub

#Region "Implementation of IDataForm"
    ''' <summary>
    ''' The IDataForm entry point passes the incoming object unchanged to GetDataEx.
    ''' </summary>
    Public Sub GetData(ByVal data As Object) Implements IDataForm.GetData
        GetDataEx(data)
    End Sub
#End Region

#Region "Job Code Requests and Responses"
    ''' <summary>
    ''' Builds the fixed-width job code lookup key: a district field 2 characters wide, filled with
    ''' '0', followed by a job code field 6 characters wide, filled with spaces.
    ''' </summary>
    Friend Structure JobCodeRequest
        Public DistrictCode As String
        Public JobCode As String

        Public Overrides Function ToString() As String
            Dim value As StringBuilder = New StringBuilder()

            With value
                .Append(GetFixedLengthString(DistrictCode, 2, "0"c, False))
                ' CChar(Space(1)) gives a single space character to use as the fill for the job
                ' code.
                .Append(GetFixedLengthString(JobCode, 6, CChar(Space(1)), False))
            End With

            Return value.ToString
        End Function
    End Structure

    ''' <summary>
    ''' The fields mirror the fixed-width layout that FromString reads: district 2, job code 6, name
    ''' 30, abbreviation 8, for 46 characters in total.
    ''' </summary>
    Friend Structure JobCodeResponse
        Public DistrictCode As String
        Public JobCode As String
        Public JobCodeName As String
        Public JobCodeAbbrev As String

        ''' <summary>
        ''' Each field is cut out in its own Try, so a short input keeps the fields it fully covers
        ''' and fills the rest with spaces of the field's width. For example, a 20-character input
        ''' yields district and job code, while the name (which needs 38 characters) and the
        ''' abbreviation become 30 and 8 spaces.
        ''' </summary>
        Public Shared Function FromString(ByVal theString As String) As JobCodeResponse
            Dim temp As JobCodeResponse = New JobCodeResponse()

            Try
                ' A Nothing input makes every Substring call throw, so every field comes back as
                ' spaces instead of an error reaching the caller.
                temp.DistrictCode = theString.Substring(0, 2)
            Catch ex As Exception
                temp.DistrictCode = Space(2)
            End Try
            Try
                temp.JobCode = theString.Substring(2, 6)
            Catch ex As Exception
                temp.JobCode = Space(6)
            End Try

            Try
                ' Substring(8, 30) needs at least 38 characters. A partial name is not kept; a
                ' short input gives a name of all spaces.
                temp.JobCodeName = theString.Substring(8, 30)
            Catch ex As Exception
                temp.JobCodeName = Space(30)
            End Try

            Try
                ' The abbreviation ends at offset 46. Characters after that are ignored.
                temp.JobCodeAbbrev = theString.Substring(38, 8)
            Catch ex As Exception
                temp.JobCodeAbbrev = Space(8)
            End Try

            Return temp
        End Function

    End Structure

#End Region

#Region "Paynames RN0804"
    ''' <summary>
    ''' Request layout: a fiscal year 2 characters wide followed by 50 reserved characters, which
    ''' gives BUFFERSIZE = 52.
    ''' </summary>
    Public Class PAYNAME_REQUEST_BUFFER
        Public Shared ReadOnly BUFFERSIZE As Integer = 2 + 50

        ''' <summary>
        ''' Fiscal year of record
        ''' </summary>
        ''' <remarks>Format: YY</remarks>
        Public _theFY As String

        ''' <summary>
        ''' Reserved for future use by the payroll application
        ''' </summary>
        Private _RFU As String = Space(50)

        ''' <summary>
        ''' Only the year is set here; _RFU keeps its 50-space initial value, so every request ends
        ''' in 50 spaces.
        ''' </summary>
        Public Sub New(ByVal theFY As String)
            With Me
                ._theFY = theFY
            End With
        End Sub

        Public Overrides Function ToString() As String
            ' The builder is created with capacity BUFFERSIZE because the output is exactly the
            ' 2-character year plus the 50-character reserve.
            Dim dummy As StringBuilder = New StringBuilder(BUFFERSIZE)

            With dummy
                ' The year is fixed to 2 characters with '0' as the fill, so the reserved block
                ' always starts at offset 2.
                .Append(GetFixedLengthString(Me._theFY, 2, "0"c, False))
                .Append(Me._RFU)
            End With

            Return dummy.ToString
        End Function
    End Class

    ''' <summary>
    ''' One payname record parsed from a fixed-width string: year at offsets 0–1 and payname code at
    ''' offsets 2–7, followed by 50 reserved characters.
    ''' </summary>
    Public Class PAYNAME_RECORD
        ''' <summary>
        ''' Buffer string for this record
        ''' </summary>
        Private _theBuffer As String

        Public FY As String
        Public PayNameCode As String

        ''' <summary>
        ''' Reserved for future use by the payroll application
        ''' </summary>
        Private RFU As String

        ''' <summary>
        ''' SIZE = 2 + 6 + 50 = 58. It is the minimum length FromString accepts, even though only
        ''' the first 8 characters are read.
        ''' </summary>
        Public Shared SIZE As Integer = 2 + 6 + 50

        ''' <summary>
        ''' Returns Nothing instead of throwing for unusable input, so callers must check the result
        ''' before using it.
        ''' </summary>
        Public Shared Function FromString(ByVal theString As String) As PAYNAME_RECORD
            Dim theBuffer As String, theRecord As PAYNAME_RECORD

            theBuffer = theString
            ' Trim from Microsoft.VisualBasic turns Nothing into an empty string, so a null input
            ' also returns Nothing here rather than failing.
            If String.IsNullOrEmpty(Trim(theBuffer)) Then Return Nothing
            ' A 57-character string is rejected here even though it holds both the year and the
            ' code, because the full 58-character layout is required.
            If theBuffer.Length < SIZE Then Return Nothing
            theRecord = New PAYNAME_RECORD

            'Parse recordset
            With theRecord
                .FY = theBuffer.Substring(0, 2)
                .PayNameCode = theBuffer.Substring(2, 6)
                ' The reserved field is reset to 50 spaces rather than copied from the buffer, so
                ' characters 8 to 57 of the input are discarded.
                .RFU = Space(50)
            End With

            Return theRecord
        End Function

    End Class

#End Region
End Class
