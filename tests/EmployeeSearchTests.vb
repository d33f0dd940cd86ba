Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.BackEnd

''' <summary>
''' Finding employees: the main window's quick search and results, the recently viewed
''' employees and predefined lists, the advanced search with its code lists, pickers and saved
''' searches, and the search help, run against the back-end stand-in's employee store.
''' </summary>
Public Class EmployeeSearchTests

#Region " Helpers "

    Private Shared Function Main() As frmMain
        Return EntryPoint._mainForm
    End Function

    ''' <summary>Types the value into the search tab's box and presses Search.</summary>
    Private Shared Sub QuickSearch(ByVal tab As Integer, ByVal value As String)
        Dim f As frmMain = Main()
        f.tabSearch.SelectedIndex = tab
        Select Case tab
            Case 0 : f.txtSSN.Text = value
            Case 1 : f.txtExtRef.Text = value
            Case 2 : f.txtName.Text = value
            Case Else : f.txtID.Text = value
        End Select
        f.tsbSearch.PerformClick()
    End Sub

    ''' <summary>The first line of the names column of the results grid, top to bottom.</summary>
    Private Shared Function GridNames() As String()
        Return Main().grdResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", CStr(r.Cells(0).Value).Split(ControlChars.Cr)(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))).ToArray
    End Function

    ''' <summary>The SSN of a row of the results grid, unformatted.</summary>
    Private Shared Function RowSsn(ByVal row As Integer) As String
        Return CStr(Main().grdResults.Rows(row).Cells(4).Value).Replace("-", "")
    End Function

    Private Shared Function StatusText() As String
        Dim manager As Object = GetType(frmMain).GetField("_SSManager", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main())
        Return CType(manager, TELTANORStatusStripManager).MessagePanel.Text
    End Function

    ''' <summary>Opens the advanced search from the toolbar and enters the fiscal year as a user would.</summary>
    Private Shared Function OpenAdvancedSearch() As frmEmployeeAdvancedSearchEx
        Main().tsbAdvancedSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Harness.OpenForm(Of frmEmployeeAdvancedSearchEx)() IsNot Nothing))
        Dim a As frmEmployeeAdvancedSearchEx = Harness.OpenForm(Of frmEmployeeAdvancedSearchEx)()
        a.txtFY.Text = "25"
        Harness.CallPrivate(a, "txtFY_Validated", a.txtFY, EventArgs.Empty)
        Return a
    End Function

    ''' <summary>A scratch store whose user HRUSER has the given security string (replacing the shipped one).</summary>
    Private Shared Function StoreWithUserSecurity(ByVal key As String, ByVal value As String) As String
        Dim store As String = Harness.NewStore()
        Dim file As String = Path.Combine(store, BackEndXds.USERSEC & ".txt")
        Dim keep As List(Of String) = IO.File.ReadAllLines(file).Where(Function(l) Not (l.StartsWith("HRUSER ") AndAlso l.Substring(20, 10).Trim = key)).ToList
        keep.Add("HRUSER".PadRight(20) & key.PadRight(10) & value)
        IO.File.WriteAllLines(file, keep)
        Return store
    End Function

#End Region

#Region " Employee.Search "

    <Fact>
    Public Sub Search_BySsnAndLastName_ReturnsTheStoredEmployees()
        ' An employee only this scratch store holds shows that the answer comes from the store.
        Dim store As String = Harness.NewStore()
        IO.File.AppendAllText(Path.Combine(store, EmployeeHandlers.EMPLOYEE_TABLE & ".txt"),
                              "01111223333555555" & "OKAFOR".PadRight(30) & "ADA".PadRight(20) & vbLf)
        Harness.Run(store, GetType(EmployeeSearchTests), NameOf(EmployeeSearchScript))
    End Sub

    Private Shared Function Spec(ByVal category As Employee.EMP_SEARCH_CATEGORY, ByVal value As String) As Employee.EMPLOYEE_SEARCH_SPEC
        Dim s As Employee.EMPLOYEE_SEARCH_SPEC
        s.SearchType = Employee.EMP_SEARCH_TYPE.Simple
        s.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
        s.SearchCategory = category
        s.TermFlag = Employee.EMP_TERM_FLAG.Both
        s.District = "01"
        s.FiscalYear = TELTANORClass.UserYear
        s.Value = value
        Return s
    End Function

    Private Shared Sub EmployeeSearchScript()
        Dim bySsn() As Employee.EMP_DATA = Employee.Search(_MySocketProxy, Spec(Employee.EMP_SEARCH_CATEGORY.SearchBySSN, "123456789"))
        Assert.Equal(1, bySsn.Length)
        Assert.Equal("SMITH", bySsn(0).LName)
        Assert.Equal("100001", bySsn(0).ExtRef)

        Dim byName() As Employee.EMP_DATA = Employee.Search(_MySocketProxy, Spec(Employee.EMP_SEARCH_CATEGORY.SearchByLastName, "okafor"))
        Assert.Equal("111223333", byName.Single.SSN)
        Assert.Equal("ADA", byName(0).FName)

        Assert.Null(Employee.Search(_MySocketProxy, Spec(Employee.EMP_SEARCH_CATEGORY.SearchBySSN, "999999999")))
    End Sub

