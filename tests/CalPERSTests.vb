Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.Databases.RETSYS

''' <summary>
''' The my|CalPERS modules against the back-end stand-in: the PERS master rows (CARTMP), the
''' appointment IDs (CARTAI), the PERS ID (CARTPI), the create-XML job (CARTXX) and the XML files'
''' list and download (CARTXDP), through their forms and GlobalServerCalls.
''' </summary>
Public Class CalPERSTests

    Private Const SMITH As String = "123456789"

#Region " Store and driving the program "

    ''' <summary>Sets a user's security string (XDS.USERSEC: user 20, key 10, value) in a store.</summary>
    Private Shared Sub SetUserSecurity(ByVal store As String, ByVal user As String, ByVal key As String, ByVal value As String)
        Dim prefix As String = user.PadRight(20) & key.PadRight(10)
        Dim rows As List(Of String) = Harness.ReadTable(store, "XDS.USERSEC").Where(Function(r) Not r.StartsWith(prefix)).ToList()
        rows.Insert(0, prefix & value)
        Harness.WriteTable(store, "XDS.USERSEC", rows.ToArray())
    End Sub

    ''' <summary>The run's store (the DATA= folder of the command line).</summary>
    Private Shared Function RunStore() As String
        Return TELTANORSystem.BackEnd.BackEndStore.DataFolder
    End Function

    Private Shared Function PeriodRecord(ByVal month As Date, ByVal status As String) As String
        Dim p As New M_TRANS_CTL(Nothing)
        p.MtcRetSystem = "02" : p.MtcRepYear = month.ToString("yy") : p.MtcRepMonth = month.ToString("MM") : p.MtcStatus = status
        Return p.AsString("MPE")
    End Function

    ''' <summary>Picks a list entry as a user does (SelectionChangeCommitted follows).</summary>
    Private Shared Sub Choose(ByVal box As ComboBox, ByVal index As Integer)
        box.SelectedIndex = index
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Cells(ByVal row As DataGridViewRow) As String()
        Return row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(If(c.Value, "")).Trim).ToArray()
    End Function

    ''' <summary>The text of a panel of the form's status strips.</summary>
    Private Shared Function LastMessageOf(ByVal caption As String) As String
        Return Harness.Messages.LastOrDefault(Function(m) m.StartsWith(caption & ": "))
    End Function

#End Region

#Region " CARTMP "

    <Fact>
    Public Sub RetirementMasterMyCalPERS_FromTheMenu_ShowsTheRowsAndSavesTheChangedSet()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(CalPERSTests), NameOf(MasterPersScript))

        Dim rows As List(Of D_MASTER_PERS) = Harness.ReadTable(store, "RETSYS.D_MASTER_PERS").Select(Function(r) New D_MASTER_PERS(r)).ToList()
        Dim smiths As List(Of D_MASTER_PERS) = rows.Where(Function(r) r.RmpSsn = SMITH).OrderBy(Function(r) r.RmpRepYear & r.RmpRepMonth).ToList()
        Assert.Equal({"2601", "2611"}, smiths.Select(Function(r) r.RmpRepYear & r.RmpRepMonth))
        Dim added As D_MASTER_PERS = smiths(1)
        Assert.Equal({"00", "SMITH-JONES", "JOHN", "A", "Y", "00102 ", "2611", "HRUS"}, _
                     {added.RmpDiNo, added.RmpLastName, added.RmpFirstName, added.RmpMid, added.RmpRetireeFlag(0), added.RmpRetireeCovCode(0), added.RmpRetireeEffRp(0), added.RmpAuditId})
        Assert.Equal(Date.Today, added.RmpAuditDate)
        Assert.Equal(New Date(2026, 1, 12), smiths(0).RmpAuditDate)
        Assert.Equal(2, rows.Where(Function(r) r.RmpSsn <> SMITH).Count())
    End Sub

    Private Shared Sub MasterPersScript()
        Dim m As frmMain = EntryPoint._mainForm
        m.tabSearch.SelectTab(0)
        m.txtSSN.Text = SMITH
        m.tsbSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() m.grdResults.Rows.Count > 0), "no search result")
        Dim emp As Employee.EMP_DATA = CType(m.grdResults.Rows(0).Tag, Employee.EMP_DATA)
        m.SelectedEmployee = emp
        m.DisplayEmployee(emp)
        Harness.CallPrivate(m, "HandleNodeLeftClick", m.getLinkNodeFromMasterFileID("OP35"))
        Assert.True(Harness.WaitFor(Function() Harness.OpenForm(Of frmRCA002)() IsNot Nothing), "CARTMP did not open")
        Dim f As frmRCA002 = Harness.OpenForm(Of frmRCA002)()
        Dim u As ucRCA002 = f.RCA002
        Dim g As DataGridView = u.qgDetails

        Assert.Equal({"01", "26", "SMITH", "JOHN", "A", "Y", "00101", "01", "26", "N"}, Cells(g.Rows(0)).Take(10))
        ' The row's coverage code fits the screen's 5-character box.
        g.CurrentCell = g.Rows(0).Cells(0)
        u.EditCurrentRow()
        Assert.Equal("00101", u.qtbRetireeCoverageCode1.Text)
        Assert.Equal({"07", "25", "SMITH"}, Cells(g.Rows(1)).Take(3))
        Assert.Equal({"HRUS", "07/15/2025", "10:15"}, Cells(g.Rows(1)).Skip(21))
        Dim names As New List(Of String)
        For i As Integer = 0 To u.qcbAvailableNames.Items.Count - 1
            names.Add(u.qcbAvailableNames.Items(i).ToString)
        Next
        Assert.Equal({"SMITH, JOHN A (PP)", "SMITH, JOHN A (RM)"}, names)

        ' A new row for 11/26, then the row for 07/25 removed.
        u.qtbEffMM.Text = "11"
        u.qtbEffYY.Text = "26"
        u.qtbLastName.Text = "SMITH-JONES"
        u.qtbFirstName.Text = "JOHN"
        u.qtbMid.Text = "A"
        u.qchkRetireeFlag1.Checked = True
        u.qtbRetireeCoverageCode1.Text = "00102"
        u.qtbReportingMonth1.Text = "11"
        u.qtbReportingYear1.Text = "26"
        f.tsbAddRow.PerformClick()
        Assert.Equal(3, g.Rows.Count)
        Assert.Equal({"11", "26", "SMITH-JONES"}, Cells(g.Rows(0)).Take(3))
        g.CurrentCell = g.Rows(2).Cells(0)
        Harness.Answers.Enqueue(DialogResult.Yes)
        f.tsbDeleteRow.PerformClick()
        Assert.Equal(2, g.Rows.Count)

        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save succeeded", Harness.StatusText(f, "MessagePanel"))
        Assert.Equal(2, g.Rows.Count)
        Assert.Equal({"11", "26", "SMITH-JONES"}, Cells(g.Rows(0)).Take(3))
        Assert.Equal({"HRUS", Date.Today.ToString("MM/dd/yyyy")}, Cells(g.Rows(0)).Skip(21).Take(2))
        Assert.Equal({"01", "26"}, Cells(g.Rows(1)).Take(2))

        ' A row removed straight after the refresh, with no other edit, can be saved; the search
        ' then drops the removal again.
        g.CurrentCell = g.Rows(1).Cells(0)
        Harness.Answers.Enqueue(DialogResult.Yes)
        f.tsbDeleteRow.PerformClick()
        Assert.Equal(1, g.Rows.Count)
        Assert.True(f.tsbSaveAndStay.Enabled)
        u.Search("")
        Assert.Equal(2, g.Rows.Count)
    End Sub

#End Region

#Region " CARTAI "

    <Fact>
    Public Sub AppointmentId_FromTheCommandLine_ChangesAddsAndDeletesRowsAndSavesTheSet()
        Dim store As String = Harness.NewStore()
        Dim before As String() = Harness.ReadTable(store, "RETSYS.D_PERS_APPT")
        Harness.Run(store, GetType(CalPERSTests), NameOf(AppointmentScript), "modid=1 CARTAI", "empid=" & SMITH)

        Dim rows As List(Of D_PERS_APPT) = Harness.ReadTable(store, "RETSYS.D_PERS_APPT").Select(Function(r) New D_PERS_APPT(r)).ToList()
        Dim smiths As List(Of D_PERS_APPT) = rows.Where(Function(r) r.RpaSsn = SMITH).OrderBy(Function(r) r.RpaApptEffDate).ToList()
        Assert.Equal({"7001234502", "7001234503"}, smiths.Select(Function(r) r.RpaApptId))
        Assert.Equal({5400.0, 5600.0}, smiths.Select(Function(r) r.RpaRetBase))
        Dim added As D_PERS_APPT = smiths(1)
        Assert.Equal({"01", "26", "07", "00101", "M"}, {added.RpaDiNo, added.RpaEffYyB, added.RpaEffMmB, added.RpaCoverageCode, added.RpaMiscFlag(0)})
        Assert.Equal(New Date(2026, 7, 1), added.RpaApptEffDate)
        Assert.Equal(Date.MinValue, added.RpaLastDateOfService)
        Assert.True(smiths.All(Function(r) r.RpaAuditDate = Date.Today))
        ' The other employees' appointments are kept as they were.
        Assert.Equal(before.Where(Function(r) Not r.Contains(SMITH)), Harness.ReadTable(store, "RETSYS.D_PERS_APPT").Where(Function(r) Not r.Contains(SMITH)))
    End Sub

    Private Shared Sub AppointmentScript()
        Dim f As frmCARTAI = Harness.OpenForm(Of frmCARTAI)()
        Dim g As DataGridView = f.qgDetails
        Assert.Equal(2, g.Rows.Count)
        Assert.Equal({"", "07/25 -   /", "07/01/2025", "", "7001234502", "00101"}, Cells(g.Rows(0)).Take(6))
        Assert.Equal({"", "07/24 - 06/25", "07/01/2024", "06/30/2025", "7001234501"}, Cells(g.Rows(1)).Take(5))

        ' Change the rate of the current appointment.
        g.CurrentCell = g.Rows(0).Cells(1)
        f.tsbEditRow.PerformClick()
        Assert.Equal("7001234502", f.qtbApptID1.Text)
        f.qmbRate1.FormattedValue = "5400.00"
        f.tsbUpdateRow.PerformClick()

        ' A new appointment from 07/01/2026.
        f.qdpEffDate1.Value = New Date(2026, 7, 1)
        f.qdpLastDate1.Value = Date.MinValue
        f.qtbApptID1.Text = "7001234503"
        f.qtbEffPeriodMMFrom1.Text = "07"
        f.qtbEffPeriodYYFrom1.Text = "26"
        f.qtbEffPeriodMMTo1.Text = ""
        f.qtbEffPeriodYYTo1.Text = ""
        f.qmbRate1.FormattedValue = "5600.00"
        f.tsbAddRow.PerformClick()
        Assert.Equal(3, g.Rows.Count)
        Assert.Equal("7001234503", Cells(g.Rows(0))(4))

        ' The ended appointment removed.
        g.CurrentCell = g.Rows(2).Cells(1)
        Harness.Answers.Enqueue(DialogResult.Yes)
        f.tsbDeleteRow.PerformClick()
        Assert.Equal(2, g.Rows.Count)

        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save succeeded", Harness.StatusText(f, "MessagePanel"))
        Assert.Equal({"7001234503", "7001234502"}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Cells(r)(4)))
    End Sub

#End Region

#Region " CARTPI "

    <Fact>
    Public Sub EmployeePersId_FromTheCommandLine_RefusesAnIdInUseThenChangesAndDeletesTheId()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(CalPERSTests), NameOf(PersIdScript), "modid=1 CARTPI", "empid=" & SMITH)

        Dim rows As List(Of D_PERS_ID_XREF) = Harness.ReadTable(store, "RETSYS.D_PERS_ID_XREF").Select(Function(r) New D_PERS_ID_XREF(r)).ToList()
        Assert.DoesNotContain(rows, Function(r) r.PxrfSsn = SMITH)
        Assert.Equal({"1000000002", "2000000001"}, rows.Select(Function(r) r.PxrfPersId))
    End Sub

    Private Shared Sub PersIdScript()
        Dim f As frmCARTPI = Harness.OpenForm(Of frmCARTPI)()
        Assert.Equal({"1000000001", "HRUS", "07/01/2025", "10:15"}, {f.qtbId.Text, f.qtbAuditID.Text, f.qtbAuditDate.Text, f.qtbAuditTime.Text})
        Assert.True(f.tsbDelete.Enabled)

        ' NGUYEN's ID is refused by the screen's own check.
        f.qtbId.Text = "2000000001"
        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save: ID 2000000001 is already in use by another employee", Harness.LastMessage())
        Assert.Equal("1000000001", New D_PERS_ID_XREF(Harness.ReadTable(RunStore(), "RETSYS.D_PERS_ID_XREF")(0)).PxrfPersId)

        f.qtbId.Text = "1000000009"
        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save succeeded", Harness.StatusText(f, "MessagePanel"))
        Assert.Equal({"1000000009", "HRUS", Date.Today.ToString("MM/dd/yyyy")}, {f.qtbId.Text, f.qtbAuditID.Text, f.qtbAuditDate.Text})

        Harness.Answers.Enqueue(DialogResult.Yes)
        f.tsbDelete.PerformClick()
        Assert.Equal("Record deleted", Harness.StatusText(f, "MessagePanel"))
        Assert.Equal("", f.qtbId.Text)
    End Sub

    ''' <summary>
    ''' RCA2PI "YNN": adding an ID is allowed, changing and deleting are not. The screen reads the
    ''' string at start-up; the server applies the string it holds when the update comes, and its
    ''' refusal is what the screen shows.
    ''' </summary>
    <Fact>
    Public Sub EmployeePersId_Rca2piString_DecidesWhatTheScreenAllowsAndTheServerRefusesTheRest()
        Dim store As String = Harness.NewStore()
        SetUserSecurity(store, "HRUSER", "RCA2PI", "YNN")
        Harness.WriteTable(store, "RETSYS.D_PERS_ID_XREF", Harness.ReadTable(store, "RETSYS.D_PERS_ID_XREF").Where(Function(r) Not r.Contains(SMITH)).ToArray())
        Harness.Run(store, GetType(CalPERSTests), NameOf(Rca2piScript), "modid=1 CARTPI", "empid=" & SMITH)

        Assert.Equal("3000000001", New D_PERS_ID_XREF(Harness.ReadTable(store, "RETSYS.D_PERS_ID_XREF").Last()).PxrfPersId)
    End Sub

    Private Shared Sub Rca2piScript()
        Dim f As frmCARTPI = Harness.OpenForm(Of frmCARTPI)()
        Assert.Equal("", f.qtbId.Text)
        Assert.True(f.qtbId.Enabled)
        Assert.False(f.tsbDelete.Enabled)

        ' The rights are taken away on the server after the screen has read them.
        SetUserSecurity(RunStore(), "HRUSER", "RCA2PI", "NNN")
        f.qtbId.Text = "3000000001"
        Assert.True(f.tsbSaveAndStay.Enabled)
        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save: User HRUSER is not allowed to add PERS IDs", Harness.LastMessage())
        Assert.Equal("User HRUSER is not allowed to add PERS IDs", Harness.StatusText(f, "MessagePanel"))
        Assert.DoesNotContain(Harness.ReadTable(RunStore(), "RETSYS.D_PERS_ID_XREF"), Function(r) r.Contains(SMITH))

        SetUserSecurity(RunStore(), "HRUSER", "RCA2PI", "YNN")
        f.tsbSaveAndStay.PerformClick()
        Assert.Equal("Save succeeded", Harness.StatusText(f, "MessagePanel"))
        ' Now on file: no change, no delete.
        Assert.Equal("3000000001", f.qtbId.Text)
        Assert.False(f.qtbId.Enabled)
        Assert.False(f.tsbSaveAndStay.Enabled)
        Assert.False(f.tsbDelete.Enabled)
    End Sub

