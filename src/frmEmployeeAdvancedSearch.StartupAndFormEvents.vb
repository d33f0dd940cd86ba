' Builds the employee advanced search form at startup, loads its lookup data, and keeps saved
' searches across hide and close. On Load, the status strip and date pickers are set up and
' _MasterfilesReceived is cleared. doStartUpSynchronization then requests job codes and
' masterfiles and pumps messages until _XDSCB_DoneGettingMF fills the lookup dictionaries and sets
' that flag. After that, districts are collected, the masterfiles are filtered and loaded into the
' combos, and the change handlers are attached last so that populating the combos does not trigger
' them. Closing hides the form and keeps the instance unless the application is closing, and it
' first writes the saved search arrays to the settings; _DonotRespondToSavedSearchIndexChanged
' shields the saved search combo from changes the code makes itself.
Imports QSSSystem.QSSNetBase
Imports QSSSystem.Databases
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI
Imports QSSSystem.GUI.Controls
Imports QSSSystem.GUI.QSSNETFORMS
Imports QSSSystem.Server

Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region "Declarations"


    ''' <summary>
    ''' Shared, so one flag covers every instance of this form; FormClosing only ever sets it to
    ''' True, and while it stays False each close request is cancelled and the form is hidden
    ''' instead.
    ''' </summary>
    Private Shared _CloseFormCompletely As Boolean

#End Region

#Region "XDS CallBack Members"


    ''' <summary>
    ''' Runs when the masterfile data arrives; each table is set up into the shared dict and then
    ''' turned into a typed dictionary by ReturnMFAsObjectDictionary, using a new instance of the
    ''' record type and the server data type from _MySocketProxy. The flags set at the end release
    ''' the wait loop in doStartUpSynchronization, so every table must be converted before they are
    ''' set.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingMF(ByVal sender As Object) Handles _XDSCB.DoneGettingMF

        Dim dict As New Dictionary(Of String, Object)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_RET_SYSTEM", "RETSYS1", dict, "MrsCode", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _RetirementSystemDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_RET_SYSTEM, _MySocketProxy.ServerDataType)

        ' dict is reused for every table, so it is cleared before each SetupMF call to keep the
        ' previous table's entries out of the next conversion.
        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_PAY_CODE", "PAYCODE1", dict, "No", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _PayCodesDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_PAY_CODE, _MySocketProxy.ServerDataType)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_ABT_LV_GROUP", "LG1", dict, "LvgCode", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _LeaveGroupsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_ABT_LV_GROUP, _MySocketProxy.ServerDataType)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_JOB_CAT", "JOBCAT1", dict, "Code", "NO", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _JobCategoriesDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_JOB_CAT, _MySocketProxy.ServerDataType)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.LOCATION", "LOC1", dict, "No", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _PayLocationsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.LOCATION, _MySocketProxy.ServerDataType)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_CONTROL_GROUP", "CTRLGRP1", dict, "McgGroup", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _ControlGroupsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_CONTROL_GROUP, _MySocketProxy.ServerDataType)

        dict.Clear()
        QSSXDSProxy.SetupMF("PERPAY.M_TERM_CODE", "TERMCODE1", dict, "Code", "No", "YES", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        _TerminationCodesDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_TERM_CODE, _MySocketProxy.ServerDataType)

        ' These four tables are fetched only when their request flags are set; when a flag is
        ' False, the matching dictionary is not assigned here.
        If _empTypeRequested Then
            dict.Clear()
            QSSXDSProxy.SetupMF("PERPAY.M_EMP_TYPE", "EMPTYPE1", dict, "Code", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            _EmployeeTypeDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_EMP_TYPE, _MySocketProxy.ServerDataType)
        End If

        If _bargainingUnitRequested Then
            dict.Clear()
            QSSXDSProxy.SetupMF("PERPAY.M_BARG_UNIT", "BARGAININGUNIT1", dict, "Code", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            _BargainingUnitDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_BARG_UNIT, _MySocketProxy.ServerDataType)
        End If

        If _ethnicRequested Then
            dict.Clear()
            QSSXDSProxy.SetupMF("PERPAY.M_ETHNIC", "ETHNIC1", dict, "Code", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            _EthnicityDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_ETHNIC, _MySocketProxy.ServerDataType)
        End If

        If _reportCodeRequested Then
            dict.Clear()
            QSSXDSProxy.SetupMF("PERPAY.M_REPORT_CODE", "REPORTCODE1", dict, "Code", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            _ReportCodeDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(dict, New PERPAY.M_REPORT_CODE, _MySocketProxy.ServerDataType)
        End If

        ' Setting _MasterfilesReceived to True ends the DoEvents loop in doStartUpSynchronization,
        ' which then goes on to build the district list from the loaded data.
        __XDSBusy = False
        _MasterfilesReceived = True
        Application.DoEvents()

    End Sub

#End Region


#Region "Toolbar and IconStrip Support"

    ''' <summary>
    ''' Gives each toolbar button its icon; SetUpMenuIcons gives the matching menu items the same
    ''' icons, using the names that end in 16 instead of 24.
    ''' </summary>
    Private Sub SetupToolbar()

        With Me

            .tsbExit.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap
            .tsbClearFields.Image = QSSGlobal.GetQSSIcon("icoERASE24").ToBitmap
            .tsbPerformSearch.Image = QSSGlobal.GetQSSIcon("icoBINOCULR24").ToBitmap
            .tsbSaveSettings.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
            .tsbDeleteSettings.Image = QSSGlobal.GetQSSIcon("icoDELETE24").ToBitmap
            .tsbSortByCode.Image = QSSGlobal.GetQSSIcon("icoORDERAS24").ToBitmap
            .tsbSortByName.Image = QSSGlobal.GetQSSIcon("icoFONTSML24").ToBitmap
            .tsbPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap

        End With

    End Sub

    Private Sub SetUpMenuIcons()

        With Me

            .tsmExit.Image = QSSGlobal.GetQSSIcon("icoEXITS16").ToBitmap
            .tsmClearFields.Image = QSSGlobal.GetQSSIcon("icoERASE16").ToBitmap
            .tsmPerformSearch.Image = QSSGlobal.GetQSSIcon("icoBINOCULR16").ToBitmap
            .tsmSaveSettings.Image = QSSGlobal.GetQSSIcon("icoDISJ16").ToBitmap
            .tsmDeleteSettings.Image = QSSGlobal.GetQSSIcon("icoDELETE16").ToBitmap
            .tsmSortByCode.Image = QSSGlobal.GetQSSIcon("icoORDERAS16").ToBitmap
            .tsmSortByName.Image = QSSGlobal.GetQSSIcon("icoFONTSML16").ToBitmap
            .tsmPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN16").ToBitmap

        End With

    End Sub


#End Region


#Region "Caller Related"

    ''' <summary>
    ''' Shows the form owned by the caller when sender is a Form, and then reselects the last used
    ''' saved search so its values are recalled through handleSavedSearchIndexChanged, since the
    ''' guard flag is not set here.
    ''' </summary>
    Friend Sub ShowForm(ByVal sender As Object, ByVal cleanBeforeShowing As Boolean)
        If cleanBeforeShowing Then ClearForm()
        _callerForm = TryCast(sender, Form)

        If _callerForm IsNot Nothing Then
            MyBase.Show(_callerForm)
            'Set combo boxes and text boxes to last used values
            If tscmbSavedSearches.Items.Count > 0 AndAlso tscmbSavedSearches.Items.Count >= (_LastSelectedSearchIdx + 1) Then
                Try
                    tscmbSavedSearches.SelectedIndex = _LastSelectedSearchIdx
                Catch ex As Exception

                End Try

            End If
        Else
            ' When the sender is not a Form, the form is shown without an owner and no saved
            ' search is reselected.
            MyBase.Show()
        End If
    End Sub

    ''' <summary>
    ''' Resets every control found on the form, matched by exact type, so a subclass of these
    ''' control types is not reset. Each reset is wrapped on its own so that one failing control
    ''' does not stop the loop.
    ''' </summary>
    Friend Sub ClearForm()

        'Reset all date, comboboxes, and text box controls
        Dim controlList As ArrayList = getAllControlsOnForm(Me)

        For Each _control As Control In controlList
            If _control.GetType Is GetType(QSSDateTimePicker) Then
                Try
                    CType(_control, QSSDateTimePicker).ClearDate()
                Catch ex As Exception

                End Try
            ElseIf _control.GetType Is GetType(QSSTextBox) Then
                Try
                    CType(_control, QSSTextBox).Text = Nothing
                Catch ex As Exception

                End Try
            ElseIf _control.GetType Is GetType(QSSComboBox) Then
                Try
                    With CType(_control, QSSComboBox)

                        'Do not change selected index if normally disabled
                        If .Name = qcbDistricts.Name Then Continue For

                        ' An empty combo is skipped, because setting index 0 on an empty list
                        ' would fail; the districts combo is skipped entirely just above.
                        If .ListCount > 0 Then .SelectedIndex = 0
                    End With
                Catch ex As Exception

                End Try
            ElseIf _control.GetType Is GetType(MaskedTextBox) Then
                Try
                    CType(_control, MaskedTextBox).Clear()
                Catch ex As Exception

                End Try
            End If
        Next

        'Prevent normal recalling of values when changing saved searches
        _DonotRespondToSavedSearchIndexChanged = True

        ' Selects the blank first entry while the guard flag is set, so clearing the form does not
        ' load the values of a saved search.
        Try
            tscmbSavedSearches.SelectedIndex = 0
        Catch ex As Exception

        End Try

        ' Cleared again so that later selections made by the user recall their saved values.
        _DonotRespondToSavedSearchIndexChanged = False

    End Sub

#End Region

#Region "Print Screen / Exit"

    ''' <summary>
    ''' One handler serves both the menu item and the toolbar button.
    ''' </summary>
    Private Sub tsmPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmExit.Click, tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters: DumpArrayData copies the arrays into the settings before SaveAdvancedSearches
    ''' runs on the main form. Example: when __AppIsClosing is False and the shared flag is still
    ''' False, the form is hidden, the caller is reactivated, the searches are saved, and e.Cancel
    ''' becomes True, so the same instance can be shown again through ShowForm.
    ''' </summary>
    Private Sub frmEmployeeAdvancedSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        DumpArrayData()

        If __AppIsClosing Then
            _CloseFormCompletely = True
        Else
            Me.Hide()
            If _callerForm IsNot Nothing Then
                Try
                    _callerForm.Activate()
                Catch ex As Exception

                End Try
            End If
        End If

        ' Persist advanced searches
        _mainForm.SaveAdvancedSearches()

        ' Cancels the close unless the application is closing or an earlier close already set the
        ' shared flag.
        e.Cancel = Not _CloseFormCompletely

    End Sub