#End Region

#Region " quick search "

    <Fact>
    Public Sub QuickSearch_FillsTheGridAndShowsTheFirstEmployee()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(QuickSearchScript))
    End Sub

    Private Shared Sub QuickSearchScript()
        Dim f As frmMain = Main()
        Assert.Equal("01", CStr(f.cboDistricts.SelectedItem))

        ' By SSN (a partial SSN is a pattern): the grid row, the selected-employee panel.
        QuickSearch(0, "12345")
        Assert.Equal(New String() {"SMITH, JOHN A"}, GridNames())
        Assert.Equal("123-45-6789", CStr(f.grdResults.Rows(0).Cells(4).Value))
        Assert.Equal("(559)555-0101 x0101", CStr(f.grdResults.Rows(0).Cells(12).Value))
        Assert.Equal("123456789", f.SelectedEmployee.SSN)
        Assert.EndsWith("123-45-6789", f.lblSSNCaption.Text)

        ' By external reference: the value is zero-filled to six digits.
        QuickSearch(1, "100002")
        Assert.Equal("100002", f.txtExtRef.Text)
        Assert.Equal(New String() {"LOPEZ, MARIA"}, GridNames())
        Assert.Contains("[GARCIA, MARIA L]", CStr(f.grdResults.Rows(0).Cells(0).Value))

        ' By last name: terminated employees only with Include Terminated (on at first, as GETEMX
        ' says); the sound of the name finds it too.
        Assert.True(f.chkTerminated.Checked)
        f.chkTerminated.Checked = False
        QuickSearch(2, "Johnsen")
        Assert.Empty(GridNames())
        Assert.Equal("TELNEZA: No employees matching the specification were found", Harness.LastMessage())
        Assert.Equal("No records found", StatusText())
        f.chkTerminated.Checked = True
        QuickSearch(2, "Johnsen")
        Assert.Equal(New String() {"JOHNSON, ROBERT"}, GridNames())
        Assert.Equal("06/30/2023", CStr(f.grdResults.Rows(0).Cells(11).Value))

        ' Exact last name and first name ("Last/, First"); Add to grid keeps the rows found before.
        f.chkAddToGrid.Checked = True
        QuickSearch(2, "smith/, j")
        Assert.Equal(New String() {"JOHNSON, ROBERT", "SMITH, JOHN A"}, GridNames())

        ' By ID: six characters are an external reference of another district's employee.
        f.chkAddToGrid.Checked = False
        f.cboDistricts.SelectedIndex = f.cboDistricts.Items.IndexOf("02")
        QuickSearch(3, "200001")
        Assert.Equal(New String() {"NGUYEN, LINDA (02)"}, GridNames())
    End Sub

    <Fact>
    Public Sub SearchSpecValidation_StopsEmptyAndMalformedValues()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(ValidationScript))
    End Sub

    Private Shared Sub ValidationScript()
        Dim f As frmMain = Main()
        QuickSearch(0, "  ")
        Assert.Equal("Please type a SSN to search", f.ErrorProvider1.GetError(f.txtSSN))
        QuickSearch(2, "")
        Assert.Equal("Please type a name to search", f.ErrorProvider1.GetError(f.txtName))
        QuickSearch(3, "1234567")
        Assert.Equal("TELNEZA: Please enter a valid ID", Harness.LastMessage())
        f.txtIDType.Text = "X"
        QuickSearch(3, "123456789")
        Assert.Equal("Please enter a valid ID type", f.ErrorProvider1.GetError(f.txtIDType))
        Assert.Equal(0, f.grdResults.Rows.Count)
        ' Mono's error provider keeps blinking after its form has closed; the marks go first.
        f.ErrorProvider1.Clear()
    End Sub

