Imports System.IO
Imports TELTANORSystem.BackEnd
Imports TELTANORSystem.Databases

''' <summary>
''' Pre-list, final and interim-final reports and data files (frmPERSSTRSPreListandFinal with
''' PrelistFinalSTRSorPERS): each launch type opened from the menu tree or the command line checks
''' its reporting periods (03/04) and submits its job (02/01) against the back-end stand-in; then
''' the rules the screen rests on (Submit enabled per period state, required inputs).
''' </summary>
Public Class PrelistFinalTests

    ''' <summary>District(3), fiscal year(4) and site(4) of the sample user HRUSER.</summary>
    Private Const USER_PART As String = "001" & "2025" & "0010"

#Region "Helpers"

    ''' <summary>
    ''' The reporting period "back" periods before the one the screen starts from (today's
    ''' previous month): PERS counts calendar months; STRS counts fiscal positions from July = 1
    ''' in the year whose June ends that fiscal year.
    ''' </summary>
    Private Shared Function Period(ByVal strs As Boolean, ByVal back As Integer) As Integer()
        Dim d As Date = Date.Today.AddMonths(-1 - back)
        If Not strs Then Return New Integer() {d.Month, d.Year}
        Return New Integer() {(d.Month + 5) Mod 12 + 1, d.Year + If(d.Month >= 7, 1, 0)}
    End Function

    ''' <summary>A period record: system "01" STRS / "02" PERS, status O, C or R.</summary>
    Private Shared Function PeriodRecord(ByVal strs As Boolean, ByVal back As Integer, ByVal status As String) As String
        Dim p() As Integer = Period(strs, back)
        Dim r As New RETSYS.M_TRANS_CTL(Nothing)
        r.MtcRetSystem = If(strs, "01", "02")
        r.MtcRepYear = (p(1) Mod 100).ToString("00")
        r.MtcRepMonth = p(0).ToString("00")
        r.MtcStatus = status
        r.MtcDateOpened = Date.Today.AddDays(-40)
        r.MtcAuditId = "HRUSER"
        r.MtcAuditDate = r.MtcDateOpened
        Return r.AsString("MPE")
    End Function

    ''' <summary>A scratch store whose period table holds just the given records.</summary>
    Private Shared Function StoreWithPeriods(ByVal ParamArray records() As String) As String
        Dim store As String = Harness.NewStore()
        File.WriteAllLines(Path.Combine(store, "RETSYS.M_TRANS_CTL.txt"), records)
        Return store
    End Function

    ''' <summary>The period's 2-digit year and month as the final and pre-list layouts send them.</summary>
    Private Shared Function YYMM(ByVal strs As Boolean, ByVal back As Integer) As String
        Dim p() As Integer = Period(strs, back)
        Return (p(1) Mod 100).ToString("00") & p(0).ToString("00")
    End Function

    ''' <summary>A left click on the menu tree's entry of that master-file id; returns the screen it opened.</summary>
    Private Shared Function OpenFromMenu(ByVal masterFileID As String) As frmPERSSTRSPreListandFinal
        Dim tree As TreeView = EntryPoint._mainForm.treeMain
        Dim node As TreeNode = EntryPoint._mainForm.getLinkNodeFromMasterFileID(masterFileID)
        Harness.CallPrivate(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 5, 5))
        Harness.CallPrivate(tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim f As frmPERSSTRSPreListandFinal = Nothing
        Harness.WaitFor(Function()
                            f = Harness.OpenForm(Of frmPERSSTRSPreListandFinal)()
                            Return f IsNot Nothing AndAlso f.Visible
                        End Function)
        Assert.NotNull(f)
        Return f
    End Function

    ''' <summary>Shows another period: the year as typed, the month picked from the list.</summary>
    Private Shared Sub ShowPeriod(ByVal f As frmPERSSTRSPreListandFinal, ByVal p() As Integer)
        f.qtxtYear.Text = p(1).ToString()
        f.qcboMonth.SelectedIndex = p(0) - 1
        Harness.CallPrivate(f.qcboMonth, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks Submit and checks the job: the request the back end received is expected (the
    ''' submit record), the job number it gave is shown, kept in the job history and its script
    ''' can be viewed.
    ''' </summary>
    Private Shared Sub SubmitAndCheck(ByVal f As frmPERSSTRSPreListandFinal, ByVal expected As String)
        Assert.True(f.tsbSubmit.Enabled)
        f.tsbSubmit.PerformClick()

        Dim jobs As List(Of String) = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
        Assert.Equal(1, jobs.Count)
        Dim jobNumber As String = jobs(0).Substring(0, 10).Trim
        Assert.Equal(expected, BackEndStore.Unescape(jobs(0).Substring(79)))

        Assert.Equal("TELNEZA: Job Number: " & jobNumber, Harness.LastMessage())
        Dim item As JobHistoryItem = __JobHistory(__JobHistory.Length - 1)
        Assert.Equal(jobNumber, item.Jobnum)
        Assert.Equal(f.MyLinkNode.Description.Trim, item.Desc)
        Assert.Equal(Split(expected.Substring(11, 30), ".!")(0).ToUpper, item.StreamName)
        Assert.Equal("Recently Submitted Jobs [1 item]", f.tsmRecentJobs.Text)

        f.ViewJobScriptToolStripMenuItem.PerformClick()
        Assert.True(JobScriptForm.Visible)
        Assert.Contains("JOB NUMBER #J" & jobNumber, JobScriptForm.RichText)
        Assert.Contains("!STREAM " & expected.Substring(11, 30).Trim.ToUpper, JobScriptForm.RichText)
    End Sub

