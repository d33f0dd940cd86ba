' Loads the employee advanced-search form's saved searches and turns its screen controls into an
' employee search spec, and answers the form-contract calls for that spec.
' InitializeSavedSearchesArrays fills two parallel ten-slot arrays, one of names and one of parsed
' specs, from ten pairs of settings. DeleteData then removes entries from the toolstrip combo and
' from both arrays together, so combo item N keeps matching array slot N-1. GetData copies every
' filter control into _SearchSpec, which CurrentDataObject exposes and replaces. DeleteData reads
' the arrays' Length, so it needs InitializeSavedSearchesArrays to have sized them first.
Imports TELTANORSystem.TELTANORNetBase.ClassMain
Imports TELTANORSystem.TELTANORNetBase.CodeSupportClass
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Partial Public Class frmEmployeeAdvancedSearch
    Inherits Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region "Toolstrip"

    ''' <summary>
    ''' Builds the saved-search lists from the ten name/value setting pairs, with setting k going to
    ''' slot k-1. Both arrays are re-created, so anything they held before is dropped.
    ''' </summary>
    Private Sub InitializeSavedSearchesArrays()

        ' ReDim with 9 gives indexes 0 to 9, ten slots each, and the two arrays must keep the same
        ' length because DeleteData shifts them together.
        ReDim _SavedSearchesNamesArray(9)
        ReDim _SavedSearchesValuesArray(9)

        ' A slot whose setting name is Nothing stays Nothing, and later code treats it as empty.
        If (SettingsAdvancedSearch1Name IsNot Nothing) Then _SavedSearchesNamesArray(0) = SettingsAdvancedSearch1Name Else _SavedSearchesNamesArray(0) = Nothing
        If (SettingsAdvancedSearch2Name IsNot Nothing) Then _SavedSearchesNamesArray(1) = SettingsAdvancedSearch2Name Else _SavedSearchesNamesArray(1) = Nothing
        If (SettingsAdvancedSearch3Name IsNot Nothing) Then _SavedSearchesNamesArray(2) = SettingsAdvancedSearch3Name Else _SavedSearchesNamesArray(2) = Nothing
        If (SettingsAdvancedSearch4Name IsNot Nothing) Then _SavedSearchesNamesArray(3) = SettingsAdvancedSearch4Name Else _SavedSearchesNamesArray(3) = Nothing
        If (SettingsAdvancedSearch5Name IsNot Nothing) Then _SavedSearchesNamesArray(4) = SettingsAdvancedSearch5Name Else _SavedSearchesNamesArray(4) = Nothing
        If (SettingsAdvancedSearch6Name IsNot Nothing) Then _SavedSearchesNamesArray(5) = SettingsAdvancedSearch6Name Else _SavedSearchesNamesArray(5) = Nothing
        If (SettingsAdvancedSearch7Name IsNot Nothing) Then _SavedSearchesNamesArray(6) = SettingsAdvancedSearch7Name Else _SavedSearchesNamesArray(6) = Nothing
        If (SettingsAdvancedSearch8Name IsNot Nothing) Then _SavedSearchesNamesArray(7) = SettingsAdvancedSearch8Name Else _SavedSearchesNamesArray(7) = Nothing
        If (SettingsAdvancedSearch9Name IsNot Nothing) Then _SavedSearchesNamesArray(8) = SettingsAdvancedSearch9Name Else _SavedSearchesNamesArray(8) = Nothing
        If (SettingsAdvancedSearch10Name IsNot Nothing) Then _SavedSearchesNamesArray(9) = SettingsAdvancedSearch10Name Else _SavedSearchesNamesArray(9) = Nothing

        ' A value is parsed only when its matching name is set, so a stored value with no name is
        ' never read and its slot stays Nothing. The name, not the value, decides whether a slot
        ' is filled, which keeps each slot of the names array paired with the same slot of the
        ' values array.
        If (SettingsAdvancedSearch1Name IsNot Nothing) Then _SavedSearchesValuesArray(0) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch1Value) Else _SavedSearchesValuesArray(0) = Nothing
        If (SettingsAdvancedSearch2Name IsNot Nothing) Then _SavedSearchesValuesArray(1) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch2Value) Else _SavedSearchesValuesArray(1) = Nothing
        If (SettingsAdvancedSearch3Name IsNot Nothing) Then _SavedSearchesValuesArray(2) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch3Value) Else _SavedSearchesValuesArray(2) = Nothing
        If (SettingsAdvancedSearch4Name IsNot Nothing) Then _SavedSearchesValuesArray(3) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch4Value) Else _SavedSearchesValuesArray(3) = Nothing
        If (SettingsAdvancedSearch5Name IsNot Nothing) Then _SavedSearchesValuesArray(4) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch5Value) Else _SavedSearchesValuesArray(4) = Nothing
        If (SettingsAdvancedSearch6Name IsNot Nothing) Then _SavedSearchesValuesArray(5) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch6Value) Else _SavedSearchesValuesArray(5) = Nothing
        If (SettingsAdvancedSearch7Name IsNot Nothing) Then _SavedSearchesValuesArray(6) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch7Value) Else _SavedSearchesValuesArray(6) = Nothing
        If (SettingsAdvancedSearch8Name IsNot Nothing) Then _SavedSearchesValuesArray(7) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch8Value) Else _SavedSearchesValuesArray(7) = Nothing
        If (SettingsAdvancedSearch9Name IsNot Nothing) Then _SavedSearchesValuesArray(8) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch9Value) Else _SavedSearchesValuesArray(8) = Nothing
        If (SettingsAdvancedSearch10Name IsNot Nothing) Then _SavedSearchesValuesArray(9) = Employee.EMPLOYEE_SEARCH_SPEC.fromString(SettingsAdvancedSearch10Value) Else _SavedSearchesValuesArray(9) = Nothing

    End Sub