#End Region

    ''' <summary>
    ''' _MasterfilesReceived must be False before doStartUpSynchronization runs, because that method
    ''' waits until the callback sets it to True.
    ''' </summary>
    Private Sub frmEmployeeAdvancedSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        _SSManager = New QSSStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, QSSEnumerations.QSSStatusStripMode.Standard, QSSEnumerations.DATA_FORM_MODE.ViewOnly)

        ChangeDatePickerStyle(Me, QSSEnumerations.QSSDatePickerStyle.Custom)

        _MasterfilesReceived = False

        doStartUpSynchronization()

        '
        ' Now load hard coded combo boxes
        '
        LoadHardCodedDropDowns()

        '
        ' Now reload any date caption fields from settings
        '
        LoadMiscellaneousDateCaption()

    End Sub

#Region "Utilities"

    ''' <summary>
    ''' Copies up to ten saved search slots into the numbered settings. A slot whose index is
    ''' outside the names array, or an array that is Nothing, gives a Nothing name through the
    ''' catch. A value is written only when its name is not Nothing, using ToString(False), so the
    ''' value setting of an empty slot keeps whatever it held before.
    ''' </summary>
    Private Sub DumpArrayData()

        Try
            SettingsAdvancedSearch1Name = _SavedSearchesNamesArray(0)
        Catch ex As Exception
            SettingsAdvancedSearch1Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch2Name = _SavedSearchesNamesArray(1)
        Catch ex As Exception
            SettingsAdvancedSearch2Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch3Name = _SavedSearchesNamesArray(2)
        Catch ex As Exception
            SettingsAdvancedSearch3Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch4Name = _SavedSearchesNamesArray(3)
        Catch ex As Exception
            SettingsAdvancedSearch4Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch5Name = _SavedSearchesNamesArray(4)
        Catch ex As Exception
            SettingsAdvancedSearch5Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch6Name = _SavedSearchesNamesArray(5)
        Catch ex As Exception
            SettingsAdvancedSearch6Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch7Name = _SavedSearchesNamesArray(6)
        Catch ex As Exception
            SettingsAdvancedSearch7Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch8Name = _SavedSearchesNamesArray(7)
        Catch ex As Exception
            SettingsAdvancedSearch8Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch9Name = _SavedSearchesNamesArray(8)
        Catch ex As Exception
            SettingsAdvancedSearch9Name = Nothing
        End Try

        Try
            SettingsAdvancedSearch10Name = _SavedSearchesNamesArray(9)
        Catch ex As Exception
            SettingsAdvancedSearch10Name = Nothing
        End Try

        If SettingsAdvancedSearch1Name IsNot Nothing Then
            Dim x As String = _SavedSearchesValuesArray(0).ToString(False)
            SettingsAdvancedSearch1Value = x
        End If

        If SettingsAdvancedSearch2Name IsNot Nothing Then
            SettingsAdvancedSearch2Value = _SavedSearchesValuesArray(1).ToString(False)
        End If

        If SettingsAdvancedSearch3Name IsNot Nothing Then
            SettingsAdvancedSearch3Value = _SavedSearchesValuesArray(2).ToString(False)
        End If

        If SettingsAdvancedSearch4Name IsNot Nothing Then
            SettingsAdvancedSearch4Value = _SavedSearchesValuesArray(3).ToString(False)
        End If

        If SettingsAdvancedSearch5Name IsNot Nothing Then
            SettingsAdvancedSearch5Value = _SavedSearchesValuesArray(4).ToString(False)
        End If

        If SettingsAdvancedSearch6Name IsNot Nothing Then
            SettingsAdvancedSearch6Value = _SavedSearchesValuesArray(5).ToString(False)
        End If

        If SettingsAdvancedSearch7Name IsNot Nothing Then
            SettingsAdvancedSearch7Value = _SavedSearchesValuesArray(6).ToString(False)
        End If

        If SettingsAdvancedSearch8Name IsNot Nothing Then
            SettingsAdvancedSearch8Value = _SavedSearchesValuesArray(7).ToString(False)
        End If

        If SettingsAdvancedSearch9Name IsNot Nothing Then
            SettingsAdvancedSearch9Value = _SavedSearchesValuesArray(8).ToString(False)
        End If

        If SettingsAdvancedSearch10Name IsNot Nothing Then
            SettingsAdvancedSearch10Value = _SavedSearchesValuesArray(9).ToString(False)
        End If

    End Sub

