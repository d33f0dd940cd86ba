' Runs the employee advanced search form's lifecycle and moves its saved searches between ten
' settings slots and two parallel in-memory arrays. Load sets up the status strips and the
' masterfile callback, then waits for masterfiles to arrive. It then builds a de-duplicated
' district list, filters and loads the masterfile data, and fills the saved-search combo from the
' arrays. Closing writes the arrays back into the settings slots, calls the main form's save, and
' hides the form unless it has been told to close for real. The flag
' _DonotRespondToSavedSearchIndexChanged is raised around code-driven changes to the saved-search
' combo so that handleSavedSearchIndexChanged ignores them.
Imports TELNEZA.Employee
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORSharedConstants
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls


Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements IDataForm


    ''' <summary>
    ''' Resets every control returned by getAllControlsOnForm, matching on exact type with GetType
    ''' Is, so subclasses of these controls are not reset; each reset is wrapped in its own Try so
    ''' one failing control does not stop the loop.
    ''' </summary>
    Friend Sub ClearForm()
        'get all controls that are datetimepickers and clear them
        Dim ctls As ArrayList = getAllControlsOnForm(Me)

        'clear out text boxes, combo boxes, datetime pickers and masked text boxes
        For Each ctl As Control In ctls
            'datetimepicker
            If ctl.GetType Is GetType(TELTANORDateTimePicker) Then
                Try : DirectCast(ctl, TELTANORDateTimePicker).ClearDate() : Catch ex As Exception : End Try
            End If

            'textbox
            If ctl.GetType Is GetType(TELTANORTextBox) Then
                Try : DirectCast(ctl, TELTANORTextBox).Text = Nothing : Catch ex As Exception : End Try
            End If

            'combobox 
            If ctl.GetType Is GetType(TELTANORComboBox) Then
                Try
                    Dim cmb As TELTANORComboBox = DirectCast(ctl, TELTANORComboBox)
                    ' The district combo keeps its selection, because the loaded masterfiles were
                    ' filtered by district; Continue For moves straight on to the next control.
                    If cmb.Name = Me.cmbDistrict.Name Then Continue For
                    If cmb.Items.Count > 0 Then
                        cmb.SelectedIndex = 0
                    ElseIf cmb.Items IsNot Nothing Then
                        If cmb.Items.Count > 0 Then
                            cmb.SelectedIndex = 0
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If

            'maskedtextbox
            If ctl.GetType Is GetType(System.Windows.Forms.MaskedTextBox) Then
                Try : DirectCast(ctl, System.Windows.Forms.MaskedTextBox).Clear() : Catch ex As Exception : End Try
            End If
        Next

        ' The flag keeps the reset of the saved-search combo to its blank entry from being handled
        ' as the user picking a search; the swallowed exception means the flag is always lowered
        ' again below.
        _DonotRespondToSavedSearchIndexChanged = True
        Try
            If Me.tscmbSavedSearches.Items.Count > 0 Then
                Me.tscmbSavedSearches.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
        _DonotRespondToSavedSearchIndexChanged = False
    End Sub

    ''' <summary>
    ''' One handler serves both the menu item and the toolbar button.
    ''' </summary>
    Private Sub tsmPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, _
                                                                                                    tsbPrintScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmExit.Click, tsbExit.Click
        ' Close goes through FormClosing, which cancels the close and only hides the form unless
        ' __AppIsClosing or _CloseFormCompletely is set.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The arrays are copied into the settings properties before SaveAdvancedSearchesX is called,
    ''' and that call runs whether the form hides or really closes.
    ''' </summary>
    Private Sub frmEmployeeAdvancedSearchEx_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.DumpArrayData()
        If __AppIsClosing Then
            _CloseFormCompletely = True
        Else
            Me.Hide()
            If _callerForm IsNot Nothing Then
                ' Focus returns to the form that opened this one, since this one is only being
                ' hidden.
                Try : _callerForm.Activate() : Catch ex As Exception : End Try
            End If
        End If
        _mainForm.SaveAdvancedSearchesX()
        ' When _CloseFormCompletely is False the close is cancelled, so the instance and its
        ' loaded data stay alive while hidden; CloseForm and app shutdown are the paths that set
        ' it to True.
        e.Cancel = Not (_CloseFormCompletely)
    End Sub

    ''' <summary>
    ''' Order matters: the wait loop in doStartUpSynchronization runs until _MasterfilesReceived
    ''' becomes True, so the flag must be reset and the DoneGettingMF handler attached before that
    ''' call.
    ''' </summary>
    Private Sub frmEmployeeAdvancedSearchEx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.Normal, DATA_FORM_MODE.ADD_MODE)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.MonthYear)
        AddHandler _XDSCB.DoneGettingMF, AddressOf _XDSCB_DoneGettingMFEx
        Me._MasterfilesReceived = False
        doStartUpSynchronization()
        LoadHardCodedDropDowns()
        LoadMiscellaneousDateCaption()
    End Sub

    ''' <summary>
    ''' Copies the ten name slots into SettingsAdvancedSearch1XName to 10XName, where a missing
    ''' array or index gives Nothing. It then writes a Value setting only for slots that have a
    ''' name; a slot with no name leaves its Value setting as it was.
    ''' </summary>
    Private Sub DumpArrayData()
        Try
            SettingsAdvancedSearch1XName = _SavedSearchesNamesArray(0)
        Catch ex As Exception
            SettingsAdvancedSearch1XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch2XName = _SavedSearchesNamesArray(1)
        Catch ex As Exception
            SettingsAdvancedSearch2XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch3XName = _SavedSearchesNamesArray(2)
        Catch ex As Exception
            SettingsAdvancedSearch3XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch4XName = _SavedSearchesNamesArray(3)
        Catch ex As Exception
            SettingsAdvancedSearch4XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch5XName = _SavedSearchesNamesArray(4)
        Catch ex As Exception
            SettingsAdvancedSearch5XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch6XName = _SavedSearchesNamesArray(5)
        Catch ex As Exception
            SettingsAdvancedSearch6XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch7XName = _SavedSearchesNamesArray(6)
        Catch ex As Exception
            SettingsAdvancedSearch7XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch8XName = _SavedSearchesNamesArray(7)
        Catch ex As Exception
            SettingsAdvancedSearch8XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch9XName = _SavedSearchesNamesArray(8)
        Catch ex As Exception
            SettingsAdvancedSearch9XName = Nothing
        End Try
        Try
            SettingsAdvancedSearch10XName = _SavedSearchesNamesArray(9)
        Catch ex As Exception
            SettingsAdvancedSearch10XName = Nothing
        End Try

        ' A named slot whose value is missing or whose ToString(False) throws gets the text of a
        ' fresh EMPLOYEE_SEARCH_SPEC_EX. For example, names {"A", Nothing, ...} set 1XValue from
        ' value slot 0 and leave 2XValue untouched.
        If Not (SettingsAdvancedSearch1XName Is Nothing) Then
            Try
                SettingsAdvancedSearch1XValue = Me._SavedSearchesValuesArray(0).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch1XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch2XName Is Nothing) Then
            Try
                SettingsAdvancedSearch2XValue = Me._SavedSearchesValuesArray(1).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch2XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch3XName Is Nothing) Then
            Try
                SettingsAdvancedSearch3XValue = Me._SavedSearchesValuesArray(2).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch3XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch4XName Is Nothing) Then
            Try
                SettingsAdvancedSearch4XValue = Me._SavedSearchesValuesArray(3).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch4XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch5XName Is Nothing) Then
            Try
                SettingsAdvancedSearch5XValue = Me._SavedSearchesValuesArray(4).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch5XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch6XName Is Nothing) Then
            Try
                SettingsAdvancedSearch6XValue = Me._SavedSearchesValuesArray(5).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch6XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch7XName Is Nothing) Then
            Try
                SettingsAdvancedSearch7XValue = Me._SavedSearchesValuesArray(6).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch7XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch8XName Is Nothing) Then
            Try
                SettingsAdvancedSearch8XValue = Me._SavedSearchesValuesArray(7).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch8XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch9XName Is Nothing) Then
            Try
                SettingsAdvancedSearch9XValue = Me._SavedSearchesValuesArray(8).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch9XValue = temp.ToString(False)
            End Try
        End If
        If Not (SettingsAdvancedSearch10XName Is Nothing) Then
            Try
                SettingsAdvancedSearch10XValue = Me._SavedSearchesValuesArray(9).ToString(False)
            Catch ex As Exception
                Dim temp As New EMPLOYEE_SEARCH_SPEC_EX
                SettingsAdvancedSearch10XValue = temp.ToString(False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the synchronous start-up sequence. It fetches pay names, requests the masterfiles,
    ''' blocks until they arrive, and then builds the districts, the filtered masterfiles and the
    ''' saved searches, in that order.
    ''' </summary>
    Private Sub doStartUpSynchronization()
        DisplayMessage("Synchronizing masterfiles for first time run, please wait...")
        LoadPaynames() ' this is done for runtime purposes only

        SynchronizeMasterFilesEx()
        While Me._MasterfilesReceived = False
            ' Application.DoEvents keeps processing the message queue during the wait, so the form
            ' stays responsive and events delivered on the UI thread can set _MasterfilesReceived.
            Application.DoEvents()
        End While
        Dim L As Integer

        ' Builds _DistrictsArray from the dictionary, growing it by one with ReDim Preserve for
        ' each new district and skipping any whose No is already present. For example, dictionary
        ' entries with No 5, 7, 5 give an array of {5, 7} with L = 2.
        Dim dist As New PERPAY.DISTRICT
        L = 0
        For Each mf As System.Collections.Generic.KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary
            dist = DirectCast(mf.Value, PERPAY.DISTRICT)
            If _DistrictsArray Is Nothing Then
                ReDim Preserve _DistrictsArray(L)
                _DistrictsArray(L) = dist
                L += 1
            Else
                If Me.IsDuplicateDistrict(dist) Then
                    Continue For
                Else
                    ReDim Preserve _DistrictsArray(L)
                    _DistrictsArray(L) = dist
                    L += 1
                End If
            End If

        Next

        DisplayMessage("Filtering masterfiles, please wait...")
        ' Filtering needs the district list and SelectedDist, so it comes after the loop and
        ' before the masterfile data is loaded.
        FilterMasterFilesByDistrictEx(SelectedDist)

        DisplayMessage("Loading masterfiles, please wait...")

        LoadMasterFileDataEx(True, False, False)

        ' The district handler is attached only after loading, so selection changes made during
        ' the loading steps do not reach handleDistrictChange.
        AddHandler Me.cmbDistrict.SelectedIndexChanged, AddressOf handleDistrictChange

        ' The arrays must be filled before LoadSavedSearches reads the names. The index-changed
        ' handler is attached afterwards, so the initial selection of the blank entry is not
        ' handled.
        InitializeSavedSearchesArrays()
        LoadSavedSearches()
        AddHandler Me.tscmbSavedSearches.SelectedIndexChanged, AddressOf Me.handleSavedSearchIndexChanged


        ClearMessage()
        TELTANORGlobal.RegisterXDSCallBack(EntryPoint._XDSCB)
    End Sub
    ''' <summary>
    ''' Fills Paynamecdt with the pay names for CurrFY and sorts its default view by "Value" when
    ''' SortMode is ByCode and by "D" otherwise. The table is given to ucPayName only if that
    ''' control has none yet. Any exception is swallowed, so a failed fetch leaves the table cleared
    ''' and the remaining steps skipped.
    ''' </summary>
    Private Sub LoadPaynames()
        'populate advanced search screen with paynames
        Try
            With Me
                Dim DT As System.Data.DataTable = .Paynamecdt
                DT.Clear()
                Dim PAYNAMEREQUESTBUFFER As New PAYNAME_REQUEST_BUFFER(Me.CurrFY)
                Dim PN As PAYNAME_RECORD()
                PN = Me.GetPaynames(_MySocketProxy, PAYNAMEREQUESTBUFFER, Nothing)
                If Not (PN Is Nothing) Then
                    Dim T As PAYNAME_RECORD
                    For Each T In PN
                        ' The same pay name code goes into both columns, so either sort column
                        ' orders by the code.
                        DT.Rows.Add(New Object() {T.PayNameCode, T.PayNameCode})
                    Next
                End If
                DT.AcceptChanges()
                DT = Nothing
                With .ucPayName
                    .ClearField()
                    Me.Paynamecdt.DefaultView.Sort = IIf((Me.SortMode = MasterfileSortMode.ByCode), "Value ASC", "D ASC")
                    If (.CurrDataTable Is Nothing) Then
                        .CurrDataTable = Me.Paynamecdt
                    End If
                End With
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the combo with a blank " " entry at index 0, followed by the non-Nothing names in
    ''' slot order. Combo index i matches array slot i - 1 only while the names fill the slots from
    ''' 0 without gaps.
    ''' </summary>
    Private Sub LoadSavedSearches()
        _DonotRespondToSavedSearchIndexChanged = True
        With Me.tscmbSavedSearches
            .Items.Clear()
            .Items.Add(" ")
            Dim I As String
            For Each I In Me._SavedSearchesNamesArray
                If Not (I Is Nothing) Then
                    .Items.Add(I)
                End If
            Next
            .SelectedIndex = 0
        End With
        _DonotRespondToSavedSearchIndexChanged = False
    End Sub

    ''' <summary>
    ''' ReDim (9) gives ten elements in each array, one per settings slot. A slot gets a name and a
    ''' parsed value only when its name setting is not Nothing; otherwise both stay Nothing.
    ''' </summary>
    Private Sub InitializeSavedSearchesArrays()
        ReDim _SavedSearchesNamesArray(9)
        ReDim _SavedSearchesValuesArray(9)
        If Not (SettingsAdvancedSearch1XName Is Nothing) Then
            Me._SavedSearchesNamesArray(0) = SettingsAdvancedSearch1XName
        Else
            Me._SavedSearchesNamesArray(0) = Nothing
        End If
        If Not (SettingsAdvancedSearch2XName Is Nothing) Then
            Me._SavedSearchesNamesArray(1) = SettingsAdvancedSearch2XName
        Else
            Me._SavedSearchesNamesArray(1) = Nothing
        End If
        If Not (SettingsAdvancedSearch3XName Is Nothing) Then
            Me._SavedSearchesNamesArray(2) = SettingsAdvancedSearch3XName
        Else
            Me._SavedSearchesNamesArray(2) = Nothing
        End If
        If Not (SettingsAdvancedSearch4XName Is Nothing) Then
            Me._SavedSearchesNamesArray(3) = SettingsAdvancedSearch4XName
        Else
            Me._SavedSearchesNamesArray(3) = Nothing
        End If
        If Not (SettingsAdvancedSearch5XName Is Nothing) Then
            Me._SavedSearchesNamesArray(4) = SettingsAdvancedSearch5XName
        Else
            Me._SavedSearchesNamesArray(4) = Nothing
        End If
        If Not (SettingsAdvancedSearch6XName Is Nothing) Then
            Me._SavedSearchesNamesArray(5) = SettingsAdvancedSearch6XName
        Else
            Me._SavedSearchesNamesArray(5) = Nothing
        End If
        If Not (SettingsAdvancedSearch7XName Is Nothing) Then
            Me._SavedSearchesNamesArray(6) = SettingsAdvancedSearch7XName
        Else
            Me._SavedSearchesNamesArray(6) = Nothing
        End If
        If Not (SettingsAdvancedSearch8XName Is Nothing) Then
            Me._SavedSearchesNamesArray(7) = SettingsAdvancedSearch8XName
        Else
            Me._SavedSearchesNamesArray(7) = Nothing
        End If
        If Not (SettingsAdvancedSearch9XName Is Nothing) Then
            Me._SavedSearchesNamesArray(8) = SettingsAdvancedSearch9XName
        Else
            Me._SavedSearchesNamesArray(8) = Nothing
        End If
        If Not (SettingsAdvancedSearch10XName Is Nothing) Then
            Me._SavedSearchesNamesArray(9) = SettingsAdvancedSearch10XName
        Else
            Me._SavedSearchesNamesArray(9) = Nothing
        End If
        If Not (SettingsAdvancedSearch1XName Is Nothing) Then
            Me._SavedSearchesValuesArray(0) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch1XValue)

        Else
            Me._SavedSearchesValuesArray(0) = Nothing
        End If
        If Not (SettingsAdvancedSearch2XName Is Nothing) Then
            Me._SavedSearchesValuesArray(1) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch2XValue)
        Else
            Me._SavedSearchesValuesArray(1) = Nothing
        End If
        If Not (SettingsAdvancedSearch3XName Is Nothing) Then
            Me._SavedSearchesValuesArray(2) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch3XValue)
        Else
            Me._SavedSearchesValuesArray(2) = Nothing
        End If
        If Not (SettingsAdvancedSearch4XName Is Nothing) Then
            Me._SavedSearchesValuesArray(3) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch4XValue)
        Else
            Me._SavedSearchesValuesArray(3) = Nothing
        End If
        If Not (SettingsAdvancedSearch5XName Is Nothing) Then
            Me._SavedSearchesValuesArray(4) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch5XValue)

        Else
            Me._SavedSearchesValuesArray(4) = Nothing
        End If
        If Not (SettingsAdvancedSearch6XName Is Nothing) Then
            Me._SavedSearchesValuesArray(5) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch6XValue)
        Else
            Me._SavedSearchesValuesArray(5) = Nothing
        End If

        If Not (SettingsAdvancedSearch7XName Is Nothing) Then
            Me._SavedSearchesValuesArray(6) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch7XValue)

        Else
            Me._SavedSearchesValuesArray(6) = Nothing
        End If
        If Not (SettingsAdvancedSearch8XName Is Nothing) Then
            Me._SavedSearchesValuesArray(7) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch8XValue)
        Else
            Me._SavedSearchesValuesArray(7) = Nothing
        End If
        If Not (SettingsAdvancedSearch9XName Is Nothing) Then
            Me._SavedSearchesValuesArray(8) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch9XValue)
        Else
            Me._SavedSearchesValuesArray(8) = Nothing
        End If
        If Not (SettingsAdvancedSearch10XName Is Nothing) Then
            Me._SavedSearchesValuesArray(9) = EMPLOYEE_SEARCH_SPEC_EX.fromString(SettingsAdvancedSearch10XValue)
        Else
            Me._SavedSearchesValuesArray(9) = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Two districts count as duplicates when their No values are equal. If the loop finds no
    ''' match, the function reaches its end and returns the default False.
    ''' </summary>
    Private Function IsDuplicateDistrict(ByVal theDist As PERPAY.DISTRICT) As Boolean
        If Me._DistrictsArray Is Nothing Then
            Return False
        Else
            Dim D As PERPAY.DISTRICT
            For Each D In Me._DistrictsArray
                If D.No = theDist.No Then
                    Return True
                End If
            Next
        End If
    End Function

    Public Sub CloseForm(ByVal caller As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.CloseForm
        ' The flag is set before Close, so FormClosing lets the form really close instead of
        ' hiding it.
        _CloseFormCompletely = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ignores its data argument and deletes whichever saved search is selected in the combo; index
    ''' 0 (the blank entry) and -1 (no selection) do nothing.
    ''' </summary>
    Public Sub DeleteData(ByVal data As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.DeleteData
        Dim i As Integer
        i = Me.tscmbSavedSearches.SelectedIndex
        If i > 0 Then
            tscmbSavedSearches.Items.RemoveAt(i)
            ' Only the in-memory arrays change here; the settings are rewritten when the form
            ' closes, through DumpArrayData. The later slots move up one so they keep matching
            ' the combo positions.
            For k As Integer = i - 1 To Me._SavedSearchesNamesArray.Length - 2
                ' For example, with i = 2 the combo item at 2 is removed and k runs from 1 to 8,
                ' copying slots 2 to 9 into 1 to 8; the last slot is then cleared below.
                Me._SavedSearchesNamesArray(k) = Me._SavedSearchesNamesArray(k + 1)
                Me._SavedSearchesValuesArray(k) = Me._SavedSearchesValuesArray(k + 1)
            Next
            Me._SavedSearchesNamesArray(Me._SavedSearchesNamesArray.Length - 1) = Nothing
            Me._SavedSearchesValuesArray(Me._SavedSearchesValuesArray.Length - 1) = Nothing
            ' Unlike ClearForm and LoadSavedSearches, this does not raise
            ' _DonotRespondToSavedSearchIndexChanged, so handleSavedSearchIndexChanged sees this
            ' change to the blank entry.
            Me.tscmbSavedSearches.SelectedIndex = 0
            Me._HasStuffChanged = True

        End If
    End Sub

End Class
