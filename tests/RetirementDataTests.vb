Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' The employee retirement data modules (CARTRM, CARTRP, CARTRS) against the back-end stand-in:
''' RetMaster, PERSTrans and STRSTrans through their forms, opened from the menu tree with a
''' selected employee and from the command line.
''' </summary>
Public Class RetirementDataTests

#Region " Store records "

    Private Shared Function NameRecord(ByVal district As String, ByVal ssn As String, ByVal last As String, ByVal first As String, ByVal mid As String, _
                                       ByVal status As String, ByVal auditId As String, ByVal auditDate As Date, ByVal auditTime As Integer) As String
        Dim r As New D_RET_MASTER(Nothing)
        r.DrmDiNo = district : r.DrmSsn0 = "0" : r.DrmSsn = ssn
        r.DrmLastName = last : r.DrmFirstName = first : r.DrmMidInit = mid : r.DrmStatus = status
        r.DrmAuditId = auditId : r.DrmAuditDate = auditDate : r.DrmAuditTime = auditTime
        Return r.AsString("MPE")
    End Function

    Private Shared Function PeriodRecord(ByVal system As String, ByVal year As String, ByVal month As String, ByVal status As String) As String
        Dim p As New M_TRANS_CTL(Nothing)
        p.MtcRetSystem = system : p.MtcRepYear = year : p.MtcRepMonth = month : p.MtcStatus = status
        Return p.AsString("MPE")
    End Function

    Private Shared Function PersRecord(ByVal ssn As String, ByVal year As String, ByVal month As String, ByVal seq As Integer, ByVal gross As Decimal) As String
        Dim t As New D_PERS_TRANS(Nothing)
        t.DptDiNo = "01" : t.DptSsn0 = "0" : t.DptSsn = ssn : t.DptSsn02 = "0" : t.DptSsn2 = ssn
        t.DptRepYear = year : t.DptRepMonth = month : t.DptSeqNo = seq : t.DptStatus = "A"
        t.DptPersCoverageCode = "00001" : t.DptWorkSched = "0040" : t.DptUnits = 173.33D
        t.DptRetBaseSalary = gross : t.DptRetPayCode = "01" : t.DptRetGross = gross
        t.DptRetRate = 7D : t.DptRetContCode = "01" : t.DptRetContAmt = Math.Round(gross * 0.07D, 2)
        t.DptBoContCode = "11" : t.DptServYear = year : t.DptServMonth = month
        t.DptWrNo = "000541" & seq.ToString("00") : t.DptWrNo2 = "00000000"
        t.DptAuditId = "LOADER" : t.DptAuditDate = New Date(2024, 4, 2) : t.DptAuditTime = &H8280000
        Return t.AsString("MPE")
    End Function

    Private Shared Function StrsRecord(ByVal ssn As String, ByVal year As String, ByVal month As String, ByVal seq As Integer, ByVal gross As Double) As String
        Dim t As New D_STRS_TRANS(Nothing)
        t.DstDiNo = "01" : t.DstSsn0 = "0" : t.DstSsn = ssn : t.DstSsn02 = "0" : t.DstSsn2 = ssn
        t.DstRepYear = year : t.DstRepMonth = month : t.DstSeqNo = seq : t.DstStatus = "A"
        t.DstMembCode = "01" : t.DstRetAcctCode = "01" : t.DstUnits = 1
        t.DstRetBaseSalary = gross : t.DstRetPayCode = "01" : t.DstRetGross = gross
        t.DstRetRate = 8 : t.DstRetContCode = "01" : t.DstRetContAmt = gross * 0.08
        t.DstServBeganDate = New Date(2024, 3, 1) : t.DstServEndedDate = New Date(2024, 3, 31)
        t.DstCcClassCode = "00" : t.DstWrNo = "000810" & seq.ToString("00")
        t.DstAuditId = "LOADER" : t.DstAuditDate = New Date(2024, 4, 2) : t.DstAuditTime = &H9000000
        Return t.AsString("MPE")
    End Function

    ''' <summary>A store whose PERS (02) and STRS (01) periods are 2024/02 closed and 2024/03 open.</summary>
    Private Shared Function StoreWithPeriods() As String
        Dim store As String = Harness.NewStore()
        Harness.WriteTable(store, "RETSYS.M_TRANS_CTL", PeriodRecord("02", "24", "02", "C"), PeriodRecord("02", "24", "03", "O"), _
                   PeriodRecord("01", "24", "08", "C"), PeriodRecord("01", "24", "09", "O"))
        Return store
    End Function

