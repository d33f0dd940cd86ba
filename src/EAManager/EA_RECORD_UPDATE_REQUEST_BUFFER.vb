' Builds fixed-width request text from one employee position record, together with an update mode,
' a DISSN and an FY value. The constructor only stores its four arguments. ToString and
' ToStringForPercentageValidation read the stored values and append one sized field after another,
' so the order and width of every append define where each value sits in the result. ToString
' writes only the key fields when the mode is D and the whole record otherwise.
' ToStringForPercentageValidation writes a shorter layout of key, percent, dates and work
' calendar. Both methods read the position record through With blocks, so it must be set before
' either is called.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
Public Class EA_RECORD_UPDATE_REQUEST_BUFFER

#Region "Member variables"

    ''' <summary>
    ''' Single-character mode; D makes ToString stop after the key fields, and any other value
    ''' produces the full layout.
    ''' </summary>
    Private _theUpdateMode As String
    Private _theDISSN As String
    Private _theFY As String
    ''' <summary>
    ''' Source of every field after the mode, DISSN and FY in both output methods.
    ''' </summary>
    Private _theObjEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD

    'The total size of the buffer
    Private Shared ReadOnly BUFFERSIZE As Integer = 1864

#End Region

#Region "EA Request Buffer constructor"
    ''' <summary>
    ''' Primary Position EA Request Buffer constructor
    ''' </summary>
    ''' <param name="theDISSN">Employee DISSN</param>
    ''' <param name="theFY">Figure year</param>
    ''' <param name="theEMPLOYEE_POSITION_RECORD">An initialized employee position object</param>
    ''' <remarks></remarks>
    Public Sub New( _
        ByVal theUpdateMode As String, _
        ByVal theDISSN As String, _
        ByVal theFY As String, _
        ByVal theEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD _
    )
        With Me
            ._theUpdateMode = theUpdateMode
            ._theDISSN = theDISSN
            ._theFY = theFY
            ._theObjEMPLOYEE_POSITION_RECORD = theEMPLOYEE_POSITION_RECORD
        End With
    End Sub
#End Region

