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

    ''' <summary>The store's period record of system, 2-digit year and month (Nothing = none).</summary>
    Private Shared Function Period(ByVal key As String) As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Return New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL(BackEndStore.ReadTable(PeriodHandlers.MTC_TABLE).FirstOrDefault(Function(r) r.StartsWith(key)))
    End Function

    ''' <summary>Raises a control's event as the user's action does (e.g. "OnLeave", "OnSelectionChangeCommitted").</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onEvent As String)
        c.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub ShowPeriod(ByVal f As frmTransCtl, ByVal year As String, ByVal monthIndex As Integer)
        f.qtxtYear.Text = year
        f.qcboMonth.SelectedIndex = monthIndex
        Harness.WaitFor(Function() f.qlStatus.Text <> "")
    End Sub

#Region " J28 CARTPCS "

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

#Region " J31 CARTLDS "

    <Fact>
    Public Sub CARTLDS_SubmitsChecksAndLogsTheLoadJob()
        Harness.Run(GetType(PeriodAndLoadTests), NameOf(CARTLDSScript), "modid=1 CARTLDS")
    End Sub

    Private Shared Sub CARTLDSScript()
        Dim f As frmSTRSLoad = Harness.OpenForm(Of frmSTRSLoad)()
        ' Reporting period 2025 December (fiscal month 06, open in the shipped store).
        f.qcboMonth.SelectedIndex = 5
        Raise(f.qcboMonth, "OnSelectionChangeCommitted")
        f.qtxtYear.Text = "2025"
        Raise(f.qtxtYear, "OnLeave")
        Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
        Assert.Equal("06 - December", f.qcboMonthID.Text)
        f.qtbPayHist01.Text = "PA111326"
        f.qtbPayHist02.Text = "113026"
        Dim jobsBefore As Integer = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE).Count

        f.tsbSubmit.PerformClick()

        Dim jobs As List(Of String) = BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
        Assert.Equal(jobsBefore + 1, jobs.Count)
        Dim number As String = Trim(jobs.Last.Substring(0, 10))
        Assert.EndsWith("Job Number:" & number, Harness.LastMessage())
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

End Class