#End Region

#Region " Driving the program "

    ''' <summary>
    ''' Finds the employee with the main window's quick search and selects the first result row's
    ''' employee as frmMain does with a search result.
    ''' </summary>
    Private Shared Sub SelectEmployee(ByVal tab As Integer, ByVal text As String, ByVal ssn As String)
        Dim m As frmMain = EntryPoint._mainForm
        m.tabSearch.SelectTab(tab)
        Select Case tab
            Case 0 : m.txtSSN.Text = text
            Case Else : m.txtName.Text = text
        End Select
        m.tsbSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() m.grdResults.Rows.Count > 0), "no search result")
        For Each row As DataGridViewRow In m.grdResults.Rows
            Dim emp As Employee.EMP_DATA = CType(row.Tag, Employee.EMP_DATA)
            If emp.SSN = ssn Then
                m.SelectedEmployee = emp
                m.DisplayEmployee(emp)
            End If
        Next
        Assert.Equal(ssn, m.SelectedEmployee.SSN)
    End Sub

    ''' <summary>A left click on the menu tree's entry of that master-file id.</summary>
    Private Shared Sub OpenNode(ByVal masterFileId As String)
        Dim m As frmMain = EntryPoint._mainForm
        Harness.CallPrivate(m, "HandleNodeLeftClick", m.getLinkNodeFromMasterFileID(masterFileId))
    End Sub

    ''' <summary>Picks the reporting period in the form's year box and month list, as a user does.</summary>
    Private Shared Sub ChoosePeriod(ByVal f As Form, ByVal year As TextBox, ByVal month As ComboBox, ByVal y As String, ByVal monthIndex As Integer)
        year.Text = y
        month.SelectedIndex = monthIndex
        Harness.CallPrivate(f, "qcboMonth_SelectionChangeCommitted", month, EventArgs.Empty)
    End Sub

    ''' <summary>Text of a panel of the form's status strips.</summary>
    ''' <summary>The grid's rows that hold a loaded record (not the row for a new entry).</summary>
    Private Shared Function LoadedRows(ByVal g As DataGridView) As List(Of DataGridViewRow)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("colSeqNo").Value) <> "" AndAlso CStr(r.Cells("colSeqNo").Value) <> "0").ToList()
    End Function

    ''' <summary>Types a value into a grid cell as a user does: edit, change, leave the edit.</summary>
    Private Shared Sub TypeInto(ByVal g As DataGridView, ByVal row As DataGridViewRow, ByVal column As String, ByVal value As String)
        g.CurrentCell = row.Cells(column)
        If Not g.IsCurrentCellInEditMode Then g.BeginEdit(False)
        CType(g.EditingControl, IDataGridViewEditingControl).EditingControlFormattedValue = value
        g.NotifyCurrentCellDirty(True)
        g.EndEdit()
    End Sub

#End Region

#Region " RetMaster.GetRecords "

    <Fact>
    Public Sub RetMasterGetRecords_ReturnsTheActiveAndPreviousNamesOfOneEmployee()
        Dim store As String = Harness.NewStore()
        Harness.WriteTable(store, "RETSYS.D_RET_MASTER", _
                   NameRecord("01", "123456789", "SMYTHE", "JON", "B", "I", "PAYROLL1", New Date(2020, 2, 3), (13 << 24) Or (14 << 16) Or (15 << 8) Or 6), _
                   NameRecord("01", "234567890", "GARCIA", "MARIA", "L", "A", "HRUSER", New Date(2019, 8, 12), 0), _
                   NameRecord("02", "123456789", "SMITH", "J", "", "A", "HRUSER", New Date(2018, 1, 1), 0), _
                   NameRecord("01", "123456789", "SMITH", "JOHN", "A", "A", "HRUSER", New Date(2021, 3, 15), (10 << 24) Or (15 << 16) Or (30 << 8)))
        Harness.Run(store, GetType(RetirementDataTests), NameOf(GetRecordsScript))
    End Sub

    Private Shared Sub GetRecordsScript()
        Dim rm As New RetMaster
        Dim parms As RetMaster.RetMasterSearchParms = rm.SearchParms
        parms.District = "01"
        parms.SSN = "123456789"
        parms.Status = "  "
        rm.SearchParms = parms
        rm.GetRecords(_MySocketProxy)

        Assert.Equal(2, rm.Requested_RetMaster.Count)
        Dim active As D_RET_MASTER = New D_RET_MASTER(Nothing).FromString(CStr(rm.Requested_RetMaster(1)), _MySocketProxy.ServerDataType)
        Dim previous As D_RET_MASTER = New D_RET_MASTER(Nothing).FromString(CStr(rm.Requested_RetMaster(2)), _MySocketProxy.ServerDataType)
        Assert.Equal({"01", "0", "123456789", "SMITH", "JOHN", "A", "A", "HRUSER"}, _
                     {active.DrmDiNo, active.DrmSsn0, active.DrmSsn, active.DrmLastName, active.DrmFirstName, active.DrmMidInit, active.DrmStatus, active.DrmAuditId})
        Assert.Equal(New Date(2021, 3, 15), active.DrmAuditDate)
        Assert.Equal((10 << 24) Or (15 << 16) Or (30 << 8), active.DrmAuditTime)
        Assert.Equal({"01", "0", "123456789", "SMYTHE", "JON", "B", "I", "PAYROLL1"}, _
                     {previous.DrmDiNo, previous.DrmSsn0, previous.DrmSsn, previous.DrmLastName, previous.DrmFirstName, previous.DrmMidInit, previous.DrmStatus, previous.DrmAuditId})
        Assert.Equal(New Date(2020, 2, 3), previous.DrmAuditDate)
        Assert.Equal((13 << 24) Or (14 << 16) Or (15 << 8) Or 6, previous.DrmAuditTime)
    End Sub

#End Region

#Region " CARTRM "

    <Fact>
    Public Sub RetirementMaster_FromCommandLine_ShowsTheNamesAndSavesANewNameKeepingTheOldOneAsHistory()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(RetirementDataTests), NameOf(RetirementMasterScript), "modid=1 CARTRM", "empid=234567890")

        Dim rows As List(Of D_RET_MASTER) = Harness.ReadTable(store, "RETSYS.D_RET_MASTER").Select(Function(r) New D_RET_MASTER(r)).Where(Function(r) r.DrmSsn = "234567890").ToList()
        Dim active As D_RET_MASTER = rows.Single(Function(r) r.DrmStatus = "A")
        Assert.Equal({"01", "RIVERA", "MARIA", "L", "HRUSER"}, {active.DrmDiNo, active.DrmLastName, active.DrmFirstName, active.DrmMidInit, active.DrmAuditId})
        Assert.Equal(Date.Today, active.DrmAuditDate)
        Dim history As D_RET_MASTER = rows.Single(Function(r) r.DrmLastName = "GARCIA")
        Assert.Equal({"I", "HRUSER"}, {history.DrmStatus, history.DrmAuditId})
        Assert.Equal(Date.Today, history.DrmAuditDate)
        Dim older As D_RET_MASTER = rows.Single(Function(r) r.DrmLastName = "LOPEZ")
        Assert.Equal(New Date(2019, 8, 12), older.DrmAuditDate)
        Assert.Equal(3, rows.Count)
    End Sub

    Private Shared Sub RetirementMasterScript()
        Dim f As frmRetMaster = Harness.OpenForm(Of frmRetMaster)()
        Assert.Equal({"GARCIA", "MARIA", "L", "MARIA L GARCIA", "01"}, {f.qtxtActLName.Text, f.qtxtActFName.Text, f.qtxtActMidInit.Text, f.qtxtRetireName.Text, f.qtxtDistrict.Text})
        Assert.Equal(1, f.qgPrevNames.Rows.Count)
        Assert.Equal({"LOPEZ", "MARIA", "L", "08/12/2019", "14:02", "HRUSER"}, f.qgPrevNames.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) Trim(CStr(c.Value))).ToArray())
        Assert.Equal(DATA_FORM_MODE.Edit, f.Mode)

        ' Show/Hide SSN
        Dim shown As Boolean = f.lblSSNCaption.Visible
        f.btnSSN.PerformClick()
        Assert.NotEqual(shown, f.lblSSNCaption.Visible)
        Assert.Equal(If(shown, "Show SSN", "Hide SSN"), f.btnSSN.Text)

        ' The required last name, and a save without a change
        f.qtxtActLName.Text = ""
        f.tsbSave.PerformClick()
        Assert.Equal("Last name is required", Harness.StatusText(f, "MessagePanel"))
        f.qtxtActLName.Text = "GARCIA"
        f.tsbSave.PerformClick()
        Assert.Equal("No changes to save", Harness.StatusText(f, "MessagePanel"))

        f.qtxtActLName.Text = "RIVERA"
        f.tsbSave.PerformClick()
        Assert.Equal("Record was successfully updated.", Harness.StatusText(f, "MessagePanel"))
        ' Read back: the new active name, the replaced one first among the previous names
        Assert.Equal("MARIA L RIVERA", f.qtxtRetireName.Text)
        Assert.Equal({"GARCIA", "LOPEZ"}, f.qgPrevNames.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(CStr(r.Cells(0).Value))).ToArray())
        Assert.Equal(Date.Today.ToString("MM/dd/yyyy"), CStr(f.qgPrevNames.Rows(0).Cells(3).Value))
    End Sub

#End Region

#Region " Read-only mode "

    <Fact>
    Public Sub EmployeeModules_AreReadOnlyWhenTheMenuEntryFlagIsR()
        Harness.Run(GetType(RetirementDataTests), NameOf(ReadOnlyScript), "USER=HRVIEW")
    End Sub

    Private Shared Sub ReadOnlyScript()
        SelectEmployee(0, "456789012", "456789012")

        OpenNode("OP01")
        Dim rm As frmRetMaster = Harness.OpenForm(Of frmRetMaster)()
        Assert.Equal("R", rm.MyLinkNode.SecurityFlag)
        Assert.Equal("NGUYEN", rm.qtxtActLName.Text)
        Assert.Equal({"TRAN|LINDA", "TRAN|LIN"}, rm.qgPrevNames.Rows.Cast(Of DataGridViewRow).Select(Function(r) Trim(CStr(r.Cells(0).Value)) & "|" & Trim(CStr(r.Cells(1).Value))).ToArray())
        Assert.Equal(DATA_FORM_MODE.View, rm.Mode)
        Assert.False(rm.tsbSave.Enabled)
        Assert.False(rm.qtxtActLName.Editable)
        rm.Close()

        OpenNode("OP02")
        Dim pers As frmPERSData = Harness.OpenForm(Of frmPERSData)()
        Assert.Equal(DATA_FORM_MODE.View, pers.Mode)
        Assert.False(pers.tsbSave.Enabled)
        Assert.True(pers.qgRetTrans.ReadOnly)
        pers.Close()

        OpenNode("OP03")
        Dim strs As frmSTRSData = Harness.OpenForm(Of frmSTRSData)()
        Assert.Equal(DATA_FORM_MODE.View, strs.Mode)
        Assert.False(strs.tsbSave.Enabled)
        Assert.True(strs.qgRetTrans.ReadOnly)
        strs.Close()

        ' my|CalPERS: a changed row does not enable Save either.
        OpenNode("OP35")
        Dim mp As frmRCA002 = Harness.OpenForm(Of frmRCA002)()
        Assert.Equal("Inquiry", Harness.StatusText(mp, "DataAccessModePanel"))
        mp.RCA002.qgDetails.CurrentCell = mp.RCA002.qgDetails.Rows(0).Cells(0)
        mp.RCA002.EditCurrentRow()
        mp.RCA002.qtbFirstName.Text = "THI"
        mp.tsbUpdateRow.PerformClick()
        Assert.False(mp.tsbSaveAndStay.Enabled Or mp.tsbSaveAndReturn.Enabled)
        mp.Close()

        OpenNode("OP36")
        Dim ai As frmCARTAI = Harness.OpenForm(Of frmCARTAI)()
        Assert.Equal("Inquiry", Harness.StatusText(ai, "DataAccessModePanel"))
        Assert.False(ai.tsbSaveAndStay.Enabled Or ai.tsbSaveAndReturn.Enabled)
    End Sub

#End Region

#Region " CARTRP "

    <Fact>
    Public Sub PersData_FromCommandLine_ShowsThePeriodsRowsAndSavesAChangedAndANewRow()
        Dim store As String = StoreWithPeriods()
        Dim otherPeriod As String = PersRecord("234567890", "24", "02", 1, 4000D)
        Dim otherEmployee As String = PersRecord("123456789", "24", "03", 1, 5000D)
        Dim unchanged As String = PersRecord("234567890", "24", "03", 2, 193.84D)
        Harness.WriteTable(store, "RETSYS.D_PERS_TRANS", otherPeriod, PersRecord("234567890", "24", "03", 1, 4200D), otherEmployee, unchanged)
        Harness.Run(store, GetType(RetirementDataTests), NameOf(PersDataScript), "modid=1 CARTRP", "empid=234567890")

        Dim rows As String() = Harness.ReadTable(store, "RETSYS.D_PERS_TRANS")
        Assert.Equal(5, rows.Length)
        Assert.Contains(otherPeriod, rows)
        Assert.Contains(otherEmployee, rows)
        Assert.Contains(unchanged, rows)
        Dim saved As D_PERS_TRANS = rows.Select(Function(r) New D_PERS_TRANS(r)).Single(Function(t) t.DptSsn = "234567890" AndAlso t.DptRepMonth = "03" AndAlso t.DptSeqNo = 1)
        Assert.Equal(4300D, saved.DptRetGross)
        Assert.Equal(301D, saved.DptRetContAmt)
        Assert.Equal({"A", "24", "HRUSER"}, {saved.DptStatus, saved.DptRepYear, saved.DptAuditId})
        Assert.Equal(Date.Today, saved.DptAuditDate)
        Dim added As D_PERS_TRANS = rows.Select(Function(r) New D_PERS_TRANS(r)).Single(Function(t) t.DptSeqNo = 3)
        Assert.Equal({"A", "01", "234567890", "24", "03", "00001", "03", "54203"}, {added.DptStatus, added.DptDiNo, added.DptSsn, added.DptRepYear, added.DptRepMonth, added.DptPersCoverageCode, added.DptRetPayCode, Right(added.DptWrNo, 5)})
        Assert.Equal(200D, added.DptRetGross)
    End Sub

    Private Shared Sub PersDataScript()
        Dim f As frmPERSData = Harness.OpenForm(Of frmPERSData)()
        ChoosePeriod(f, f.qtxtYear, f.qcboMonth, "2024", 2)
        Assert.Equal("Open", f.qlRTStatus.Text)
        Assert.Equal(DATA_FORM_MODE.Edit, f.Mode)
        Assert.Equal("MARIA L GARCIA", f.qtxtRetireName.Text)
        Assert.Equal("Female", f.qcboGender.Text)
        Dim rows As List(Of DataGridViewRow) = LoadedRows(f.qgRetTrans)
        Assert.Equal({"1|4200.00|294.00", "2|193.84|13.57"}, rows.Select(Function(r) r.Cells("colSeqNo").Value & "|" & r.Cells("colRetGross").Value & "|" & r.Cells("colRetContAmt").Value).ToArray())

        ' Change a row, and enter a new one in the row for new entries
        TypeInto(f.qgRetTrans, rows(0), "colRetGross", "4,300.00")
        TypeInto(f.qgRetTrans, rows(0), "colRetContAmt", "301.00")
        Dim added As DataGridViewRow = f.qgRetTrans.Rows(f.qgRetTrans.NewRowIndex)
        For Each entry As String() In {({"colPersCoverageCode", "1"}), ({"colUnits", "8"}), ({"colRetBaseSalary", "25"}), ({"colRetPayCode", "3"}), _
                                        ({"colRetGross", "200"}), ({"colRetContCode", "1"}), ({"colRetRate", "7"}), ({"colRetContAmt", "14"}), _
                                        ({"colWorkSched", "40"}), ({"colServYear", "24"}), ({"colServMonth", "3"}), ({"colWrNo", "54203"})}
            TypeInto(f.qgRetTrans, added, entry(0), entry(1))
        Next
        Assert.Equal("new", CStr(added.Cells("colStatus").Value))
        f.tsbSave.PerformClick()
        Assert.Contains("Update Succeeded", Harness.LastMessage())
        ' Read back after the save's new search
        rows = LoadedRows(f.qgRetTrans)
        Assert.Equal({"1|4300.00|301.00", "2|193.84|13.57", "3|200.00|14.00"}, rows.Select(Function(r) r.Cells("colSeqNo").Value & "|" & r.Cells("colRetGross").Value & "|" & r.Cells("colRetContAmt").Value).ToArray())
        Assert.Equal({"HRUSER", Date.Today.ToShortDateString}, {CStr(rows(0).Cells("colAuditID").Value), CStr(rows(0).Cells("colAuditDate").Value)})
    End Sub

    <Fact>
    Public Sub PersData_PeriodStateDecidesWhatCanBeEditedAndRequiredFieldsAreChecked()
        Dim store As String = StoreWithPeriods()
        Harness.WriteTable(store, "RETSYS.D_PERS_TRANS", PersRecord("234567890", "24", "02", 1, 4000D), PersRecord("234567890", "24", "03", 1, 4200D))
        Dim before As String() = Harness.ReadTable(store, "RETSYS.D_PERS_TRANS")
        Harness.Run(store, GetType(RetirementDataTests), NameOf(PersRulesScript), "modid=1 CARTRP", "empid=234567890")
        Assert.Equal(before, Harness.ReadTable(store, "RETSYS.D_PERS_TRANS"))
    End Sub

    Private Shared Sub PersRulesScript()
        Dim f As frmPERSData = Harness.OpenForm(Of frmPERSData)()

        ' No period control: nothing shown, nothing to save
        ChoosePeriod(f, f.qtxtYear, f.qcboMonth, "2024", 3)
        Assert.Equal("Reporting Period control not established", f.qlRTStatus.Text)
        Assert.Equal(DATA_FORM_MODE.View, f.Mode)
        Assert.False(f.tsbSave.Enabled)
        Assert.True(f.qgRetTrans.ReadOnly)
        Assert.Empty(LoadedRows(f.qgRetTrans))

        ' Closed period: shown in add mode
        ChoosePeriod(f, f.qtxtYear, f.qcboMonth, "2024", 1)
        Assert.Equal("Closed", f.qlRTStatus.Text)
        Assert.Equal(DATA_FORM_MODE.Add, f.Mode)

        ' Open period: a required field left empty
        ChoosePeriod(f, f.qtxtYear, f.qcboMonth, "2024", 2)
        Assert.Equal("Open", f.qlRTStatus.Text)
        Dim row As DataGridViewRow = LoadedRows(f.qgRetTrans)(0)
        TypeInto(f.qgRetTrans, row, "colPersCoverageCode", "")
        TypeInto(f.qgRetTrans, row, "colRetPayCode", "")
        f.tsbSave.PerformClick()
        Assert.Contains("Coverage code is always required." & vbCrLf & "Pay code is required.", Harness.LastMessage())
        Assert.Same(row.Cells("colPersCoverageCode"), f.qgRetTrans.CurrentCell)
    End Sub

#End Region

#Region " CARTRS "

    <Fact>
    Public Sub StrsData_FromMenu_ShowsThePeriodsRowsSavesAnEditedRowAndAsksBeforeLeavingChanges()
        Dim store As String = StoreWithPeriods()
        Harness.WriteTable(store, "RETSYS.D_STRS_TRANS", StrsRecord("123456789", "24", "09", 1, 6250), StrsRecord("123456789", "24", "08", 1, 6000), _
                   StrsRecord("234567890", "24", "09", 1, 3000))
        Harness.Run(store, GetType(RetirementDataTests), NameOf(StrsDataScript))

        Dim rows As List(Of D_STRS_TRANS) = Harness.ReadTable(store, "RETSYS.D_STRS_TRANS").Select(Function(r) New D_STRS_TRANS(r)).ToList()
        Assert.Equal(3, rows.Count)
        Dim saved As D_STRS_TRANS = rows.Single(Function(t) t.DstSsn = "123456789" AndAlso t.DstRepMonth = "09")
        Assert.Equal({6500.0, 520.0}, {saved.DstRetGross, saved.DstRetContAmt})
        Assert.Equal({"A", "24", "HRUSER"}, {saved.DstStatus, saved.DstRepYear, saved.DstAuditId})
        Assert.Equal(Date.Today, saved.DstAuditDate)
        Assert.Equal(3000.0, rows.Single(Function(t) t.DstSsn = "234567890").DstRetGross)
    End Sub

    Private Shared Sub StrsDataScript()
        SelectEmployee(2, "*", "123456789")
        OpenNode("OP03")
        Dim f As frmSTRSData = Harness.OpenForm(Of frmSTRSData)()
        ChoosePeriod(f, f.qtxtYear, f.qcboMonth, "2024", 8)
        Assert.Equal("09 - March", f.qcboMonthID.Text)
        Assert.Equal("Open", f.qlRTStatus.Text)
        Assert.Equal(DATA_FORM_MODE.Add, f.Mode)
        Assert.Equal("JOHN A SMITH", f.qtxtRetireName.Text)
        Assert.Equal("Male", f.qcboGender.Text)
        Dim row As DataGridViewRow = LoadedRows(f.qgRetTrans).Single()
        Assert.Equal({"6250.00", "500.00", "03/01/2024"}, {CStr(row.Cells("colRetGross").Value), CStr(row.Cells("colRetContAmt").Value), CStr(row.Cells("colServBeganDate").Value)})

        ' A required field left empty
        TypeInto(f.qgRetTrans, row, "colWrNo", "")
        f.tsbSave.PerformClick()
        Assert.Contains("Warrant# is required.", Harness.LastMessage())

        TypeInto(f.qgRetTrans, row, "colWrNo", "81001")
        TypeInto(f.qgRetTrans, row, "colRetGross", "6,500.00")
        TypeInto(f.qgRetTrans, row, "colRetContAmt", "520.00")
        f.tsbSave.PerformClick()
        Assert.Contains("Update Succeeded", Harness.LastMessage())
        row = LoadedRows(f.qgRetTrans).Single()
        Assert.Equal({"6500.00", "HRUSER"}, {CStr(row.Cells("colRetGross").Value), CStr(row.Cells("colAuditID").Value)})

        ' Next employee with unsaved changes: Cancel stays, No leaves them
        TypeInto(f.qgRetTrans, row, "colRetGross", "7,000.00")
        Dim messages As Integer = Harness.Messages.Count
        Harness.Answers.Enqueue(DialogResult.Cancel)
        f.tsbPrevious.PerformClick()
        Assert.Equal(messages + 1, Harness.Messages.Count)
        Assert.Contains("unsaved changes", Harness.LastMessage())
        Assert.Equal("123456789", f.CurrentEmployee.SSN)
        Harness.Answers.Enqueue(DialogResult.No)
        f.tsbPrevious.PerformClick()
        Assert.Equal("234567890", f.CurrentEmployee.SSN)
        Assert.Equal("3000.00", CStr(LoadedRows(f.qgRetTrans).Single().Cells("colRetGross").Value))
    End Sub

#End Region

End Class