#Region "ToString override"
    ''' <summary>
    ''' Override.  Returns this buffer as string for the non-primary request type.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String

        ' BUFFERSIZE only sets the builder's starting capacity; appends beyond it grow the
        ' builder, so the layout comes from the appends below, not from this value.
        Dim theSB As StringBuilder = New StringBuilder(EA_RECORD_UPDATE_REQUEST_BUFFER.BUFFERSIZE)
        Dim numeric_work As Integer
        Dim i As Integer
        Dim theBonusCodeString As String
        Dim theBonusRequestString As String
        Dim theAvailableBonusArraySlots As Integer

        ' Even delete mode reads the position and sequence numbers from this record, so it must
        ' not be Nothing when ToString runs.
        With _theObjEMPLOYEE_POSITION_RECORD

            ' Key fields come first in every mode: mode 1, DISSN 12, FY 2, position 6 and sequence
            ' 2 characters, 23 in all. Throughout both methods the last GetFixedLengthString
            ' argument is False for FY and numeric values and True for codes, text and dates.
            theSB.Append(GetFixedLengthString(_theUpdateMode, 1, CChar(Space(1)), True))
            theSB.Append(GetFixedLengthString(_theDISSN, 12, CChar(Space(1)), True))
            theSB.Append(GetFixedLengthString(_theFY, 2, CChar(Space(1)), False))
            ' Position and sequence numbers use a zero pad character where the other fields use a
            ' space.
            theSB.Append(GetFixedLengthString(.PositionNumber, 6, "0"c, False))
            theSB.Append(GetFixedLengthString(.SequenceNumber, 2, "0"c, False))

            ' A delete request ends after the 23 key characters; every other mode continues with
            ' the full record.
            If _theUpdateMode <> "D" Then
                theSB.Append(GetFixedLengthString(.PrimaryPosition, 1, " "c, True))
                theSB.Append(GetFixedLengthString(.Days, 6, "0"c, False))
                ' Each date is converted first; unless it is the zero date it is written as month,
                ' day and two-digit year in six characters, and a zero date becomes six blanks so
                ' later fields keep their offsets.
                If Not isZeroDate(StringToDate(.DateStart)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.DateStart), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                If Not isZeroDate(StringToDate(.DateEnd)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.DateEnd), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(.AllowOverride, 1, " "c, True))
                ' Numeric strings pass through a format pattern before being sized; #0.00 turns
                ' 7.5 into 7.50, four characters in the 5-character months field.
                theSB.Append(GetFixedLengthString(FormatNumericString(.MonthsYear.Trim, "#0.00"), 5, CChar(Space(1)), False))
                ' The ##0.00 pattern gives 100 as 100.00, which exactly fills the 6-character days
                ' field.
                theSB.Append(GetFixedLengthString(FormatNumericString(.DaysYear, "##0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.HoursDay, "#0.00"), 5, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.WorkWeek, 1, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.PlacementSalarySchedule, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.PlacementRange, 4, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.PlacementStep, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.ScheduleEditFlag, 1, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.FrozenPlacement, 1, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.AdvPlacementSchedule, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.AdvPlacementRange, 4, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.AdvPlacementStep, 2, CChar(Space(1)), True))
                If Not isZeroDate(StringToDate(.AdvancedDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.AdvancedDate), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(FormatNumericString(.Percent, "##0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.SalaryYears, "##0.00"), 5, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.ContractType, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.WorkCalendar, 4, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.ShiftWork, 2, CChar(Space(1)), True))
                If Not isZeroDate(StringToDate(.EffectiveDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.EffectiveDate), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(.BenefitFlag, 1, CChar(Space(1)), True))
                ' The ######0.00 pattern writes 1234.5 as 1234.50, seven characters inside each
                ' 10-character pay field.
                theSB.Append(GetFixedLengthString(FormatNumericString(.BasePay, "######0.00"), 10, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.BaseProjection, "######0.00"), 10, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.PayRate, "######0.00"), 10, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.PaySchedule, 6, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(FormatNumericString(.PayScheduleRateHour, "##0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.PayType, 2, CChar(Space(1)), True))
                If Not isZeroDate(StringToDate(.UpdatePayDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.UpdatePayDate), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                'MBYRF is Union CBA Code - Not part of EA
                theSB.Append(GetFixedLengthString(" ", 8, CChar(Space(1)), False))   ''(MBYRF)
                ' The 8 blanks appended just before this field hold its place in the layout
                ' without taking a value from the record.
                theSB.Append(GetFixedLengthString(.SeniorityFlag, 2, CChar(Space(1)), True))
                ' TotalBonus and TotalBonusProjection go through CStr before the pattern is
                ' applied; both use the same 10-character width as the pay amounts.
                theSB.Append(GetFixedLengthString(FormatNumericString(CStr(.TotalBonus), "######0.00"), 10, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(CStr(.TotalBonusProjection), "######0.00"), 10, CChar(Space(1)), False))
                ' The benefit mask takes 64 characters, the widest single field outside the bonus
                ' block.
                theSB.Append(GetFixedLengthString(.BenefitMask, 64, CChar(Space(1)), True))

                'EOB codes - up to 20 codes, left justified; the remaining code locations are filled with spaces.
                theBonusCodeString = ""
                ' The bonus block always spans 20 slots: each code's ToString fills one slot, and
                ' blank slots of EMPLOYEE_BONUS_CODE.BUFFERSIZE spaces make up the rest.
                theBonusRequestString = ""
                numeric_work = 0
                ' Starting at 20 means a missing code array produces 20 blank slots and no code
                ' text.
                theAvailableBonusArraySlots = 20
                If Not .EOBBonusCodes Is Nothing Then
                    ' More than 20 codes writes none of them and leaves all 20 slots blank, so the
                    ' block length stays the same.
                    If .EOBBonusCodes.Length <= 20 Then
                        theAvailableBonusArraySlots = 20 - (.EOBBonusCodes.Length)
                        ' With three codes, for example, three code strings are appended and 17
                        ' slots are left for the blank fill. The fill lines up only if each code's
                        ' string is exactly one slot long.
                        For i = 0 To .EOBBonusCodes.Length - 1
                            theBonusCodeString = (.EOBBonusCodes(i)).ToString
                            theSB.Append(theBonusCodeString)
                        Next
                    End If
                End If

                theBonusRequestString = Space(theAvailableBonusArraySlots * EMPLOYEE_BONUS_CODE.BUFFERSIZE)
                ' With exactly 20 codes the fill is Space(0), an empty string, so nothing is
                ' appended.
                If theBonusRequestString <> String.Empty Then theSB.Append(theBonusRequestString)

                If Not isZeroDate(StringToDate(.SeniorityDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.SeniorityDate), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                ' Status takes six characters between the seniority date and the long base date.
                theSB.Append(GetFixedLengthString(.Status, 6, CChar(Space(1)), True))
                If Not isZeroDate(StringToDate(.LongBase)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.LongBase), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                If Not isZeroDate(StringToDate(.AnnBase)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.AnnBase), "MMddyy"), 6, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(.ContractNumber, 2, CChar(Space(1)), True))
                ' After the contract number, 26 trailing spaces close the full layout; no record
                ' value follows them.
                theSB.Append(Space(26))
            End If
        End With

        Return theSB.ToString
    End Function

#End Region

#Region "ToStringForPercentageValidation"
    ''' <summary>
    ''' Returns this string for the percentage validation request.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ToStringForPercentageValidation() As String
        ' The terms add the widths in append order: DISSN 12, FY 2, position 6, percent 6, start
        ' date 6, end date 6, work calendar 4 and filler 20, 62 in total. The result serves as the
        ' builder's starting capacity.
        Const LenAntiPct As Integer = 12 + 2 + 6 + 6 + 6 + 6 + 4 + 20

        Dim theSB As StringBuilder = New StringBuilder(LenAntiPct)

        With _theObjEMPLOYEE_POSITION_RECORD

            ' Unlike ToString, this layout has no mode character and no sequence number, so it
            ' starts directly with the DISSN.
            theSB.Append(GetFixedLengthString(_theDISSN, 12, CChar(Space(1)), True))
            theSB.Append(GetFixedLengthString(_theFY, 2, CChar(Space(1)), False))
            theSB.Append(GetFixedLengthString(.PositionNumber, 6, "0"c, False))
            ' Percent uses the same ##0.00 pattern and 6-character width as in ToString, so 100
            ' becomes 100.00.
            theSB.Append(GetFixedLengthString(FormatNumericString(.Percent, "##0.00"), 6, CChar(Space(1)), False))
            ' Dates follow the same rule as ToString: six characters of month, day and two-digit
            ' year, or six blanks for a zero date.
            If Not isZeroDate(StringToDate(.DateStart)) Then
                theSB.Append(GetFixedLengthString(Format(StringToDate(.DateStart), "MMddyy"), 6, " "c, True))
            Else
                theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
            End If
            If Not isZeroDate(StringToDate(.DateEnd)) Then
                theSB.Append(GetFixedLengthString(Format(StringToDate(.DateEnd), "MMddyy"), 6, " "c, True))
            Else
                theSB.Append(GetFixedLengthString(" ", 6, " "c, True))
            End If
            theSB.Append(GetFixedLengthString(.WorkCalendar, 4, CChar(Space(1)), True))
            'Add fillers
            theSB.Append(Space(20))
        End With
        Return theSB.ToString

    End Function

#End Region

End Class
End Namespace
