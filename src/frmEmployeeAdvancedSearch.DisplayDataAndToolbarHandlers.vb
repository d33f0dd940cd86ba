' Fills the advanced employee search form from a stored search spec and handles its toolbar and
' menu commands. DisplayData checks the object's type, keeps it in _SearchSpec, then pushes each
' field into text boxes, masked boxes, combo boxes, date pickers and month/day masks through small
' helpers that clear or default a control when a value cannot be shown. A sort change reloads
' every dropdown in the new order and then redisplays _SearchSpec, so the selections survive the
' reload. A search validates first, hides the form, runs GetData, and then hands _SearchSpec to
' the main form.
Imports TELTANORSystem.GUI.Forms.EnumHelper
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants
Imports TELTANORSystem.ConstantsAndStructures.EmployeeStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetDatabases.DataBaseUtilities
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmEmployeeAdvancedSearch
  Inherits System.Windows.Forms.Form
  Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region " Private Structures "

  ''' <summary>
  ''' Fixed-width job code record read by FromString: characters 0–1 are the district, 2–7 the job
  ''' code, 8–37 the name and 38–45 the abbreviation, 46 characters in all.
  ''' </summary>
  Friend Structure JobCodeResponse
    Public DistrictCode As String
    Public JobCode As String
    Public JobCodeName As String
    Public JobCodeAbbrev As String

    Public Shared Function FromString(theString As String) As JobCodeResponse

      Dim aResp As New JobCodeResponse

      ' Each field is parsed on its own. A short input makes Substring throw, and that field alone
      ' falls back to blanks of its full width. For example, a 10-character string yields the
      ' district and job code, while the name becomes 30 spaces and the abbreviation 8 spaces. A
      ' Nothing input throws in every block, so all four fields come back blank.
      Try
        aResp.DistrictCode = theString.Substring(0, 2)
      Catch ex As Exception
        aResp.DistrictCode = Space(2)
      End Try

      Try
        aResp.JobCode = theString.Substring(2, 6)
      Catch ex As Exception
        aResp.JobCode = Space(6)
      End Try

      Try
        aResp.JobCodeName = theString.Substring(8, 30)
      Catch ex As Exception
        aResp.JobCodeName = Space(30)
      End Try

      Try
        aResp.JobCodeAbbrev = theString.Substring(38, 8)
      Catch ex As Exception
        aResp.JobCodeAbbrev = Space(8)
      End Try


      Return aResp

    End Function

  End Structure

  ''' <summary>
  ''' Builds the 8-character request key whose layout matches the first eight characters of
  ''' JobCodeResponse.
  ''' </summary>
  Friend Structure JobCodeRequest
    Public DistrictCode As String
    Public JobCode As String

    Public Overrides Function ToString() As String

      Dim aStr As New StringBuilder

      With aStr
        ' The district is requested as a 2-character field filled with '0'. The job code that
        ' follows is a 6-character field filled with spaces.
        .Append(GetFixedLengthString(Me.DistrictCode, 2, "0"c, False))
        .Append(GetFixedLengthString(Me.JobCode, 6, CChar(Space(1)), False))
      End With

      Return aStr.ToString

    End Function

  End Structure

#End Region

#Region " Private Enumerations "
  ''' <summary>
  ''' Decides whether dropdowns are loaded in code order or name order. Only HandleSortModeChange
  ''' assigns _sortMode.
  ''' </summary>
  Private Enum SortMode
    ByCode
    ByName
  End Enum
#End Region

#Region " Private Member Variables "
  ' Holds the employee search specifications.

  ' This variable will cause the form to close with the PARENT.

#End Region

#Region " Public Methods "

