Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.BackEnd
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Reporting-period control (CARTPCS, CARTPCP, the whole-year STRS control) and the STRS/PERS
''' payroll loads (CARTLDS, CARTLDP with their history search and logged-files dialogs), run
''' through the program's forms against the back-end stand-in.
''' </summary>
Public Class PeriodAndLoadTests

    ''' <summary>The store's period record of system, 2-digit year and month (a blank record when there is none).</summary>
    Private Shared Function Period(ByVal key As String) As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Return New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL(BackEndStore.ReadTable(PeriodHandlers.MTC_TABLE).FirstOrDefault(Function(r) r.StartsWith(key)))
    End Function

    ''' <summary>Raises a control's event as the user's action does (e.g. "OnLeave", "OnSelectionChangeCommitted").</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onEvent As String)
        c.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Opens a menu entry of the main window as a click on its tree node does.</summary>
    Private Shared Sub OpenFromMenu(ByVal masterFileID As String)
        Dim main As frmMain = EntryPoint._mainForm
        Dim n As TreeNode = main.getLinkNodeFromMasterFileID(masterFileID)
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.treeMain, New Object() {New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, 5, 5)})
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.treeMain, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>The values of one column of a grid's rows.</summary>
    Private Shared Function Column(ByVal grid As DataGridView, ByVal name As String) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToList()
    End Function

    ''' <summary>Finds the employee with the main window's SSN search and selects it.</summary>
    Private Shared Sub SelectEmployee(ByVal ssn As String)
        Dim m As frmMain = EntryPoint._mainForm
        m.tabSearch.SelectTab(0)
        m.txtSSN.Text = ssn
        m.tsbSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() m.grdResults.Rows.Count > 0), "no search result")
        Dim emp As Employee.EMP_DATA = CType(m.grdResults.Rows(0).Tag, Employee.EMP_DATA)
        m.SelectedEmployee = emp
        m.DisplayEmployee(emp)
    End Sub

    ''' <summary>The grid row of a whole-year control whose month id starts with monthId.</summary>
    Private Shared Function YearRow(ByVal f As frmTransCtlAllSTRS, ByVal monthId As String) As DataGridViewRow
        Return f.qgDetails.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("colMonthID").Value).StartsWith(monthId & " "))
    End Function

    Private Shared Sub ShowPeriod(ByVal f As frmTransCtl, ByVal year As String, ByVal monthIndex As Integer)
        f.qtxtYear.Text = year
        f.qcboMonth.SelectedIndex = monthIndex
        Harness.WaitFor(Function() f.qlStatus.Text <> "")
    End Sub

#Region " CARTPCS "

    <Fact>
    Public Sub CARTPCS_ClosesReopensAndOpensPeriods()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(CARTPCSScript), "modid=1 CARTPCS")
    End Sub

    Private Shared Sub CARTPCSScript()
        Dim f As frmTransCtl = Harness.OpenForm(Of frmTransCtl)()
        ' 2025 December (fiscal month 06) is open in the shipped store.
        ShowPeriod(f, "2025", 6)
        Assert.Equal("Open", f.qlStatus.Text)
        Assert.Equal("12/02/2024", f.qtxtDateOpened.Text)
        Assert.Equal("Close this reporting period", f.tsbSave.Text)

        f.tsbSave.PerformClick()
        Dim rec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL = Period("012506")
        Assert.Equal("C", rec.MtcStatus)
        Assert.Equal(Date.Today, rec.MtcDateClosed)
        Assert.Equal("HRUSER", rec.MtcAuditId)
        Assert.Equal("Closed", f.qlStatus.Text)
        Assert.Equal(Date.Today.ToString("MM/dd/yyyy"), f.qtxtDateClosed.Text)
        Assert.Equal("Reopen this reporting period", f.tsbSave.Text)

        f.tsbSave.PerformClick()
        Assert.Equal("R", Period("012506").MtcStatus)
        Assert.Equal("Reopened", f.qlStatus.Text)

        ' January (fiscal month 07) has no record: a new period, which saving opens.
        ShowPeriod(f, "2025", 7)
        Assert.Equal("New", f.qlStatus.Text)
        Assert.Equal("Open this reporting period", f.tsbSave.Text)
        f.tsbSave.PerformClick()
        Assert.Equal("O", Period("012507").MtcStatus)
        Assert.Equal("Open", f.qlStatus.Text)
        Assert.Empty(Harness.Messages)
    End Sub

#End Region

#Region " CARTLDS "

    <Fact>
    Public Sub CARTLDS_SubmitsChecksAndLogsTheLoadJob()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(CARTLDSScript), "modid=1 CARTLDS")
    End Sub

    Private Shared Sub CARTLDSScript()
        Dim f As frmSTRSLoad = Harness.OpenForm(Of frmSTRSLoad)()
        ' Reporting period 2025 January (fiscal month 07), not yet set up in the store: a new period.
        f.qcboMonth.SelectedIndex = 6
        Raise(f.qcboMonth, "OnSelectionChangeCommitted")
        f.qtxtYear.Text = "2025"
        Raise(f.qtxtYear, "OnLeave")
        Assert.Equal("Reporting Period Status: New", f.lblStatus.Text)
        Assert.Equal("07 - January", f.qcboMonthID.Text)
        f.qtbPayHist01.Text = "PA111326"
        f.qtbPayHist02.Text = "113026"
        Dim jobsBefore As Integer = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE).Count

        f.tsbSubmit.PerformClick()

        Dim jobs As List(Of String) = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
        Assert.Equal(jobsBefore + 1, jobs.Count)
        Dim number As String = Trim(jobs.Last.Substring(0, 10))
        Assert.EndsWith("Job Number:" & number, Harness.LastMessage())
        ' The submit record: district, fiscal year, site, stream, reporting year and month,
        ' earnings and arrears dates of the month on screen, "Z" for a new period, "Y", and the
        ' 50 file slots of 6 characters (filled in the order of the form's box controls).
        Assert.Equal("001" & "2025" & "0010" & "rca110st.!pjsch.!pact".PadRight(30) & "25" & "07" &
                     "010125" & "013125" & "120124" & "123124" & "  " & "Z" & "Y" &
                     "113026" & "111326" & String.Concat(Enumerable.Repeat("NULL  ", 48)), BackEndStore.Unescape(jobs.Last.Substring(79)))
        Assert.Contains("!STREAM RCA110ST.!PJSCH.!PACT", JobScriptForm.RichText)
        ' The job history lists the job under its number and stream.
        Dim last As JobHistoryItem = __JobHistory(__JobHistory.Length - 1)
        Assert.Equal(number, last.Jobnum)
        Assert.Equal("RCA110ST", last.StreamName.ToUpper)
        ' Both files are logged for STRS, naming the job.
        Dim logged As List(Of String) = BackEndStore.ReadTable(PayrollLoadHandlers.LOAD_LOG_TABLE).Where(Function(r) r.Contains("#J" & number)).ToList()
        Assert.Equal(2, logged.Count)
        Assert.All(logged, Sub(r) Assert.StartsWith("011PA1", r))
        Assert.True(f.IsDisposed)
    End Sub

#End Region

#Region " CARTLDP, load-history search, logged files "

    <Fact>
    Public Sub CARTLDP_ChecksPeriodAndFilesSearchesHistoryAndDropsLoggedFiles()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(CARTLDPScript))
    End Sub

    Private Shared Sub CARTLDPScript()
        OpenFromMenu("OP15")
        Dim f As frmPERSLoad = Harness.OpenForm(Of frmPERSLoad)()
        ' 2025 November is closed: the program refuses to submit.
        f.qcboMonth.SelectedIndex = 10
        f.qtxtYear.Text = "2025"
        Raise(f.qtxtYear, "OnLeave")
        Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
        f.qtbPayHist01.Text = "111326"
        f.tsbSubmit.PerformClick()
        Assert.EndsWith("Unable to continue because this Reporting Period isn't open", Harness.LastMessage())

        ' 2025 December is open; a file the payroll history does not hold is refused.
        f.qcboMonth.SelectedIndex = 11
        Raise(f.qcboMonth, "OnSelectionChangeCommitted")
        Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
        Assert.Equal({"12", "2025", "11", "2025"}, {f.qtEarnMonth.Text, f.qtEarnYear.Text, f.qtArrMonth.Text, f.qtArrYear.Text})
        f.qtbPayHist01.Text = "121599"
        f.tsbSubmit.PerformClick()
        Assert.Contains("No files or one or more files were not found.", Harness.LastMessage())
        Dim jobsBefore As Integer = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE).Count

        ' The November payroll files found in the history fill the file boxes.
        Dim found As List(Of String) = Nothing
        Harness.ModalHandler =
            Sub(dialog As Form)
                Dim search As frmSearchPERSLoadHistory = CType(dialog, frmSearchPERSLoadHistory)
                search.qtbFrom.Text = "110126"
                search.qtbTo.Text = "113026"
                search.tsbSearch.PerformClick()
                found = Column(search.qgRecs, "colFileID")
                search.tsbSelectAll.PerformClick()
                search.tsbReturn.PerformClick()
            End Sub
        f.tsbSearch.PerformClick()
        Assert.Equal({"PA111326", "PA112526", "PA113026"}, found.OrderBy(Function(x) x))
        Assert.Equal(found.OrderBy(Function(x) x), {f.qtbPayHist01.Text, f.qtbPayHist02.Text, f.qtbPayHist03.Text}.OrderBy(Function(x) x))

        ' PA103026 was loaded for PERS before; left unticked it is dropped from the job.
        f.qtbPayHist04.Text = "PA103026"
        Dim process As String = Nothing
        Harness.ModalHandler =
            Sub(dialog As Form)
                Dim verify As frmPERSorSTRSLoadVerifyFiles = CType(dialog, frmPERSorSTRSLoadVerifyFiles)
                Assert.Equal({"PA103026"}, Column(verify.qgRecs, "colFileID"))
                process = Column(verify.qgRecs, "colProcess").Single()
                verify.tsbReturn.PerformClick()
            End Sub
        f.tsbSubmit.PerformClick()
        Assert.Equal("RCA120ST #J4096", process)
        Dim jobs As List(Of String) = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
        Assert.Equal(jobsBefore + 1, jobs.Count)
        Dim number As String = Trim(jobs.Last.Substring(0, 10))
        Assert.EndsWith("Job Number:" & number, Harness.LastMessage())
        Dim logged As List(Of String) = BackEndStore.ReadTable(PayrollLoadHandlers.LOAD_LOG_TABLE).Where(Function(r) r.Contains("#J" & number)).Select(Function(r) r.Substring(0, 13).Trim).ToList()
        Assert.Equal({"012PA111326", "012PA112526", "012PA113026"}, logged.OrderBy(Function(x) x))
        Assert.True(f.IsDisposed)
    End Sub

#End Region

#Region " CARTPCP "

    <Fact>
    Public Sub CARTPCP_FromMenu_ClosesThePeriodAndRefreshesTheOpenPersDataForm()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(CARTPCPScript))
    End Sub

    Private Shared Sub CARTPCPScript()
        SelectEmployee("123456789")
        OpenFromMenu("OP02")
        Dim pers As frmPERSData = Harness.OpenForm(Of frmPERSData)()
        pers.qtxtYear.Text = "2025"
        pers.qcboMonth.SelectedIndex = 11
        Raise(pers.qcboMonth, "OnSelectionChangeCommitted")
        Assert.Equal("Open", pers.qlRTStatus.Text)

        OpenFromMenu("OP09")
        Dim f As frmTransCtl = Harness.OpenForm(Of frmTransCtl)()
        Assert.Equal("12 - December", f.qcboMonth.Items(12))
        ShowPeriod(f, "2025", 12)
        Assert.Equal("Open", f.qlStatus.Text)
        ' PERS periods are calendar months: December 2025 was opened in December 2025.
        Assert.Equal("12/02/2025", f.qtxtDateOpened.Text)
        f.tsbSave.PerformClick()
        Assert.Equal("C", Period("022512").MtcStatus)
        Assert.Equal("Closed", f.qlStatus.Text)
        ' The PERS data form showing that period now shows it closed.
        Assert.Equal("Closed", pers.qlRTStatus.Text)
    End Sub

    <Fact>
    Public Sub CARTPCP_IsReadOnlyForAReadOnlyUser()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(ReadOnlyScript), "USER=HRVIEW", "modid=1 CARTPCP")
    End Sub

    Private Shared Sub ReadOnlyScript()
        Dim f As frmTransCtl = Harness.OpenForm(Of frmTransCtl)()
        ShowPeriod(f, "2025", 12)
        Assert.Equal("Open", f.qlStatus.Text)
        Assert.Equal(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INQUIRY, f.Mode)
        Assert.False(f.tsbSave.Enabled)
        Assert.False(f.tsbSaveClose.Enabled)
    End Sub

#End Region

#Region " STRS reporting period control, whole year "

    <Fact>
    Public Sub WholeYearStrsControl_FiltersByStateAndSavesSeveralChanges()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(WholeYearScript))
    End Sub

    Private Shared Sub WholeYearScript()
        OpenFromMenu("OP43")
        Dim f As frmTransCtlAllSTRS = Harness.OpenForm(Of frmTransCtlAllSTRS)()
        f.qtxtYear.Text = "2025"
        f.tsbSearch.PerformClick()
        Assert.Equal(65, f.qgDetails.Rows.Count)
        Assert.Equal({"Closed", "Closed", "Reopened", "Closed", "Closed", "Open", Nothing}, {"01", "02", "03", "04", "05", "06", "07"}.Select(Function(m) CStr(YearRow(f, m).Cells("colStatus").Value)))
        Assert.Equal("10/21/2024", CStr(YearRow(f, "03").Cells("colDateReopened").Value))

        ' Save and Close with nothing changed saves nothing and leaves the form open.
        f.tsbSaveClose.PerformClick()
        Assert.True(f.Visible)

        ' Only the closed months are hidden when "Closed" is unticked.
        f.qchkShowClosed.Checked = False
        Assert.Equal({False, True, True, True}, {"01", "03", "06", "07"}.Select(Function(m) YearRow(f, m).Visible))
        f.qchkShowClosed.Checked = True

        ' Change September (reopened: close), December (open: close), January (new: open) and
        ' July (closed: reopen); meanwhile another user has reopened July already.
        For Each m As String In {"03", "06", "07", "01"}
            YearRow(f, m).Cells("colChangeStatus").Value = "True"
        Next
        f.qgDetails.CurrentCell = YearRow(f, "01").Cells("colMonthID")
        Dim july As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL = Period("012501")
        july.MtcStatus = "R"
        BackEndStore.UpsertRecord(PeriodHandlers.MTC_TABLE, Function(r) r.StartsWith("012501"), july.AsString("MPE"))

        f.tsbSave.PerformClick()
        Assert.Contains("Saved: 3 records", Harness.LastMessage())
        Assert.Contains("Failed to save:", Harness.LastMessage())
        Assert.Contains("Month ID 01", Harness.LastMessage())
        Assert.Contains("Reporting period 01/25 is Reopened; it can only be closed", Harness.LastMessage())
        Assert.Equal({"C", "C", "O", "R"}, {"012503", "012506", "012507", "012501"}.Select(Function(k) Period(k).MtcStatus))
        ' The grid is read again after the save.
        Assert.Equal({"Closed", "Closed", "Open"}, {"03", "06", "07"}.Select(Function(m) CStr(YearRow(f, m).Cells("colStatus").Value)))

        ' A plain Save that saves every change keeps the form open, the earlier Save and Close
        ' notwithstanding.
        YearRow(f, "02").Cells("colChangeStatus").Value = "True"
        f.tsbSave.PerformClick()
        Assert.Equal("R", Period("012502").MtcStatus)
        Assert.True(f.Visible)
    End Sub

#End Region

#Region " Previous-period checks of the load forms "

    ''' <summary>
    ''' The STRS period before today's, as the load form works it out: the previous calendar month
    ''' as a fiscal month (July = 1) of the fiscal year it belongs to; then the two before it.
    ''' </summary>
    Private Shared Function PreviousStrsPeriods() As String()
        Dim m As Integer = Date.Today.Month - 1
        Dim y As Integer = Date.Today.Year
        Select Case m
            Case 0 : m = 12
            Case 1 To 6 : m += 6
            Case Else : m -= 6 : y += 1
        End Select
        Dim keys As New List(Of String)
        For i As Integer = 1 To 3
            keys.Add((y Mod 100).ToString("00") & m.ToString("00"))
            If m <> 1 Then
                m -= 1
            Else
                m = 12
                y -= 1
            End If
        Next
        Return keys.ToArray()
    End Function

    Private Shared Function StrsRecord(ByVal yearMonth As String, ByVal status As String) As String
        Dim r As New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL(Nothing)
        r.MtcRetSystem = "01"
        r.MtcRepYear = yearMonth.Substring(0, 2)
        r.MtcRepMonth = yearMonth.Substring(2, 2)
        r.MtcStatus = status
        r.MtcAuditId = "HRUSER"
        Return r.AsString("MPE")
    End Function

    <Fact>
    Public Sub LoadForm_StartsAtTheLatestOpenOfTheThreePreviousPeriodsAndRefusesWhenAllAreClosed()
        Dim store As String = Harness.NewStore()
        Dim p As String() = PreviousStrsPeriods()
        File.WriteAllLines(Path.Combine(store, PeriodHandlers.MTC_TABLE & ".txt"), {StrsRecord(p(0), "C"), StrsRecord(p(1), "C"), StrsRecord(p(2), "O")})
        Harness.Run(store, GetType(PeriodAndLoadTests), NameOf(PreviousPeriodsScript))
    End Sub

    Private Shared Sub PreviousPeriodsScript()
        Dim p As String() = PreviousStrsPeriods()
        ' The two periods before today's are closed: the form starts at the open one before them.
        OpenFromMenu("OP14")
        Dim f As frmSTRSLoad = Harness.OpenForm(Of frmSTRSLoad)()
        Assert.Equal({"20" & p(2).Substring(0, 2), p(2).Substring(2, 2)}, {f.qtxtYear.Text, Left(f.qcboMonthID.Text, 2)})
        Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
        ' The form starts in the year box; leaving it for the file boxes reads the period again.
        Raise(f.qtxtYear, "OnLeave")
        Assert.True(f.tsbSubmit.Enabled)
        f.Close()

        ' With all three closed the form stays at the latest and cannot submit.
        BackEndStore.UpsertRecord(PeriodHandlers.MTC_TABLE, Function(r) r.StartsWith("01" & p(2)), StrsRecord(p(2), "C"))
        OpenFromMenu("OP14")
        f = Harness.OpenForm(Of frmSTRSLoad)()
        Assert.Equal({"20" & p(0).Substring(0, 2), p(0).Substring(2, 2)}, {f.qtxtYear.Text, Left(f.qcboMonthID.Text, 2)})
        Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
        Raise(f.qtxtYear, "OnLeave")
        Assert.False(f.tsbSubmit.Enabled)
    End Sub

#End Region

End Class
