' Fills the employee search form's drop-down lists from master-file collections held in form
' fields. LoadMasterFileData rebuilds each list the same way: clear it, add a filler first entry,
' then add one entry per record. Each entry's text is either "code - name" or "name (code)",
' depending on _sortMode, and the record's code is passed as the item value. Array sources and the
' dictionaries copied into arrays are sorted to match _sortMode; the other dictionaries are read
' in their own enumeration order. Each list then selects its first entry, except districts, which
' selects the entry matching _selectedDist while _DonotRespondToDistrictChange is set.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region "Form Loading"

    ''' <summary>
    ''' Rebuilds every search list, so calling it again after _sortMode changes redraws the lists
    ''' with the new text layout and order. Every dictionary field it loops over must be non-null,
    ''' or For Each throws, and each value must convert to the type named in its CType, or the
    ''' conversion throws. Only the job-code and district arrays are checked for Nothing first.
    ''' Array.Sort reorders _JobCodesCurr and _DistrictsArray in place, so the fields themselves
    ''' keep the last sort order used here.
    ''' </summary>
    Private Sub LoadMasterFileData()

        With Me
            'Lets start with Employee Type
            '1. First Clear
            .cmbEmpType.Clear()

            '2. Add a dummy Item
            .cmbEmpType.AddItem(Space(2), Space(2))

            '3. Now loop over dictionary
            Dim mString As String = Nothing
            With Me
                Dim mEmployeeType As M_EMP_TYPE
                ' Employee types are added in the order the dictionary enumerates them. No sort is
                ' applied, so _sortMode changes only the text layout for this list, not the order.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _EmployeeTypesDictionaryCurr
                    mEmployeeType = CType(Retriever.Value, M_EMP_TYPE)

                    ' For example, a record with code 01 and name Full Time shows as "01 - Full
                    ' Time" by code, or "Full Time (01)" by name. The stored value is the code in
                    ' both cases.
                    If _sortMode = SortMode.ByCode Then
                        mString = mEmployeeType.Code & " - " & mEmployeeType.Name
                    Else
                        mString = mEmployeeType.Name & " (" & mEmployeeType.Code & ")"
                    End If

                    'here add item to the combobox
                    .cmbEmpType.AddItem(mString, mEmployeeType.Code)
                Next

            End With

            ' Index 0 is the two-space filler added first, so the list starts with no employee
            ' type chosen. Any exception raised while setting the selection is caught and ignored,
            ' so loading goes on to the next list.
            Try
                If .cmbEmpType.ListCount > 0 Then CType(.cmbEmpType, ComboBox).SelectedIndex = 0
            Catch ex As Exception

            End Try

            'Job codes
            With .cmbJobCode
                .Clear()
                ' The job-code filler is six spaces for both text and value, wider than the
                ' two-space fillers used for most other lists.
                .AddItem(Space(6), Space(6))

                Dim job_code As JobCodeResponse

                ' When no job-code array is loaded, the list holds only the filler entry.
                If (_JobCodesCurr Is Nothing) = False Then

                    If _sortMode = SortMode.ByCode Then
                        ' Sorting before the loop makes the display order follow the chosen mode.
                        ' Because the field is sorted in place, the sort persists after this
                        ' method returns.
                        Array.Sort(_JobCodesCurr, New JobCodeSorterByCode)
                    Else
                        Array.Sort(_JobCodesCurr, New JobCodeSorterByName)
                    End If

                    For Each job_code In _JobCodesCurr
                        If _sortMode = SortMode.ByCode Then
                            ' Only the job-code name is trimmed; the code is concatenated as it is
                            ' held.
                            mString = job_code.JobCode & " - " & Trim(job_code.JobCodeName)
                        Else
                            mString = Trim(job_code.JobCodeName) & " (" & job_code.JobCode & ")"
                        End If
                        .AddItem(mString, job_code.JobCode)
                    Next
                End If

                Try
                    ' As with the other lists, selecting index 0 leaves the filler entry chosen.
                    If .ListCount > 0 Then CType(Me.cmbJobCode, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Report Code
            With .cmbReportCode
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                Dim mReportCode As M_REPORT_CODE

                ' Report codes, like employee types, keep the dictionary's enumeration order
                ' whatever the sort mode.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _ReportCodeDictionaryCurr
                    mReportCode = CType(Retriever.Value, M_REPORT_CODE)

                    If _sortMode = SortMode.ByCode Then
                        mString = mReportCode.Code & " - " & mReportCode.Name
                    Else
                        mString = mReportCode.Name & " (" & mReportCode.Code & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, mReportCode.Code)

                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbReportCode, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Leave Groups
            With .cmbLeaveGroup
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                Dim mLeaveGroup As M_ABT_LV_GROUP

                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _LeaveGroupsDictionaryCurr
                    mLeaveGroup = CType(Retriever.Value, M_ABT_LV_GROUP)

                    If _sortMode = SortMode.ByCode Then
                        ' Leave groups use LvgCode and LvgName as their code and name, and LvgCode
                        ' becomes the item value.
                        mString = mLeaveGroup.LvgCode & " - " & mLeaveGroup.LvgName
                    Else
                        mString = mLeaveGroup.LvgName & " (" & mLeaveGroup.LvgCode & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, mLeaveGroup.LvgCode)
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbLeaveGroup, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            ' The flag stays True for the whole district refill, covering Clear, every AddItem and
            ' the SelectedIndex assignment. It is set back to False only after the list is
            ' rebuilt.
            _DonotRespondToDistrictChange = True
            With .qcbDistricts
                ' DC starts at 0, since New Integer gives zero. DistrictListindex defaults to 0,
                ' which is the "All" entry.
                Dim DistrictListindex As Integer = 0, DC As New Integer

                .Clear()

                ' Unlike the other lists, the first district entry is "All" with the value " A"
                ' rather than a blank filler. So an unmatched selection falls back to All.
                .AddItem("All", " A")
                ' When the district array is Nothing, the list holds only "All", and the selection
                ' stays at index 0.
                If (_DistrictsArray Is Nothing) = False Then

                    If _sortMode = SortMode.ByCode Then
                        Array.Sort(_DistrictsArray, New DistrictSorterByCode)
                    Else
                        Array.Sort(_DistrictsArray, New DistrictSorterByName)
                    End If

                    For Each District As TELTANORSystem.Databases.PERPAY.DISTRICT In _DistrictsArray
                        ' DC is incremented before the comparison so it equals the item's list
                        ' index, because "All" occupies index 0. For example, if the third
                        ' district after sorting has No equal to _selectedDist, DistrictListindex
                        ' becomes 3. If several match, the last one wins.
                        DC += 1
                        If District.No = _selectedDist Then
                            DistrictListindex = DC
                        End If
                        If _sortMode = SortMode.ByCode Then
                            mString = District.No & " - " & District.Name
                        Else
                            mString = District.Name & " (" & District.No & ")"
                        End If
                        .AddItem(mString, District.No)

                    Next
                End If

                If (.ListCount > 0) Then
                    Try
                        ' This selects the remembered district in the rebuilt list, or "All" when
                        ' none matched.
                        CType(Me.qcbDistricts, ComboBox).SelectedIndex = DistrictListindex

                    Catch ex As Exception

                    End Try
                End If
            End With
            _DonotRespondToDistrictChange = False

            With .cmbEthnicCode
                Dim mEthnicity As M_ETHNIC = Nothing
                Dim ethnicity_array() As M_ETHNIC = Nothing
                Dim ethnicity_count As Integer = 0

                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                ' The ethnicity dictionary is copied into an array so it can be sorted. ReDim
                ' Preserve grows the array by one slot per record, so after n records it holds
                ' exactly n items. With an empty dictionary the array stays Nothing and the sort
                ' and add steps are skipped.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _EthnicityDictionary
                    mEthnicity = CType(Retriever.Value, M_ETHNIC)

                    ReDim Preserve ethnicity_array(ethnicity_count)
                    ethnicity_array(ethnicity_count) = mEthnicity

                    ethnicity_count = ethnicity_count + 1
                Next

                If (ethnicity_array Is Nothing) = False Then


                    ' The same _sortMode value chooses both the comparer and the text layout, so
                    ' order and display always agree.
                    If _sortMode = SortMode.ByCode Then
                        Array.Sort(ethnicity_array, New EthnicitySorterByCode)
                    Else
                        Array.Sort(ethnicity_array, New EthnicitySorterByName)
                    End If

                    For Each Ethnicity As M_ETHNIC In ethnicity_array
                        If _sortMode = SortMode.ByCode Then
                            mString = Ethnicity.Code & " - " & Ethnicity.Name
                        Else
                            mString = Ethnicity.Name & " (" & Ethnicity.Code & ")"
                        End If

                        'here add item to the combobox
                        .AddItem(mString, Ethnicity.Code)

                    Next
                End If

                Try
                    If .ListCount > 0 Then CType(Me.cmbEthnicCode, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Work Location
            With .cmbWorkLocation
                Dim mLocation As LOCATION
                Dim mWorkLocation As String

                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(4), Space(4))

                'Only add location W in this dropdown box. We have removed W & P location by Use Flag option.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _PayLocationsDictionaryCurr
                    mLocation = CType(Retriever.Value, LOCATION)
                    ' Only locations whose UseFlag is exactly "W" go into the work-location list.
                    If mLocation.UseFlag = "W" Then
                        mWorkLocation = Nothing
                        If _sortMode = SortMode.ByCode Then
                            ' The location number is shown through GetFixedLengthString called
                            ' with 4 and "0", but the raw No is passed as the item value. The
                            ' shown text and the stored value therefore may differ.
                            mWorkLocation = CoreRoutines.GetFixedLengthString(mLocation.No, 4, "0") & " - " & mLocation.Name
                        Else
                            mWorkLocation = mLocation.Name & " (" & CoreRoutines.GetFixedLengthString(mLocation.No, 4, "0") & ")"
                        End If

                        'here add item to the combobox
                        .AddItem(mWorkLocation, mLocation.No)
                    End If
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbWorkLocation, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try

            End With


            'Pay Location
            With .cmbPayLocation
                Dim mLocation As LOCATION
                Dim mPayLocation As String

                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(4), Space(4))

                'Only add location P and W in this dropdown box.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _PayLocationsDictionaryCurr
                    mLocation = CType(Retriever.Value, LOCATION)
                    ' The pay-location list accepts UseFlag "W" or "P". A "W" location therefore
                    ' appears in both the work and pay lists, and any other flag is left out of
                    ' both.
                    If mLocation.UseFlag = "W" Or mLocation.UseFlag = "P" Then
                        mPayLocation = Nothing
                        If _sortMode = SortMode.ByCode Then
                            ' This uses the same number formatting as the work-location list, and
                            ' again the raw No is the item value.
                            mPayLocation = CoreRoutines.GetFixedLengthString(mLocation.No, 4, "0") & " - " & mLocation.Name
                        Else
                            mPayLocation = mLocation.Name & " (" & CoreRoutines.GetFixedLengthString(mLocation.No, 4, "0") & ")"
                        End If

                        'here add item to the combobox
                        .AddItem(mPayLocation, mLocation.No)
                    End If
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbPayLocation, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try

            End With

            'JOB CATEGORY
            With .cmbJobCategory
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                Dim mJobCategory As M_JOB_CAT
                ' Job categories keep the dictionary's enumeration order, like employee types and
                ' report codes.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _JobCategoriesDictionaryCurr
                    mJobCategory = CType(Retriever.Value, M_JOB_CAT)

                    If _sortMode = SortMode.ByCode Then
                        mString = mJobCategory.Code & " - " & mJobCategory.Name
                    Else
                        mString = mJobCategory.Name & " (" & mJobCategory.Code & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, mJobCategory.Code)
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbJobCategory, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Bargaining Unit
            With .cmbBargainingUnit
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                Dim mBargainBargainingUnit As M_BARG_UNIT
                ' Bargaining units are added unsorted; only the text layout follows _sortMode.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _BargainingUnitsDictionaryCurr
                    mBargainBargainingUnit = CType(Retriever.Value, M_BARG_UNIT)

                    If _sortMode = SortMode.ByCode Then
                        mString = mBargainBargainingUnit.Code & " - " & mBargainBargainingUnit.Name
                    Else
                        mString = mBargainBargainingUnit.Name & " (" & mBargainBargainingUnit.Code & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, mBargainBargainingUnit.Code)
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbBargainingUnit, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try

            End With

            'Termination Reason
            With .cmbTerminationReason
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                Dim mTerminationReason As M_TERM_CODE
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _TerminationCodesDictionaryCurr
                    mTerminationReason = CType(Retriever.Value, M_TERM_CODE)

                    If _sortMode = SortMode.ByCode Then
                        ' Here the code passed through GetFixedLengthString with 2, " " and True
                        ' is used for both the shown text and the item value. Unlike locations,
                        ' the text and the stored value match.
                        mString = CoreRoutines.GetFixedLengthString(mTerminationReason.Code, 2, " ", True) & " - " & mTerminationReason.Name
                    Else
                        mString = mTerminationReason.Name & " (" & CoreRoutines.GetFixedLengthString(mTerminationReason.Code, 2, " ", True) & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, CoreRoutines.GetFixedLengthString(mTerminationReason.Code, 2, " ", True))
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbTerminationReason, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Pay Codes

            With .cmbPayCode
                Dim mPayCode As M_PAY_CODE = Nothing
                Dim PayCode_array() As M_PAY_CODE = Nothing
                Dim PayCode_count As Integer = 0

                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                ' Pay codes are copied into a growing array, the same way as ethnicity, so they
                ' can be sorted. An empty dictionary leaves the array Nothing, and only the filler
                ' remains.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _PayCodesDictionary


                    mPayCode = CType(Retriever.Value, M_PAY_CODE)

                    ReDim Preserve PayCode_array(PayCode_count)
                    PayCode_array(PayCode_count) = mPayCode

                    PayCode_count = PayCode_count + 1

                Next

                If (PayCode_array Is Nothing) = False Then


                    If _sortMode = SortMode.ByCode Then
                        Array.Sort(PayCode_array, New PayCodeSorterByCode)
                    Else
                        Array.Sort(PayCode_array, New PayCodeSorterByName)
                    End If

                    For Each PayCode As M_PAY_CODE In PayCode_array


                        If _sortMode = SortMode.ByCode Then
                            ' Pay codes use No as their code, both in the text and as the item
                            ' value.
                            mString = PayCode.No & " - " & PayCode.Name
                        Else
                            mString = PayCode.Name & " (" & PayCode.No & ")"
                        End If

                        'here add item to the combobox
                        .AddItem(mString, PayCode.No)

                    Next

                End If
                Try
                    If .ListCount > 0 Then CType(Me.cmbPayCode, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try

            End With


            'Control Groups
            With .cmbControlGroup
                Dim mControlGroup As M_CONTROL_GROUP
                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))

                ' Control groups use McgGroup as the code and McgName as the name, read in
                ' dictionary order.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _ControlGroupsDictionaryCurr
                    mControlGroup = CType(Retriever.Value, M_CONTROL_GROUP)

                    If _sortMode = SortMode.ByCode Then
                        mString = mControlGroup.McgGroup & " - " & mControlGroup.McgName
                    Else
                        mString = mControlGroup.McgName & " (" & mControlGroup.McgGroup & ")"
                    End If

                    'here add item to the combobox
                    .AddItem(mString, mControlGroup.McgGroup)
                Next

                Try
                    If .ListCount > 0 Then CType(Me.cmbControlGroup, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With

            'Retirement System
            With .cmbRetirementSystem

                Dim Re_systeme As M_RET_SYSTEM = Nothing
                Dim Re_systemList As M_RET_SYSTEM() = Nothing
                Dim Re_systeme_count As Integer = 0

                '1. First Clear
                .Clear()

                '2. Add a dummy Item
                .AddItem(Space(2), Space(2))


                ' Retirement systems are collected into an array and sorted like pay codes and
                ' ethnicity.
                For Each Retriever As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _RetirementSystemDictionary

                    Re_systeme = CType(Retriever.Value, M_RET_SYSTEM)

                    ReDim Preserve Re_systemList(Re_systeme_count)
                    Re_systemList(Re_systeme_count) = Re_systeme

                    Re_systeme_count = Re_systeme_count + 1
                Next

                If (Re_systemList Is Nothing) = False Then
                    Dim mRetirementSystem As M_RET_SYSTEM
                    If _sortMode = SortMode.ByCode Then
                        Array.Sort(Re_systemList, New RetirementSystemSorterByCode)
                    Else
                        Array.Sort(Re_systemList, New RetirementSystemSorterByName)
                    End If

                    ' The shown text uses MrsCode as it is. The item value is MrsCode converted to
                    ' a string and passed through GetFixedLengthString with 2, " " and True, so
                    ' lookups by value use that formatted form.
                    For Each mRetirementSystem In Re_systemList
                        If _sortMode = SortMode.ByCode Then
                            mString = mRetirementSystem.MrsCode & " - " & mRetirementSystem.MrsName
                        Else
                            mString = mRetirementSystem.MrsName & " (" & mRetirementSystem.MrsCode & ")"
                        End If

                        'here add item to the combobox
                        .AddItem(mString, CoreRoutines.GetFixedLengthString(mRetirementSystem.MrsCode.ToString, 2, " ", True))
                    Next
                End If
                Try
                    If .ListCount > 0 Then CType(Me.cmbRetirementSystem, ComboBox).SelectedIndex = 0
                Catch ex As Exception

                End Try
            End With
        End With

    End Sub
#End Region


End Class
