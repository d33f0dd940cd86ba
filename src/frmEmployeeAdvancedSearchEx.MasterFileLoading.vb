' Builds the lookup tables behind the advanced employee search dropdowns and binds them to the
' form's controls. SynchronizeMasterFilesEx asks the XDS proxy for any shared DTR master file that
' is still empty. FilterMasterFilesByDistrictEx narrows those shared tables to one district in the
' form's cached tables, then fetches job codes, pay codes and fiscal-year lists from the server.
' Those fetches are memoised in dictionaries keyed by district, or by district plus fiscal year.
' LoadMasterFileDataEx reads the cached tables, so it shows district-specific data only after
' filtering has run, and it also rebuilds the district combo.
Option Strict Off

Imports TELTANORSystem.DataForms

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm

#Region "Cached Masterfiles"

#End Region

    ''' <summary>
    ''' Every control gets the current sort mode on each call, but gets a new table only when it has
    ''' none yet or the district changed. The work calendar, salary schedule, pay schedule and stat
    ''' deduction profile controls also reload on a fiscal-year change. ClearField runs only on a
    ''' district change, so a fiscal-year change alone swaps the list but keeps the current
    ''' selection.
    ''' </summary>
    Private Sub LoadMasterFileDataEx(districtChanged As Boolean, FYChanged As Boolean, sortModeChanged As Boolean)
        With Me
            'Set the sort modes for all basic masterfiles
            .ucEmpType.CurrSortMode = .SortMode
            If .ucEmpType.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucEmpType.ClearField()
                .ucEmpType.CurrDataTable = .Emptypecdt
            End If
            .ucRepCode.CurrSortMode = .SortMode
            If .ucRepCode.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucRepCode.ClearField()
                .ucRepCode.CurrDataTable = .Reportcodecdt
            End If
            .ucLeaveGrp.CurrSortMode = .SortMode
            If .ucLeaveGrp.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucLeaveGrp.ClearField()
                .ucLeaveGrp.CurrDataTable = .Leavegroupcdt
            End If

            ' Load the WORK table for LOCATION
            Dim dv As New DataView(.Payloccdt)
            ' Work locations are recomputed on every call as the pay-location rows whose UseFlag
            ' is 'W'. For example, of three pay-location rows flagged 'W', 'P' and 'W', the two
            ' 'W' rows end up in Workloccdt.
            dv.RowFilter = "UseFlag = 'W'"
            .Workloccdt = dv.ToTable()
            .ucWorkLocation.CurrSortMode = .SortMode
            If .ucWorkLocation.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucWorkLocation.ClearField()
                ' Each location control gets its own copy, so the work and pay location controls
                ' never hold the cached table instance itself.
                .ucWorkLocation.CurrDataTable = .Workloccdt.Copy
            End If

            .ucPayLocation.CurrSortMode = .SortMode
            If .ucPayLocation.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucPayLocation.ClearField()
                .ucPayLocation.CurrDataTable = .Payloccdt.Copy
            End If
            .ucJobCategory.CurrSortMode = .SortMode
            If .ucJobCategory.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucJobCategory.ClearField()
                .ucJobCategory.CurrDataTable = .Jobcatcdt
            End If
            .ucBargainingUnit.CurrSortMode = .SortMode
            If .ucBargainingUnit.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucBargainingUnit.ClearField()
                .ucBargainingUnit.CurrDataTable = .Bargunitcdt
            End If
            .ucTerminationReason.CurrSortMode = .SortMode
            If .ucTerminationReason.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucTerminationReason.ClearField()
                .ucTerminationReason.CurrDataTable = .Termcodecdt
            End If
            .ucControlGroup.CurrSortMode = .SortMode
            If .ucControlGroup.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucControlGroup.ClearField()
                .ucControlGroup.CurrDataTable = .Controlgrpcdt
            End If
            .ucEthnicCode.CurrSortMode = .SortMode
            ' Ethnic codes and retirement systems are not district-scoped here, so a district
            ' change neither clears nor reloads these controls; they are bound once.
            If .ucEthnicCode.CurrDataTable Is Nothing Then
                .ucEthnicCode.CurrDataTable = .Ethniccdt
            End If
            .ucPayCode.CurrSortMode = .SortMode
            If .ucPayCode.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucPayCode.ClearField()
                .ucPayCode.CurrDataTable = .Paycodecdt
            End If
            .ucRetSys.CurrSortMode = .SortMode
            If .ucRetSys.CurrDataTable Is Nothing Then
                .ucRetSys.CurrDataTable = .Retsyscdt

            End If
            .ucJobCode.CurrSortMode = .SortMode
            If .ucJobCode.CurrDataTable Is Nothing OrElse districtChanged Then
                If districtChanged Then .ucJobCode.ClearField()
                .ucJobCode.CurrDataTable = .Jobcodecdt
            End If
            .ucRaceEthnic.CurrSortMode = .SortMode
            If .ucRaceEthnic.CurrDataTable Is Nothing Then
                ' The race/ethnic control gets a copy of the same ethnic table that ucEthnicCode
                ' holds, so the two controls don't share one DataTable.
                .ucRaceEthnic.CurrDataTable = .Ethniccdt.Copy
            End If
            .ucWorkCalendar.CurrSortMode = .SortMode
            If .ucWorkCalendar.CurrDataTable Is Nothing OrElse districtChanged OrElse FYChanged Then
                If districtChanged Then .ucWorkCalendar.ClearField()
                .ucWorkCalendar.CurrDataTable = .Workcalendarcdt
            End If
            .ucSalarySchedule.CurrSortMode = .SortMode
            If .ucSalarySchedule.CurrDataTable Is Nothing OrElse districtChanged OrElse FYChanged Then
                If districtChanged Then .ucSalarySchedule.ClearField()
                .ucSalarySchedule.CurrDataTable = .Salaryschedulecdt
            End If
            .ucPaySchedule.CurrSortMode = .SortMode
            If .ucPaySchedule.CurrDataTable Is Nothing OrElse districtChanged OrElse FYChanged Then
                If districtChanged Then .ucPaySchedule.ClearField()
                .ucPaySchedule.CurrDataTable = .Payschedulecdt
            End If
            .ucStatDedProfile.CurrSortMode = .SortMode
            If .ucStatDedProfile.CurrDataTable Is Nothing OrElse districtChanged OrElse FYChanged Then
                If districtChanged Then .ucStatDedProfile.ClearField()
                .ucStatDedProfile.CurrDataTable = .Statdedprofilecdt
            End If


            ' load the districts
            _DonotRespondToDistrictChange = True
            ' The suppression flag set just above stays on while the combo is cleared and
            ' refilled, so the item and selection changes here are not treated as a user's
            ' district change. It is reset after the combo is rebuilt.
            With .cmbDistrict
                Dim selectIndex As Integer = 0
                ' Index starts at 1 because the two fixed entries take positions 0 and 1, and it
                ' is incremented before each district, so the first district lands at 2. If no
                ' district matches SelectedDist, selectIndex stays 0 and "All districts" is
                ' selected.
                Dim index As Integer = 1
                Dim txt As String
                .Clear()
                ' The two fixed entries use the codes " A" and " a" with a leading space.
                ' FilterMasterFilesByDistrictEx checks for these same codes to mean no single
                ' district.
                .AddItem("All districts", " A")
                .AddItem("All districts accessible", " a")
                If _DistrictsArray IsNot Nothing Then
                    If SortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode Then
                        ' Array.Sort reorders _DistrictsArray in place, so the chosen order also
                        ' persists for later users of that array.
                        Array.Sort(_DistrictsArray, New DatabaseObjectsSorter.DistrictSorterByCode())
                    Else
                        Array.Sort(_DistrictsArray, New DatabaseObjectsSorter.DistrictSorterByName())
                    End If
                    For Each aDist As TELTANORSystem.Databases.PERPAY.DISTRICT In _DistrictsArray
                        index += 1
                        ' For example, if SelectedDist matches the third district in sorted order,
                        ' index is 4 at that point, which is its position in the combo.
                        If aDist.No = SelectedDist Then selectIndex = index
                        If SortMode = frmEmployeeAdvancedSearchEx.MasterfileSortMode.ByCode Then
                            txt = aDist.No & " - " & aDist.Name
                        Else
                            txt = aDist.Name & " (" & aDist.No & ")"
                        End If
                        .AddItem(txt, aDist.No)
                    Next
                End If
                If SelectedDist = " A" Then
                    .SelectedIndex = 0
                ElseIf SelectedDist = " a" Then
                    .SelectedIndex = 1
                Else
                    ' selectIndex is always within the item count when it was set by a match, and
                    ' 0 always fits because of the fixed entries. Any exception from setting the
                    ' selection is discarded.
                    If .Items.Count >= selectIndex + 1 Then
                        Try
                            .SelectedIndex = selectIndex
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End With
            _DonotRespondToDistrictChange = False
        End With
    End Sub

    ''' <summary>
    ''' For the two all-district codes, the dependent controls are disabled and the cached tables
    ''' keep whatever they held before. For a real district, each shared DTR table is filtered into
    ''' its cached table. Rows match when their dist equals the district or is two blanks. For
    ''' example, theDistrict "12" gives "dist = '12' OR dist = '  '".
    ''' </summary>
    Private Sub FilterMasterFilesByDistrictEx(theDistrict As String)
        With Me
            Dim dv As DataView = Nothing
            Dim strFilter As String = "dist = '" + theDistrict + "' OR dist = '  '"
            Dim strFilterWithstaff As String = "dist = '" + theDistrict + "' OR dist = '  ' OR dist = '00'"

            If theDistrict = " A" OrElse theDistrict = " a" Then
                .EnableDisableDistDependentControlSelection(False)
            Else
                .EnableDisableDistDependentControlSelection(True)
                dv = New DataView(DTR.Leavegroupdt)
                dv.RowFilter = strFilter
                ' If ToTable fails, the exception is swallowed and the cached table keeps its
                ' previous contents. The same applies to each filter below.
                Try
                    .Leavegroupcdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Emptypedt)
                dv.RowFilter = strFilter
                Try
                    .Emptypecdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Jobcatdt)
                dv.RowFilter = strFilter
                Try
                    .Jobcatcdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Paylocdt)
                ' Pay locations use the wider filter, which also keeps rows whose dist is '00'.
                ' That extra set carries over into Workloccdt when LoadMasterFileDataEx derives
                ' work locations.
                dv.RowFilter = strFilterWithstaff
                Try
                    .Payloccdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Controlgrpdt)
                dv.RowFilter = strFilter
                Try
                    .Controlgrpcdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Reportcodedt)
                dv.RowFilter = strFilter
                Try
                    .Reportcodecdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Bargunitdt)
                dv.RowFilter = strFilter
                Try
                    .Bargunitcdt = dv.ToTable
                Catch ex As Exception
                End Try
                dv = New DataView(DTR.Termcodedt)
                dv.RowFilter = strFilter
                Try
                    .Termcodecdt = dv.ToTable
                Catch ex As Exception
                End Try
                ' Job codes, pay codes and the fiscal-year lists do not come from the DTR tables,
                ' so they are fetched per district from the server here.
                .GetNonXDSMasterfileData(theDistrict)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads job codes and pay codes for one district, using the shared cache when possible, then
    ''' the fiscal-year lists. Any exception stops the remaining loads and is shown to the user.
    ''' </summary>
    Private Sub GetNonXDSMasterfileData(ByVal dist As String)
        With Me
            Dim jcRequest As JobCodeRequest
            Try
                ' A cache hit hands the form a copy, so later changes to .Jobcodecdt cannot alter
                ' the dictionary entry.
                If JobCodeDictionary.ContainsKey(dist) Then
                    .Jobcodecdt = JobCodeDictionary(dist).Copy()
                Else
                    jcRequest = New JobCodeRequest
                    jcRequest.DistrictCode = dist
                    jcRequest.JobCode = Space(6)
                    ' The next line caches .Jobcodecdt, so this call is relied on to have filled
                    ' it. The request carries a job code of six spaces.
                    GetJobCodesEx(EntryPoint._MySocketProxy, jcRequest.ToString)
                    JobCodeDictionary.Add(dist, .Jobcodecdt.Copy)
                End If
                If PaycodeDictionary.ContainsKey(dist) Then
                    .Paycodecdt = PaycodeDictionary(dist).Copy()
                Else
                    'Paycode tbl for Pay code dropdown
                    Dim pc As W4Manager.PAY_CODE_RECORD() = W4Manager.GetLinkedPayCodes(EntryPoint._MySocketProxy, dist, Nothing)
                    ' The existing Paycodecdt is cleared and refilled rather than replaced, which
                    ' keeps its column layout of code, name, an empty third column, and district.
                    Dim pctbl As DataTable = .Paycodecdt
                    pctbl.Clear()
                    If pc IsNot Nothing Then
                        For Each pcRec As W4Manager.PAY_CODE_RECORD In pc
                            ' If the server returns no pay codes, an empty table is still cached,
                            ' so that district is not queried again.
                            pctbl.Rows.Add(pcRec.PayCode, pcRec.PayCodeName, Nothing, dist)
                        Next
                    End If
                    ' AcceptChanges marks the new rows as unchanged before a copy is stored in the
                    ' cache.
                    pctbl.AcceptChanges()
                    PaycodeDictionary.Add(dist, pctbl.Copy())
                End If
                ' The fiscal-year lists load only if the job and pay code steps did not throw. Any
                ' exception here ends this method's work at that point.
                .LoadFYDependentMasterfiles(dist, .CurrFY)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Each of the four fiscal-year lists is cached under district and fiscal year joined as one
    ''' string. For example, dist "12" and fy "25" give the key "1225". A miss clears and refills
    ''' the form's existing table, accepts its changes, and stores a copy.
    ''' </summary>
    Private Sub LoadFYDependentMasterfiles(dist As String, fy As String)
        With Me
            Dim key As String = dist + fy
            Try
                If WorkCalendarDictionary.ContainsKey(key) Then
                    .Workcalendarcdt = WorkCalendarDictionary(key).Copy()
                Else
                    Dim wcr As New TELNEZA.EAManager.WORK_CALENDAR_RECORD
                    Dim wcrs As TELNEZA.EAManager.WORK_CALENDAR_RECORD() = wcr.GetDataFromDB(dist, fy)
                    Dim wct As DataTable = .Workcalendarcdt
                    wct.Clear()
                    If wcrs IsNot Nothing Then
                        For Each wcRec As TELNEZA.EAManager.WORK_CALENDAR_RECORD In wcrs
                            wct.Rows.Add(wcRec.Code, wcRec.Name, Nothing, dist)
                        Next
                    End If
                    wct.AcceptChanges()
                    WorkCalendarDictionary.Add(key, wct.Copy())
                End If

                If PayScheduleDictionary.ContainsKey(key) Then
                    .Payschedulecdt = PayScheduleDictionary(key).Copy()
                Else
                    'Payschedule tbl for Payschedule dropdown
                    Dim psrr As W4Manager.PAY_SCHEDULE_REQUEST_BUFFER = New W4Manager.PAY_SCHEDULE_REQUEST_BUFFER(dist, fy, False, Nothing)
                    Dim ps As W4Manager.PAY_SCHEDULE_RECORD() = W4Manager.GetLinkedPaySchedules(EntryPoint._MySocketProxy, psrr, Nothing)
                    Dim pstbl As DataTable = .Payschedulecdt
                    pstbl.Clear()
                    If ps IsNot Nothing Then
                        For Each psRec As W4Manager.PAY_SCHEDULE_RECORD In ps
                            pstbl.Rows.Add(psRec.PayScheduleCode, psRec.PayScheduleName, Nothing, dist)
                        Next
                    End If
                    pstbl.AcceptChanges()
                    PayScheduleDictionary.Add(key, pstbl.Copy())
                End If

                If SalaryScheduleDictionary.ContainsKey(key) Then
                    .Salaryschedulecdt = SalaryScheduleDictionary(key).Copy()
                Else
                    'Salary Schedule tbl for Salary Schedule dropdown
                    'Enforcing AS400 CTLWIS for W4 DB as used by driver  
                    Dim salSchedPlacement As modGlobal.PlacementMode = modGlobal.PlacementMode.Enhanced
                    ' salSchedPlacement is Enhanced whichever branch is taken, and it is passed to
                    ' the salary schedule call.
                    If POSCTLMODE = POSCTL_MODE.Enhanced Then salSchedPlacement = modGlobal.PlacementMode.Enhanced
                    Dim sss() As modGlobal.SalarySchedule = GlobalServerCalls.GetAllSalarySchedules(EntryPoint._MySocketProxy, dist, fy, salSchedPlacement)
                    Dim sstbl As DataTable = .Salaryschedulecdt
                    sstbl.Clear()
                    If sss IsNot Nothing Then
                        For Each ssRec As modGlobal.SalarySchedule In sss
                            ' Only schedules with model number "00" are added. A district whose
                            ' schedules all have other model numbers caches an empty table.
                            If ssRec.ModelNumber = "00" Then
                                sstbl.Rows.Add(ssRec.ScheduleNumber, ssRec.Name, Nothing, dist)
                            End If
                        Next
                    End If
                    sstbl.AcceptChanges()
                    SalaryScheduleDictionary.Add(key, sstbl.Copy())
                End If

                If StatDedProfileDictionary.ContainsKey(key) Then
                    .Statdedprofilecdt = StatDedProfileDictionary(key).Copy()
                Else
                    'Stat Deductions profile tbl for Employee Advanced Search
                    Dim sdpnr As New W4Manager.STAT_DED_PROFILE_REQUEST_BUFFER(dist, fy, False, Nothing)
                    Dim sdp() As W4Manager.STAT_DED_PROFILE_RECORD = W4Manager.GetLinkedStatDedProfiles(EntryPoint._MySocketProxy, sdpnr, Nothing)
                    Dim sdptbl As DataTable = .Statdedprofilecdt
                    sdptbl.Clear()
                    If sdp IsNot Nothing Then
                        For Each sdpRec As W4Manager.STAT_DED_PROFILE_RECORD In sdp
                            sdptbl.Rows.Add(sdpRec.StatDedProfileCode, sdpRec.StatDedProfileName, Nothing, dist)
                        Next
                    End If
                    sdptbl.AcceptChanges()
                    StatDedProfileDictionary.Add(key, sdptbl.Copy())
                End If
            Catch ex As Exception
                ' An exception here stops the remaining lists from loading. Lists already cached
                ' in this call stay in their dictionaries.
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The loop waits, pumping the message queue, until __XDSBusy is clear, then claims it before
    ''' registering the callback. A master file is requested only when its DTR table has no rows.
    ''' The four flags record, for each of their tables, whether a request went out in this round.
    ''' GetRequestedMF then sends all requests queued by the ADDMF calls.
    ''' </summary>
    Private Sub SynchronizeMasterFilesEx()
        While __XDSBusy : System.Windows.Forms.Application.DoEvents() : End While
        __XDSBusy = True
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.RegisterXDSCallBack(_XDSCB)
        If DTR.Retsysdt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_RET_SYSTEM", " ")
        If DTR.Leavegroupdt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_ABT_LV_GROUP", " ")
        If DTR.Jobcatdt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_JOB_CAT", " ")
        If DTR.Paylocdt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.LOCATION", " ")
        If DTR.Controlgrpdt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_CONTROL_GROUP", " ")
        If DTR.Termcodedt.Rows.Count <= 0 Then TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_TERM_CODE", " ")
        If DTR.Emptypedt.Rows.Count <= 0 Then
            TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_EMP_TYPE", " ")
            _empTypeRequested = True
        Else
            _empTypeRequested = False
        End If
        If DTR.Bargunitdt.Rows.Count <= 0 Then
            TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_BARG_UNIT", " ")
            _bargainingUnitRequested = True
        Else
            _bargainingUnitRequested = False
        End If
        If DTR.Ethnicdt.Rows.Count <= 0 Then
            TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_ETHNIC", " ")
            _ethnicRequested = True
        Else
            _ethnicRequested = False
        End If
        If DTR.Reportcodedt.Rows.Count <= 0 Then
            TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ADDMF("PERPAY.M_REPORT_CODE", " ")
            _reportCodeRequested = True
        Else
            _reportCodeRequested = False
        End If
        TELTANORSystem.TELTANORNetBase.QSSXDSProxy.GetRequestedMF()
    End Sub

End Class
