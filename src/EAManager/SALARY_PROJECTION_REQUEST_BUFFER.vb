' Builds the fixed-width request text for a salary projection from a DISSN, an FY value and an
' employee position record. The constructor only stores the three values. ToString then reads them
' and appends fields in a fixed order, so each position in the result depends on every width
' before it. Dates take ten-character fields in MM/dd/yyyy form. The tail after the bonus block is
' 50 characters: either two dates and 30 spaces, or 50 spaces when __MPE is set.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
    Public Class SALARY_PROJECTION_REQUEST_BUFFER

#Region "Member variables"

        Private _theDISSN As String
        Private _theFY As String
        ''' <summary>
        ''' Source of every field after DISSN and FY; it must be set before ToString runs, since
        ''' each field is read through it.
        ''' </summary>
        Private _theObjEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD

        'The total size of the buffer
        Private Shared ReadOnly BUFFERSIZE As Integer = 1721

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
            ByVal theDISSN As String, _
            ByVal theFY As String, _
            ByVal theEMPLOYEE_POSITION_RECORD As EMPLOYEE_POSITION_RECORD _
        )
            With Me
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

            ' This is only the starting capacity. The fixed fields before the bonus block add up
            ' to 111 characters and the tail after it to 50.
            Dim theSB As StringBuilder = New StringBuilder(SALARY_PROJECTION_REQUEST_BUFFER.BUFFERSIZE)
            Dim numeric_work As Integer
            Dim i As Integer
            Dim theBonusCodeString As String
            Dim theBonusRequestString As String
            Dim theAvailableBonusArraySlots As Integer

            With _theObjEMPLOYEE_POSITION_RECORD

                ' There is no mode character here. The request starts with DISSN 12, FY 2 and a
                ' zero-padded six-character position, 20 characters in all.
                theSB.Append(GetFixedLengthString(_theDISSN, 12, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(_theFY, 2, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.PositionNumber, 6, "0"c, False))
                ' Days and months both take six characters here and hours take five. Each value is
                ' trimmed before formatting, so surrounding spaces never reach the pattern.
                theSB.Append(GetFixedLengthString(FormatNumericString(.DaysYear.Trim, "##0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.MonthsYear.Trim, "#0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.HoursDay.Trim, "#0.00"), 5, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(.PlacementSalarySchedule, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.PlacementRange, 4, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.PlacementStep, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.FrozenPlacement, 1, CChar(Space(1)), True))
                ' A zero date becomes ten blanks; any other date is written as MM/dd/yyyy in a
                ' ten-character field.
                If Not isZeroDate(StringToDate(.AdvancedDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.AdvancedDate), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(.AdvPlacementSchedule, 2, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.AdvPlacementRange, 4, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.AdvPlacementStep, 2, CChar(Space(1)), True))
                If Not isZeroDate(StringToDate(.EffectiveDate)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.EffectiveDate), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                ' In this layout the start and end dates come after the effective date, whereas
                ' the EA update request places them right after the days field.
                If Not isZeroDate(StringToDate(.DateStart)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.DateStart), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                If Not isZeroDate(StringToDate(.DateEnd)) Then
                    theSB.Append(GetFixedLengthString(Format(StringToDate(.DateEnd), "MM/dd/yyyy"), 10, " "c, True))
                Else
                    theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                End If
                theSB.Append(GetFixedLengthString(.ScheduleEditFlag, 1, CChar(Space(1)), True))
                theSB.Append(GetFixedLengthString(.WorkCalendar, 4, CChar(Space(1)), True))
                ' Percent and salary years are trimmed and formatted with ##0.00, so 12.5 becomes
                ' 12.50 inside a six-character field.
                theSB.Append(GetFixedLengthString(FormatNumericString(.Percent.Trim, "##0.00"), 6, CChar(Space(1)), False))
                theSB.Append(GetFixedLengthString(FormatNumericString(.SalaryYears.Trim, "##0.00"), 6, CChar(Space(1)), False))

                'EOB codes - up to 20 codes, left justified; the remaining code locations are filled with spaces.
                theBonusCodeString = ""
                theBonusRequestString = ""
                numeric_work = 0
                ' As in the EA update request, the block holds 20 slots: existing codes first,
                ' then blank slots of EMPLOYEE_BONUS_CODE.BUFFERSIZE spaces each. Nothing, or more
                ' than 20 codes, leaves all 20 slots blank, while five codes leave 15 blank slots.
                theAvailableBonusArraySlots = 20
                If Not .EOBBonusCodes Is Nothing Then
                    If .EOBBonusCodes.Length <= 20 Then

                        theAvailableBonusArraySlots = 20 - (.EOBBonusCodes.Length)
                        For i = 0 To .EOBBonusCodes.Length - 1
                            theBonusCodeString = (.EOBBonusCodes(i)).ToString
                            theSB.Append(theBonusCodeString)
                        Next
                    End If
                End If

                theBonusRequestString = Space(theAvailableBonusArraySlots * EMPLOYEE_BONUS_CODE.BUFFERSIZE)
                ' Nothing is appended when all 20 slots hold codes, because Space(0) is an empty
                ' string.
                If theBonusRequestString <> String.Empty Then theSB.Append(theBonusRequestString)

                'Use Long and Annual Base Dates in the EA_Request_Buffer
                If __MPE Then
                    ' The 50 spaces match the two ten-character dates plus the 30 filler spaces of
                    ' the other branch, so the request length is the same whatever __MPE is.
                    theSB.Append(Space(10 + 10 + 30))
                Else
                    ' Long and annual base dates follow the same ten-character rule, with blanks
                    ' for a zero date.
                    If Not isZeroDate(StringToDate(.LongBase)) Then
                        theSB.Append(GetFixedLengthString(Format(StringToDate(.LongBase), "MM/dd/yyyy"), 10, " "c, True))
                    Else
                        theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                    End If
                    If Not isZeroDate(StringToDate(.AnnBase)) Then
                        theSB.Append(GetFixedLengthString(Format(StringToDate(.AnnBase), "MM/dd/yyyy"), 10, " "c, True))
                    Else
                        theSB.Append(GetFixedLengthString(" ", 10, " "c, True))
                    End If
                    theSB.Append(Space(30))
                End If
            End With

            ' The result is 161 characters of fields outside the bonus block plus whatever the
            ' codes and blank slots add.
            Return theSB.ToString
        End Function

#End Region

    End Class
End Namespace