#End Region

#Region " results "

    <Fact>
    Public Sub Results_StepThroughSelectAndClear()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(ResultsScript))
    End Sub

    Private Shared Sub ResultsScript()
        Dim f As frmMain = Main()
        f.chkTerminated.Checked = True
        QuickSearch(2, "*")
        ' The names as the grid shows them (history name first, preferred name below), in order;
        ' the current row is the one shown.
        Assert.Equal(New String() {"JOHNSON, ROBERT", "LOPEZ, MARIA", "SMITH, JOHN A"}, GridNames())
        Assert.Equal(RowSsn(f.grdResults.CurrentRow.Index), f.SelectedEmployee.SSN)

        f.tsbFirst.PerformClick()
        Assert.Equal(RowSsn(0), f.SelectedEmployee.SSN)
        f.tsbNext.PerformClick()
        Assert.Equal(RowSsn(1), f.SelectedEmployee.SSN)
        f.tsbLast.PerformClick()
        Assert.Equal(RowSsn(2), f.SelectedEmployee.SSN)
        f.tsbPrevious.PerformClick()
        Assert.Equal(RowSsn(1), f.SelectedEmployee.SSN)

        ' Double-click a row; Ctrl+Enter opens the current row.
        f.grdResults.CurrentCell = f.grdResults.Rows(2).Cells(0)
        Harness.CallPrivate(f.grdResults, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Assert.Equal("123456789", f.SelectedEmployee.SSN)
        f.grdResults.CurrentCell = f.grdResults.Rows(1).Cells(0)
        Harness.CallPrivate(f, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))
        Assert.Equal("234567890", f.SelectedEmployee.SSN)
        Assert.EndsWith("234-56-7890", f.lblSSNCaption.Text)

        f.tsbClearGrid.PerformClick()
        Assert.Equal(0, f.grdResults.Rows.Count)
        Assert.Empty(EmployeeLoader.EmployeePool)
    End Sub

    <Fact>
    Public Sub DistrictFilter_RowsOfDistrictsNotAllowedAreNotSelected()
        ' HRUSER may see district 01 only.
        Harness.Run(StoreWithUserSecurity("CHGDIS0", "Y"), GetType(EmployeeSearchTests), NameOf(DistrictFilterScript))
    End Sub

    Private Shared Sub DistrictFilterScript()
        Dim f As frmMain = Main()
        Assert.Equal(New String() {"01"}, f.cboDistricts.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray)
        QuickSearch(0, "123456789")
        Assert.Equal("123456789", f.SelectedEmployee.SSN)

        ' Added to the grid from the advanced search over all districts, an employee of district 02
        ' is listed but not selected, whether the search or the user moves to the row.
        f.chkAddToGrid.Checked = True
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        a.cmbDistrict.SelectedIndex = 0
        a.txtName.Text = "NGUYEN"
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() f.grdResults.Rows.Count = 2))
        Assert.Equal(New String() {"NGUYEN, LINDA (02)", "SMITH, JOHN A"}, GridNames())
        Assert.Equal("123456789", f.SelectedEmployee.SSN)
        f.tsbFirst.PerformClick()
        Assert.Equal(0, f.grdResults.CurrentRow.Index)
        Assert.Equal("123456789", f.SelectedEmployee.SSN)

        ' The districts the user may access hold no such employee.
        a = OpenAdvancedSearch()
        a.cmbDistrict.SelectedIndex = 1
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Harness.LastMessage().Contains("No employees matching")))
        Assert.Equal(2, f.grdResults.Rows.Count)
    End Sub

    <Fact>
    Public Sub Masking_TheGridAndTheSelectedEmployeeShowTheSsnAsTheUserSecuritySays()
        ' GETEMX byte 11 = "4": the first four digits of the SSN are shown as zeros in the grid;
        ' EMPMASK "%": the selected employee's SSN shows its last four digits only.
        Dim store As String = StoreWithUserSecurity("GETEMX", "I         4")
        IO.File.AppendAllLines(Path.Combine(store, BackEndXds.USERSEC & ".txt"), {"HRUSER".PadRight(20) & "EMPMASK".PadRight(10) & "%"})
        Harness.Run(store, GetType(EmployeeSearchTests), NameOf(MaskingScript))
    End Sub

    Private Shared Sub MaskingScript()
        Dim f As frmMain = Main()
        Assert.True(f.chkTerminated.Checked)
        QuickSearch(0, "123456789")
        Assert.Equal("000-05-6789", CStr(f.grdResults.Rows(0).Cells(4).Value))
        Assert.Equal("SSN : ***-**-6789", f.lblSSNCaption.Text)
    End Sub

