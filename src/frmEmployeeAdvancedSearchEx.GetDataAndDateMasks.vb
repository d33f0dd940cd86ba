' Copies the filter controls of the advanced employee search form into the shared SearchSpec
' object. It also provides helpers that read and check month/day masked boxes. GetDataEx creates
' SearchSpec if it is missing and marks it as an advanced last-name search over employees. It then
' fills it in the order the controls are read: name and address fields, phones, operator/value
' filter pairs, date ranges, month/day ranges, payroll selection fields and five tax-authority
' blocks. Each month/day range goes through ExtractMMDDValueFromMask, which returns a zero-filled
' "MM/DD" or five spaces. ValidateMMDDMask checks the same kind of mask and reports problems in a
' message box.
Imports TELTANORSystem.TELTANORNetBase
Imports TELNEZA.Employee

Partial Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing, so the caller reads the result from SearchSpec afterwards. Every field is
    ''' recomputed from the controls on each call.
    ''' </summary>
    Public Sub GetDataEx(ByVal data As Object)
        ' Under On Error Resume Next, a statement that throws is skipped and the method goes on
        ' with the next one. For example, CInt on a tag that is not numeric leaves that one field
        ' unassigned, and the rest of the spec is still filled.
        On Error Resume Next

        Dim SearchStr As String
        Dim TaxExemptRangeCodeStart As String
        Dim TaxExemptRangeCodeEnd As String
        Dim TaxStatusCode As String
        Dim PhoneWork As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONENUMBER
        Dim names() As String
        Dim DatePaid As DateTime
        Dim PhoneHome As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONENUMBER

        ' SearchSpec is created only on the first call, and later calls overwrite the same object.
        ' A statement skipped by the error handler therefore leaves the value from the previous
        ' search in place.
        If SearchSpec Is Nothing Then SearchSpec = New EMPLOYEE_SEARCH_SPEC_EX

        With SearchSpec
            .SearchType = EMP_SEARCH_TYPE.Advanced
            .SearchCoverage = EMP_SEARCH_COVERAGE.Employees
            .SearchCategory = EMP_SEARCH_CATEGORY.SearchByLastName
            SearchStr = Trim(txtName.Text)
            ' A name box that is empty or all blanks trims to an empty string, so "*" is sent as
            ' the last-name value instead of an empty one.
            If String.IsNullOrEmpty(SearchStr) Then SearchStr = "*"
            .Value = SearchStr
            .FiscalYear = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            .District = cmbDistrict.ListItemTag(cmbDistrict.SelectedIndex).ToString()
            ' DistrictFilter is "N" only when the district tag equals " A" exactly, with the
            ' leading space. Any other tag, including "A" without the space, gives "Y".
            .DistrictFilter = CStr(IIf(.District <> " A", "Y", "N"))
            .EmplStreetAddress = txtStreetAddress.Text
            .EmplCity = txtCity.Text
            .EmplZip = txtZIP.Text
            ' A blank work phone fills the structure with spaces of widths 3, 4 and 7, so the spec
            ' gets blank fields of fixed width rather than whatever the structure held. Only the
            ' area code and number are copied below.
            If String.IsNullOrEmpty(mskPhoneWork.Text) Then
                PhoneWork.AreaCode = Space(3)
                PhoneWork.Extension = Space(4)
                PhoneWork.Number = Space(7)
            Else
                ' Parse is reached through the local structure and its result replaces the whole
                ' value. The parsed extension is not used, because the work extension comes from
                ' its own masked box.
                PhoneWork = PhoneWork.Parse(mskPhoneWork.Text)
            End If
            .EmplWorkAreaCode = PhoneWork.AreaCode
            .EmplWorkPhoneNumber = PhoneWork.Number
            .EmplWorkExtension = mskExtensionWork.Text
            ' Each list filter is a pair: an operator taken from the selected tag of an "OP" combo
            ' and converted with CInt, and the values gathered by the matching list control. The
            ' pairs are read one after another and do not depend on each other.
            .EmpTypeOperator = CInt(GetSelectedListItemTag(cmbEmpTypeOP))
            .EmpTypes = ucEmpType.GetValues(False)
            .JobCodeOperator = CInt(GetSelectedListItemTag(cmbJobCodeOP))
            .JobCodes = ucJobCode.GetValues(False)
            .RepCodeOperator = CInt(GetSelectedListItemTag(cmbRepCodeOP))
            .RepCodes = ucRepCode.GetValues(False)
            .LGOperator = CInt(GetSelectedListItemTag(cmbLeaveGrpOP))
            .LGCodes = ucLeaveGrp.GetValues(False)
            ' The Terminated and Gender combos store string tags. These are turned into the spec's
            ' own types by StringToTermFlag and StringToGenderInfo, so a tag those functions don't
            ' accept affects only this field.
            .TermFlag = StringToTermFlag(cmbTerminated.ListItemTag(cmbTerminated.SelectedIndex).ToString())
            .Gender = StringToGenderInfo(cmbGender.ListItemTag(cmbGender.SelectedIndex).ToString())
            .EmplState = cmbState.ListItemTag(cmbState.SelectedIndex).ToString()
            ' Same blank-fill rule as the work phone. The home phone carries no extension into the
            ' spec.
            If String.IsNullOrEmpty(mskHomePhone.Text) Then
                PhoneHome.AreaCode = Space(3)
                PhoneHome.Extension = Space(4)
                PhoneHome.Number = Space(7)
            Else
                PhoneHome = PhoneHome.Parse(mskHomePhone.Text)
            End If
            .EmplHomeAreaCode = PhoneHome.AreaCode
            .EmplPhoneNumber = PhoneHome.Number
            .EthnicOperator = CInt(GetSelectedListItemTag(cmbEthnicCodeOP))
            .EthnicCodes = ucEthnicCode.GetValues(False)
            .RaceEthnicOperator = CInt(GetSelectedListItemTag(cmbRaceEthnicOP))
            .RaceEthnicCodes = ucRaceEthnic.GetValues(False)
            .RaceOperator = CInt(GetSelectedListItemTag(cmbRaceOP))
            .RaceCodes = ucRace.GetValues(False)
            .WorkLocOperator = CInt(GetSelectedListItemTag(cmbWorkLocOP))
            .WorkLocations = ucWorkLocation.GetValues(False)
            .JobCatOperator = CInt(GetSelectedListItemTag(cmbJobCatOP))
            .JobCats = ucJobCategory.GetValues(False)
            .BUOperator = CInt(GetSelectedListItemTag(cmbBargainingUnitOP))
            .BU = ucBargainingUnit.GetValues(False)
            .TermOperator = CInt(GetSelectedListItemTag(cmbTerminationReasonOP))
            .TermCodes = ucTerminationReason.GetValues(False)
            ' Each range end is read from its picker's DateOnScreen and formatted by
            ' getMMDDYYYYDateFromDate. The Trim checks below treat an empty or all-space result as
            ' an unset date.
            .HireDateStart = getMMDDYYYYDateFromDate(dtpHireDateStart.DateOnScreen)
            .HireDateEnd = getMMDDYYYYDateFromDate(dtpHireDateEnd.DateOnScreen)
            ' When only the start date is filled in, the end is set to 12/31/2999, so the range
            ' has no upper limit; an end date given alone is passed on as typed. Every full-date
            ' range below follows this rule. CDate reads the literal with the current culture,
            ' which must put the month first.
            If Not String.IsNullOrEmpty(Trim(.HireDateStart)) AndAlso String.IsNullOrEmpty(Trim(.HireDateEnd)) Then
                .HireDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .OrigDateStart = getMMDDYYYYDateFromDate(dtpOriginalHireDateStart.DateOnScreen)
            .OrigDateEnd = getMMDDYYYYDateFromDate(dtpOriginalHireDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.OrigDateStart)) AndAlso String.IsNullOrEmpty(Trim(.OrigDateEnd)) Then
                .OrigDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .RehireDateStart = getMMDDYYYYDateFromDate(dtpRehireDateStart.DateOnScreen)
            .RehireDateEnd = getMMDDYYYYDateFromDate(dtpRehireDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.RehireDateStart)) AndAlso String.IsNullOrEmpty(Trim(.RehireDateEnd)) Then
                .RehireDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .TerminationDateStart = getMMDDYYYYDateFromDate(dtpTerminationDateStart.DateOnScreen)
            .TerminationDateEnd = getMMDDYYYYDateFromDate(dtpTerminationDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.TerminationDateStart)) AndAlso String.IsNullOrEmpty(Trim(.TerminationDateEnd)) Then
                .TerminationDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .TBExpirationDateStart = getMMDDYYYYDateFromDate(dtpTBExpirationDateStart.DateOnScreen)
            .TBExpirationDateEnd = getMMDDYYYYDateFromDate(dtpTBExpirationDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.TBExpirationDateStart)) AndAlso String.IsNullOrEmpty(Trim(.TBExpirationDateEnd)) Then
                .TBExpirationDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .FingerPrintDateStart = getMMDDYYYYDateFromDate(dtpFingerprintDateStart.DateOnScreen)
            .FingerPrintDateEnd = getMMDDYYYYDateFromDate(dtpFingerprintDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.FingerPrintDateStart)) AndAlso String.IsNullOrEmpty(Trim(.FingerPrintDateEnd)) Then
                .FingerPrintDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .EvalDueDateStart = getMMDDYYYYDateFromDate(dtpEvaluationDueDateStart.DateOnScreen)
            .EvalDueDateEnd = getMMDDYYYYDateFromDate(dtpEvaluationDueDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.EvalDueDateStart)) AndAlso String.IsNullOrEmpty(Trim(.EvalDueDateEnd)) Then
                .EvalDueDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .LastCheckDateStart = getMMDDYYYYDateFromDate(dtpLastCheckDateStart.DateOnScreen)
            .LastCheckDateEnd = getMMDDYYYYDateFromDate(dtpLastCheckDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.LastCheckDateStart)) AndAlso String.IsNullOrEmpty(Trim(.LastCheckDateEnd)) Then
                .LastCheckDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .SeniorityDateStart = getMMDDYYYYDateFromDate(dtpSeniorityDateStart.DateOnScreen)
            .SeniorityDateEnd = getMMDDYYYYDateFromDate(dtpSeniorityDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.SeniorityDateStart)) AndAlso String.IsNullOrEmpty(Trim(.SeniorityDateEnd)) Then
                .SeniorityDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            ' The start field is named PSenirotyDateStart and the end field PSeniorityDateEnd. The
            ' open-end check pairs exactly these two.
            .PSenirotyDateStart = getMMDDYYYYDateFromDate(dtpPSeniorityDateStart.DateOnScreen)
            .PSeniorityDateEnd = getMMDDYYYYDateFromDate(dtpPSeniorityDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.PSenirotyDateStart)) AndAlso String.IsNullOrEmpty(Trim(.PSeniorityDateEnd)) Then
                .PSeniorityDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            .MiscDateStart = getMMDDYYYYDateFromDate(dtpMiscDateStart.DateOnScreen)
            .MiscDateEnd = getMMDDYYYYDateFromDate(dtpMiscDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.MiscDateStart)) AndAlso String.IsNullOrEmpty(Trim(.MiscDateEnd)) Then
                .MiscDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If


            .BirthDateStart = getMMDDYYYYDateFromDate(dtpBirthDateStart.DateOnScreen)
            .BirthDateEnd = getMMDDYYYYDateFromDate(dtpBirthDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.BirthDateStart)) AndAlso String.IsNullOrEmpty(Trim(.BirthDateEnd)) Then
                .BirthDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If
            ' Month/day ranges follow the same open-end rule with "12/31" as the end. An unset
            ' start comes back as five spaces, which trim to empty, so the end is then left as
            ' read. Example: the start reads "03/05" and the end is empty, so the end becomes
            ' "12/31" and the range runs to the last day of the year.
            .BirthDateMDStart = ExtractMMDDValueFromMask(mskBirthDateMDStart.Text)
            .BirthDateMDEnd = ExtractMMDDValueFromMask(Me.mskBirthDateMDEnd.Text)
            If Not String.IsNullOrEmpty(Trim(.BirthDateMDStart)) AndAlso String.IsNullOrEmpty(Trim(.BirthDateMDEnd)) Then
                .BirthDateMDEnd = "12/31"
            End If

            .LongBaseDateStart = getMMDDYYYYDateFromDate(Me.dtpLongBaseDateStart.DateOnScreen)
            .LongBaseDateEnd = getMMDDYYYYDateFromDate(Me.dtpLongBaseDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.LongBaseDateStart)) AndAlso String.IsNullOrEmpty(Trim(.LongBaseDateEnd)) Then
                .LongBaseDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If
            ' Same month/day rule as the birth date above, applied to the long base date masks.
            .LongBaseDateMDStart = ExtractMMDDValueFromMask(mskLongBaseDateMDStart.Text)
            .LongBaseDateMDEnd = ExtractMMDDValueFromMask(mskLongBaseDateMDEnd.Text)
            If Not String.IsNullOrEmpty(Trim(.LongBaseDateMDStart)) AndAlso String.IsNullOrEmpty(Trim(.LongBaseDateMDEnd)) Then
                .LongBaseDateMDEnd = "12/31"
            End If

            .AnniversaryBaseDateStart = getMMDDYYYYDateFromDate(Me.dtpAnnBaseDateStart.DateOnScreen)
            .AnniversaryBaseDateEnd = getMMDDYYYYDateFromDate(Me.dtpAnnBaseDateEnd.DateOnScreen)
            If Not String.IsNullOrEmpty(Trim(.AnniversaryBaseDateStart)) AndAlso String.IsNullOrEmpty(Trim(.AnniversaryBaseDateEnd)) Then
                .AnniversaryBaseDateEnd = getMMDDYYYYDateFromDate(CDate("12/31/2999"))
            End If

            ' Same month/day rule, applied to the anniversary base date masks.
            .AnniversaryBaseDateMDStart = ExtractMMDDValueFromMask(Me.mskAnnBaseDateMDStart.Text)
            .AnniversaryBaseDateMDEnd = ExtractMMDDValueFromMask(Me.mskAnnBaseDateMDEnd.Text)
            If Not String.IsNullOrEmpty(Trim(.AnniversaryBaseDateMDStart)) AndAlso String.IsNullOrEmpty(Trim(.AnniversaryBaseDateMDEnd)) Then
                .AnniversaryBaseDateMDEnd = "12/31"
            End If

            ' Further operator/value pairs for payroll-related codes, read the same way as the
            ' earlier list filters.
            .PayLocOperator = CInt(GetSelectedListItemTag(cmbPayLocOP))
            .PayLocs = ucPayLocation.GetValues(False)
            .PayCodeOperator = CInt(GetSelectedListItemTag(cmbPayCodeOP))
            .PayCodes = ucPayCode.GetValues(False)
            .CtrlGroupOperator = CInt(GetSelectedListItemTag(cmbControlGrpOP))
            .CtrlGroups = ucControlGroup.GetValues(False)
            .RetSysOperator = CInt(GetSelectedListItemTag(cmbRetSysOP))
            .RetSys = ucRetSys.GetValues(False)
            .BankTROperator = CInt(GetSelectedListItemTag(cmbBankTRTypeOP))
            .BankTRCodes = ucBankTRType.GetValues(False)
            .WorkCalendarOperator = CInt(GetSelectedListItemTag(cmbWorkCalendarOP))
            .WorkCalendars = ucWorkCalendar.GetValues(False)
            .SalaryScheduleOperator = CInt(GetSelectedListItemTag(cmbSalaryScheduleOP))
            .SalarySchedules = ucSalarySchedule.GetValues(False)
            .PayScheduleOperator = CInt(GetSelectedListItemTag(cmbPayScheduleOP))
            .PaySchedules = ucPaySchedule.GetValues(False)
            .StatDedOperator = CInt(GetSelectedListItemTag(cmbStatDedProfileOP))
            .StatDeds = ucStatDedProfile.GetValues(False)
            .DPOFlagOperator = CInt(GetSelectedListItemTag(cmbDPOOP))
            .DPOFlags = ucDPO.GetValues(False)

            .BankABANumber = txtBankABANumber.Text

            ' Only the first pay name is used. When GetValues returns Nothing,
            ' PayNameForPayrollSelect keeps its earlier value. An empty array makes names(0)
            ' throw, and the error handler skips the assignment.
            names = ucPayName.GetValues(False)
            If names IsNot Nothing Then
                .PayNameForPayrollSelect = names(0)
            End If

            ' FormatNumericTextBox runs on txtFY before its Text is read, so the spec receives the
            ' year as that call leaves it in the box.
            FormatNumericTextBox(txtFY)
            .FYForPayrollSelect = txtFY.Text
            ' The paid date is a single value, not a range, so no open-end rule applies. An unset
            ' picker is passed through whatever getMMDDYYYYDateFromDate returns for it.
            DatePaid = qdtDatePaid.DateOnScreen
            .DatePaidForPayrollSelect = getMMDDYYYYDateFromDate(DatePaid)


            ' Five tax-authority blocks follow, numbered 1 to 5 for federal, state, county, city
            ' and local in that order. Each copies the status text, the trimmed exemption range
            ' from and to, and the exempt combo's tag. The three local variables are overwritten
            ' at the start of each block, so no value carries from one authority to the next.
            .TaxAuthorityStatusCode_1 = txtFederalStatus.Text
            TaxExemptRangeCodeStart = Trim(mskFederalExemptionRangeFrom.Text)
            .TaxAuthorityExemptionStartCode_1 = TaxExemptRangeCodeStart
            TaxExemptRangeCodeEnd = Trim(mskFederalExemptionRangeTo.Text)
            .TaxAuthorityExemptionEndCode_1 = TaxExemptRangeCodeEnd
            TaxStatusCode = cmbFederalExempt.ListItemTag(cmbFederalExempt.SelectedIndex).ToString()
            .taxAuthorityExemptionExempCode_1 = TaxStatusCode

            .TaxAuthorityStatusCode_2 = txtStateStatus.Text
            TaxExemptRangeCodeStart = Trim(mskStateExemptionRangeFrom.Text)
            .TaxAuthorityExemptionStartCode_2 = TaxExemptRangeCodeStart
            TaxExemptRangeCodeEnd = Trim(mskStateExemptionRangeTo.Text)
            .TaxAuthorityExemptionEndCode_2 = TaxExemptRangeCodeEnd
            TaxStatusCode = cmbStateExempt.ListItemTag(cmbStateExempt.SelectedIndex).ToString()
            .taxAuthorityExemptionExempCode_2 = TaxStatusCode

            .TaxAuthorityStatusCode_3 = txtCountyStatus.Text
            TaxExemptRangeCodeStart = Trim(mskCountyExemptionRangeFrom.Text)
            .TaxAuthorityExemptionStartCode_3 = TaxExemptRangeCodeStart
            TaxExemptRangeCodeEnd = Trim(mskCountyExemptionRangeTo.Text)
            .TaxAuthorityExemptionEndCode_3 = TaxExemptRangeCodeEnd
            TaxStatusCode = cmbCountyExempt.ListItemTag(cmbCountyExempt.SelectedIndex).ToString()
            .taxAuthorityExemptionExempCode_3 = TaxStatusCode

            .TaxAuthorityStatusCode_4 = txtCityStatus.Text
            TaxExemptRangeCodeStart = Trim(mskCityExemptionRangeFrom.Text)
            .TaxAuthorityExemptionStartCode_4 = TaxExemptRangeCodeStart
            TaxExemptRangeCodeEnd = Trim(mskCityExemptionRangeTo.Text)
            .TaxAuthorityExemptionEndCode_4 = TaxExemptRangeCodeEnd
            TaxStatusCode = cmbCityExempt.ListItemTag(cmbCityExempt.SelectedIndex).ToString()
            .taxAuthorityExemptionExempCode_4 = TaxStatusCode

            .TaxAuthorityStatusCode_5 = txtLocalStatus.Text
            TaxExemptRangeCodeStart = Trim(mskLocalExemptionRangeFrom.Text)
            .TaxAuthorityExemptionStartCode_5 = TaxExemptRangeCodeStart
            TaxExemptRangeCodeEnd = Trim(mskLocalExemptionRangeTo.Text)
            .TaxAuthorityExemptionEndCode_5 = TaxExemptRangeCodeEnd
            TaxStatusCode = cmbLocalExempt.ListItemTag(cmbLocalExempt.SelectedIndex).ToString()
            .taxAuthorityExemptionExempCode_5 = TaxStatusCode


        End With
    End Sub


    ''' <summary>
    ''' Turns a month/day mask into "MM/DD", with each part brought to two characters with a "0"
    ''' fill by GetFixedLengthString. Any entry missing a month or a day gives five spaces, the
    ''' width of "MM/DD", so callers can test for unset with Trim. No range checks are made here;
    ''' that is ValidateMMDDMask's job.
    ''' </summary>
    Private Function ExtractMMDDValueFromMask(ByVal theMaskText As String) As String

        Dim trimmedMaskText As String
        Dim mmValue As String
        Dim dayValue As String
        Dim mmddValue As String = Nothing

        ' An unfilled mask whose text is only spaces around the slash trims to "/". That is caught
        ' before Split, which would otherwise return two empty parts.
        trimmedMaskText = Trim(theMaskText)
        If trimmedMaskText = "/" Then
            Return Space(5)
        End If

        Dim monthDayPair() As String
        ' Text without a slash gives a one-element array, so reading index 1 below throws. There
        ' is no handler in this function; when it is called from GetDataEx, that caller's handler
        ' skips the assignment.
        monthDayPair = Split(trimmedMaskText, "/")
        If String.IsNullOrEmpty(monthDayPair(0)) Then
            Return Space(5)
        End If
        ' A month with no day, such as "3/", is treated as unset rather than completed with a
        ' default day.
        If String.IsNullOrEmpty(monthDayPair(1)) Then
            Return Space(5)
        End If
        mmValue = CoreRoutines.GetFixedLengthString(monthDayPair(0), 2, "0"c, False)
        dayValue = CoreRoutines.GetFixedLengthString(monthDayPair(1), 2, "0"c, False)
        mmddValue = mmValue & "/" & dayValue

        Return mmddValue

    End Function


    ''' <summary>
    ''' Returns True for a fully empty mask or a usable month/day, and False after showing a
    ''' critical message box. Examples: "13/01" gives "Invalid Month", "02/" gives "Please specify
    ''' the day", and other pairs go to ValidateMonthDateCombination. A day entered without a month
    ''' skips every check and returns True.
    ''' </summary>
    Private Function ValidateMMDDMask(ByVal theMskCtrl As System.Windows.Forms.MaskedTextBox) As Boolean
        Dim trimmedMaskText As String
        Dim monthDayPair() As String
        Dim dayValue As String
        Dim mmValue As String

        trimmedMaskText = Trim(theMskCtrl.Text)
        ' Split runs on the freshly trimmed text. A mask text without a slash leaves no index 1,
        ' so reading dayValue throws to the caller.
        monthDayPair = Split(Trim(theMskCtrl.Text), "/")
        mmValue = monthDayPair(0)
        dayValue = monthDayPair(1)
        If String.IsNullOrEmpty(dayValue) AndAlso String.IsNullOrEmpty(mmValue) Then Return True
        If String.IsNullOrEmpty(mmValue) = False Then
            ' Integer.Parse throws on non-digit text, and nothing here catches it. Month "0"
            ' passes this test and is left to ValidateMonthDateCombination.
            If Integer.Parse(mmValue) > 12 Then
                MsgBox("Invalid Month", vbCritical)
                Return False
            Else
                If String.IsNullOrEmpty(dayValue) Then
                    MsgBox("Please specify the day", vbCritical)
                    Return False
                End If
                Dim iDay, iMonth As Integer
                ' Both parts are parsed only after both are known to be non-empty. The month/day
                ' legality itself, such as the day limit of each month, is decided entirely by
                ' ValidateMonthDateCombination.
                iDay = Integer.Parse(dayValue)
                iMonth = Integer.Parse(mmValue)
                If Not ValidateMonthDateCombination(iMonth, iDay) Then
                    MsgBox("Illegal month/day combination", vbCritical)
                    Return False
                End If
            End If
        End If
        ' Reached when the month is empty (day alone or nothing) or when every month/day check
        ' above has passed.
        Return True
    End Function

End Class
