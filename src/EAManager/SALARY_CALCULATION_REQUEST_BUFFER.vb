' Builds the fixed-width request string for a salary calculation from an employee identifier, a
' fiscal year and an EMPLOYEE_POSITION_RECORD. The constructor only stores these three inputs, and
' all formatting happens in ToString. ToString appends each field at a fixed width in a set order,
' so the receiver can slice the text by position. It chooses between current and advanced
' placement by comparing a reference date with the advanced date. It also blanks zero dates, pads
' the bonus-code block to twenty slots and ends with a 60-character tail whose content depends on
' __MPE.
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
    Public Class SALARY_CALCULATION_REQUEST_BUFFER
        Private _theDISSN As String
        Private _theFY As String
        Private _theObjEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD

        ''' <summary>
        ''' This sets only the builder's initial capacity; the real length comes from the appended
        ''' widths. Those are 130 characters up to PayType, twenty bonus slots and a 60-character
        ''' tail, which totals 1750 only when a bonus slot is 78 characters.
        ''' </summary>
        Private Shared ReadOnly BUFFERSIZE As Integer = 1750

        Public Sub New(ByVal theDISSN As String, _
                       ByVal theFY As String, _
                       ByVal theEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD)
            With Me
                ._theDISSN = theDISSN
                ._theFY = theFY
                ._theObjEMPLOYEE_POSITION_RECORD = theEMPLOYEE_POSITION_RECORD
            End With
        End Sub

        Public Overrides Function ToString() As String
            Dim tmpstring As New System.Text.StringBuilder(BUFFERSIZE)
            With _theObjEMPLOYEE_POSITION_RECORD
                ' The order and widths of these appends form the request layout, so changing
                ' either shifts every later field.
                tmpstring.Append(GetFixedLengthString(Me._theDISSN, 12, Space(1), True))
                tmpstring.Append(GetFixedLengthString(Me._theFY, 2, Space(1), False))

                tmpstring.Append(GetFixedLengthString(.PositionNumber, 6, "0"c, False))
                ' The pattern allows up to three integer digits plus two decimals, six characters,
                ' matching the width. MonthsYear and HoursDay allow at most two integer digits,
                ' and HoursDay gets a five-character field.
                tmpstring.Append(GetFixedLengthString(FormatNumericString(.DaysYear.Trim, "##0.00"), 6, Space(1), False))
                tmpstring.Append(GetFixedLengthString(FormatNumericString(.MonthsYear.Trim, "#0.00"), 6, Space(1), False))
                tmpstring.Append(GetFixedLengthString(FormatNumericString(.HoursDay.Trim, "#0.00"), 5, Space(1), False))

                'if ADVANCEDDATE is 0 then UPDATE -PrEffective & UPDATE +PrEffective stays the same
                If isZeroDate(StringToDate(.AdvancedDate)) Then
                    tmpstring.Append(GetFixedLengthString(.PlacementSalarySchedule, 2, Space(1), True))
                    tmpstring.Append(GetFixedLengthString(.PlacementRange, 4, Space(1), True))
                    tmpstring.Append(GetFixedLengthString(.PlacementStep, 2, Space(1), True))
                Else
                    Dim tmpDate As Date
                    ' The reference date is the effective date when one is set. Otherwise it is
                    ' the software date clamped into the fiscal year: a date before the fiscal
                    ' year start counts as that start, and one after the end counts as the end.
                    If Not isZeroDate(StringToDate(.EffectiveDate)) Then
                        tmpDate = StringToDate(.EffectiveDate)
                    ElseIf System.DateTime.Compare(_SoftwareDate, FiscalYearBegDate(_theFY)) < 0 Then
                        tmpDate = FiscalYearBegDate(_theFY)
                    ElseIf System.DateTime.Compare(_SoftwareDate, FiscalYearEndDate(_theFY)) > 0 Then
                        tmpDate = FiscalYearEndDate(_theFY)
                    Else
                        tmpDate = _SoftwareDate
                    End If
                    ' For example, a reference date on or after the advanced date sends the
                    ' advanced schedule, range and step, while a reference date one day earlier
                    ' sends the current placement.
                    If tmpDate >= StringToDate(.AdvancedDate) Then
                        tmpstring.Append(GetFixedLengthString(.AdvPlacementSchedule, 2, Space(1), True))
                        tmpstring.Append(GetFixedLengthString(.AdvPlacementRange, 4, Space(1), True))
                        tmpstring.Append(GetFixedLengthString(.AdvPlacementStep, 2, Space(1), True))
                    Else
                        tmpstring.Append(GetFixedLengthString(.PlacementSalarySchedule, 2, Space(1), True))
                        tmpstring.Append(GetFixedLengthString(.PlacementRange, 4, Space(1), True))
                        tmpstring.Append(GetFixedLengthString(.PlacementStep, 2, Space(1), True))
                    End If
                End If

                ' From here on, the advanced date and advanced placement are always sent too,
                ' whichever placement was chosen above.
                tmpstring.Append(GetFixedLengthString(.FrozenPlacement, 1, Space(1), True))
                If Not isZeroDate(StringToDate(.AdvancedDate)) Then
                    ' A zero date becomes ten blanks so the following fields keep their positions;
                    ' a real date is formatted MM/dd/yyyy, which is exactly ten characters.
                    tmpstring.Append(GetFixedLengthString(Format(StringToDate(.AdvancedDate), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                tmpstring.Append(GetFixedLengthString(.AdvPlacementSchedule, 2, Space(1), True))
                tmpstring.Append(GetFixedLengthString(.AdvPlacementRange, 4, Space(1), True))
                tmpstring.Append(GetFixedLengthString(.AdvPlacementStep, 2, Space(1), True))
                If Not isZeroDate(StringToDate(.EffectiveDate)) Then
                    tmpstring.Append(GetFixedLengthString(Format(StringToDate(.EffectiveDate), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                If Not isZeroDate(StringToDate(.DateStart)) Then
                    tmpstring.Append(GetFixedLengthString(Format(StringToDate(.DateStart), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                If Not isZeroDate(StringToDate(.DateEnd)) Then
                    tmpstring.Append(GetFixedLengthString(Format(StringToDate(.DateEnd), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                tmpstring.Append(GetFixedLengthString(.ScheduleEditFlag, 1, Space(1), True))
                tmpstring.Append(GetFixedLengthString(.PaySchedule, 6, Space(1), True))
                tmpstring.Append(GetFixedLengthString(.WorkCalendar, 4, Space(1), True))
                tmpstring.Append(GetFixedLengthString(FormatNumericString(.Percent.Trim, "##0.00"), 6, Space(1), False))

                tmpstring.Append(GetFixedLengthString(.EODRecNum, 9, Space(1), True))
                tmpstring.Append(GetFixedLengthString(.RecNumValid, 2, Space(1), True))

                tmpstring.Append(GetFixedLengthString(FormatNumericString(.SalaryYears.Trim, "##0.00"), 6, Space(1), False))
                tmpstring.Append(GetFixedLengthString(.PayType, 2, Space(1), True))
                Dim tmpbonus As String = ""
                Dim tmpEntireBonus As String = ""
                Dim tmpBonusCount As Integer = 0
                Dim tmpBonusRemainingEntries As Integer = 20
                ' Codes are written only when there are at most twenty, and each entry's ToString
                ' supplies its own fixed-width text. With Nothing or more than twenty codes, all
                ' twenty slots stay blank.
                If .EOBBonusCodes IsNot Nothing AndAlso .EOBBonusCodes.Length <= 20 Then
                    tmpBonusRemainingEntries = 20 - .EOBBonusCodes.Length
                    For index As Integer = 0 To .EOBBonusCodes.Length - 1
                        tmpbonus = .EOBBonusCodes(index).ToString
                        tmpstring.Append(tmpbonus)
                    Next
                End If
                ' For example, 3 codes leave 17 slots, which are filled with 17 times
                ' EMPLOYEE_BONUS_CODE.BUFFERSIZE spaces. With exactly 20 codes the count is 0, so
                ' the space string is empty and nothing is appended.
                tmpEntireBonus = Space(tmpBonusRemainingEntries * EMPLOYEE_BONUS_CODE.BUFFERSIZE)
                If tmpEntireBonus <> String.Empty Then
                    tmpstring.Append(tmpEntireBonus)
                End If

                ' Both branches add 60 characters: two ten-character dates plus 40 spaces, or 60
                ' spaces when __MPE is set.
                If Not __MPE Then
                    If Not isZeroDate(StringToDate(.LongBase)) Then
                        tmpstring.Append(GetFixedLengthString(Format(StringToDate(.LongBase), "MM/dd/yyyy"), 10, " "c, True))
                    Else
                        tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                    End If
                    If Not isZeroDate(StringToDate(.AnnBase)) Then
                        tmpstring.Append(GetFixedLengthString(Format(StringToDate(.AnnBase), "MM/dd/yyyy"), 10, " "c, True))
                    Else
                        tmpstring.Append(GetFixedLengthString(" ", 10, " "c, True))
                    End If
                    tmpstring.Append(Space(40))
                Else
                    tmpstring.Append(Space(60))
                End If
            End With
            ToString = tmpstring.ToString
        End Function


    End Class


End Namespace