#End Region

#Region "Startup Synchronization"

    ''' <summary>
    ''' Requests job codes for the selected district, starts the masterfile synchronization, and
    ''' waits for the callback before it uses any of the dictionaries. It then builds
    ''' _DistrictsArray, filters and loads the masterfiles, and attaches the combo handlers only
    ''' after their items are loaded.
    ''' </summary>
    Private Sub doStartUpSynchronization()

        DisplayMessage("Synchronizing masterfiles for first time run, please wait...")

        Dim x As Integer

        '
        ' Synchronization
        '
        Dim req As New JobCodeRequest
        req.DistrictCode = _selectedDist
        ' The request carries the selected district and a job code of six blanks.
        req.JobCode = Space(6)


        GetJobCodes(_MySocketProxy, req.ToString)
        SynchronizeMasterFiles()

        ' DoEvents keeps the message loop running so that the callback can run on this thread; the
        ' loop ends only when _XDSCB_DoneGettingMF sets _MasterfilesReceived to True.
        While _MasterfilesReceived = False
            Application.DoEvents()
        End While

        '
        ' Now fill the districts array for the combobox
        '
        Dim EmpPerposDistrict As New PERPAY.DISTRICT
        x = 0

        ' Keeps allowed districts in dictionary order and grows the array one slot at a time. The
        ' first allowed district is stored without a duplicate check while the array is still
        ' Nothing. Example: A, B (not allowed), then A again gives an array holding only A.
        For Each kvp As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _DistrictsDictionary
            EmpPerposDistrict = CType(kvp.Value, PERPAY.DISTRICT)

            If IsDistrictAllowed(EmpPerposDistrict.No) Then
                If _DistrictsArray Is Nothing Then
                    ReDim Preserve _DistrictsArray(x)
                    _DistrictsArray(x) = EmpPerposDistrict
                    x += 1
                Else
                    If IsDuplicateDistrict(EmpPerposDistrict) Then
                    Else
                        ReDim Preserve _DistrictsArray(x)
                        _DistrictsArray(x) = EmpPerposDistrict
                        x += 1
                    End If
                End If
            End If
        Next

        '
        ' Filter the data by the select district
        '
        DisplayMessage("Filtering masterfiles, please wait...")
        ' Filtering by the selected district comes before LoadMasterFileData so that the combos
        ' show only that district's records.
        FilterMasterFilesByDistrict(_selectedDist)

        'Loading the combo boxes

        DisplayMessage("Loading masterfiles, please wait...")
        LoadMasterFileData()

        'Adding the Selected Combo Box Handler

        AddHandler qcbDistricts.SelectedIndexChanged, AddressOf handleDistrictChange

        ' Must come before LoadSavedSearches, which reads _SavedSearchesNamesArray.
        InitializeSavedSearchesArrays()

        '
        ' Now load persisted advanced searches
        '

        LoadSavedSearches()

        '
        ' Add handler to saved search drop down box
        ' This is to prevent it from firing off during
        ' load "handleSavedSearchIndexChanged Event"
        '
        AddHandler tscmbSavedSearches.SelectedIndexChanged, AddressOf handleSavedSearchIndexChanged


        ' Removes the progress text that DisplayMessage set during startup.
        ClearMessage()

        '
        ' We add our form to receive XDS calls back
        '
        QSSGlobal.RegisterXDSCallBack(EntryPoint._XDSCB)

    End Sub


#End Region

    ''' <summary>
    ''' Rebuilds the saved search combo with a blank entry at index 0, which ClearForm selects,
    ''' followed by every name that is not Nothing. Skipped slots shift later names: the names A,
    ''' Nothing, C give the items " ", A, C, so A sits at combo index 1 for array slot 0 and C at
    ''' index 2 for array slot 2.
    ''' </summary>
    Private Sub LoadSavedSearches()

        ' Clearing the items and selecting index 0 can both raise SelectedIndexChanged, so the
        ' guard is held for the whole rebuild.
        _DonotRespondToSavedSearchIndexChanged = True

        With tscmbSavedSearches

            .Items.Clear()

            '
            'Add a single space to be used for clearing manual data
            '
            .Items.Add(" ")

            'Now add the saved searches
            For Each SearchName As String In _SavedSearchesNamesArray
                If SearchName IsNot Nothing Then .Items.Add(SearchName)
            Next

            .SelectedIndex = 0

        End With

        _DonotRespondToSavedSearchIndexChanged = False

    End Sub

End Class
