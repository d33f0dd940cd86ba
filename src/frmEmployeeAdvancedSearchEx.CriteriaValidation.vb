' Validates the criteria entered on the employee advanced search form, returning False at the
' first broken rule after showing a message box and moving focus to the control at fault. The
' checks run in a fixed order: full-date ranges from the date pickers, then month/day ranges from
' the masked boxes, then integer exemption ranges, and finally the name rule for an all-district
' search. The method only reads control state, and the only thing it changes is focus. Because it
' stops at the first failure, the user sees exactly one message per attempt, so reordering the
' blocks changes which error is reported first.
Imports TELTANORSystem.Data.MultiDistDB.Controls

Imports TELTANORSystem.Data

Imports TELTANORSystem.Shared

Imports TELTANORSystem.Windows.Forms

Imports TELTANORSystem.Constants

Imports TELTANORSystem.GUI.Controls


Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region " Validate Data "

    ''' <summary>
    ''' Returns True only when every range pair on the form is consistent and the all-district name
    ''' rule holds; each failure path shows its own message, tries to focus the offending control
    ''' and returns False immediately, skipping all later checks.
    ''' </summary>
    Private Function ValidateData() As Boolean

        ' Make Sure date 1 is less than date 2
        If dtpHireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' ZERO_DATE is the value compared against to decide whether a picker is set. Order is
            ' compared only when both pickers are set, and equal dates pass because the test is
            ' strictly greater. For example, a start of 2020-05-01 with an end of 2020-04-30 is
            ' rejected, while both at 2020-05-01 is accepted. A pair with only one side set
            ' reaches one of the ElseIf branches below and passes unchecked.
            If dtpHireDateStart.DateOnScreen > dtpHireDateEnd.DateOnScreen Then


                ' Shown with the Critical style, as are all of the full-date and exemption
                ' messages; the month/day messages further down use the default style.
                MsgBox("HireDateStart should not be greater than HireDateEnd", MsgBoxStyle.Critical)

                ' Any exception raised while focusing is discarded, so the False result still
                ' reaches the caller even when focus cannot be set.
                Try
                    dtpHireDateStart.Focus()
                Catch ex As Exception
                End Try

                ' Leaving here means none of the later pairs are examined, so one reversed range
                ' hides any other errors until it is corrected.
                Return False
            End If

        ElseIf dtpHireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpHireDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpHireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpOriginalHireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' Each pair is checked independently. A valid hire range does not excuse a reversed
            ' original-hire range, and focus goes to the start picker of the pair that failed.
            If dtpOriginalHireDateStart.DateOnScreen > dtpOriginalHireDateEnd.DateOnScreen Then


                MsgBox("Original HireDateStart should not be greater than Original HireDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpOriginalHireDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpOriginalHireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpOriginalHireDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpOriginalHireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpRehireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' The same rule applies: equal rehire dates pass and only start later than end is
            ' rejected.
            If dtpRehireDateStart.DateOnScreen > dtpRehireDateEnd.DateOnScreen Then


                MsgBox("RehireDateStart should not be greater than RehireDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpRehireDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpRehireDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpRehireDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpRehireDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpTerminationDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' When both termination pickers are set, the end date must not precede the start date.
            If dtpTerminationDateStart.DateOnScreen > dtpTerminationDateEnd.DateOnScreen Then


                MsgBox("TerminationDateStart should not be greater than TerminationDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpTerminationDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpTerminationDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpTerminationDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTerminationDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpTBExpirationDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpTBExpirationDateStart.DateOnScreen > dtpTBExpirationDateEnd.DateOnScreen Then


                MsgBox("TBExpirationDateStart should not be greater than TBExpirationDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpTBExpirationDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpTBExpirationDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpTBExpirationDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpTBExpirationDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpFingerprintDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' The same both-set rule applies to the fingerprint pair; a single set picker is
            ' accepted as it stands.
            If dtpFingerprintDateStart.DateOnScreen > dtpFingerprintDateEnd.DateOnScreen Then


                MsgBox("FingerprintDateStart should not be greater than FingerprintDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpFingerprintDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpFingerprintDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpFingerprintDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpFingerprintDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpEvaluationDueDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpEvaluationDueDateStart.DateOnScreen > dtpEvaluationDueDateEnd.DateOnScreen Then


                MsgBox("EvaluationDueDateStart should not be greater than EvaluationDueDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpEvaluationDueDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpEvaluationDueDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpEvaluationDueDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpEvaluationDueDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpLastCheckDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' The comparison uses DateOnScreen on both pickers, so it is the displayed values that
            ' are ordered, not any other stored value.
            If dtpLastCheckDateStart.DateOnScreen > dtpLastCheckDateEnd.DateOnScreen Then


                MsgBox("LastCheckDateStart should not be greater than LastCheckDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpLastCheckDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpLastCheckDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpLastCheckDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLastCheckDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpSeniorityDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpSeniorityDateStart.DateOnScreen > dtpSeniorityDateEnd.DateOnScreen Then


                MsgBox("SeniorityDateStart should not be greater than SeniorityDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpSeniorityDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpSeniorityDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpSeniorityDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpSeniorityDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpPSeniorityDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpPSeniorityDateStart.DateOnScreen > dtpPSeniorityDateEnd.DateOnScreen Then


                MsgBox("PSeniorityDateStart should not be greater than PSeniorityDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpPSeniorityDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpPSeniorityDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpPSeniorityDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpPSeniorityDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpMiscDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpMiscDateStart.DateOnScreen > dtpMiscDateEnd.DateOnScreen Then


                MsgBox("MiscDateStart should not be greater than MiscDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpMiscDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpMiscDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpMiscDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpMiscDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpBirthDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' This full-date birth range is separate from the month/day birth range checked later.
            ' Both can be filled in, and each is validated on its own.
            If dtpBirthDateStart.DateOnScreen > dtpBirthDateEnd.DateOnScreen Then


                MsgBox("BirthDateStart should not be greater than BirthDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpBirthDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpBirthDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpBirthDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpBirthDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpLongBaseDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            If dtpLongBaseDateStart.DateOnScreen > dtpLongBaseDateEnd.DateOnScreen Then


                MsgBox("LongBaseDateStart should not be greater than LongBaseDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpLongBaseDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpLongBaseDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpLongBaseDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpLongBaseDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' Make Sure date 1 is less than date 2
        If dtpAnnBaseDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then

            ' This is the last full-date pair. After it, validation moves to the masked month/day
            ' boxes, which are compared as numbers rather than as dates.
            If dtpAnnBaseDateStart.DateOnScreen > dtpAnnBaseDateEnd.DateOnScreen Then


                MsgBox("AnnBaseDateStart should not be greater than AnnBaseDateEnd", MsgBoxStyle.Critical)

                Try
                    dtpAnnBaseDateStart.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        ElseIf dtpAnnBaseDateStart.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then


        ElseIf dtpAnnBaseDateStart.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE AndAlso dtpAnnBaseDateEnd.DateOnScreen <> TELTANORDateTimePicker.ZERO_DATE Then


        End If

        ' ValidateMMDDMask runs on the start box and then the end box before any parsing of
        ' either. No message is shown from this method when it fails; only focus moves, to
        ' whichever box failed first.
        If ValidateMMDDMask(mskBirthDateMDStart) = False Then
            Try
                mskBirthDateMDStart.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        If ValidateMMDDMask(mskBirthDateMDEnd) = False Then
            Try
                mskBirthDateMDEnd.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        ' A box whose trimmed text is only "/" counts as blank here. The ordering comparison
        ' therefore runs only when both boxes hold more than the separator, and a one-sided pair
        ' passes.
        If Trim(mskBirthDateMDStart.Text) <> "/" AndAlso Trim(mskBirthDateMDEnd.Text) <> "/" Then
            ' Splitting on "/" puts the month at index 0 and the day at index 1. For example,
            ' "07/04" splits to {"07","04"} and parses to 7 and 4.
            Dim arrStartDate() As String = Split(Trim(mskBirthDateMDStart.Text), "/")
            Dim arrEndDate() As String = Split(Trim(mskBirthDateMDEnd.Text), "/")
            ' Integer.Parse throws on text that is not numeric. These parses come after the
            ' ValidateMMDDMask calls above, so that order must be kept if the blocks are
            ' rearranged.
            Dim iStartDateMonth As Integer = Integer.Parse(arrStartDate(0))
            Dim iEndDateMonth As Integer = Integer.Parse(arrEndDate(0))

            ' The month decides first, which means a range cannot wrap past year end. Start
            ' "11/15" with end "02/10" is rejected because 11 > 2, even though it could describe a
            ' winter span.
            If (iStartDateMonth > iEndDateMonth) Then
                MsgBox("BirthDate month/date start month must be less then BirthDate month/date end month")
                Try
                    mskBirthDateMDStart.Focus()
                Catch ex As Exception
                End Try

                Return False

            ElseIf (iStartDateMonth = iEndDateMonth) Then
                ' Days are parsed only when the months match. "03/15" to "03/10" fails because 15
                ' > 10, while "03/10" to "03/10" passes, so equal month/day values are allowed.
                Dim iStartDateDay As Integer = Integer.Parse(arrStartDate(1))
                Dim iEndDateDay As Integer = Integer.Parse(arrEndDate(1))

                If (iStartDateDay > iEndDateDay) Then

                    ' Focus returns to the start box in both the month and the day failure cases,
                    ' never to the end box.
                    MsgBox("BirthDate month/date start day must be less then BirthDate month/date end day")
                    Try
                        mskBirthDateMDStart.Focus()
                    Catch ex As Exception
                    End Try

                    Return False
                End If


            End If


        ElseIf Trim(mskBirthDateMDStart.Text) <> "/" AndAlso Trim(mskBirthDateMDEnd.Text) = "/" Then


        ElseIf Trim(mskBirthDateMDStart.Text) = "/" AndAlso Trim(mskBirthDateMDEnd.Text) <> "/" Then


        End If

        ' The same pattern as the birth month/day pair: each mask is validated first, then the two
        ' boxes are compared month-first.
        If ValidateMMDDMask(mskLongBaseDateMDStart) = False Then
            Try
                mskLongBaseDateMDStart.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        If ValidateMMDDMask(mskLongBaseDateMDEnd) = False Then
            Try
                mskLongBaseDateMDEnd.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        ' Blank is again detected as trimmed text equal to "/". Any other non-empty text goes on
        ' to Split and Integer.Parse.
        If Trim(mskLongBaseDateMDStart.Text) <> "/" AndAlso Trim(mskLongBaseDateMDEnd.Text) <> "/" Then
            Dim arrStartDate() As String = Split(Trim(mskLongBaseDateMDStart.Text), "/")
            Dim arrEndDate() As String = Split(Trim(mskLongBaseDateMDEnd.Text), "/")
            Dim iStartDateMonth As Integer = Integer.Parse(arrStartDate(0))
            Dim iEndDateMonth As Integer = Integer.Parse(arrEndDate(0))

            ' For example, "12/01" to "01/31" fails here because 12 > 1.
            If (iStartDateMonth > iEndDateMonth) Then
                MsgBox("LongBaseDate month/date start month must be less then LongBaseDate month/date end month")
                Try
                    mskLongBaseDateMDStart.Focus()
                Catch ex As Exception
                End Try

                Return False

            ElseIf (iStartDateMonth = iEndDateMonth) Then
                Dim iStartDateDay As Integer = Integer.Parse(arrStartDate(1))
                Dim iEndDateDay As Integer = Integer.Parse(arrEndDate(1))

                If (iStartDateDay > iEndDateDay) Then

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

        If ValidateMMDDMask(mskAnnBaseDateMDStart) = False Then
            Try
                mskAnnBaseDateMDStart.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        If ValidateMMDDMask(mskAnnBaseDateMDEnd) = False Then
            Try
                mskAnnBaseDateMDEnd.Focus()
            Catch ex As Exception
            End Try

            Return False
        End If

        ' This is the third and last month/day pair, following the same blank test and
        ' month-then-day comparison as the two above.
        If Trim(mskAnnBaseDateMDStart.Text) <> "/" AndAlso Trim(mskAnnBaseDateMDEnd.Text) <> "/" Then
            Dim arrStartDate() As String = Split(Trim(mskAnnBaseDateMDStart.Text), "/")
            Dim arrEndDate() As String = Split(Trim(mskAnnBaseDateMDEnd.Text), "/")
            Dim iStartDateMonth As Integer = Integer.Parse(arrStartDate(0))
            Dim iEndDateMonth As Integer = Integer.Parse(arrEndDate(0))

            ' When the start month is less than the end month, the days are not looked at at all.
            ' "02/31" to "03/01" passes because 2 < 3.
            If (iStartDateMonth > iEndDateMonth) Then
                MsgBox("AnnBaseDate month/date start month must be less then AnnBaseDate month/date end month")
                Try
                    mskAnnBaseDateMDStart.Focus()
                Catch ex As Exception
                End Try

                Return False

            ElseIf (iStartDateMonth = iEndDateMonth) Then
                Dim iStartDateDay As Integer = Integer.Parse(arrStartDate(1))
                Dim iEndDateDay As Integer = Integer.Parse(arrEndDate(1))

                If (iStartDateDay > iEndDateDay) Then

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
        ' Make  sure Range fields(from data1 , to data2) are either both empty or both not empty
        If String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) = False Then
            ' Unlike the date pairs, exemption ranges require From to be strictly less than To.
            ' From "2" with To "2" gives 2 >= 2 and is rejected, while "1" to "3" passes.
            ' Integer.Parse throws if the trimmed text is not an integer or does not fit in Int32,
            ' and nothing here guards against that.
            If Integer.Parse(Trim(mskFederalExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskFederalExemptionRangeTo.Text)) Then
                MsgBox("FederalExemptionRangeFrom value should be less than FederalExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskFederalExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) = True Then
            ' Unlike the date pairs, a one-sided exemption range is rejected. Focus goes to the
            ' empty To box so the user can fill in the missing side.
            MsgBox("Since FederalExemptionRangeFrom is specified, FederalExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskFederalExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False

        ElseIf String.IsNullOrEmpty(Trim(mskFederalExemptionRangeFrom.Text)) = True AndAlso String.IsNullOrEmpty(Trim(mskFederalExemptionRangeTo.Text)) = False Then
            ' This is the mirror case: To is filled and From is empty, so focus moves to the From
            ' box.
            MsgBox("Since FederalExemptionRangeTo is specified, FederalExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskFederalExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If


        ' Make  sure Range fields(from data1 , to data2) are either both empty or both not empty
        If String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) = False Then
            ' State exemptions follow the same three rules as the federal pair: both or neither
            ' side filled, and From strictly below To.
            If Integer.Parse(Trim(mskStateExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskStateExemptionRangeTo.Text)) Then
                MsgBox("StateExemptionRangeFrom value should be less than StateExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskStateExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) = True Then
            MsgBox("Since StateExemptionRangeFrom is specified, StateExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskStateExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False

        ElseIf String.IsNullOrEmpty(Trim(mskStateExemptionRangeFrom.Text)) = True AndAlso String.IsNullOrEmpty(Trim(mskStateExemptionRangeTo.Text)) = False Then
            MsgBox("Since StateExemptionRangeTo is specified, StateExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskStateExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If


        ' Make  sure Range fields(from data1 , to data2) are either both empty or both not empty
        If String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) = False Then
            ' County exemptions use the same rules. Text that is only whitespace trims to empty
            ' and counts as not specified.
            If Integer.Parse(Trim(mskCountyExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskCountyExemptionRangeTo.Text)) Then
                MsgBox("CountyExemptionRangeFrom value should be less than CountyExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskCountyExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) = True Then
            MsgBox("Since CountyExemptionRangeFrom is specified, CountyExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCountyExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False

        ElseIf String.IsNullOrEmpty(Trim(mskCountyExemptionRangeFrom.Text)) = True AndAlso String.IsNullOrEmpty(Trim(mskCountyExemptionRangeTo.Text)) = False Then
            MsgBox("Since CountyExemptionRangeTo is specified, CountyExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCountyExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' Make  sure Range fields(from data1 , to data2) are either both empty or both not empty
        If String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) = False Then
            ' City exemptions use the same rules, and these checks run only after every date and
            ' month/day check above has passed.
            If Integer.Parse(Trim(mskCityExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskCityExemptionRangeTo.Text)) Then
                MsgBox("CityExemptionRangeFrom value should be less than CityExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskCityExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) = True Then
            MsgBox("Since CityExemptionRangeFrom is specified, CityExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCityExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False

        ElseIf String.IsNullOrEmpty(Trim(mskCityExemptionRangeFrom.Text)) = True AndAlso String.IsNullOrEmpty(Trim(mskCityExemptionRangeTo.Text)) = False Then
            MsgBox("Since CityExemptionRangeTo is specified, CityExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskCityExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' Make  sure Range fields(from data1 , to data2) are either both empty or both not empty
        If String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) = False Then
            ' This is the last exemption pair. A failure here still ends validation before the
            ' name rule below is reached.
            If Integer.Parse(Trim(mskLocalExemptionRangeFrom.Text)) >= Integer.Parse(Trim(mskLocalExemptionRangeTo.Text)) Then
                MsgBox("LocalExemptionRangeFrom value should be less than LocalExemptionRangeTo value", MsgBoxStyle.Critical)
                Try
                    mskLocalExemptionRangeFrom.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If

        ElseIf String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) = False AndAlso String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) = True Then
            MsgBox("Since LocalExemptionRangeFrom is specified, LocalExemptionRangeTo value must be specified too", MsgBoxStyle.Critical)
            Try
                mskLocalExemptionRangeTo.Focus()
            Catch ex As Exception
            End Try
            Return False

        ElseIf String.IsNullOrEmpty(Trim(mskLocalExemptionRangeFrom.Text)) = True AndAlso String.IsNullOrEmpty(Trim(mskLocalExemptionRangeTo.Text)) = False Then
            MsgBox("Since LocalExemptionRangeTo is specified, LocalExemptionRangeFrom value must be specified too", MsgBoxStyle.Critical)
            Try
                mskLocalExemptionRangeFrom.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ' The comparison is exact and includes the leading space, so "A" without the space, or " A
        ' " with a trailing space, does not match and skips the name rule. The messages below
        ' describe this value as a search of all districts.
        If SelectedDist = " A" OrElse SelectedDist = " a" Then
            Dim name As String = Trim(txtName.Text)
            ' The name is trimmed first, so a name made only of spaces is treated as missing.
            If String.IsNullOrEmpty(name) = True Then
                MsgBox("Name must be specified when searching ALL districts", MsgBoxStyle.Critical)
                Try
                    txtName.Focus()
                Catch ex As Exception
                End Try
                Return False
            ElseIf name.Contains("@") OrElse name.Contains("*") Then
                ' A name containing "@" or "*" anywhere is refused for this district selection.
                ' Other selections apply no name rule at all.
                MsgBox("Wildcard name search is not supported when searching ALL districts", MsgBoxStyle.Critical)
                Try
                    txtName.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        End If


        ' This point is reached only when no earlier check returned, so True means every range and
        ' the name rule were satisfied.
        Return True

    End Function

#End Region


End Class
