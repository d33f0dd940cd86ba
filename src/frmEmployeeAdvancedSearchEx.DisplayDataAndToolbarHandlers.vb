' Moves a saved employee search specification into this form's controls and handles the toolbar
' and menu commands for sorting, searching, clearing, saving and deleting. DisplayDataEx stores
' the incoming object in SearchSpec and then fills the text boxes, operator combos, multi-value
' controls and date pickers through SelectByListItemTag, TryToSelectDate and TryToSelectMD. A
' sort-mode change reads the current controls back into SearchSpec, reloads the drop-downs and
' masterfile lists in the new order, then redisplays SearchSpec so the user's choices survive the
' reload. PerformSearch validates the criteria, hides the form, gathers the spec and hands it to
' the main form.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELNEZA.Employee
Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region " Declarations "

    ' This handles the closing of the true proper form

#Region " Events "

#End Region

#End Region

#Region " Properties "



#End Region

#Region " Methods "

    ''' <summary>
    ''' Selects the first combo item whose tag, as a string, equals the given tag as a string. If
    ''' nothing matches, intIndex stays 0, so the first item is selected. For example, tag "CA"
    ''' against items tagged Nothing, "AZ" and "CA" selects index 2. It returns without changing
    ''' anything when the combo is Nothing, the combo is empty or the tag is Nothing.
    ''' </summary>
    Private Sub SelectByListItemTag(ByVal theCombo As TELTANORComboBox, _
                                    ByVal theListItemTag As Object)

        If theCombo Is Nothing Then Exit Sub
        If theCombo.Items.Count = 0 Then
            Exit Sub
        End If
        If theListItemTag Is Nothing Then
            Exit Sub
        End If

        Dim intIndex As Integer = 0
        For X As Integer = 0 To theCombo.Items.Count - 1
            If theListItemTag Is Nothing Then
                If theCombo.ListItemTag(X) Is Nothing Then
                    intIndex = X
                    Exit For
                End If
            Else
                ' Items with no tag are skipped so that ToString is never called on Nothing.
                If Not theCombo.ListItemTag(X) Is Nothing Then
                    ' Comparing string forms lets tags of different types match, such as the
                    ' integer 5 and the string "5".
                    If theCombo.ListItemTag(X).ToString = theListItemTag.ToString Then
                        intIndex = X
                        Exit For
                    End If
                End If
            End If
        Next X

        ' Any exception raised while setting the index is swallowed, so the combo keeps whatever
        ' selection it had.
        Try
            theCombo.SelectedIndex = intIndex
        Catch ex As Exception
            'do nothing
        End Try

    End Sub