#End Region

#Region "One job a launch type"

    <Fact>
    Public Sub StrsPreList_FromCommandLine_SubmitsReportDistrictAndCutoff()
        ' A pre-list needs only an existing period: the closed previous period allows it.
        Harness.Run(StoreWithPeriods(PeriodRecord(True, 0, "C")), GetType(PrelistFinalTests), NameOf(StrsPreListScript), "modid=1 CARTPLS")
    End Sub

    Private Shared Sub StrsPreListScript()
        Dim f As frmPERSSTRSPreListandFinal = Harness.OpenForm(Of frmPERSSTRSPreListandFinal)()
        Assert.Equal(frmPERSSTRSPreListandFinal.eLaunchType.STRS_PRELIST, f.LaunchType)
        Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
        f.qtbDistrict.Text = "02"
        Harness.CallPrivate(f.qdtpCutoffDate, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        f.qdtpCutoffDate.Value = New Date(2026, 11, 30)
        SubmitAndCheck(f, USER_PART & "rca210st.!pjsch.!pact".PadRight(30) & YYMM(True, 0) & Space(24) & "02" & " " & "N" & Space(148) & Space(2) & "11/30/2026")
    End Sub

    <Fact>
    Public Sub StrsFinal_FromMenu_SubmitsOpenPeriod()
        Harness.Run(StoreWithPeriods(PeriodRecord(True, 0, "O")), GetType(PrelistFinalTests), NameOf(StrsFinalScript))
    End Sub

    Private Shared Sub StrsFinalScript()
        Dim f As frmPERSSTRSPreListandFinal = OpenFromMenu("OP11")
        Assert.Equal("Create STRS Final Report / Data File", f.Text)
        Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
        SubmitAndCheck(f, USER_PART & "rca310st.!pjsch.!pact".PadRight(30) & YYMM(True, 0))
    End Sub

    <Fact>
    Public Sub StrsInterimFinal_FromCommandLine_SubmitsVersion()
        ' The previous period is new; the reopened one before it is found by the second check.
        Harness.Run(StoreWithPeriods(PeriodRecord(True, 1, "R")), GetType(PrelistFinalTests), NameOf(StrsInterimFinalScript), "modid=1 CARTIFS")
    End Sub

    Private Shared Sub StrsInterimFinalScript()
        Dim f As frmPERSSTRSPreListandFinal = Harness.OpenForm(Of frmPERSSTRSPreListandFinal)()
        Assert.Equal(frmPERSSTRSPreListandFinal.eLaunchType.STRS_INTERIM_FINAL, f.LaunchType)
        Assert.Equal("Reporting Period Status: Reopened", f.lblStatus.Text)
        Assert.Equal(Period(True, 1)(1).ToString(), f.qtxtYear.Text)
        f.qtbInterimFileVersion.Text = "7"
        SubmitAndCheck(f, USER_PART & "rca311st.!pjsch.!pact".PadRight(30) & YYMM(True, 1) & "7")
    End Sub

    <Fact>
    Public Sub PersPreList_FromMenu_BlankDistrictMeansAllDistricts()
        Harness.Run(StoreWithPeriods(PeriodRecord(False, 0, "O")), GetType(PrelistFinalTests), NameOf(PersPreListScript))
    End Sub

    Private Shared Sub PersPreListScript()
        Dim f As frmPERSSTRSPreListandFinal = OpenFromMenu("OP12")
        Assert.Equal("Create PERS Pre-List Report", f.Text)
        ' No district and an untouched cutoff: the user's district with the all-district flag, no date.
        SubmitAndCheck(f, USER_PART & "rca220st.!pjsch.!pact".PadRight(30) & YYMM(False, 0) & Space(24) & "01" & " " & "Y" & Space(148) & Space(2) & Space(10))
    End Sub

    <Fact>
    Public Sub PersFinal_FromCommandLine_SubmitsReopenedPeriod()
        Harness.Run(StoreWithPeriods(PeriodRecord(False, 0, "R")), GetType(PrelistFinalTests), NameOf(PersFinalScript), "modid=1 CARTFLP")
    End Sub

    Private Shared Sub PersFinalScript()
        Dim f As frmPERSSTRSPreListandFinal = Harness.OpenForm(Of frmPERSSTRSPreListandFinal)()
        Assert.Equal(frmPERSSTRSPreListandFinal.eLaunchType.PERS_FINAL, f.LaunchType)
        Assert.Equal(Period(False, 0)(0).ToString("00"), f.qcboMonthID.Text.Substring(0, 2))
        SubmitAndCheck(f, USER_PART & "rca320st.!pjsch.!pact".PadRight(30) & YYMM(False, 0))
    End Sub

    <Fact>
    Public Sub PersInterimFinal_FromMenu_SubmitsVersionUpperCased()
        Harness.Run(StoreWithPeriods(PeriodRecord(False, 0, "O")), GetType(PrelistFinalTests), NameOf(PersInterimFinalScript))
    End Sub

    Private Shared Sub PersInterimFinalScript()
        Dim f As frmPERSSTRSPreListandFinal = OpenFromMenu("OP34")
        Assert.Equal("Create PERS Interim Final Report / Data File", f.Text)
        f.qtbInterimFileVersion.Text = "b"
        SubmitAndCheck(f, USER_PART & "rca321st.!pjsch.!pact".PadRight(30) & YYMM(False, 0) & "B")
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub SubmitIsEnabledOnlyInThePeriodStatesOfItsLaunchType()
        ' STRS: previous period closed, the one before new, the third back reopened.
        ' PERS: previous period closed, the next two new, the fourth back open (beyond the checks).
        Dim store As String = StoreWithPeriods(PeriodRecord(True, 0, "C"), PeriodRecord(True, 2, "R"),
                                               PeriodRecord(False, 0, "C"), PeriodRecord(False, 3, "O"))
        Harness.Run(store, GetType(PrelistFinalTests), NameOf(SubmitEnableScript))
    End Sub

    Private Shared Sub SubmitEnableScript()
        ' A final needs an open or reopened period; the screen starts on the first one of three back.
        Dim f As frmPERSSTRSPreListandFinal = OpenFromMenu("OP11")
        Assert.Equal(Period(True, 2)(1).ToString(), f.qtxtYear.Text)
        Assert.Equal(Period(True, 2)(0) - 1, f.qcboMonth.SelectedIndex)
        Assert.Equal("Reporting Period Status: Reopened", f.lblStatus.Text)
        Assert.True(f.tsbSubmit.Enabled)
        ShowPeriod(f, Period(True, 0))
        Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
        Assert.False(f.tsbSubmit.Enabled)
        ShowPeriod(f, Period(True, 1))
        Assert.Equal("Reporting Period Status: New", f.lblStatus.Text)
        Assert.False(f.tsbSubmit.Enabled)
        f.Close()

        ' A pre-list needs an existing period: closed will do, new will not. With no open period in
        ' the three checked, the screen starts on the previous period.
        f = OpenFromMenu("OP12")
        Assert.Equal(Period(False, 0)(1).ToString(), f.qtxtYear.Text)
        Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
        Assert.True(f.tsbSubmit.Enabled)
        ShowPeriod(f, Period(False, 1))
        Assert.Equal("Reporting Period Status: New", f.lblStatus.Text)
        Assert.False(f.tsbSubmit.Enabled)
        ShowPeriod(f, Period(False, 3))
        Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
        Assert.True(f.tsbSubmit.Enabled)
    End Sub

    <Fact>
    Public Sub SubmitRequiresYearMonthAndAValidInterimVersion()
        Harness.Run(StoreWithPeriods(PeriodRecord(True, 0, "O")), GetType(PrelistFinalTests), NameOf(RequiredInputsScript), "modid=1 CARTIFS")
    End Sub

    Private Shared Sub RequiredInputsScript()
        Dim f As frmPERSSTRSPreListandFinal = Harness.OpenForm(Of frmPERSSTRSPreListandFinal)()
        Assert.True(f.tsbSubmit.Enabled)

        f.qtbInterimFileVersion.Text = ""
        f.tsbSubmit.PerformClick()
        Assert.Equal("TELNEZA: The Interim file version is required", Harness.LastMessage())

        f.qtbInterimFileVersion.Text = "#"
        f.tsbSubmit.PerformClick()
        Assert.Equal("TELNEZA: The Interim file version must be 0-9, A-Z", Harness.LastMessage())

        f.qtbInterimFileVersion.Text = "Z"
        Dim year As String = f.qtxtYear.Text
        f.qtxtYear.Text = ""
        f.tsbSubmit.PerformClick()
        Assert.Equal("TELNEZA: Please enter a reporting year", Harness.LastMessage())

        f.qtxtYear.Text = year
        f.qcboMonthID.SelectedIndex = -1
        f.tsbSubmit.PerformClick()
        Assert.Equal("TELNEZA: Please enter a reporting month", Harness.LastMessage())

        Assert.Equal(4, Harness.Messages.Count)
        Assert.Empty(BackEndStore.ReadTable(BackEndJobs.JOB_TABLE))
        Assert.True(IsJobHistoryEmpty())
    End Sub

#End Region

End Class