#End Region

#Region " CARTXX "

    ''' <summary>
    ''' Last month open, the month before closed, the one before that reopened, the fourth without
    ''' a period record: only the closed period may be submitted. A one-digit year typed in the box is
    ''' widened (9 gives 2009) and that year's period is looked up.
    ''' </summary>
    <Fact>
    Public Sub CreateXml_SubmitsTheJobForAClosedPeriodOnly()
        Dim store As String = Harness.NewStore()
        Dim last As Date = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1)
        Harness.WriteTable(store, "RETSYS.M_TRANS_CTL", {PeriodRecord(last, "O"), PeriodRecord(last.AddMonths(-1), "C"), PeriodRecord(last.AddMonths(-2), "R"), PeriodRecord(New Date(2009, last.Month, 1), "C")})
        Harness.Run(store, GetType(CalPERSTests), NameOf(CreateXmlScript), "modid=1 CARTXX")

        Dim job As String = Harness.ReadTable(store, "BACKEND.JOBS").Last()
        Assert.Contains("RCA340ST.!PJSCH.!PACT", job)
        Dim closed As Date = last.AddMonths(-1)
        Assert.EndsWith("0038" & "3" & closed.ToString("yyMM") & "NY" & "OCTOBER XML".PadRight(30) & "0", job)
    End Sub

    Private Shared Sub CreateXmlScript()
        Dim f As frmRCA340 = Harness.OpenForm(Of frmRCA340)()
        Dim last As Date = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1)
        Assert.Equal({last.ToString("MM"), last.ToString("yyyy"), "Reporting Period Status: Open"}, {f.qcboMonth.Text.Substring(0, 2), f.qtxtYear.Text, f.lblStatus.Text})
        Assert.False(f.tsbSubmit.Enabled)
        f.SubmitData(Nothing)
        Assert.Equal("TELNEZA: Unable to continue because this Reporting Period is not Closed.", Harness.LastMessage())

        f.qtxtYear.Text = "9"
        Harness.CallPrivate(f.qtxtYear, "OnLeave", EventArgs.Empty)
        Assert.True(Harness.WaitFor(Function() f.lblStatus.Text = "Reporting Period Status: Closed"), f.lblStatus.Text)
        Assert.Equal("2009", f.qtxtYear.Text)

        For Each p As KeyValuePair(Of Integer, String) In {New KeyValuePair(Of Integer, String)(-2, "Reopened"), New KeyValuePair(Of Integer, String)(-3, "New"), New KeyValuePair(Of Integer, String)(-1, "Closed")}
            Dim month As Date = last.AddMonths(p.Key)
            f.qtxtYear.Text = month.ToString("yyyy")
            Choose(f.qcboMonth, month.Month - 1)
            Assert.True(Harness.WaitFor(Function() f.lblStatus.Text = "Reporting Period Status: " & p.Value), f.lblStatus.Text)
            Assert.Equal(p.Value = "Closed", f.tsbSubmit.Enabled)
        Next

        f.qtxtReportTitle.Text = "OCTOBER XML"
        f.qcboReportType.SelectedIndex = 2
        f.qchkTest.Checked = True
        f.tsbSubmit.PerformClick()
        Assert.Matches("^Launch Job: Job launched: \d+$", Harness.LastMessage())
    End Sub

#End Region

#Region " CARTXDP "

    <Fact>
    Public Sub XmlFiles_ListTheLiveTestAndPrePayrollFilesByMonthOrCode()
        Harness.Run(GetType(CalPERSTests), NameOf(XmlListScript), "modid=1 CARTXDP")
    End Sub

    Private Shared Sub XmlListScript()
        Dim f As frmXMLDownload = Harness.OpenForm(Of frmXMLDownload)()
        Dim g As DataGridView = f.qgDetails
        Assert.Equal({True, True, True, True}, {f.optLive.Enabled, f.optTest.Enabled, f.optPrePayroll.Enabled, f.qcbDistricts.Enabled})

        f.optLive.Checked = True
        f.qtbYr.Text = "26"
        f.tsbShowFiles.PerformClick()
        Assert.Equal(12, g.Rows.Count)
        ' Month, period, sizes of D S E F X, file name, created, filtered, test, X file.
        Assert.Equal({"10", "10/26", "4", "3", "", "1", "7", "PERS_PAYROLL_202610.xml", "11/05/2026 14:32", "N", "N", "PER2610X"}, Cells(g.Rows(9)))
        Assert.Equal("PER2611X", Cells(g.Rows(10))(11))
        Assert.Equal("", Cells(g.Rows(8))(11))
        Assert.True(f.tsbSaveAndStay.Enabled)

        f.optTest.Checked = True
        f.qtbYr.Text = "26"
        f.tsbShowFiles.PerformClick()
        Assert.Equal({"11", "11/26", "", "", "", "1", "6", "PERS_PAYROLL_202611_TEST.xml", "12/03/2026 16:45", "Y", "Y", "PER2611X"}, Cells(g.Rows(10)))

        f.optPrePayroll.Checked = True
        f.tsbShowFiles.PerformClick()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal({"A", "12/26", "2", "", "", "1", "7", "PERS_PREPAYROLL_01A.xml", "12/10/2026 08:20", "N", "N", "PPERX01A"}, Cells(g.Rows(0)))
    End Sub

    <Fact>
    Public Sub XmlFiles_CapdlxmlString_DecidesTheFileTypesAndTheDistrict()
        Harness.Run(GetType(CalPERSTests), NameOf(CapdlxmlScript), "modid=1 CARTXDP", "USER=HRVIEW")
    End Sub

    Private Shared Sub CapdlxmlScript()
        Dim f As frmXMLDownload = Harness.OpenForm(Of frmXMLDownload)()
        ' HRVIEW has the general string "YNNN": pre-payroll files of the own district only.
        Assert.Equal({False, False, True, False}, {f.optLive.Enabled, f.optTest.Enabled, f.optPrePayroll.Enabled, f.qcbDistricts.Enabled})
    End Sub

#End Region

#Region " download "

    ''' <summary>
    ''' The file comes as length-prefixed lines cut into chunks of the server's size: an empty
    ''' line, leading blanks and a line longer than a chunk are written as they are.
    ''' </summary>
    <Fact>
    Public Sub XmlDownload_WritesTheFilesLinesToTheChosenFolderAndAsksBeforeOverwriting()
        Dim store As String = Harness.NewStore()
        Dim lines As String() = {"<?xml version=""1.0""?>", "", "   <Member><PersId>1000000001</PersId></Member>", "<Note>" & New String("x"c, 5000) & "</Note>", "<End/>"}
        Dim others As IEnumerable(Of String) = Harness.ReadTable(store, "RETSYS.PERS_XML_LINE").Where(Function(r) Not r.StartsWith("LPER2610X"))
        Harness.WriteTable(store, "RETSYS.PERS_XML_LINE", others.Concat(lines.Select(Function(l) "LPER2610X" & l)).ToArray())
        Harness.Run(store, GetType(CalPERSTests), NameOf(DownloadScript), "modid=1 CARTXDP")

        Dim written As String = Path.Combine(store, "downloads", "PERS_PAYROLL_202610.xml")
        Assert.Equal(lines, File.ReadAllLines(written))
    End Sub

    Private Shared Sub DownloadScript()
        Dim f As frmXMLDownload = Harness.OpenForm(Of frmXMLDownload)()
        Dim folder As String = Path.Combine(RunStore(), "downloads")
        Dim target As String = Path.Combine(folder, "PERS_PAYROLL_202610.xml")
        Directory.CreateDirectory(folder)
        SettingsRCA341DownloadFolders = {folder}
        SettingsRCA341DownloadFolder = ""

        f.optLive.Checked = True
        f.qtbYr.Text = "26"
        f.tsbShowFiles.PerformClick()
        Assert.Equal("5", Cells(f.qgDetails.Rows(9))(6))
        f.qgDetails.CurrentCell = f.qgDetails.Rows(9).Cells(0)

        ' In the download dialog: download, change the file, download again refusing and then
        ' accepting the overwrite.
        Dim seen As New List(Of String)
        Harness.ModalHandler = Sub(d As Form)
                                   Dim dl As frmXMLDownloadFile = CType(d, frmXMLDownloadFile)
                                   dl.BeginInvoke(New MethodInvoker(
                                       Sub()
                                           seen.Add(dl.qtbFilename.Text & " " & dl.DestinationFolder)
                                           dl.btnDownload.PerformClick()
                                           seen.Add(Harness.LastMessage())
                                           ' The file's time of an afternoon write reads as such.
                                           File.SetLastWriteTime(target, New Date(2026, 11, 5, 16, 45, 0))
                                           dl.DestinationFolder = folder
                                           seen.Add(dl.qlFileSaved.Text.Split({vbCrLf, vbLf}, StringSplitOptions.None)(2))
                                           File.AppendAllText(target, "changed")
                                           Harness.Answers.Enqueue(DialogResult.Cancel)
                                           dl.btnDownload.PerformClick()
                                           seen.Add(Harness.LastMessage())
                                           seen.Add(File.ReadAllText(target).EndsWith("changed").ToString)
                                           Harness.Answers.Enqueue(DialogResult.OK)
                                           dl.btnDownload.PerformClick()
                                           seen.Add(Harness.LastMessage())
                                           dl.Close()
                                       End Sub))
                               End Sub
        f.tsbSaveAndStay.PerformClick()
        Assert.Equal({"PERS_PAYROLL_202610.xml " & folder & Path.DirectorySeparatorChar, _
                      "Download XML File: Download succeeded", _
                      "Time: 16:45", _
                      "Download XML file: File exists" & vbCrLf & "Overwrite the file?", _
                      "True", _
                      "Download XML File: Download succeeded"}, seen)
    End Sub

#End Region

End Class