#Region " IDataForm Implementations "

    '''' <summary>
    '''' Displays information held in a data object into this form
    '''' </summary>
    '''' <param name="data">A data object containing information to display 
    '''' to this form</param>
    '''' <remarks>Assign the contents of the data parameter to the SearchSpec
    '''' variable and display those values to the user.</remarks>
    Public Sub DisplayDataEx(ByVal data As Object, ByVal dontChangeDistrict As Boolean)

        ' Each failing statement is skipped and execution continues with the next one. One bad
        ' value, such as an out-of-range operator index, therefore leaves that control unchanged
        ' but still lets every later control be filled.
        On Error Resume Next

        'If we passed the wrong type, exit
        If data.GetType IsNot GetType(EMPLOYEE_SEARCH_SPEC_EX) Then
            ' The check needs the exact type, so an object of any other type leaves the form
            ' untouched.
            Exit Sub
        End If

        ' The spec is kept in SearchSpec because HandleSortModeChange redisplays it later and the
        ' search routines read it back.
        SearchSpec = DirectCast(data, EMPLOYEE_SEARCH_SPEC_EX)

        With SearchSpec

            'Select the simple controls
            txtName.Text = .Value
            ' When dontChangeDistrict is True, the district combo keeps its current selection
            ' while every other field is overwritten.
            If dontChangeDistrict = False Then
                SelectByListItemTag(cmbDistrict, .District)
            End If
            txtStreetAddress.Text = Trim$(.EmplStreetAddress)
            txtCity.Text = Trim$(.EmplCity)
            txtZIP.Text = Trim$(.EmplZip)

            ' The work phone is built from the trimmed area code, extension and number, and the
            ' PHONENUMBER text goes into the masked box. The extension is also shown on its own in
            ' mskExtensionWork.
            Dim objPhoneNumber As New PHONENUMBER()
            objPhoneNumber.AreaCode = Trim$(.EmplWorkAreaCode)
            objPhoneNumber.Extension = Trim$(.EmplWorkExtension)
            objPhoneNumber.Number = Trim$(.EmplWorkPhoneNumber)
            mskPhoneWork.Text = objPhoneNumber.ToString
            mskExtensionWork.Text = Trim$(.EmplWorkExtension)

            ' Stored operator values are used directly as combo positions, so they must lie within
            ' the operator combo's item range.
            cmbEmpTypeOP.SelectedIndex = .EmpTypeOperator
            ucEmpType.SetValues(.EmpTypes)

            cmbJobCodeOP.SelectedIndex = .JobCodeOperator
            ucJobCode.SetValues(.JobCodes)

            cmbRepCodeOP.SelectedIndex = .RepCodeOperator
            ucRepCode.SetValues(.RepCodes)

            cmbLeaveGrpOP.SelectedIndex = .LGOperator
            ucLeaveGrp.SetValues(.LGCodes)

            ' The termination flag and gender are turned into strings before matching, because
            ' SelectByListItemTag compares the string forms of tags.
            SelectByListItemTag(cmbTerminated, TermFlagToString(.TermFlag))

            SelectByListItemTag(cmbGender, GenderInfoToString(.Gender))

            SelectByListItemTag(cmbState, .EmplState)

            ' The same phone object is reused for the home phone. Here the extension is set to
            ' four spaces, and the area code and number are not trimmed, unlike the work phone.
            objPhoneNumber.AreaCode = .EmplHomeAreaCode
            objPhoneNumber.Extension = Space(4)
            objPhoneNumber.Number = .EmplPhoneNumber
            mskHomePhone.Text = objPhoneNumber.ToString

            cmbEthnicCodeOP.SelectedIndex = .EthnicOperator
            ucEthnicCode.SetValues(.EthnicCodes)
            cmbRaceEthnicOP.SelectedIndex = .RaceEthnicOperator
            ucRaceEthnic.SetValues(.RaceEthnicCodes)
            cmbRaceOP.SelectedIndex = .RaceOperator
            ucRace.SetValues(.RaceCodes)

            cmbWorkLocOP.SelectedIndex = .WorkLocOperator
            ucWorkLocation.SetValues(.WorkLocations)

            cmbJobCatOP.SelectedIndex = .JobCatOperator
            ucJobCategory.SetValues(.JobCats)

            cmbBargainingUnitOP.SelectedIndex = .BUOperator
            ucBargainingUnit.SetValues(.BU)

            cmbTerminationReasonOP.SelectedIndex = .TermOperator
            ucTerminationReason.SetValues(.TermCodes)

            TryToSelectDate(dtpHireDateStart, .HireDateStart)
            TryToSelectDate(dtpHireDateEnd, .HireDateEnd)
            TryToSelectDate(dtpOriginalHireDateStart, .OrigDateStart)
            TryToSelectDate(dtpOriginalHireDateEnd, .OrigDateEnd)
            TryToSelectDate(dtpRehireDateStart, .RehireDateStart)
            TryToSelectDate(dtpRehireDateEnd, .RehireDateEnd)
            TryToSelectDate(dtpTerminationDateStart, .TerminationDateStart)
            TryToSelectDate(dtpTerminationDateEnd, .TerminationDateEnd)
            TryToSelectDate(dtpTBExpirationDateStart, .TBExpirationDateStart)
            TryToSelectDate(dtpTBExpirationDateEnd, .TBExpirationDateEnd)
            TryToSelectDate(dtpFingerprintDateStart, .FingerPrintDateStart)
            TryToSelectDate(dtpFingerprintDateEnd, .FingerPrintDateEnd)
            TryToSelectDate(dtpEvaluationDueDateStart, .EvalDueDateStart)
            TryToSelectDate(dtpEvaluationDueDateEnd, .EvalDueDateEnd)
            TryToSelectDate(dtpLastCheckDateStart, .LastCheckDateStart)
            TryToSelectDate(dtpLastCheckDateEnd, .LastCheckDateEnd)
            TryToSelectDate(dtpSeniorityDateStart, .SeniorityDateStart)
            TryToSelectDate(dtpSeniorityDateEnd, .SeniorityDateEnd)
            TryToSelectDate(dtpPSeniorityDateStart, .PSenirotyDateStart)
            TryToSelectDate(dtpPSeniorityDateEnd, .PSeniorityDateEnd)
            TryToSelectDate(dtpMiscDateStart, .MiscDateStart)
            TryToSelectDate(dtpMiscDateEnd, .MiscDateEnd)
            TryToSelectDate(dtpBirthDateStart, .BirthDateStart)
            TryToSelectDate(dtpBirthDateEnd, .BirthDateEnd)
            ' Month/day criteria are held as text and shown in masked boxes through TryToSelectMD
            ' rather than in date pickers.
            TryToSelectMD(mskBirthDateMDStart, .BirthDateMDStart)
            TryToSelectMD(mskBirthDateMDEnd, .BirthDateMDEnd)
            TryToSelectDate(dtpLongBaseDateStart, .LongBaseDateStart)
            TryToSelectDate(dtpLongBaseDateEnd, .LongBaseDateEnd)
            TryToSelectMD(mskLongBaseDateMDStart, .LongBaseDateMDStart)
            TryToSelectMD(mskLongBaseDateMDEnd, .LongBaseDateMDEnd)
            TryToSelectDate(dtpAnnBaseDateStart, .AnniversaryBaseDateStart)
            TryToSelectDate(dtpAnnBaseDateEnd, .AnniversaryBaseDateEnd)
            TryToSelectMD(mskAnnBaseDateMDStart, .AnniversaryBaseDateMDStart)
            TryToSelectMD(mskAnnBaseDateMDEnd, .AnniversaryBaseDateMDEnd)

            cmbPayLocOP.SelectedIndex = .PayLocOperator
            ucPayLocation.SetValues(.PayLocs)

            cmbPayCodeOP.SelectedIndex = .PayCodeOperator
            ucPayCode.SetValues(.PayCodes)

            cmbControlGrpOP.SelectedIndex = .CtrlGroupOperator
            ucControlGroup.SetValues(.CtrlGroups)

            cmbRetSysOP.SelectedIndex = .RetSysOperator
            ucRetSys.SetValues(.RetSys)

            cmbBankTRTypeOP.SelectedIndex = .BankTROperator
            ucBankTRType.SetValues(.BankTRCodes)

            cmbWorkCalendarOP.SelectedIndex = .WorkCalendarOperator
            ucWorkCalendar.SetValues(.WorkCalendars)

            cmbSalaryScheduleOP.SelectedIndex = .SalaryScheduleOperator
            ucSalarySchedule.SetValues(.SalarySchedules)

            cmbPayScheduleOP.SelectedIndex = .PayScheduleOperator
            ucPaySchedule.SetValues(.PaySchedules)

            cmbStatDedProfileOP.SelectedIndex = .StatDedOperator
            ucStatDedProfile.SetValues(.StatDeds)

            cmbDPOOP.SelectedIndex = .DPOFlagOperator
            ucDPO.SetValues(.DPOFlags)

            txtBankABANumber.Text = Trim$(.BankABANumber)

            ' The spec holds a single pay name, but SetValues takes an array, so the name is
            ' wrapped in a one-element array.
            Dim strPayNames(0) As String
            strPayNames(0) = .PayNameForPayrollSelect
            ucPayName.SetValues(strPayNames)
            txtFY.Text = .FYForPayrollSelect
            TryToSelectDate(qdtDatePaid, .DatePaidForPayrollSelect)

            'Status codes, start and end
            txtFederalStatus.Text = Trim$(.TaxAuthorityStatusCode_1)
            ' The five numbered tax-authority fields map in order to federal, state, county, city
            ' and local. The exemption range codes are assigned untrimmed, while the status codes
            ' are trimmed.
            mskFederalExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_1
            mskFederalExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_1
            SelectByListItemTag(cmbFederalExempt, .taxAuthorityExemptionExempCode_1)

            txtStateStatus.Text = Trim$(.TaxAuthorityStatusCode_2)
            mskStateExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_2
            mskStateExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_2
            SelectByListItemTag(cmbStateExempt, .taxAuthorityExemptionExempCode_2)

            txtCountyStatus.Text = Trim$(.TaxAuthorityStatusCode_3)
            mskCountyExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_3
            mskCountyExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_3
            SelectByListItemTag(cmbCountyExempt, .taxAuthorityExemptionExempCode_3)

            txtCityStatus.Text = Trim$(.TaxAuthorityStatusCode_4)
            mskCityExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_4
            mskCityExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_4
            SelectByListItemTag(cmbCityExempt, .taxAuthorityExemptionExempCode_4)

            txtLocalStatus.Text = Trim$(.TaxAuthorityStatusCode_5)
            mskLocalExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_5
            mskLocalExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_5
            SelectByListItemTag(cmbLocalExempt, .taxAuthorityExemptionExempCode_5)

        End With

    End Sub

    ''' <summary>
    ''' Displays information held in a data object into this form, changing the district too
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Public Sub DisplayData(ByVal data As Object)
        ' Passing False means this overload always updates the district as well.
        DisplayDataEx(data, False)
    End Sub

    ''' <summary>
    ''' Displays module's information to the form
    ''' </summary>
    Public Sub DisplayData() Implements TELTANORSystem.TELTANORNetBase.IDataForm.DisplayData
        ' The interface version passes Nothing as the data object rather than the stored
        ' SearchSpec.
        DisplayData(Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Expects text of the form month/day. When splitting on "/" gives exactly two non-empty parts,
    ''' each part is fixed to two characters using '0' and the two are joined into the masked box.
    ''' For example, "3/7" splits into "3" and "7" before fixing. Any other shape clears the box.
    ''' </summary>
    Private Sub TryToSelectMD(ByVal theMaskedTB As System.Windows.Forms.MaskedTextBox, ByVal theMDValue As String)

        If theMDValue Is Nothing Then
            theMaskedTB.Clear()
            Exit Sub
        End If

        Dim strPortions() As String = Split(theMDValue, "/")
        If strPortions Is Nothing Then
            theMaskedTB.Clear()
            Exit Sub
        End If

        ' UBound of 1 means exactly two parts, that is exactly one slash. "12/25/2000" gives
        ' UBound 2 and clears the box, and "1225" gives UBound 0 and also clears it.
        If UBound(strPortions) = 1 Then
            'Attempt to parse.
            If String.IsNullOrEmpty(strPortions(0)) = False AndAlso String.IsNullOrEmpty(strPortions(1)) = False Then
                Dim strMonth As String = CoreRoutines.GetFixedLengthString(strPortions(0), 2, "0"c, False)
                Dim strDay As String = CoreRoutines.GetFixedLengthString(strPortions(1), 2, "0"c, False)
                Dim strMD As String = strMonth & strDay
                theMaskedTB.Text = strMD
            Else
                theMaskedTB.Clear()
                Exit Sub
            End If
        Else
            theMaskedTB.Clear()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A string that IsDate accepts is converted with CDate and assigned to the picker. Empty,
    ''' Nothing or unparsable text clears the picker, so a missing date shows as blank rather than
    ''' as a default date.
    ''' </summary>
    Private Sub TryToSelectDate(ByVal theDatePicker As TELTANORDateTimePicker, _
                                ByVal theDateString As String)

        If IsDate(theDateString) Then
            theDatePicker.Value = CDate(theDateString)
        Else
            theDatePicker.ClearDate()
        End If

    End Sub

    ''' <summary>
    ''' Handles the common routines related to sorting the contents of the search parameter
    ''' masterfiles.
    ''' </summary>
    ''' <param name="theSortMode"></param>
    ''' <remarks></remarks>
    Private Sub HandleSortModeChange(ByVal theSortMode As MasterfileSortMode)

        ' The form stays disabled while the lists reload, so the user cannot edit controls that
        ' are being rebuilt.
        Me.Enabled = False

        'Sort the masterfile data and redisplay
        DisplayMessage("Sorting selection data. Please wait...")
        ' SortMode must be set before the reload below so that the masterfile lists come back in
        ' the new order.
        SortMode = theSortMode

        ' The current control values are captured into SearchSpec first, because reloading the
        ' drop-downs and masterfile lists discards the selections. DisplayData(SearchSpec) then
        ' restores them, so this order must be kept.
        GetDataEx(Nothing)

        LoadHardCodedDropDowns()
        LoadMasterFileDataEx(False, False, True)
        ClearMessage()

        ' Redisplaying through DisplayData also reselects the district from SearchSpec.
        DisplayData(SearchSpec)

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Sort the masterfiles by name
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbSortByName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSortByName.Click, tsmSortByName.Click

        ' Choosing the mode that is already active does nothing, which avoids a needless reload of
        ' every list.
        If Me.SortMode = MasterfileSortMode.ByName Then Exit Sub
        HandleSortModeChange(MasterfileSortMode.ByName)

    End Sub

    ''' <summary>
    ''' Sort the masterfiles by code
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbSortByCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSortByCode.Click, tsmSortByCode.Click

        ' As with sort by name, a click on the current mode is ignored.
        If Me.SortMode = MasterfileSortMode.ByCode Then Exit Sub
        HandleSortModeChange(MasterfileSortMode.ByCode)

    End Sub

    ''' <summary>
    ''' Performs the search
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbPerformSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPerformSearch.Click, tsmPerformSearch.Click
        PerformSearch()
    End Sub

    ''' <summary>
    ''' Resets the complete-close flag once the form is shown.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEmployeeAdvancedSearchEx_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clearing this flag on every show means each new display of the form starts with the flag
        ' reset.
        _CloseFormCompletely = False
    End Sub

    ''' <summary>
    ''' Gets the search spec from this form, notifies the main form, and hides this form
    ''' </summary>
    ''' <remarks>Hiding this form will allow faster consecutive search operations</remarks>
    Private Sub PerformSearch()

        'Validate the selection criteria
        If ValidateData() = False Then Exit Sub

        'Get search specs and execute the search routine
        'on the main form
        Me.Hide()
        ' The spec is gathered only after validation succeeds. The main form then receives both
        ' this form and the filled SearchSpec, so the search runs on the main form while this form
        ' stays hidden for reuse.
        GetData(Nothing)
        EntryPoint._mainForm.Activate()
        EntryPoint._mainForm.InvokeSearch(Me, Me.SearchSpec)

    End Sub

#Region " Toolstrip and main menu "

    ''' <summary>
    ''' Clears the contents of this Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbClearFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClearFields.Click, tsmClearFields.Click
        ' The toolbar button and the menu item share this handler, as they do for the other
        ' commands here.
        ClearForm()
    End Sub

    ''' <summary>
    ''' Saves the contents of this Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbSaveSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveSettings.Click, tsmSaveSettings.Click
        ' Saving goes through SaveData with no data object, so SaveData works from the form's own
        ' state.
        SaveData(Nothing)
    End Sub

    ''' <summary>
    ''' Deletes the settings for this user
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbDeleteSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDeleteSettings.Click, tsmDeleteSettings.Click
        ' Deleting likewise passes no data object to DeleteData.
        DeleteData(Nothing)
    End Sub

    Private Sub tabSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSearch.SelectedIndexChanged
        Try
            ' Sorting is enabled only when a tab other than index 1 is selected. Tab 0 gives True,
            ' while tab 1 or no selection (index -1) gives False, and the result is applied to
            ' both the toolbar buttons and the menu items.
            Dim boolEnabled As Boolean = Not (Me.tabSearch.SelectedIndex = 1 OrElse Me.tabSearch.SelectedIndex < 0)
            Me.tsbSortByCode.Enabled = boolEnabled
            Me.tsbSortByName.Enabled = boolEnabled
            Me.tsmSortByCode.Enabled = boolEnabled
            Me.tsmSortByName.Enabled = boolEnabled
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

End Class