#End Region

#Region " grid output and print screen "

    <Fact>
    Public Sub GridOutputAndPrintScreen_WriteFiles()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(OutputScript))
    End Sub

    Private Shared Sub OutputScript()
        Dim f As frmMain = Main()
        Dim folder As String = TELTANORGlobal.TELTANORPathDataQCCUser
        Dim started As Date = Date.Now.AddSeconds(-1)
        QuickSearch(2, "GARCIA")
        f.tsbGridOutput.PerformClick()
        Dim output As String = Directory.GetFiles(Path.Combine(folder, "temp"), "grdResults_*.csv").Single(Function(p) File.GetLastWriteTime(p) >= started)
        Dim lines() As String = File.ReadAllLines(output)
        Assert.Equal(2, lines.Length)
        Assert.Contains("""GARCIA, MARIA L""", lines(1))
        Assert.Contains("234-56-7890", lines(1))

        f.tsbPrintScreen.PerformClick()
        Assert.Single(Directory.GetFiles(folder, "frmMain_*.png").Where(Function(p) File.GetLastWriteTime(p) >= started))
    End Sub

#End Region

#Region " recently viewed and predefined lists "

    <Fact>
    Public Sub RecentlyViewedAndPredefinedLists()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(ListsScript))
    End Sub

    Private Shared Function ComboIndex(ByVal text As String) As Integer
        Dim combo As ComboBox = Main().cmbRecentlyViewed1
        For i As Integer = 0 To combo.Items.Count - 1
            If combo.GetItemText(combo.Items(i)).Trim = text Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub ListsScript()
        Dim f As frmMain = Main()
        ' The lists of the user's district for HRUSER (the list of district 02 is not offered).
        Assert.True(ComboIndex("Active certificated employees") > 0)
        Assert.True(ComboIndex("Employees to review") > 0)
        Assert.Equal(-1, ComboIndex("North Valley management"))

        f.cmbRecentlyViewed1.SelectedIndex = ComboIndex("Employees to review")
        Assert.Equal(New String() {"JOHNSON, ROBERT", "LOPEZ, MARIA"}, GridNames())

        ' The employees shown are remembered; choosing one again shows it.
        QuickSearch(0, "123456789")
        Assert.True(ComboIndex("SMITH, JOHN A") > 0)
        Assert.True(ComboIndex("GARCIA, MARIA L") > 0)
        f.tsbClearGrid.PerformClick()
        f.cmbRecentlyViewed1.SelectedIndex = ComboIndex("GARCIA, MARIA L")
        Assert.Equal("234567890", f.SelectedEmployee.SSN)
        Assert.EndsWith("234-56-7890", f.lblSSNCaption.Text)
    End Sub

#End Region

