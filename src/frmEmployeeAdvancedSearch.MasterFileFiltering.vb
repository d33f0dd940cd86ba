' Filters and refreshes the master-file lookup tables this employee search form works from.
' FilterMasterFilesByDistrict reads eight full master-file dictionaries and keeps the entries for
' the selected district, or all of them. It sorts each kept list by code or by name and publishes
' the result in a matching "Curr" dictionary. SynchronizeMasterFiles requests master files through
' QSSXDSProxy: it marks the shared __XDSBusy flag and registers the form's XDS callback before
' queuing any request. Four files are requested only when their full dictionary is still empty,
' and a flag records which of those were asked for.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.Databases

Partial Public Class frmEmployeeAdvancedSearch
    Inherits System.Windows.Forms.Form

    Implements TELTANORSystem.TELTANORNetBase.IDataForm

    ''' <summary>
    ''' Depends on _selectedDist and _sortMode being set before the call. Each of the eight blocks
    ''' below filters, sorts and renumbers in the same way. They differ only in the source
    ''' dictionary, the element type, the district field compared and the pair of sorters used.
    ''' </summary>
    Private Sub FilterMasterFilesByDistrict(ByVal theDistrict As String)

        Dim arg As Integer = 0
        Dim leaveGroups() As PERPAY.M_ABT_LV_GROUP = Nothing
        Dim empTypes() As PERPAY.M_EMP_TYPE = Nothing
        Dim jobCats() As PERPAY.M_JOB_CAT = Nothing
        Dim payLocList() As PERPAY.LOCATION = Nothing
        Dim contGroups() As PERPAY.M_CONTROL_GROUP = Nothing
        Dim reportCodes() As PERPAY.M_REPORT_CODE = Nothing
        Dim baList() As PERPAY.M_BARG_UNIT = Nothing ' barg units
        Dim termCodes() As PERPAY.M_TERM_CODE = Nothing
        Dim aLvGrp As PERPAY.M_ABT_LV_GROUP = Nothing
        Dim anEmpType As PERPAY.M_EMP_TYPE = Nothing
        Dim aJobCat As PERPAY.M_JOB_CAT = Nothing
        Dim aLoc As PERPAY.LOCATION = Nothing
        Dim aContGrp As PERPAY.M_CONTROL_GROUP = Nothing
        Dim aRepCode As PERPAY.M_REPORT_CODE = Nothing
        Dim aBU As PERPAY.M_BARG_UNIT = Nothing
        Dim aTC As PERPAY.M_TERM_CODE = Nothing

        ' aDict is replaced with a new dictionary before every block because each finished one is
        ' handed to a Curr field; reusing it would add the next category's entries into a table
        ' already published.
        Dim aDict As New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        ' When _selectedDist equals " A", every entry is kept whatever its district; otherwise
        ' only entries whose LvgDiNo equals _selectedDist as a string are kept.
        For Each agkvp As KeyValuePair(Of String, IMasterfileRetriever) In _LeaveGroupsDictionary
            ' CType throws InvalidCastException if the dictionary holds an object of another type,
            ' so each source dictionary must contain only its own master-file type.
            aLvGrp = CType(agkvp.Value, PERPAY.M_ABT_LV_GROUP)
            If _selectedDist = " A" Then
                ' ReDim Preserve grows the array by one slot per kept entry, so it ends exactly as
                ' long as the match count; if nothing matches it stays Nothing.
                ReDim Preserve leaveGroups(0 To arg)
                leaveGroups(arg) = aLvGrp
                arg = arg + 1
            ElseIf aLvGrp.LvgDiNo = _selectedDist Then
                ReDim Preserve leaveGroups(0 To arg)
                leaveGroups(arg) = aLvGrp
                arg = arg + 1
            End If
        Next
        ' With no matches, sorting and numbering are skipped and the Curr field receives an empty
        ' dictionary rather than Nothing.
        If Not (leaveGroups Is Nothing) Then
            ' Any _sortMode other than SortMode.ByCode gives name order; the sorter classes decide
            ' what code order and name order mean for each type.
            If _sortMode = SortMode.ByCode Then
                Array.Sort(leaveGroups, New DatabaseObjectsSorter.LeaveGroupSorterByCode)
            Else
                Array.Sort(leaveGroups, New DatabaseObjectsSorter.LeaveGroupSorterByName)
            End If
            ' Keys are 1-based positions in sorted order, because arg is incremented before Add:
            ' groups sorted as X, Y, Z are stored under "1", "2", "3". Since arg restarts at 0 and
            ' only increases, keys never repeat and Add cannot fail on a duplicate.
            arg = 0
            For Each ag As PERPAY.M_ABT_LV_GROUP In leaveGroups
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        ' Replaces the previous filtered table as a whole instead of updating it in place.
        _LeaveGroupsDictionaryCurr = aDict

        empTypes = Nothing
        anEmpType = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each etkvp As KeyValuePair(Of String, IMasterfileRetriever) In _EmployeeTypeDictionary
            anEmpType = CType(etkvp.Value, PERPAY.M_EMP_TYPE)
            If _selectedDist = " A" Then
                ReDim Preserve empTypes(0 To arg)
                empTypes(arg) = anEmpType
                arg = arg + 1
            ElseIf anEmpType.Dist = _selectedDist Then
                ReDim Preserve empTypes(0 To arg)
                empTypes(arg) = anEmpType
                arg = arg + 1
            End If
        Next
        If Not (empTypes Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(empTypes, New DatabaseObjectsSorter.EmployeeTypeSorterByCode)
            Else
                Array.Sort(empTypes, New DatabaseObjectsSorter.EmployeeTypeSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_EMP_TYPE In empTypes
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        _EmployeeTypesDictionaryCurr = aDict

        jobCats = Nothing
        aJobCat = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each jckvp As KeyValuePair(Of String, IMasterfileRetriever) In _JobCategoriesDictionary
            aJobCat = CType(jckvp.Value, PERPAY.M_JOB_CAT)
            If _selectedDist = " A" Then
                ReDim Preserve jobCats(0 To arg)
                jobCats(arg) = aJobCat
                arg = arg + 1
            ElseIf aJobCat.Dist = _selectedDist Then
                ReDim Preserve jobCats(0 To arg)
                jobCats(arg) = aJobCat
                arg = arg + 1
            End If
        Next
        If Not (jobCats Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(jobCats, New DatabaseObjectsSorter.JobCategorySorterByCode)
            Else
                Array.Sort(jobCats, New DatabaseObjectsSorter.JobCategorySorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_JOB_CAT In jobCats
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        _JobCategoriesDictionaryCurr = aDict

        payLocList = Nothing
        aLoc = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each lockvp As KeyValuePair(Of String, IMasterfileRetriever) In _PayLocationsDictionary
            aLoc = CType(lockvp.Value, PERPAY.LOCATION)
            If _selectedDist = " A" Then
                ReDim Preserve payLocList(0 To arg)
                payLocList(arg) = aLoc
                arg = arg + 1
            ElseIf aLoc.DiNo = _selectedDist Then
                ReDim Preserve payLocList(0 To arg)
                payLocList(arg) = aLoc
                arg = arg + 1
            End If
        Next
        If Not (payLocList Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(payLocList, New DatabaseObjectsSorter.LocationSorterByCode)
            Else
                Array.Sort(payLocList, New DatabaseObjectsSorter.LocationSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.LOCATION In payLocList
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        _PayLocationsDictionaryCurr = aDict

        contGroups = Nothing
        aContGrp = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each ccgkvp As KeyValuePair(Of String, IMasterfileRetriever) In _ControlGroupsDictionary
            aContGrp = CType(ccgkvp.Value, PERPAY.M_CONTROL_GROUP)
            If _selectedDist = " A" Then
                ReDim Preserve contGroups(0 To arg)
                contGroups(arg) = aContGrp
                arg = arg + 1
            ElseIf aContGrp.McgDiNo = _selectedDist Then
                ReDim Preserve contGroups(0 To arg)
                contGroups(arg) = aContGrp
                arg = arg + 1
            End If
        Next
        If Not (contGroups Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(contGroups, New DatabaseObjectsSorter.ControlGroupSorterByCode)
            Else
                Array.Sort(contGroups, New DatabaseObjectsSorter.ControlGroupSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_CONTROL_GROUP In contGroups
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        _ControlGroupsDictionaryCurr = aDict

        reportCodes = Nothing
        aRepCode = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each rckvp As KeyValuePair(Of String, IMasterfileRetriever) In _ReportCodeDictionary
            aRepCode = CType(rckvp.Value, PERPAY.M_REPORT_CODE)
            If _selectedDist = " A" Then
                ReDim Preserve reportCodes(0 To arg)
                reportCodes(arg) = aRepCode
                arg = arg + 1
            ElseIf aRepCode.Dist = _selectedDist Then
                ReDim Preserve reportCodes(0 To arg)
                reportCodes(arg) = aRepCode
                arg = arg + 1
            End If
        Next

        If Not (reportCodes Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(reportCodes, New DatabaseObjectsSorter.ReportCodeSorterByCode)
            Else
                Array.Sort(reportCodes, New DatabaseObjectsSorter.ReportCodeSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_REPORT_CODE In reportCodes
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        ' Report codes reach this point with the same keying, so an empty match also leaves an
        ' empty table here.
        _ReportCodeDictionaryCurr = aDict

        baList = Nothing
        aBU = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each bukvp As KeyValuePair(Of String, IMasterfileRetriever) In _BargainingUnitDictionary
            aBU = CType(bukvp.Value, PERPAY.M_BARG_UNIT)
            If _selectedDist = " A" Then
                ReDim Preserve baList(0 To arg)
                baList(arg) = aBU
                arg = arg + 1
            ElseIf aBU.Dist = _selectedDist Then
                ReDim Preserve baList(0 To arg)
                baList(arg) = aBU
                arg = arg + 1
            End If
        Next
        If Not (baList Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                Array.Sort(baList, New DatabaseObjectsSorter.BargainingUnitSorterByCode)
            Else
                Array.Sort(baList, New DatabaseObjectsSorter.BargainingUnitSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_BARG_UNIT In baList
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        _BargainingUnitsDictionaryCurr = aDict

        termCodes = Nothing
        aTC = Nothing
        aDict = New Dictionary(Of String, IMasterfileRetriever)

        arg = 0
        For Each tckvp As KeyValuePair(Of String, IMasterfileRetriever) In _TerminationCodesDictionary
            aTC = CType(tckvp.Value, PERPAY.M_TERM_CODE)
            If _selectedDist = " A" Then
                ReDim Preserve termCodes(0 To arg)
                termCodes(arg) = aTC
                arg = arg + 1
            ElseIf aTC.Dist = _selectedDist Then
                ReDim Preserve termCodes(0 To arg)
                termCodes(arg) = aTC
                arg = arg + 1
            End If
        Next

        If Not (termCodes Is Nothing) Then
            If _sortMode = SortMode.ByCode Then
                ' Termination codes use the TerminationReasonSorter pair.
                Array.Sort(termCodes, New DatabaseObjectsSorter.TerminationReasonSorterByCode)
            Else
                Array.Sort(termCodes, New DatabaseObjectsSorter.TerminationReasonSorterByName)
            End If
            arg = 0
            For Each ag As PERPAY.M_TERM_CODE In termCodes
                arg = arg + 1
                aDict.Add(arg.ToString, CType(ag, IMasterfileRetriever))
            Next
        End If
        ' Last of the eight tables; all of them are rebuilt on every call, even for categories
        ' whose contents did not change.
        _TerminationCodesDictionaryCurr = aDict

    End Sub

    ''' <summary>
    ''' Makes these calls in order: wait for the busy flag, claim it, register the callback, add
    ''' each master-file request, then fetch them in one call.
    ''' </summary>
    Private Sub SynchronizeMasterFiles()

        ' Loops while __XDSBusy is set, calling Application.DoEvents so the UI thread keeps
        ' processing messages; it moves on once the flag reads False.
        While __XDSBusy
            Application.DoEvents()
        End While
        ' Even before we get started let the world know the file is not available.
        __XDSBusy = True

        ' register this form for the XDS callback. If we don't do this, the call back
        ' will not go through, even if we are sending the request on our behalf.
        TELTANORGlobal.RegisterXDSCallBack(_XDSCB)

        ' Request all the re-usable master files.

        QSSXDSProxy.ADDMF("PERPAY.M_RET_SYSTEM", " ")
        ' These seven files are requested on every call, whatever their dictionaries already hold.
        QSSXDSProxy.ADDMF("PERPAY.M_PAY_CODE", " ")

        QSSXDSProxy.ADDMF("PERPAY.M_ABT_LV_GROUP", " ")
        QSSXDSProxy.ADDMF("PERPAY.M_JOB_CAT", " ")
        QSSXDSProxy.ADDMF("PERPAY.LOCATION", " ")
        QSSXDSProxy.ADDMF("PERPAY.M_CONTROL_GROUP", " ")

        QSSXDSProxy.ADDMF("PERPAY.M_TERM_CODE", " ")

        ' Count is never negative, so <= 0 means the dictionary is empty. Employee types are
        ' requested only in that case, and _empTypeRequested records whether this call asked for
        ' them.
        If _EmployeeTypeDictionary.Count <= 0 Then
            QSSXDSProxy.ADDMF("PERPAY.M_EMP_TYPE", " ")
            _empTypeRequested = True
        Else
            _empTypeRequested = False
        End If

        ' Same rule for bargaining units: _bargainingUnitRequested is True only when the
        ' dictionary was empty and a request was added.
        If _BargainingUnitDictionary.Count <= 0 Then
            QSSXDSProxy.ADDMF("PERPAY.M_BARG_UNIT", " ")
            _bargainingUnitRequested = True
        Else
            _bargainingUnitRequested = False
        End If

        ' Ethnicity follows the same pattern, although FilterMasterFilesByDistrict does not filter
        ' it by district.
        If _EthnicityDictionary.Count <= 0 Then
            QSSXDSProxy.ADDMF("PERPAY.M_ETHNIC", " ")
            _ethnicRequested = True
        Else
            _ethnicRequested = False
        End If

        ' Report codes are requested only when _ReportCodeDictionary is empty, with
        ' _reportCodeRequested set to match.
        If _ReportCodeDictionary.Count <= 0 Then
            QSSXDSProxy.ADDMF("PERPAY.M_REPORT_CODE", " ")
            _reportCodeRequested = True
        Else
            _reportCodeRequested = False
        End If

        ' Called once, after every ADDMF call, so the single request covers every master file
        ' added above.
        QSSXDSProxy.GetRequestedMF()

    End Sub

End Class