#End Region
#Region "Salary"

    ''' <summary>
    ''' Treats a district as a duplicate when any entry in _DistrictsArray has the same No; other
    ''' fields are not compared. For example, with entries numbered 5 and 12, a district numbered 12
    ''' returns True at the second entry, and one numbered 7 runs through the loop and returns
    ''' False.
    ''' </summary>
    Private Function IsDuplicateDistrict(ByVal theDist As DISTRICT) As Boolean

        ' Before _DistrictsArray has been created there is nothing to clash with, so the first
        ' district checked is never a duplicate.
        If (_DistrictsArray Is Nothing) Then Return (False)

        For Each the_district As DISTRICT In _DistrictsArray
            ' Returns on the first match without looking at the remaining entries.
            If (the_district.No = theDist.No) Then Return True
        Next

        Return (False)

    End Function

#End Region
#Region "IDataForm"

    ''' <summary>
    ''' Always False, so this form never reports a cancelled close to the caller.
    ''' </summary>
    ReadOnly Property CloseCancelled() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.CloseCancelled
        Get
            Return (False)
        End Get
    End Property

    ''' <summary>
    ''' Always False, so this form never reports that it was closed from the speed-link tray.
    ''' </summary>
    ReadOnly Property ClosedBySpeedLinkTray() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.ClosedBySpeedLinkTray
        Get
            Return (False)
        End Get
    End Property

    ''' <summary>
    ''' The flag is set before Close() so that it already reads True while the form's closing events
    ''' run during that call.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.CloseForm

        _CloseFormCompletely = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Gets or replaces the search spec that GetData fills.
    ''' </summary>
    Public Property CurrentDataObject() As Object Implements TELTANORSystem.TELTANORNetBase.IDataForm.CurrentDataObject

        Get
            Return (_SearchSpec)
        End Get

        Set(ByVal value As Object)
            ' Nothing, or any object that is not an EMPLOYEE_SEARCH_SPEC, leaves _SearchSpec as
            ' Nothing. A failed CType is caught rather than passed on to the caller.
            If (Not (value Is Nothing)) Then
                Try
                    _SearchSpec = CType(value, Employee.EMPLOYEE_SEARCH_SPEC)
                Catch ex As Exception
                    _SearchSpec = Nothing
                End Try
            Else
                _SearchSpec = Nothing
            End If
        End Set

    End Property

    ''' <summary>
    ''' Deletes the saved search chosen in the combo, not the data argument. Combo item 0 is not a
    ''' saved search, so item N maps to array slot N-1. For example, item 3 removes slot 2, and the
    ''' later slots move up one so they keep matching the combo positions.
    ''' </summary>
    Public Sub DeleteData(ByVal data As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.DeleteData

        Dim index As Integer

        ' Index 0 is not a saved search, and -1 means nothing is selected, so both leave the lists
        ' unchanged.
        index = tscmbSavedSearches.SelectedIndex
        If (index > 0) Then
            ' The combo shifts its own later items up when one is removed, and the loop below
            ' makes the arrays do the same.
            tscmbSavedSearches.Items.RemoveAt(index)
            ' With ten slots and item 3 selected, i runs from 2 to 8 and copies slot i+1 into slot
            ' i. With item 10 selected, the range 9 To 8 is empty, so only the clearing below
            ' runs.
            For i As Integer = index - 1 To _SavedSearchesNamesArray.Length - 2
                _SavedSearchesNamesArray(i) = _SavedSearchesNamesArray(i + 1)
                _SavedSearchesValuesArray(i) = _SavedSearchesValuesArray(i + 1)
            Next
            ' The last slot is left holding a copy of its old neighbour after the shift, so
            ' clearing it leaves one fewer filled slot and no saved search listed twice.
            _SavedSearchesNamesArray(_SavedSearchesNamesArray.Length - 1) = Nothing
            _SavedSearchesValuesArray(_SavedSearchesValuesArray.Length - 1) = Nothing
            ' Moves the selection back to the non-search item, because the removed index may now
            ' point at a different saved search or lie past the end.
            tscmbSavedSearches.SelectedIndex = 0
            ' Records that the saved-search list no longer matches what was loaded from the
            ' settings.
            _HasStuffChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Ignores its argument and rebuilds _SearchSpec from the screen. Type, coverage, category and
    ''' DistrictFilter are fixed values whatever the user picks. Each combo contributes the tag of
    ''' its selected item, not the text it shows.
    ''' </summary>
    Public Sub GetData(ByVal data As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.GetData

        Dim _AreaCode As PHONENUMBER
        Dim _SearchName As String

        _SearchSpec.SearchType = Employee.EMP_SEARCH_TYPE.Advanced
        _SearchSpec.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
        _SearchSpec.SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchByLastName
        _SearchSpec.DistrictFilter = "Y"

        _SearchName = Trim(txtName.Text)
        ' A blank or all-space name becomes "*", so Value is never empty. For example, "  " trims
        ' to "" and is stored as "*".
        If (String.IsNullOrEmpty(_SearchName) = True) Then _SearchName = "*"
        _SearchSpec.Value = _SearchName

        ' The fiscal year comes from the user's working year, not from a control on this form.
        _SearchSpec.FiscalYear = TELTANORClass.UserYear
        _SearchSpec.District = qcbDistricts.ListItemTag(qcbDistricts.SelectedIndex).ToString
        _SearchSpec.EmplStreetAddress = txtStreetAddress.Text
        _SearchSpec.EmplCity = txtCity.Text
        _SearchSpec.EmplZip = txtZIP.Text

        ' An empty work-phone mask gives fixed-width blanks of 3, 4 and 7 spaces instead of
        ' calling Parse. Otherwise Parse splits the masked text into its parts.
        _AreaCode = Nothing
        If (String.IsNullOrEmpty(mskPhoneWork.Text) = True) Then
            _AreaCode.AreaCode = Space(3)
            _AreaCode.Extension = Space(4)
            _AreaCode.Number = Space(7)
        Else
            _AreaCode = _AreaCode.Parse(mskPhoneWork.Text)
        End If
        _SearchSpec.EmplWorkAreaCode = _AreaCode.AreaCode
        _SearchSpec.EmplWorkPhoneNumber = _AreaCode.Number
        ' The work extension is taken from its own mask, so the Extension part of the parsed phone
        ' is not copied.
        _SearchSpec.EmplWorkExtension = mskExtensionWork.Text

        _SearchSpec.EmpType = cmbEmpType.ListItemTag(cmbEmpType.SelectedIndex).ToString
        _SearchSpec.JobCode = cmbJobCode.ListItemTag(cmbJobCode.SelectedIndex).ToString
        _SearchSpec.ReportCode = cmbReportCode.ListItemTag(cmbReportCode.SelectedIndex).ToString
        _SearchSpec.LeaveGroup = cmbLeaveGroup.ListItemTag(cmbLeaveGroup.SelectedIndex).ToString
        _SearchSpec.TermFlag = Employee.StringToTermFlag(cmbTerminated.ListItemTag(cmbTerminated.SelectedIndex).ToString)
        _SearchSpec.Gender = StringToGenderInfo(cmbGender.ListItemTag(cmbGender.SelectedIndex).ToString)
        _SearchSpec.EmplState = cmbState.ListItemTag(cmbState.SelectedIndex).ToString

        ' _AreaCode is reused from the work phone, but both branches overwrite AreaCode and
        ' Number, the only parts read afterward, so the work values do not carry over into the
        ' home fields.
        If (String.IsNullOrEmpty(mskHomePhone.Text) = True) Then
            _AreaCode.AreaCode = Space(3)
            _AreaCode.Extension = Space(4)
            _AreaCode.Number = Space(7)
        Else
            _AreaCode = _AreaCode.Parse(mskHomePhone.Text)
        End If
        _SearchSpec.EmplHomeAreaCode = _AreaCode.AreaCode
        _SearchSpec.EmplPhoneNumber = _AreaCode.Number

        _SearchSpec.EthnicCode = cmbEthnicCode.ListItemTag(cmbEthnicCode.SelectedIndex).ToString
        _SearchSpec.WorkLocation = cmbWorkLocation.ListItemTag(cmbWorkLocation.SelectedIndex).ToString
        _SearchSpec.JobCategory = cmbJobCategory.ListItemTag(cmbJobCategory.SelectedIndex).ToString
        _SearchSpec.BargainingUnit = cmbBargainingUnit.ListItemTag(cmbBargainingUnit.SelectedIndex).ToString
        _SearchSpec.TerminationReasonCode = cmbTerminationReason.ListItemTag(cmbTerminationReason.SelectedIndex).ToString

        ' Each full-date range is converted to MMDDYYYY text. When the start is filled and the end
        ' is blank, the end becomes 12/31/2999 so the range is open-ended. For example, a hire
        ' start of 01/15/2010 with no end searches from 01/15/2010 to 12/31/2999. A blank start is
        ' never defaulted, even when an end is given.
        _SearchSpec.HireDateStart = getMMDDYYYYDateFromDate(dtpHireDateStart.DateOnScreen)
        _SearchSpec.HireDateEnd = getMMDDYYYYDateFromDate(dtpHireDateEnd.DateOnScreen)
        ' Trim makes an end that is only spaces count as blank, the same as an empty one.
        If (String.IsNullOrEmpty(Trim(_SearchSpec.HireDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.HireDateEnd)) = True) Then _SearchSpec.HireDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.OrigDateStart = getMMDDYYYYDateFromDate(dtpOriginalHireDateStart.DateOnScreen)
        _SearchSpec.OrigDateEnd = getMMDDYYYYDateFromDate(dtpOriginalHireDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.OrigDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.OrigDateEnd)) = True) Then _SearchSpec.OrigDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.RehireDateStart = getMMDDYYYYDateFromDate(dtpRehireDateStart.DateOnScreen)
        _SearchSpec.RehireDateEnd = getMMDDYYYYDateFromDate(dtpRehireDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.RehireDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.RehireDateEnd)) = True) Then _SearchSpec.RehireDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.TerminationDateStart = getMMDDYYYYDateFromDate(dtpTerminationDateStart.DateOnScreen)
        _SearchSpec.TerminationDateEnd = getMMDDYYYYDateFromDate(dtpTerminationDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.TerminationDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.TerminationDateEnd)) = True) Then _SearchSpec.TerminationDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.TBExpirationDateStart = getMMDDYYYYDateFromDate(dtpTBExpirationDateStart.DateOnScreen)
        _SearchSpec.TBExpirationDateEnd = getMMDDYYYYDateFromDate(dtpTBExpirationDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.TBExpirationDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.TBExpirationDateEnd)) = True) Then _SearchSpec.TBExpirationDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.FingerPrintDateStart = getMMDDYYYYDateFromDate(dtpFingerprintDateStart.DateOnScreen)
        _SearchSpec.FingerPrintDateEnd = getMMDDYYYYDateFromDate(dtpFingerprintDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.FingerPrintDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.FingerPrintDateEnd)) = True) Then _SearchSpec.FingerPrintDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.EvalDueDateStart = getMMDDYYYYDateFromDate(dtpEvaluationDueDateStart.DateOnScreen)
        _SearchSpec.EvalDueDateEnd = getMMDDYYYYDateFromDate(dtpEvaluationDueDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.EvalDueDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.EvalDueDateEnd)) = True) Then _SearchSpec.EvalDueDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.LastCheckDateStart = getMMDDYYYYDateFromDate(dtpLastCheckDateStart.DateOnScreen)
        _SearchSpec.LastCheckDateEnd = getMMDDYYYYDateFromDate(dtpLastCheckDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.LastCheckDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.LastCheckDateEnd)) = True) Then _SearchSpec.LastCheckDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.SeniorityDateStart = getMMDDYYYYDateFromDate(dtpSeniorityDateStart.DateOnScreen)
        _SearchSpec.SeniorityDateEnd = getMMDDYYYYDateFromDate(dtpSeniorityDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.SeniorityDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.SeniorityDateEnd)) = True) Then _SearchSpec.SeniorityDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.PSenirotyDateStart = getMMDDYYYYDateFromDate(dtpPSeniorityDateStart.DateOnScreen)
        _SearchSpec.PSeniorityDateEnd = getMMDDYYYYDateFromDate(dtpPSeniorityDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.PSenirotyDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.PSeniorityDateEnd)) = True) Then _SearchSpec.PSeniorityDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.MiscDateStart = getMMDDYYYYDateFromDate(dtpMiscDateStart.DateOnScreen)
        _SearchSpec.MiscDateEnd = getMMDDYYYYDateFromDate(dtpMiscDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.MiscDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.MiscDateEnd)) = True) Then _SearchSpec.MiscDateEnd = getMMDDYYYYDateFromDate("12/31/2999")

        _SearchSpec.BirthDateStart = getMMDDYYYYDateFromDate(dtpBirthDateStart.DateOnScreen)
        _SearchSpec.BirthDateEnd = getMMDDYYYYDateFromDate(dtpBirthDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.BirthDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.BirthDateEnd)) = True) Then _SearchSpec.BirthDateEnd = getMMDDYYYYDateFromDate("12/31/2999")
        ' Month-day ranges come from masked text with no year. A filled start with a blank end
        ' defaults the end to the literal "12/31" without date conversion, so a start of 06/01
        ' alone covers 06/01 through 12/31.
        _SearchSpec.BirthDateMDStart = ExtractMMDDValueFromMask(mskBirthDateMDStart.Text)
        _SearchSpec.BirthDateMDEnd = ExtractMMDDValueFromMask(mskBirthDateMDEnd.Text)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.BirthDateMDStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.BirthDateMDEnd)) = True) Then _SearchSpec.BirthDateMDEnd = "12/31"

        _SearchSpec.LongBaseDateStart = getMMDDYYYYDateFromDate(dtpLongBaseDateStart.DateOnScreen)
        _SearchSpec.LongBaseDateEnd = getMMDDYYYYDateFromDate(dtpLongBaseDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.LongBaseDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.LongBaseDateEnd)) = True) Then _SearchSpec.LongBaseDateEnd = getMMDDYYYYDateFromDate("12/31/2999")
        ' Each base date has both a full-date range and a month-day range. The two are filled and
        ' defaulted separately, so either one can be set without the other.
        _SearchSpec.LongBaseDateMDStart = ExtractMMDDValueFromMask(mskLongBaseDateMDStart.Text)
        _SearchSpec.LongBaseDateMDEnd = ExtractMMDDValueFromMask(mskLongBaseDateMDEnd.Text)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.LongBaseDateMDStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.LongBaseDateMDEnd)) = True) Then _SearchSpec.LongBaseDateMDEnd = "12/31"

        _SearchSpec.AnniversaryBaseDateStart = getMMDDYYYYDateFromDate(dtpAnnBaseDateStart.DateOnScreen)
        _SearchSpec.AnniversaryBaseDateEnd = getMMDDYYYYDateFromDate(dtpAnnBaseDateEnd.DateOnScreen)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.AnniversaryBaseDateStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.AnniversaryBaseDateEnd)) = True) Then _SearchSpec.AnniversaryBaseDateEnd = getMMDDYYYYDateFromDate("12/31/2999")
        _SearchSpec.AnniversaryBaseDateMDStart = ExtractMMDDValueFromMask(mskAnnBaseDateMDStart.Text)
        _SearchSpec.AnniversaryBaseDateMDEnd = ExtractMMDDValueFromMask(mskAnnBaseDateMDEnd.Text)
        If (String.IsNullOrEmpty(Trim(_SearchSpec.AnniversaryBaseDateMDStart)) = False AndAlso String.IsNullOrEmpty(Trim(_SearchSpec.AnniversaryBaseDateMDEnd)) = True) Then _SearchSpec.AnniversaryBaseDateMDEnd = "12/31"

        ' The pay, control-group, retirement and bank-type filters take combo tags like the
        ' earlier lists. The bank ABA number is copied as typed, without trimming.
        _SearchSpec.PayLocation = cmbPayLocation.ListItemTag(cmbPayLocation.SelectedIndex).ToString
        _SearchSpec.PayCode = cmbPayCode.ListItemTag(cmbPayCode.SelectedIndex).ToString
        _SearchSpec.ControlGroup = cmbControlGroup.ListItemTag(cmbControlGroup.SelectedIndex).ToString
        _SearchSpec.RetirementSystem = cmbRetirementSystem.ListItemTag(cmbRetirementSystem.SelectedIndex).ToString
        _SearchSpec.BankTRType = cmbBankTransactionType.ListItemTag(cmbBankTransactionType.SelectedIndex).ToString
        _SearchSpec.BankABANumber = txtBankABANumber.Text
        ' Tax authorities are numbered 1 to 5 in the order federal, state, county, city and local,
        ' and each uses the same four fields. The status text is copied untrimmed, while both ends
        ' of the exemption range are trimmed.
        _SearchSpec.TaxAuthorityStatusCode_1 = txtFederalStatus.Text
        _SearchSpec.TaxAuthorityExemptionStartCode_1 = Trim(mskFederalExemptionRangeFrom.Text)
        _SearchSpec.TaxAuthorityExemptionEndCode_1 = Trim(mskFederalExemptionRangeTo.Text)
        ' The exempt choice for each authority is the selected combo item's tag, read the same way
        ' as the other list filters.
        _SearchSpec.taxAuthorityExemptionExempCode_1 = cmbFederalExempt.ListItemTag(cmbFederalExempt.SelectedIndex).ToString
        _SearchSpec.TaxAuthorityStatusCode_2 = txtStateStatus.Text
        _SearchSpec.TaxAuthorityExemptionStartCode_2 = Trim(mskStateExemptionRangeFrom.Text)
        _SearchSpec.TaxAuthorityExemptionEndCode_2 = Trim(mskStateExemptionRangeTo.Text)
        _SearchSpec.taxAuthorityExemptionExempCode_2 = cmbStateExempt.ListItemTag(cmbStateExempt.SelectedIndex).ToString
        _SearchSpec.TaxAuthorityStatusCode_3 = txtCountyStatus.Text
        _SearchSpec.TaxAuthorityExemptionStartCode_3 = Trim(mskCountyExemptionRangeFrom.Text)
        _SearchSpec.TaxAuthorityExemptionEndCode_3 = Trim(mskCountyExemptionRangeTo.Text)
        _SearchSpec.taxAuthorityExemptionExempCode_3 = cmbCountyExempt.ListItemTag(cmbCountyExempt.SelectedIndex).ToString
        _SearchSpec.TaxAuthorityStatusCode_4 = txtCityStatus.Text
        _SearchSpec.TaxAuthorityExemptionStartCode_4 = Trim(mskCityExemptionRangeFrom.Text)
        _SearchSpec.TaxAuthorityExemptionEndCode_4 = Trim(mskCityExemptionRangeTo.Text)
        _SearchSpec.taxAuthorityExemptionExempCode_4 = cmbCityExempt.ListItemTag(cmbCityExempt.SelectedIndex).ToString
        _SearchSpec.TaxAuthorityStatusCode_5 = txtLocalStatus.Text
        _SearchSpec.TaxAuthorityExemptionStartCode_5 = Trim(mskLocalExemptionRangeFrom.Text)
        _SearchSpec.TaxAuthorityExemptionEndCode_5 = Trim(mskLocalExemptionRangeTo.Text)
        _SearchSpec.taxAuthorityExemptionExempCode_5 = cmbLocalExempt.ListItemTag(cmbLocalExempt.SelectedIndex).ToString

    End Sub

#End Region

End Class