#Region " advanced search, code picker "

    <Fact>
    Public Sub AdvancedSearch_FillsItsCodeListsAndTheMainGrid()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(AdvancedSearchScript))
    End Sub

    Private Shared Function Codes(ByVal table As DataTable) As String()
        Return table.Rows.Cast(Of DataRow).Where(Function(r) Not IsDBNull(r(0))).Select(Function(r) CStr(r(0)).Trim).OrderBy(Function(c) c).ToArray
    End Function

    Private Shared Sub AdvancedSearchScript()
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        ' Master files through XDS, the district's and fiscal year's lists from their commands.
        Assert.Equal(New String() {"CE", "CL"}, Codes(a.ucEmpType.CurrDataTable))
        Assert.Equal(New String() {"100100", "100200", "200300"}, Codes(a.ucJobCode.CurrDataTable))
        Assert.Equal(New String() {"01", "02", "03", "04"}, Codes(a.ucPayCode.CurrDataTable))
        Assert.Equal(New String() {"CLS", "M10", "M12", "SM24"}, Codes(a.ucPaySchedule.CurrDataTable))
        Assert.Equal(New String() {"PERS01", "STRS01"}, Codes(a.ucStatDedProfile.CurrDataTable))
        Assert.Equal(New String() {"01", "02"}, Codes(a.ucSalarySchedule.CurrDataTable))
        Assert.Equal(New String() {"FEB25M", "JAN25M", "MAR25M"}, Codes(a.ucPayName.CurrDataTable))
        Assert.Equal(New String() {"0185", "0260"}, Codes(a.ucWorkCalendar.CurrDataTable))
        Assert.Equal(New String() {"00", "01", "02"}, Codes(a.ucRetSys.CurrDataTable))

        ' Classified employees of district 01: the form hides and the main grid shows them.
        a.ucEmpType.SetValues(New String() {"CL"})
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
        Assert.Equal(New String() {"LOPEZ, MARIA"}, GridNames())
        Assert.Equal("234567890", Main().SelectedEmployee.SSN)

        ' A job code, then a hire-date range, each alone: only the employees they fit.
        a = OpenAdvancedSearch()
        a.tsbClearFields.PerformClick()
        a.ucJobCode.SetValues(New String() {"100100"})
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
        Assert.Equal(New String() {"SMITH, JOHN A"}, GridNames())
        a = OpenAdvancedSearch()
        a.tsbClearFields.PerformClick()
        a.dtpHireDateStart.Value = New Date(1990, 1, 1)
        a.dtpHireDateEnd.Value = New Date(2015, 12, 31)
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
        Assert.Equal(New String() {"JOHNSON, ROBERT", "SMITH, JOHN A"}, GridNames())
        ' A hire-date end alone limits the range too: the 2018 hire is left out.
        a = OpenAdvancedSearch()
        a.tsbClearFields.PerformClick()
        a.dtpHireDateEnd.Value = New Date(2015, 12, 31)
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
        Assert.Equal(New String() {"JOHNSON, ROBERT", "SMITH, JOHN A"}, GridNames())
        ' A leap-day birthday is a month/day the search takes.
        a = OpenAdvancedSearch()
        a.tsbClearFields.PerformClick()
        a.mskBirthDateMDStart.Text = "02/29"
        a.mskBirthDateMDEnd.Text = "02/29"
        a.tsbPerformSearch.PerformClick()
        Assert.DoesNotContain(Harness.Messages, Function(m) m.Contains("Illegal month/day combination"))
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
    End Sub

    <Fact>
    Public Sub CodePicker_ChoosesSortsAndReturnsCodes()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(PickerScript))
    End Sub

    Private Shared Function PickerItems(ByVal picker As frmMasterFileSelect) As String()
        Return picker.qlstBxFrom.Items.Cast(Of Object).Select(Function(i) picker.qlstBxFrom.GetItemText(i).Trim).ToArray
    End Function

    Private Shared Sub PickerScript()
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        Dim byCode() As String = Nothing
        Dim byName() As String = Nothing
        Dim title As String = Nothing
        Harness.ModalHandler = Sub(d As Form)
                                   Dim picker As frmMasterFileSelect = CType(d, frmMasterFileSelect)
                                   title = picker.Text
                                   byCode = PickerItems(picker)
                                   picker.tlStrpBttnSortbyDesc.PerformClick()
                                   byName = PickerItems(picker)
                                   ' The first two by description: the aide and the elementary teacher.
                                   picker.qlstBxFrom.ClearSelected()
                                   picker.qlstBxFrom.SetSelected(0, True)
                                   picker.qlstBxFrom.SetSelected(1, True)
                                   picker.qbttnAdd.PerformClick()
                                   picker.tlStrpBttnReturn.PerformClick()
                               End Sub
        a.ucJobCode.btnPayCodeSelections.PerformClick()
        Assert.Equal("Job code selection", title)
        Assert.Equal(New String() {"100100 - TEACHER ELEMENTARY", "100200 - TEACHER SECONDARY", "200300 - INSTRUCTIONAL AIDE"},
                     byCode.Select(Function(s) String.Join(" ", s.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))).ToArray)
        Assert.StartsWith("INSTRUCTIONAL AIDE", byName(0))
        Assert.StartsWith("TEACHER ELEMENTARY", byName(1))
        Assert.Equal(New String() {"200300", "100100"}, a.ucJobCode.GetValues(False).Where(Function(v) v.Trim <> "").ToArray)

        ' Cancel returns nothing.
        Harness.ModalHandler = Sub(d As Form)
                                   Dim picker As frmMasterFileSelect = CType(d, frmMasterFileSelect)
                                   picker.tlStrpBttnClear.PerformClick()
                                   picker.tlStrpBttnCancel.PerformClick()
                               End Sub
        a.ucJobCode.btnPayCodeSelections.PerformClick()
        Assert.Equal(New String() {"200300", "100100"}, a.ucJobCode.GetValues(False).Where(Function(v) v.Trim <> "").ToArray)
    End Sub

    <Fact>
    Public Sub SavedSearch_IsReadBackAtTheNextStart()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(EmployeeSearchTests), NameOf(SaveSearchScript))
        Harness.Run(store, GetType(EmployeeSearchTests), NameOf(ReadSavedSearchScript))
        Harness.Run(store, GetType(EmployeeSearchTests), NameOf(PickSavedSearchScript))
    End Sub

    Private Shared Sub SaveSearchScript()
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        SaveSearchAs(a, "CL", "Classified staff")
        SaveSearchAs(a, "CE", "Certificated staff")
        Assert.Equal(New Object() {" ", "Classified staff", "Certificated staff"}, a.tscmbSavedSearches.Items.Cast(Of Object).ToArray)
        a.tsbExit.PerformClick()
        Assert.False(a.Visible)
        Main().Close()
    End Sub

    Private Shared Sub ReadSavedSearchScript()
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        Assert.Equal("", a.ucEmpType.GetValues(False)(0).Trim)
        ' Only the two saved names follow the blank entry: the eight unused slots list nothing.
        Assert.Equal(New Object() {" ", "Classified staff", "Certificated staff"}, a.tscmbSavedSearches.Items.Cast(Of Object).ToArray)
        a.tscmbSavedSearches.SelectedIndex = 1
        Assert.Equal("CL", a.ucEmpType.GetValues(False)(0).Trim)
        ' A third search takes a new slot and overwrites none.
        SaveSearchAs(a, "MG", "Management")
        Assert.Equal(New Object() {" ", "Classified staff", "Certificated staff", "Management"}, a.tscmbSavedSearches.Items.Cast(Of Object).ToArray)
        ' A search run after picking a saved one, and not saved, leaves the saved one as it was.
        a.tscmbSavedSearches.SelectedIndex = 1
        a.tsbClearFields.PerformClick()
        a.ucJobCode.SetValues(New String() {"100100"})
        a.tsbPerformSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() Not a.Visible))
        Main().Close()
    End Sub

    Private Shared Sub PickSavedSearchScript()
        Dim a As frmEmployeeAdvancedSearchEx = OpenAdvancedSearch()
        a.tscmbSavedSearches.SelectedIndex = 1
        Assert.Equal("CL", a.ucEmpType.GetValues(False)(0).Trim)
        Assert.Equal("", a.ucJobCode.GetValues(False)(0).Trim)
        ' Deleting the first saved search moves the others up: the next one is now first.
        a.tsbDeleteSettings.PerformClick()
        Assert.Equal(New Object() {" ", "Certificated staff", "Management"}, a.tscmbSavedSearches.Items.Cast(Of Object).ToArray)
        a.tscmbSavedSearches.SelectedIndex = 1
        Assert.Equal("CE", a.ucEmpType.GetValues(False)(0).Trim)
    End Sub

    ''' <summary>Picks the employee type and saves the search under the name, which is asked in an input box.</summary>
    Private Shared Sub SaveSearchAs(ByVal a As frmEmployeeAdvancedSearchEx, ByVal empType As String, ByVal name As String)
        a.ucEmpType.SetValues(New String() {empType})
        Harness.ModalHandler = Sub(d As Form)
                                   d.Controls.OfType(Of TextBox).Single.Text = name
                                   d.DialogResult = DialogResult.OK
                               End Sub
        a.tsbSaveSettings.PerformClick()
    End Sub

#End Region

#Region " search help "

    <Fact>
    Public Sub SearchHelp_ShowsTheHelpResource()
        Harness.Run(GetType(EmployeeSearchTests), NameOf(HelpScript))
    End Sub

    Private Shared Sub HelpScript()
        Dim f As frmMain = Main()
        f.tsmEmpSearchHelp.PerformClick()
        Dim help As frmEmpSearchHelp = Harness.OpenForm(Of frmEmpSearchHelp)()
        Assert.NotNull(help)
        Assert.Equal(TELNEZA.My.Resources.Resources.empsearchhelp, help.HelpHTML)
        ' One window only: asking again shows the same one.
        f.tsmEmpSearchHelp.PerformClick()
        Assert.Equal(1, Application.OpenForms.OfType(Of frmEmpSearchHelp).Count)
    End Sub

#End Region

End Class
