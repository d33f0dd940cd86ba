Imports System.Reflection
Imports System.Text.RegularExpressions
Imports TELTANORSystem.BackEnd

''' <summary>
''' The batch reports launched on the job-menu server, their presets and the report
''' code picker.
''' </summary>
Public Class ReportTests

#Region " Helpers "

    ''' <summary>The case a run's script works on (the script runs in the run's application domain).</summary>
    Private Const CASE_VARIABLE As String = "TELNEZA_REPORT_CASE"

    ''' <summary>"{n}" in an expected request stands for n blanks.</summary>
    Private Shared Function Expand(ByVal text As String) As String
        Return Regex.Replace(text, "\{(\d+)\}", Function(m) Space(CInt(m.Groups(1).Value)))
    End Function

    ''' <summary>Starts the program at a menu node (OPnn, from the main window's tree) or a module (command line).</summary>
    Private Shared Sub RunCase(ByVal script As String, ByVal start As String, ByVal ParamArray parts() As String)
        Environment.SetEnvironmentVariable(CASE_VARIABLE, start & "|" & String.Join("|", parts))
        If start.StartsWith("OP") Then
            Harness.Run(GetType(ReportTests), script)
        Else
            Harness.Run(GetType(ReportTests), script, "modid=1 " & start)
        End If
    End Sub

    Private Shared Function CaseParts() As String()
        Return Environment.GetEnvironmentVariable(CASE_VARIABLE).Split("|"c)
    End Function

    ''' <summary>The report form of the case: opened from the menu tree as the user clicks it, or the command line's form.</summary>
    Private Shared Function OpenReportForm(ByVal start As String) As Form
        If start.StartsWith("OP") Then
            Dim node As TreeNode = FindNode(_mainForm.treeMain.Nodes, start)
            Assert.NotNull(node)
            GetType(frmMain).GetMethod("HandleNodeLeftClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_mainForm, New Object() {node})
        End If
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso (f.Name.Contains("RCA") OrElse TypeOf f Is frmReport) Then Return f
        Next
        Throw New Xunit.Sdk.XunitException("No report form is open")
    End Function

    Private Shared Function FindNode(ByVal nodes As TreeNodeCollection, ByVal id As String) As TreeNode
        For Each n As TreeNode In nodes
            Dim link As LinkNode = TryCast(n, LinkNode)
            If link IsNot Nothing AndAlso link.RecordType = "F" AndAlso Trim(link.MasterFileID) = id Then Return n
            Dim found As TreeNode = FindNode(n.Nodes, id)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function FindControl(ByVal parent As Control, ByVal name As String) As Control
        For Each c As Control In parent.Controls
            If c.Name = name Then Return c
            Dim found As Control = FindControl(c, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the form's fields as the user does: "name=value" pairs separated by ";". A combo box
    ''' takes the item that starts with the value (none for ""), a check box or option button "Y",
    ''' a date field yyyy-MM-dd, anything else the text.
    ''' </summary>
    Private Shared Sub Fill(ByVal form As Form, ByVal settings As String)
        For Each setting As String In settings.Split(";"c)
            Dim name As String = setting.Substring(0, setting.IndexOf("="c))
            Dim value As String = setting.Substring(setting.IndexOf("="c) + 1)
            Dim c As Control = FindControl(form, name)
            Assert.True(c IsNot Nothing, "No field " & name)
            If TypeOf c Is ComboBox AndAlso value = "" Then
                CType(c, ComboBox).SelectedIndex = -1
            ElseIf TypeOf c Is ComboBox Then
                Dim box As ComboBox = CType(c, ComboBox)
                Dim index As Integer = -1
                For i As Integer = 0 To box.Items.Count - 1
                    If box.GetItemText(box.Items(i)).StartsWith(value) Then index = i : Exit For
                Next
                Assert.True(index >= 0, name & " has no item " & value)
                box.SelectedIndex = index
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = (value = "Y")
            ElseIf TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = (value = "Y")
            ElseIf TypeOf c Is DateTimePicker Then
                CType(c, DateTimePicker).Value = Date.ParseExact(value, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                ' Shown in the format the form's designer gives the field.
                Assert.Equal(CType(c, DateTimePicker).Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), c.Text)
            Else
                c.Text = value
            End If
        Next
    End Sub

    Private Shared Sub Click(ByVal form As Form, ByVal button As String)
        CType(form.GetType().GetProperty(button, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form), ToolStripItem).PerformClick()
    End Sub

    Private Shared Function Jobs() As List(Of String)
        Return BackEndStore.ReadTable(BackEndJobs.JOB_TABLE)
    End Function

    ''' <summary>The request data of the last job (after number, time, user and stream).</summary>
    Private Shared Function LastRequest() As String
        Return BackEndStore.Unescape(Jobs().Last().Substring(79))
    End Function

    Private Shared Function StatusText(ByVal form As Form) As String
        Dim texts As New List(Of String)
        For Each strip As StatusStrip In form.Controls.OfType(Of StatusStrip)()
            For Each item As ToolStripItem In strip.Items
                texts.Add(item.Text)
            Next
        Next
        Return String.Join(" ", texts)
    End Function

#End Region

#Region " each report through its form "

    ''' <summary>
    ''' Each report from the menu tree or the command line: the fields filled as the user fills
    ''' them, Submit sends the request its user control builds to the job-menu server (RCA610
    ''' through HRJobLauncher), the job number is shown in the Launch Job message and the status bar,
    ''' goes into the job history and its script can be viewed; the saved preset, retrieved after
    ''' the screen is cleared, sends the same request again.
    ''' </summary>
    <Theory>
    <InlineData("OP18", "qtxtReportName=COMMENTS;qcboSortBy=2;qcbDistricts=01;qtbCommentType1=02;mskSSN1=123456789",
                "RCA610ST", "COMMENTS{22}20102{18}123456789{36}")>
    <InlineData("RCA620", "qtxtReportName=CONTROL;qcboSortBy=2;qcbCommentsOption=2;qcbDistricts=01;qtbRetSys1=01;qchkMR87Flag=Y;qdpRetFrom=2025-07-01;qdpRetTo=2025-12-31;mskSSN1=234567890",
                "RCA620ST", "CONTROL{23}220101{8}P07012025{2}12312025{2}234567890{36}")>
    <InlineData("OP20", "qtxtReportName=MISSING;qcboSortBy=2;qcbDistricts=02;qtbRetSys1=02;qtbPayCode1=01",
                "RCA630ST", "MISSING{23}20202{8}01{8}")>
    <InlineData("OP21", "qtxtReportName=ACCUM;qcboSortBy=3;qtbRetSys1=01;qtbRetAC1=02;qtbPayCode1=03;mskSSN1=123456789",
                "RCA640ST", "ACCUM{25}30000000000000000{2}01{8}02{18}03{18}123456789{191}2")>
    <InlineData("OP22", "qtxtReportName=SUBS;qcboSortBy=2;qcbDistricts=01;qtbRetSys1=01;qtbRetAC1=03;mskSSN1=345678901",
                "RCA650ST", "SUBS{26}20101{8}03{18}345678901{36}")>
    <InlineData("OP23", "qtxtReportName=STRS HIST;qcboSortBy=2;qcbDistricts=01;qtbReportingPeriodFrom=2507;qtbReportingPeriodTo=2512;qchkEmpNewPage=Y;qtbSTRSMembershipCode1=1;qtbSTRSAccountCode1=01;mskSSN1=123456789",
                "RCA660ST", "STRS HIST{21}20125072512{1}Y01{8}01{8}123456789{36}")>
    <InlineData("OP24", "qtxtReportName=PERS HIST;qcboSortBy=2;qcbDistricts=02;qtbReportingPeriodFrom=2507;qtbReportingPeriodTo=2512;qchkEmpNewPage=Y;mskSSN1=456789012",
                "RCA670ST", "PERS HIST{21}20225072512{1}Y{2}456789012{36}")>
    <InlineData("OP25", "qtbReportTitle=EXCEPTIONS;qcbSortOption=2;qcbComments=2;qtbErrorCodes1=12;qtbCommentType1=01;qdpCommentDateFrom=2025-07-01;qdpCommentDateTo=2025-09-30",
                "RCA810ST", "EXCEPTIONS{20}22012{27}01{18}07012025{2}09302025")>
    <InlineData("OP27", "qtbReportTitle=MR87;qcboSortBy=2;qtbTRCode1=5;qdpReportedDateFrom=2025-07-01;qdpReportedDateTo=2025-07-31;mskSSN1=123456789",
                "RCA680ST", "MR87{26}205{9}07012025{2}07312025{2}123456789{36}")>
    <InlineData("OP28", "qtbBatchNo=7", "RCA681ST", "7{2}")>
    <InlineData("OP29", "qdpRangeFrom=2025-01-01;qdpRangeTo=2025-06-30", "RCA730ST", "01012025{2}06302025")>
    <InlineData("OP30", "qchkInitializeAccumulators=Y;qcbDistricts=01;qtbRetSys1=01;qtbRetAC1=01;qdpFromDatePaid=2025-07-01;qdpToDatePaid=2025-12-31;mskSSN1=123456789",
                "RCA710ST", "YN0101{8}01{18}07012025{2}12312025{2}123456789{36}")>
    <InlineData("OP31", "qtbOldFY=25;qtbNewFY=26;qcbDistricts=01;qtbRetSys1=01;qcbRetirementBase=2;qcbMaximumEarnings=3",
                "RCA740ST", "25260101{8}23")>
    <InlineData("OP32", "qcbDistricts=01;qchkReportZeroUnits=Y;optDIErrorCode=Y;qtbStartingPayrollsBefore=07;qtbEndingPayrollsAfter=06;qtbRetSys1=02;qtbRetAC1=11;qtbPaySchedule1=M12;qtbPayType1=REG",
                "RCA900ST", "01Y2N070602{8}11{18}M12{57}REG{37}")>
    <InlineData("OP16", "qtbReportTitle=STRS TAPE;qcbDistricts=01;qtbYear=25;qtbMonth=06", "RCA820ST", "STRS TAPE{21}012506")>
    <InlineData("OP16", "qtbReportTitle=STRS TAPE;qcbDistricts=02;qtbYear=25;qtbMonth=06", "RCA820ST", "STRS TAPE{21}022506")>
    <InlineData("RCA825", "qtbReportTitle=PERS TAPE;qcbDistricts=01;qtbYear=25;qtbMonth=13", "RCA825ST", "PERS TAPE{21}012513")>
    <InlineData("CARTGEN", "qtxtReportName=PAYABLES;qtxtRefFrom=100;qtxtRefTo=200;qtxtPayFrom=5;qtxtPayTo=9;qcboSortBy=2",
                "PCL100ST", "PAYABLES{22}0001000002000000050000092")>
    Public Sub Report_LaunchesItsJobAndRetrievesItsPreset(ByVal start As String, ByVal settings As String, ByVal stream As String, ByVal expected As String)
        RunCase(NameOf(ReportScript), start, settings, stream, expected)
    End Sub

    Private Shared Sub ReportScript()
        Dim parts() As String = CaseParts()
        Dim stream As String = parts(2)
        Dim form As Form = OpenReportForm(parts(0))
        ' The form runs under its module's own menu entry, whose presets it keeps.
        Dim link As LinkNode = CType(form.GetType().GetProperty("MyLinkNode").GetValue(form), LinkNode)
        Assert.Equal(parts(0), Trim(If(parts(0).StartsWith("OP"), link.MasterFileID, link.ModuleOrTaskName)))
        ' The district name beside the district field is that of the district the field shows.
        Dim district As Control = FindControl(form, "qcbDistricts")
        If district IsNot Nothing AndAlso Trim(district.Text) <> "" Then
            Assert.Equal(GetDistrictName(Trim(district.Text)), FindControl(form, "qlDiName").Text)
        End If
        ' The status bar shows at its own height before any message is in it.
        For Each strip As StatusStrip In form.Controls.OfType(Of StatusStrip)()
            If strip.Visible Then Assert.True(strip.Height >= 22, strip.Name & " is " & strip.Height & " pixels high")
        Next
        Fill(form, parts(1))
        ' Before any preset is saved, Retrieve leaves the screen as the user filled it.
        Click(form, "tlStrpBttnRetrieve")
        Dim before As Integer = Jobs().Count

        Click(form, "tlStrpBttnSubmit")

        Dim all As List(Of String) = Jobs()
        Assert.Equal(before + 1, all.Count)
        Dim number As String = Trim(all.Last().Substring(0, 10))
        Assert.Equal(stream & ".!PJSCH.!PACT", Trim(all.Last().Substring(49, 30)))
        Dim request As String = LastRequest()
        Dim header As Integer = If(stream = "RCA610ST", 80, 76)
        Assert.Equal(Expand(parts(3)), request.Substring(header))
        Assert.Equal("Launch Job: Job launched: " & number, Harness.LastMessage())
        Assert.Contains("Last Job " & number, StatusText(form))
        Dim last As JobHistoryItem = __JobHistory(__JobHistory.Length - 1)
        Assert.Equal(number, last.Jobnum)
        Click(form, "ViewJobScriptToolStripMenuItem")
        Assert.Contains("!STREAM " & stream & ".!PJSCH.!PACT", JobScriptForm.RichText)

        ' The preset saved is read back into the cleared screen.
        Click(form, "tlStrpBttnSave")
        Click(form, "tlStrpBttnClear")
        Click(form, "tlStrpBttnRetrieve")
        Click(form, "tlStrpBttnSubmit")
        Assert.Equal(before + 2, Jobs().Count)
        Assert.Equal(request, LastRequest())
    End Sub

#End Region

#Region " The rules the report forms rest on "

    ''' <summary>Each kind of check a report form makes refuses the launch with its status message; nothing is sent.</summary>
    <Theory>
    <InlineData("OP20", "qcboSortBy=", "You must select the Sort Option.")>
    <InlineData("OP19", "qdpRetFrom=2025-12-31;qdpRetTo=2025-07-01", "'To' date cannot be earlier than 'From' date.")>
    <InlineData("OP18", "mskSSN1=1234", "if an ssn is entered, it must have 9 digits")>
    <InlineData("OP23", "qtbReportingPeriodFrom=2513;qtbReportingPeriodTo=2512", "Reporting Period From month should be 1 to 12.")>
    <InlineData("OP29", "qdpRangeFrom=2025-01-01", "If one date is entered, so should the other.")>
    <InlineData("OP32", "qtbRetSys1=01;qtbRetSys2=1", "duplicate entry")>
    Public Sub ReportForm_RefusesWhatItsCheckRefuses(ByVal start As String, ByVal settings As String, ByVal message As String)
        RunCase(NameOf(RefusalScript), start, settings, message)
    End Sub

    Private Shared Sub RefusalScript()
        Dim parts() As String = CaseParts()
        Dim form As Form = OpenReportForm(parts(0))
        Fill(form, parts(1))
        Dim before As Integer = Jobs().Count

        Click(form, "tlStrpBttnSubmit")

        Assert.Contains(parts(2), StatusText(form))
        Assert.Equal(before, Jobs().Count)
        Assert.Empty(Harness.Messages)
    End Sub

    ''' <summary>
    ''' RCA640's district scope comes from the user's RCA640 security string: "1" all districts
    ''' only, "2" all or a selected district (the report rows above), anything else the logon
    ''' district only; the scope goes out as the request's last byte.
    ''' </summary>
    <Theory>
    <InlineData("1", "  ", "1")>
    <InlineData(" ", "01", "3")>
    Public Sub RCA640_DistrictScopeComesFromItsSecurityString(ByVal flag As String, ByVal district As String, ByVal scope As String)
        Dim store As String = Harness.NewStore()
        Dim file As String = IO.Path.Combine(store, BackEndXds.USERSEC & ".txt")
        Dim rows As New List(Of String)
        For Each row As String In IO.File.ReadAllLines(file)
            If row.StartsWith("HRUSER") AndAlso row.Substring(20, 10).Trim = "RCA640" Then row = row.Substring(0, 30) & flag
            rows.Add(row)
        Next
        IO.File.WriteAllLines(file, rows)
        Environment.SetEnvironmentVariable(CASE_VARIABLE, district & "|" & scope)
        Harness.Run(store, GetType(ReportTests), NameOf(DistrictScopeScript), "modid=1 RCA640")
    End Sub

    Private Shared Sub DistrictScopeScript()
        Dim parts() As String = CaseParts()
        Dim form As frmRCA640 = Harness.OpenForm(Of frmRCA640)()
        Assert.False(form.RCA640.qcbDistricts.Enabled)
        Assert.Equal(parts(0), form.RCA640.qcbDistricts.Text)

        Click(form, "tlStrpBttnSubmit")

        Dim request As String = LastRequest()
        Assert.Equal(parts(0), request.Substring(76 + 47, 2))
        Assert.Equal(parts(1), request.Substring(request.Length - 1))
    End Sub

    ''' <summary>
    ''' A launch the job-menu server refuses (here: the user's district is not one the scheduler
    ''' knows) shows the error in the Launch Job message and goes into the job history as "error".
    ''' </summary>
    <Fact>
    Public Sub RefusedLaunch_ShowsTheErrorAndIsListedAsError()
        Dim store As String = Harness.NewStore()
        Dim file As String = IO.Path.Combine(store, "PERPAY.DISTRICT.txt")
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Where(Function(r) Not r.StartsWith("01")).ToArray())
        Harness.Run(store, GetType(ReportTests), NameOf(RefusedLaunchScript), "modid=1 RCA730")
    End Sub

    Private Shared Sub RefusedLaunchScript()
        Dim form As frmRCA730 = Harness.OpenForm(Of frmRCA730)()

        Click(form, "tlStrpBttnSubmit")

        Assert.Equal("Launch Job: Error launching Job! (code:010102)", Harness.LastMessage())
        Assert.Empty(Jobs())
        Assert.Equal("error", __JobHistory(__JobHistory.Length - 1).Jobnum)
    End Sub

    ''' <summary>
    ''' The report code picker lists the codes the server gives (account codes of the
    ''' retirement systems entered, the year's pay schedules, the comment types) and returns the
    ''' code picked to the form's field.
    ''' </summary>
    <Fact>
    Public Sub CodePicker_ListsTheServersCodesAndReturnsThePick()
        Harness.Run(GetType(ReportTests), NameOf(CodePickerScript))
    End Sub

    Private Shared Sub CodePickerScript()
        Dim rca900 As frmRCA900 = CType(OpenReportForm("OP32"), frmRCA900)
        rca900.RCA900.ucRetSys1.qtbRetSys1.Text = "02"
        Assert.Equal({"11", "12", "13"}, Pick(rca900.RCA900.UcRetAC1.btnRetACSelections, "12"))
        Assert.Equal("12", rca900.RCA900.UcRetAC1.qtbRetAC1.Text)
        Assert.Equal(4, Pick(rca900.RCA900.UcPaySchedule1.btnPayScheduleSelections, "SM24").Length)
        Assert.Equal("SM24", Trim(rca900.RCA900.UcPaySchedule1.qtbPaySchedule1.Text))
        rca900.Close()

        Dim rca810 As frmRCA810 = CType(OpenReportForm("OP25"), frmRCA810)
        Assert.Equal({"01 - 01", "02 - 02", "03 - 03", "04 - 04", "05 - 05"}, Pick(rca810.RCA810.UcCommentTypes1.btnCommentTypeSelections, "04"))
        Assert.Equal("04", rca810.RCA810.UcCommentTypes1.qtbCommentType1.Text)
    End Sub

    ''' <summary>
    ''' Opens the picker with the lookup button and, once it has loaded its list, picks the item
    ''' that starts with code and returns; gives the items listed.
    ''' </summary>
    Private Shared Function Pick(ByVal lookup As Button, ByVal code As String) As String()
        Dim items As New List(Of String)
        Harness.ModalHandler =
            Sub(picker As Form)
                ' The picker is shown while its Load may still wait for the server's list.
                Dim later As New Timer With {.Interval = 50}
                AddHandler later.Tick,
                    Sub()
                        If Environment.StackTrace.Contains("Form_Load") Then Return
                        later.Stop()
                        Dim list As ListBox = CType(FindControl(picker, "qlstBxFrom"), ListBox)
                        For Each item As Object In list.Items
                            items.Add(Trim(list.GetItemText(item)))
                        Next
                        list.SelectedIndex = items.FindIndex(Function(i) i.StartsWith(code))
                        CType(FindControl(picker, "btnAdd"), Button).PerformClick()
                        CType(picker, frmMasterFileSelectOrig).tlStrpBttnReturn.PerformClick()
                    End Sub
                later.Start()
            End Sub
        lookup.PerformClick()
        Harness.ModalHandler = Nothing
        Return items.ToArray()
    End Function

#End Region

End Class