#Region " TELTANORNetBase.IDataForm Interface Members "

    ''' <summary>
    ''' Interface member. The overloads that take a data object do the display work.
    ''' </summary>
    Public Sub DisplayData() Implements IDataForm.DisplayData
    End Sub

    ''' <summary>
    ''' Searches the list linearly, comparing each tag's ToString with the wanted value's ToString,
    ''' and the first match wins. If nothing matches, index 0 is selected, so a value missing from
    ''' the list shows the first item instead of keeping the old selection. A Nothing or empty combo
    ''' returns without change, and a failed selection is ignored.
    ''' </summary>
    Private Sub SelectByListItemTag(theCombo As TELTANORComboBox, theListItemTag As Object)

      If theCombo Is Nothing Then Exit Sub
      If theCombo.ListCount = 0 Then Exit Sub

      Dim aMatchIdx As Integer = 0

      Dim idx As Integer
      For idx = 0 To theCombo.ListCount - 1
        If theCombo.ListItemTag(idx).ToString = theListItemTag.ToString Then
          aMatchIdx = idx
          Exit For
        End If
      Next

      Try
        theCombo.SelectedIndex = aMatchIdx
      Catch ex As Exception
      End Try

    End Sub

  ''' <summary>
  ''' Only an exact EMPLOYEE_SEARCH_SPEC is accepted, and any other type leaves the form untouched.
  ''' Passing True for dontChangeDistrict keeps the current district selection, along with whatever
  ''' district filtering the lists already reflect.
  ''' </summary>
  Public Sub DisplayData(ByVal data As Object, ByVal dontChangeDistrict As Boolean)

    ' Make sure the data object to display is of the proper type.
    If data.GetType IsNot GetType(Employee.EMPLOYEE_SEARCH_SPEC) Then Exit Sub
    ' Save a copy of the object being displayed.
    _SearchSpec = CType(data, Employee.EMPLOYEE_SEARCH_SPEC)

    ' Display the string criteria for the search fields.
    With _SearchSpec
      ' The name is shown as stored, while most other text fields are trimmed.
      txtName.Text = .Value
      If Not dontChangeDistrict Then
        SelectByListItemTag(qcbDistricts, .District)
      End If
      txtStreetAddress.Text = Trim(.EmplStreetAddress)
      txtCity.Text = Trim(.EmplCity)
      txtZIP.Text = Trim(.EmplZip)
      ' One PHONENUMBER is filled for the work phone and then reused for the home phone further
      ' down.
      Dim aPhoneNumber As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.PHONENUMBER
      With aPhoneNumber
        .AreaCode = Trim(_SearchSpec.EmplWorkAreaCode)
        .Extension = Trim(_SearchSpec.EmplWorkExtension)
        .Number = Trim(_SearchSpec.EmplWorkPhoneNumber)
      End With
      Try
        mskPhoneWork.Text = aPhoneNumber.ToString
      Catch ex As Exception
        ' Just continue execution if the phone number string's format is invalid.
      End Try
      ' The work extension also goes into its own masked box, separate from the formatted phone
      ' text.
      mskExtensionWork.Text = Trim(_SearchSpec.EmplWorkExtension)
      SelectByListItemTag(cmbEmpType, .EmpType)
      SelectByListItemTag(cmbJobCode, .JobCode)
      SelectByListItemTag(cmbReportCode, .ReportCode)
      SelectByListItemTag(cmbLeaveGroup, .LeaveGroup)
      ' The flag and gender values are turned into strings first, because combo tags are matched
      ' by their string form.
      SelectByListItemTag(cmbTerminated, Employee.TermFlagToString(.TermFlag))
      SelectByListItemTag(cmbGender, GenderInfoToString(.Gender))
      SelectByListItemTag(cmbState, .EmplState)
      ' The home phone reuses the structure with the extension forced to four spaces, and its
      ' parts are not trimmed.
      With aPhoneNumber
        .AreaCode = _SearchSpec.EmplHomeAreaCode
        .Extension = Space(4)
        .Number = _SearchSpec.EmplPhoneNumber
      End With
      Try
        mskHomePhone.Text = aPhoneNumber.ToString
      Catch ex As Exception
        ' Just continue execution if the phone number string's format is invalid.
      End Try

      SelectByListItemTag(cmbEthnicCode, .EthnicCode)
      SelectByListItemTag(cmbWorkLocation, .WorkLocation)
      SelectByListItemTag(cmbJobCategory, .JobCategory)
      SelectByListItemTag(cmbBargainingUnit, .BargainingUnit)
      SelectByListItemTag(cmbTerminationReason, .TerminationReasonCode)

      ' Each start/end pair goes through TryToSelectDate, so a blank or unparsable date in the
      ' spec clears the picker instead of leaving an old value.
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

      ' Month/day-only ranges use masked boxes, not pickers, because they have no year.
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

      SelectByListItemTag(cmbPayLocation, .PayLocation)
      SelectByListItemTag(cmbPayCode, .PayCode)
      SelectByListItemTag(cmbControlGroup, .ControlGroup)
      SelectByListItemTag(cmbRetirementSystem, .RetirementSystem)
      SelectByListItemTag(cmbBankTransactionType, .BankTRType)

      txtBankABANumber.Text = Trim(.BankABANumber)

      ' The five tax authorities, suffixes _1 to _5 (federal, state, county, city, local), follow
      ' the same pattern. The status is trimmed, the exemption range codes go in untrimmed, and
      ' the exempt flag is matched by tag.
      txtFederalStatus.Text = Trim(.TaxAuthorityStatusCode_1)
      mskFederalExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_1
      mskFederalExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_1
      SelectByListItemTag(cmbFederalExempt, .taxAuthorityExemptionExempCode_1)

      txtStateStatus.Text = Trim(.TaxAuthorityStatusCode_2)
      mskStateExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_2
      mskStateExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_2
      SelectByListItemTag(cmbStateExempt, .taxAuthorityExemptionExempCode_2)

      txtCountyStatus.Text = Trim(.TaxAuthorityStatusCode_3)
      mskCountyExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_3
      mskCountyExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_3
      SelectByListItemTag(cmbCountyExempt, .taxAuthorityExemptionExempCode_3)

      txtCityStatus.Text = Trim(.TaxAuthorityStatusCode_4)
      mskCityExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_4
      mskCityExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_4
      SelectByListItemTag(cmbCityExempt, .taxAuthorityExemptionExempCode_4)

      txtLocalStatus.Text = Trim(.TaxAuthorityStatusCode_5)
      mskLocalExemptionRangeFrom.Text = .TaxAuthorityExemptionStartCode_5
      mskLocalExemptionRangeTo.Text = .TaxAuthorityExemptionEndCode_5
      SelectByListItemTag(cmbLocalExempt, .taxAuthorityExemptionExempCode_5)

    End With

  End Sub ' END PUBLIC SUB IDataForm.DisplayData()

  ''' <summary>
  ''' Used by HandleSortModeChange and other single-argument callers. It always allows the district
  ''' combo to be reset from the spec.
  ''' </summary>
  Public Sub DisplayData(ByVal data As Object)
    DisplayData(data, False)
  End Sub ' END PUBLIC SUB IDataForm.DisplayData(ByVal data As Object))
  ''' <summary>
  ''' Expects "M/D". Splitting on "/" must give exactly two non-empty parts, and each part is
  ''' widened to two characters with '0'. For example, "3/7" becomes "0307" and "12/25" becomes
  ''' "1225". Anything else, such as "3/7/2020" (UBound 2) or Nothing, clears the box.
  ''' </summary>
  Private Sub TryToSelectMD(theMaskedTB As System.Windows.Forms.MaskedTextBox, theMDValue As String)
    If theMDValue Is Nothing Then
      theMaskedTB.Clear()
      Exit Sub
    End If
    Dim aMDComp() As String
    aMDComp = Strings.Split(theMDValue, "/")
    If aMDComp Is Nothing Then
      theMaskedTB.Clear()
      Exit Sub
    End If
    Select Case UBound(aMDComp)
      Case 1
        If Not String.IsNullOrEmpty(aMDComp(0)) AndAlso Not String.IsNullOrEmpty(aMDComp(1)) Then
          Dim aMD As String
          Dim aMStr As String = GetFixedLengthString(aMDComp(0), 2, "0"c, False)
          Dim aDStr As String = GetFixedLengthString(aMDComp(1), 2, "0"c, False)
          aMD = aMStr & aDStr
          theMaskedTB.Text = aMD
        Else
          theMaskedTB.Clear()
          Exit Sub
        End If
      Case Else
        theMaskedTB.Clear()
        Exit Sub
    End Select

  End Sub

    ''' <summary>
    ''' IsDate and CDate parse using the current culture. A string that is not a date clears the
    ''' picker through ClearDate instead of keeping the prior value.
    ''' </summary>
    Private Sub TryToSelectDate(theDatePicker As TELTANORDateTimePicker, ByVal theDateString As String)

    If IsDate(theDateString) Then
            theDatePicker.Value = CDate(theDateString)
    Else
      theDatePicker.ClearDate()
    End If

  End Sub

#End Region

#End Region

  '*** INSTANCE MEMBERS ***

#Region " Private Event Handlers "

  ''' <summary>
  ''' The sort handlers return early when the requested mode is already active, which avoids a
  ''' needless reload of every list.
  ''' </summary>
  Private Sub tsbSortByCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSortByCode.Click
    ' If the code sort is already active, then ignore this event.
    If _sortMode = SortMode.ByCode Then Exit Sub
    ' Otherwise, handle the mode change.
    HandleSortModeChange(SortMode.ByCode)
  End Sub

  ''' <summary>
  ''' Disabling the form blocks input while the lists are rebuilt. _sortMode is set before the
  ''' loaders run. Reloading the lists drops their selections, so DisplayData(_SearchSpec) runs
  ''' afterwards to restore them, and it must come after the loads.
  ''' </summary>
  Private Sub HandleSortModeChange(theSortMode As SortMode)
    ' Disable the form.
    Me.Enabled = False
    ' Display a message.
    DisplayMessage("Sorting dropdown data. Please wait...")
    ' Set the module-level variable for sorting mode.
    _sortMode = theSortMode
    ' Load the items into the comboboxes.
    LoadHardCodedDropDowns()
    ' Master files are filtered by the currently selected district before loading, so the reloaded
    ' lists keep that district restriction.
    FilterMasterFilesByDistrict(_selectedDist)
    LoadMasterFileData()
    ' Clear the status area.
    ClearMessage()
    ' Display the data again.
    DisplayData(_SearchSpec)
    ' Enable the form.
    Me.Enabled = True
  End Sub

  Private Sub tsbSortByName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSortByName.Click
    ' If the name sort is already active, then ignore this event.
    If _sortMode = SortMode.ByName Then Exit Sub
    ' Otherwise, handle the mode change.
    HandleSortModeChange(SortMode.ByName)
  End Sub

  ''' <summary>
  ''' The toolbar button and the menu item both route to PerformSearch.
  ''' </summary>
  Private Sub tsbPerformSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPerformSearch.Click
    PerformSearch()
  End Sub

  ''' <summary>
  ''' Each time the form is shown, the close-with-parent flag is reset to False.
  ''' </summary>
  Private Sub frmEmployeeAdvancedSearch_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
    _CloseFormCompletely = False
  End Sub

  Private Sub tsmClearFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearFields.Click
    ClearForm()
  End Sub

  Private Sub tsmPerformSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPerformSearch.Click
    PerformSearch()
  End Sub

  ''' <summary>
  ''' When validation fails, nothing else happens and the form stays visible. The form is hidden
  ''' rather than closed, so its controls and _SearchSpec remain for the next use. GetData runs
  ''' before _SearchSpec is handed over, and then the main form is activated and runs the search
  ''' with this form as the source.
  ''' </summary>
  Private Sub PerformSearch()
    If Not ValidateData() Then Exit Sub
    Hide()
    GetData(Nothing)
    EntryPoint._mainForm.Activate()
    EntryPoint._mainForm.InvokeSearch(Me, _SearchSpec)
  End Sub

  Private Sub tsmSortByCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSortByCode.Click
    ' If the code sort is already active, then ignore this event.
    If _sortMode = SortMode.ByCode Then Exit Sub
    ' Otherwise, handle the mode change.
    HandleSortModeChange(SortMode.ByCode)
  End Sub

  Private Sub tsmSortByName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSortByName.Click
    ' If the name sort is already active, then ignore this event.
    If _sortMode = SortMode.ByName Then Exit Sub
    ' Otherwise, handle the mode change.
    HandleSortModeChange(SortMode.ByName)
  End Sub

  Private Sub tsbClearFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearFields.Click
    ClearForm()
  End Sub

  ''' <summary>
  ''' The save and delete settings commands are each wired to both a toolbar button and a menu item,
  ''' and both pass Nothing.
  ''' </summary>
  Private Sub tsbSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveSettings.Click
    SaveData(Nothing)
  End Sub

  Private Sub tsmSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveSettings.Click
    SaveData(Nothing)
  End Sub

  Private Sub tsbDeleteSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteSettings.Click
    DeleteData(Nothing)
  End Sub

  Private Sub tsmDeleteSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteSettings.Click
    DeleteData(Nothing)
  End Sub


#End Region

#Region "IDataForm Partial Methods and Events"

  ''' <summary>
  ''' These events are declared to fulfil the IDataForm contract for listeners.
  ''' </summary>
  Public Event DataFormShown As TELTANORSystem.TELTANORNetBase.IDataForm.DataFormShownEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataFormShown

  Public Event DataFormClosed As TELTANORSystem.TELTANORNetBase.IDataForm.DataFormClosedEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataFormClosed

  Public Event DataObjectChanged As TELTANORSystem.TELTANORNetBase.IDataForm.DataObjectChangedEventHandler Implements TELTANORSystem.TELTANORNetBase.IDataForm.DataObjectChanged


#End Region


End Class
