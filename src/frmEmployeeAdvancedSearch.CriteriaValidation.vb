' Checks the employee advanced-search criteria on this form before they are used, and returns
' whether they are acceptable. The checks run in a fixed order: fourteen full-date start/end
' pairs, then three month/day pairs, then five exemption number ranges, then the name rule for the
' " A" district selection. The first failing check shows a message box, tries to move focus to the
' offending control, and returns False, so the user sees at most one problem per call. The only
' shared state read besides the controls is the _selectedDist field. Each check only reads control
' values and changes none of them.
Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region "Private Methods"

    ''' <summary>
    ''' Returns True only when every check below passes; any failure returns False at once, after a
    ''' message and a focus attempt. Each comparison block leaves by returning or falls through to
    ''' the next. Swapping blocks therefore changes which problem the user is told about first when
    ''' several are wrong.
    ''' </summary>
    Private Function ValidateData() As Boolean

        ' ZERO_DATE marks a picker with no date chosen. The order test runs only when both ends
        ' are chosen. If just one end is set, the two empty ElseIf branches that follow accept it
        ' without a message, so an open-ended range passes. Example: start set, end at ZERO_DATE
        ' goes to the first ElseIf, which does nothing, and control moves on to the original hire
        ' dates.
        If (dtpHireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            ' The test is strictly greater than, so equal start and end dates pass as a single-day
            ' range. A start after the end fails, for example a start of the 10th and an end of
            ' the 5th of the same month.
            If dtpHireDateStart.DateOnScreen > dtpHireDateEnd.DateOnScreen Then
                ' The Critical style gives the box an error icon. MsgBox is modal, so the focus
                ' change below happens only after the user dismisses it.
                MsgBox("HireDateStart should not be greater than HireDateEnd", MsgBoxStyle.Critical)
                ' Focus can throw if the control cannot take focus at that moment. The empty Catch
                ' swallows that exception, so a failed focus attempt never changes the False
                ' result returned next.
                Try
                    dtpHireDateStart.Focus()
                Catch ex As Exception
                End Try
                ' Returning here skips every later check, including the non-date ones. A form with
                ' several bad ranges is therefore corrected one message at a time.
                Return False
            End If
        ElseIf (dtpHireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpHireDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Same both-set rule and strict comparison as the hire dates, applied to the original hire
        ' pickers. Equal dates pass, and a single filled end passes silently.
        If (dtpOriginalHireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpOriginalHireDateStart.DateOnScreen > dtpOriginalHireDateEnd.DateOnScreen Then
                MsgBox("Original HireDateStart should not be greater than Original HireDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpOriginalHireDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpOriginalHireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpOriginalHireDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Rehire pair, same pattern. Only the start picker gets focus on failure, even though
        ' either end could be the one the user needs to change.
        If (dtpRehireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpRehireDateStart.DateOnScreen > dtpRehireDateEnd.DateOnScreen Then
                MsgBox("RehireDateStart should not be greater than RehireDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpRehireDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpRehireDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpRehireDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Termination pair, checked only after the three hire-related pairs have passed.
        If (dtpTerminationDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpTerminationDateStart.DateOnScreen > dtpTerminationDateEnd.DateOnScreen Then
                MsgBox("TerminationDateStart should not be greater than TerminationDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpTerminationDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpTerminationDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpTerminationDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' TB expiration pair. Because both ends must be non-zero before comparing, clearing one
        ' picker back to ZERO_DATE is enough to bypass the order check for this pair.
        If (dtpTBExpirationDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpTBExpirationDateStart.DateOnScreen > dtpTBExpirationDateEnd.DateOnScreen Then
                MsgBox("TBExpirationDateStart should not be greater than TBExpirationDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpTBExpirationDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpTBExpirationDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpTBExpirationDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Fingerprint pair, same both-set, strict-greater rule as above.
        If (dtpFingerprintDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpFingerprintDateStart.DateOnScreen > dtpFingerprintDateEnd.DateOnScreen Then
                MsgBox("FingerprintDateStart should not be greater than FingerprintDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpFingerprintDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpFingerprintDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpFingerprintDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Evaluation due pair, same pattern. The ZERO_DATE comparison is repeated for each ElseIf,
        ' but only the first branch can reject.
        If (dtpEvaluationDueDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpEvaluationDueDateStart.DateOnScreen > dtpEvaluationDueDateEnd.DateOnScreen Then
                MsgBox("EvaluationDueDateStart should not be greater than EvaluationDueDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpEvaluationDueDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpEvaluationDueDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpEvaluationDueDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Last check date pair, same pattern. DateOnScreen is read again on every comparison
        ' rather than cached, so each test sees the picker's current value.
        If (dtpLastCheckDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpLastCheckDateStart.DateOnScreen > dtpLastCheckDateEnd.DateOnScreen Then
                MsgBox("LastCheckDateStart should not be greater than LastCheckDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpLastCheckDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpLastCheckDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpLastCheckDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Seniority pair. It is checked separately from the PSeniority pair that follows, so each
        ' pair has its own start-before-end rule.
        If (dtpSeniorityDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpSeniorityDateStart.DateOnScreen > dtpSeniorityDateEnd.DateOnScreen Then
                MsgBox("SeniorityDateStart should not be greater than SeniorityDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpSeniorityDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpSeniorityDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpSeniorityDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' PSeniority pair, same pattern. The message text uses the control name stem as it stands.
        If (dtpPSeniorityDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpPSeniorityDateStart.DateOnScreen > dtpPSeniorityDateEnd.DateOnScreen Then
                MsgBox("PSeniorityDateStart should not be greater than PSeniorityDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpPSeniorityDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpPSeniorityDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpPSeniorityDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Misc date pair, same both-set and strict-greater rule.
        If (dtpMiscDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpMiscDateStart.DateOnScreen > dtpMiscDateEnd.DateOnScreen Then
                MsgBox("MiscDateStart should not be greater than MiscDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpMiscDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpMiscDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpMiscDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Full birth date range. It is checked independently of the birth month/day masks further
        ' down, so both kinds of birth criteria can be filled and each is validated on its own
        ' terms.
        If (dtpBirthDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpBirthDateStart.DateOnScreen > dtpBirthDateEnd.DateOnScreen Then
                MsgBox("BirthDateStart should not be greater than BirthDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpBirthDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpBirthDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpBirthDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Full long base date range. The long base month/day masks are checked separately later.
        If (dtpLongBaseDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpLongBaseDateStart.DateOnScreen > dtpLongBaseDateEnd.DateOnScreen Then
                MsgBox("LongBaseDateStart should not be greater than LongBaseDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpLongBaseDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpLongBaseDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpLongBaseDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If
        ' Last of the fourteen full-date pairs. The ann base month/day masks are validated later
        ' with different rules.
        If (dtpAnnBaseDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
            If dtpAnnBaseDateStart.DateOnScreen > dtpAnnBaseDateEnd.DateOnScreen Then
                MsgBox("AnnBaseDateStart should not be greater than AnnBaseDateEnd", MsgBoxStyle.Critical)
                Try
                    dtpAnnBaseDateStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf (dtpAnnBaseDateStart.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        ElseIf (dtpAnnBaseDateStart.DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen <> TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE) Then
        End If

        'BirthDate month/date
        If Not Me.ValidateMMDDMask(mskBirthDateMDStart) Then
            ' ValidateMMDDMask runs on the start mask before any empty test. A False result from
            ' it stops validation here, and this method shows no message of its own on that path.
            Try
                mskBirthDateMDStart.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        ' The end mask is checked only after the start mask passes, so a bad start is always
        ' reported first.
        If Not Me.ValidateMMDDMask(mskBirthDateMDEnd) Then
            Try
                mskBirthDateMDEnd.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        ' A mask whose trimmed text is only the slash literal is treated as unfilled. As with the
        ' date pickers, the pair is compared only when both masks are filled, and the two empty
        ' ElseIf branches accept a single filled end.
        If Trim(mskBirthDateMDStart.Text) <> "/" AndAlso Trim(mskBirthDateMDEnd.Text) <> "/" Then
            Dim aStart() As String
            Dim aEnd() As String
            Dim startMonth, endMonth As Integer
            ' Splitting on the slash puts the month at index 0 and the day at index 1. For
            ' example, "03/15" becomes {"03", "15"}.
            aStart = Split(Trim(mskBirthDateMDStart.Text), "/")
            aEnd = Split(Trim(mskBirthDateMDEnd.Text), "/")
            ' Integer.Parse throws a FormatException for a non-numeric part, or an
            ' OverflowException for a value out of Integer range, and nothing in this method
            ' catches either. The parse relies on the text having the month/day shape at this
            ' point.
            startMonth = Integer.Parse(aStart(0))
            endMonth = Integer.Parse(aEnd(0))
            ' The comparison is month first, and days matter only when the months are equal.
            ' Example: start "12/01", end "01/31" gives 12 > 1 and fails, so a month/day range
            ' cannot wrap past the end of the year.
            If startMonth > endMonth Then
                ' This MsgBox passes no style, so it shows the default OK-only box without the
                ' Critical icon used by the date checks.
                MsgBox("BirthDate month/date start month must be less then BirthDate month/date end month")
                Try
                    mskBirthDateMDStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            ElseIf startMonth = endMonth Then
                ' Reached only for equal months, where the day decides the order.
                Dim startDate, endDate As Integer
                startDate = Integer.Parse(aStart(1))
                endDate = Integer.Parse(aEnd(1))
                ' Strictly greater fails, so equal days pass. Example: "03/15" to "03/10" gives 15
                ' > 10 and fails, while "03/10" to "03/10" passes as a single day.
                If startDate > endDate Then
                    MsgBox("BirthDate month/date start day must be less then BirthDate month/date end day")
                    Try
                        ' On a day-order failure, focus goes to the start mask, the same as for a
                        ' month-order failure.
                        mskBirthDateMDStart.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                End If
            End If
        ElseIf Trim(mskBirthDateMDStart.Text) <> "/" AndAlso Trim(mskBirthDateMDEnd.Text) = "/" Then
        ElseIf Trim(mskBirthDateMDStart.Text) = "/" AndAlso Trim(mskBirthDateMDEnd.Text) <> "/" Then
        End If

        'LongBaseDate month/date
        If Not Me.ValidateMMDDMask(mskLongBaseDateMDStart) Then
            ' Long base month/day masks are checked with the same sequence as the birth masks:
            ' start mask shape, end mask shape, then order.
            Try
                mskLongBaseDateMDStart.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        If Not Me.ValidateMMDDMask(mskLongBaseDateMDEnd) Then
            Try
                mskLongBaseDateMDEnd.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        ' Same slash-only unfilled test as the birth masks. A single filled long base mask is
        ' accepted silently.
        If Trim(mskLongBaseDateMDStart.Text) <> "/" AndAlso Trim(mskLongBaseDateMDEnd.Text) <> "/" Then
            Dim aStart() As String
            Dim aEnd() As String
            Dim startMonth, endMonth As Integer
            aStart = Split(Trim(mskLongBaseDateMDStart.Text), "/")
            aEnd = Split(Trim(mskLongBaseDateMDEnd.Text), "/")
            ' Month parse for the long base pair. It can throw on a non-numeric part just as in
            ' the birth block, and no exception is caught here.
            startMonth = Integer.Parse(aStart(0))
            endMonth = Integer.Parse(aEnd(0))
            ' Month order decides first. Example: "06/30" to "07/01" passes because 6 < 7, and the
            ' days are never compared.
            If startMonth > endMonth Then
                MsgBox("LongBaseDate month/date start month must be less then LongBaseDate month/date end month")
                Try
                    mskLongBaseDateMDStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            ElseIf startMonth = endMonth Then
                Dim startDate, endDate As Integer
                ' Days are parsed only when the months are equal, so an unusual day part in an
                ' otherwise ordered range is never parsed here.
                startDate = Integer.Parse(aStart(1))
                endDate = Integer.Parse(aEnd(1))
                If startDate > endDate Then
                    MsgBox("LongBaseDate month/date start day must be less then LongBaseDate month/date end day")
                    Try
                        mskLongBaseDateMDStart.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                End If
            End If
        ElseIf Trim(mskLongBaseDateMDStart.Text) <> "/" AndAlso Trim(mskLongBaseDateMDEnd.Text) = "/" Then
        ElseIf Trim(mskLongBaseDateMDStart.Text) = "/" AndAlso Trim(mskLongBaseDateMDEnd.Text) <> "/" Then
        End If

        'AnnBaseDate month/date
        If Not Me.ValidateMMDDMask(mskAnnBaseDateMDStart) Then
            ' Ann base month/day masks, last of the three month/day pairs. The start mask is
            ' validated before the end mask.
            Try
                mskAnnBaseDateMDStart.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        If Not Me.ValidateMMDDMask(mskAnnBaseDateMDEnd) Then
            Try
                mskAnnBaseDateMDEnd.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If
        ' Same rules as the two month/day pairs above: both masks must be filled before any order
        ' check, and month is compared before day.
        If Trim(mskAnnBaseDateMDStart.Text) <> "/" AndAlso Trim(mskAnnBaseDateMDEnd.Text) <> "/" Then
            Dim aStart() As String
            Dim aEnd() As String
            Dim startMonth, endMonth As Integer
            aStart = Split(Trim(mskAnnBaseDateMDStart.Text), "/")
            aEnd = Split(Trim(mskAnnBaseDateMDEnd.Text), "/")
            startMonth = Integer.Parse(aStart(0))
            endMonth = Integer.Parse(aEnd(0))
            If startMonth > endMonth Then
                MsgBox("AnnBaseDate month/date start month must be less then AnnBaseDate month/date end month")
                Try
                    mskAnnBaseDateMDStart.Focus()
                Catch ex As Exception
                End Try
                Return False
            ElseIf startMonth = endMonth Then
                Dim startDate, endDate As Integer
                ' Day parse for equal ann base months. Example: "09/20" to "09/05" fails because
                ' 20 > 5.
                startDate = Integer.Parse(aStart(1))
                endDate = Integer.Parse(aEnd(1))
                If startDate > endDate Then
                    MsgBox("AnnBaseDate month/date start day must be less then AnnBaseDate month/date end day")
                    Try
                        mskAnnBaseDateMDStart.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                End If
            End If
        ElseIf Trim(mskAnnBaseDateMDStart.Text) <> "/" AndAlso Trim(mskAnnBaseDateMDEnd.Text) = "/" Then
        ElseIf Trim(mskAnnBaseDateMDStart.Text) = "/" AndAlso Trim(mskAnnBaseDateMDEnd.Text) <> "/" Then
        End If

        ' Exemption ranges are stricter than the date ranges. Both empty passes, both filled must
        ' be in order, and only one filled is an error. Emptiness is judged on the trimmed text,
        ' so whitespace alone counts as empty.
        If Not String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) Then
            'compare Federal Exemption
            If Integer.Parse(Trim(mskFederalExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskFederalExemptionRangeTo.Text)) Then
                ' The test just above uses >=, so From must be strictly less than To. Example:
                ' From 2 and To 2 fails, and From 1 and To 2 passes. This differs from the date
                ' checks, where equal ends pass. Integer.Parse throws on non-numeric text, and
                ' nothing here catches it.
                MsgBox("FederalExemptionRangeFrom value should be less than FederalExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskFederalExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf Not String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) AndAlso String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) Then
            ' From without To is rejected, and focus goes to the empty To field so the user can
            ' fill it in.
            MsgBox("Since FederalExemptionRangeFrom is specified, FederalExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskFederalExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) Then
            ' To without From is rejected, and focus goes to the empty From field.
            MsgBox("Since FederalExemptionRangeTo is specified, FederalExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskFederalExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' State exemption range, same three-way rule: both filled and strictly increasing, or both
        ' empty.
        If Not String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) Then
            'compare State Exemption
            If Integer.Parse(Trim(mskStateExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskStateExemptionRangeTo.Text)) Then
                MsgBox("StateExemptionRangeFrom value should be less than StateExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskStateExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf Not String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) AndAlso String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) Then
            ' A one-sided state range is an error here, unlike the silent acceptance of one-sided
            ' date ranges.
            MsgBox("Since StateExemptionRangeFrom is specified, StateExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskStateExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) Then
            MsgBox("Since StateExemptionRangeTo is specified, StateExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskStateExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' County exemption range, same rule. Example: From 5 and To 3 fails on 5 >= 3, with focus
        ' on the From field.
        If Not String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) Then
            'compare County Exemption
            If Integer.Parse(Trim(mskCountyExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskCountyExemptionRangeTo.Text)) Then
                MsgBox("CountyExemptionRangeFrom value should be less than CountyExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskCountyExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf Not String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) AndAlso String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) Then
            MsgBox("Since CountyExemptionRangeFrom is specified, CountyExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCountyExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) Then
            MsgBox("Since CountyExemptionRangeTo is specified, CountyExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCountyExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' City exemption range, same three-way rule with strict less-than.
        If Not String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) Then
            'compare City Exemption
            If Integer.Parse(Trim(mskCityExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskCityExemptionRangeTo.Text)) Then
                MsgBox("CityExemptionRangeFrom value should be less than CityExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskCityExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf Not String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) AndAlso String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) Then
            MsgBox("Since CityExemptionRangeFrom is specified, CityExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCityExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) Then
            MsgBox("Since CityExemptionRangeTo is specified, CityExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCityExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' Local exemption range, last of the five. All the exemption checks run after the date and
        ' month/day checks, so a date problem is always reported first.
        If Not String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) Then
            'compare Local Exemption
            If Integer.Parse(Trim(mskLocalExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskLocalExemptionRangeTo.Text)) Then
                MsgBox("LocalExemptionRangeFrom value should be less than LocalExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskLocalExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        ElseIf Not String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) AndAlso String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) Then
            MsgBox("Since LocalExemptionRangeFrom is specified, LocalExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskLocalExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) AndAlso Not String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) Then
            MsgBox("Since LocalExemptionRangeTo is specified, LocalExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskLocalExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' The comparison is with the exact string " A", leading space included, and the message
        ' text treats that selection as searching all districts. Any other _selectedDist value
        ' skips the name rule entirely.
        If _selectedDist = " A" Then
            Dim strEMPNAME As String
            ' The name is trimmed first, so a name made only of spaces counts as missing.
            strEMPNAME = Trim(txtName.Text)
            ' With that district value, an empty name is rejected before the wildcard test, so the
            ' user is asked for a name first.
            If String.IsNullOrEmpty(strEMPNAME) Then
                MsgBox("Name must be specified when searching ALL districts", MsgBoxStyle.Critical)
                Try
                    txtName.Focus()
                Catch ex As Exception
                End Try
                Return False
            ElseIf strEMPNAME.Contains("@") OrElse strEMPNAME.Contains("*") Then
                MsgBox("Wildcard name search is not supported when searching ALL districts", MsgBoxStyle.Critical)
                Try
                    txtName.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        End If

        ' Reached only when no check above returned False. Note that one-sided date and month/day
        ' ranges can still reach this point.
        Return True

    End Function

#End Region

End Class
