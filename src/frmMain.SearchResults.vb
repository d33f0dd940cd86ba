' Runs employee searches through the socket proxy and keeps the form's employee array and results
' grid in step with what the server returned. Both InvokeSearch overloads take the same path: one
' receives a ready spec from a caller, the other builds one from the tab's input controls. In
' cumulative mode, only results whose SSN is not already on a grid row are appended, and the rest
' are skipped. Otherwise the array is replaced outright. ShowSearchResults then refills the grid,
' storing each EMP_DATA in its row Tag. IsEmployeeInGrid and UpdateEmployeePoolEx read those Tags
' back, so the grid must be filled before the shared employee pool is rebuilt.
#Region "Option Statements"

Option Explicit On

#End Region

#Region "Imports Statements"

Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Win32
Imports NE = TELTANORSystem.QSSNETBase
Imports System.Xml.XPath
Imports System.Collections.Generic
Imports TELTANORSystem.GUI.Controls
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.CommonConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Data.SqlClient

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region "Member Variables"

#End Region

#Region "Controls"

#End Region

    ''' <summary>
    ''' Takes a prebuilt extended spec from a caller; when nothing is found and the caller is
    ''' frmEmployeeAdvancedSearch, the advanced search is reopened through
    ''' LaunchAdvancedSearch(False).
    ''' </summary>
    Friend Sub InvokeSearch(ByVal theCaller As Object, ByVal theSearchSpec As Employee.EMPLOYEE_SEARCH_SPEC_EX)
        Dim EmpArray() As Employee.EMP_DATA
        Dim intEmployeeTotal As Integer

        ' The flag stays set through the server call, the merge and the sort, and is cleared
        ' before any grid or message work below.
        _IsSearching = True

        EmpArray = Employee.Search(_MySocketProxy, theSearchSpec)
        ' intEmployeeTotal counts every hit the server returned, including ones already shown; it
        ' stays 0 when Search gives Nothing.
        intEmployeeTotal = 0
        If EmpArray IsNot Nothing Then
            intEmployeeTotal = EmpArray.Length
        End If

        Dim newEmployees() As Employee.EMP_DATA = Nothing
        If Me.IsCumulativeSearchMode Then
            ' GetNewEmployees returns the whole result when the pool is empty, and Nothing when
            ' the result was Nothing or every hit is already on a grid row.
            newEmployees = GetNewEmployees(EmpArray)
            If newEmployees IsNot Nothing Then
                If _Employees IsNot Nothing Then
                    'if they have some, then just add to them
                    Dim eLen As Integer
                    eLen = _Employees.Length
                    ' Grows the array so the new items fit after the old ones; e.g. 3 existing and
                    ' 2 new gives upper bound 4, and Copy fills slots 3 and 4.
                    ReDim Preserve _Employees(eLen + newEmployees.Length - 1)
                    System.Array.Copy(newEmployees, 0, _Employees, eLen, newEmployees.Length)
                Else
                    'basically, they don't have any
                    'set code so all can go through
                    _Employees = newEmployees
                End If
            End If
        Else
            ' Outside cumulative mode the previous results are discarded; a Nothing result here
            ' leads to the no-records branch below.
            _Employees = EmpArray
        End If

        'this is the default sorting
        If _Employees IsNot Nothing Then
            If Not IsCumulativeSearchMode Then
                Array.Sort(_Employees, New Employee.EmployeeSorterByName)
            Else
                ' In cumulative mode the array is re-sorted only when something was appended, so a
                ' search that added nothing leaves the existing order untouched.
                If newEmployees IsNot Nothing Then
                    Array.Sort(_Employees, New Employee.EmployeeSorterByName)
                End If
            End If

        End If
        _IsSearching = False
        If _Employees IsNot Nothing Then
            If Me.IsCumulativeSearchMode Then
                ' Existing results with nothing appended means either the server found nothing or
                ' every hit is already displayed; the grid is left as it is and the method exits.
                If (newEmployees Is Nothing) Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception

                    End Try

                    If intEmployeeTotal = 0 Then
                        MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        _mainForm.DisplayStatus("No records found")
                        If theCaller.GetType Is GetType(frmEmployeeAdvancedSearch) Then
                            LaunchAdvancedSearch(False)
                        End If
                    Else
                        _mainForm.DisplayStatus("Search complete. " & intEmployeeTotal.ToString & " record(s) found are already displayed.")
                        ' A single hit that is already displayed is located in the grid and made
                        ' the current row.
                        If intEmployeeTotal = 1 Then
                            Dim thisEmp As Employee.EMP_DATA
                            thisEmp = EmpArray(0)
                            Dim theRow As Integer = Me.getGridRowForEmployee(thisEmp)
                            If theRow >= 0 Then
                                GoToRow(theRow)
                            End If
                        End If
                    End If
                    Exit Sub
                End If
            End If
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception

            End Try
            ' Lets the cleared grid and the status text repaint before the grid is refilled.
            System.Windows.Forms.Application.DoEvents()
            _mainForm.DisplayStatus("Preparing SearchResults Panel..")
            ' The whole grid is rebuilt from the merged array, not just the newly added rows.
            ShowSearchResults(_Employees, False)

            If Me.IsCumulativeSearchMode Then
                ' newEmployees is non-null here because the Nothing case exited above; e.g. 5 hits
                ' with 2 new gives 3 already shown, so the status reports "2 new record(s)".
                Dim reallySearched As Integer = intEmployeeTotal - newEmployees.Length
                If reallySearched > 0 Then
                    _mainForm.DisplayStatus("Search complete. " & newEmployees.Length.ToString & " new record(s) found.")
                Else
                    _mainForm.DisplayStatus("Search complete. " & newEmployees.Length.ToString & " record(s) found.")

                End If
            End If

            Try
                ' Any exception from re-sorting on column 0 is swallowed so the rest of the
                ' display work still runs.
                Me.grdResults.SortByColumn(0, System.Windows.Forms.SortOrder.None)
            Catch ex As Exception

            End Try

            'select first row
            Me.grdResults.Item(0, 0).OwningRow.Selected = True
            ' The pool is rebuilt from the freshly filled grid rows, so it mirrors what is
            ' displayed.
            UpdateEmployeePool(_Employees, IsCumulativeSearchMode)

            ' Calls the selection handler directly with no sender to load the details of the
            ' selected row.
            Me.ShowSelected(Nothing, New System.EventArgs)
            tsbSelect.Enabled = True
            tsmSelectHighlighted.Enabled = True
        Else
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception

            End Try

            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception

            End Try

            MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            ' -1 marks that there is no current grid row.
            _GridIndex = -1
            _mainForm.DisplayStatus("No records found")
            ' With the grid cleared, the rebuilt pool is an empty dictionary.
            UpdateEmployeePool(_Employees, False)
            tsbSelect.Enabled = False
            tsmSelectHighlighted.Enabled = False
            If theCaller.GetType Is GetType(frmEmployeeAdvancedSearch) Then
                LaunchAdvancedSearch(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the spec from the active tab: 0 searches by SSN, 1 by external reference, 2 by last
    ''' name, and any other index takes the ID box and picks SSN or external reference by length.
    ''' </summary>
    Private Sub InvokeSearch(ByVal TabIndex As Integer)
        Dim intEmployeeTotal As Integer
        Dim spec As Employee.EMPLOYEE_SEARCH_SPEC

        If TabIndex = 0 Then
            With spec
                .District = cboDistricts.SelectedItem.ToString
                .FiscalYear = TELTANORClass.UserYear
                .SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchBySSN
                .SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
                .SearchType = Employee.EMP_SEARCH_TYPE.Simple
                ' IIf evaluates both branches and returns Object, hence the CType back to the
                ' enum; ticking chkTerminated includes terminated employees as well as active
                ' ones.
                .TermFlag = CType(IIf(chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly), Employee.EMP_TERM_FLAG)
                .Value = PadSSN(txtSSN.Text)
            End With
        ElseIf TabIndex = 1 Then
            With spec
                .District = cboDistricts.SelectedItem.ToString
                .FiscalYear = TELTANORClass.UserYear
                .SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchByExternalReference
                .SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
                .SearchType = Employee.EMP_SEARCH_TYPE.Simple
                .TermFlag = CType(IIf(chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly), Employee.EMP_TERM_FLAG)
                Dim theExtRef As String = Trim(txtExtRef.Text)
                ' The trimmed entry is left-padded to at least six characters before padExtRef,
                ' e.g. "123" becomes "   123". The result is written back to the text box so it
                ' shows the value actually searched.
                .Value = padExtRef(theExtRef.PadLeft(6))
                txtExtRef.Text = .Value
            End With
        ElseIf TabIndex = 2 Then
            With spec
                .District = cboDistricts.SelectedItem.ToString
                .FiscalYear = TELTANORClass.UserYear
                .SearchCategory = Employee.EMP_SEARCH_CATEGORY.SearchByLastName
                .SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
                .SearchType = Employee.EMP_SEARCH_TYPE.Simple
                .TermFlag = CType(IIf(chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly), Employee.EMP_TERM_FLAG)
                ' The last name is right-padded to 40 characters.
                .Value = txtName.Text.PadRight(40)
            End With
        Else
            With spec
                .District = cboDistricts.SelectedItem.ToString
                .FiscalYear = TELTANORClass.UserYear
                .Value = txtID.Text
                ' A nine-character entry is treated as an SSN; the category below re-tests the
                ' length after padding, so it depends on what PadSSN and padExtRef return.
                If .Value.Length = 9 Then
                    .Value = PadSSN(.Value)
                Else
                    .Value = padExtRef(.Value.PadLeft(6))
                End If
                .SearchCategory = CType(IIf(.Value.Length = 9, Employee.EMP_SEARCH_CATEGORY.SearchBySSN, Employee.EMP_SEARCH_CATEGORY.SearchByExternalReference), Employee.EMP_SEARCH_CATEGORY)
                .SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
                .SearchType = Employee.EMP_SEARCH_TYPE.Simple
                .TermFlag = CType(IIf(chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly), Employee.EMP_TERM_FLAG)
            End With
        End If

        _IsSearching = True

        Dim EmpArray() As Employee.EMP_DATA = Employee.Search(_MySocketProxy, spec)
        intEmployeeTotal = 0
        If EmpArray IsNot Nothing Then
            intEmployeeTotal = EmpArray.Length
        End If

        Dim newEmployees() As Employee.EMP_DATA = Nothing
        If Me.IsCumulativeSearchMode Then
            newEmployees = GetNewEmployees(EmpArray)
            If newEmployees IsNot Nothing Then
                If _Employees IsNot Nothing Then
                    'if they have some, then just add to them
                    Dim eLen As Integer
                    eLen = _Employees.Length
                    ReDim Preserve _Employees(eLen + newEmployees.Length - 1)
                    System.Array.Copy(newEmployees, 0, _Employees, eLen, newEmployees.Length)
                Else
                    'basically, they don't have any
                    'set code so all can go through
                    _Employees = newEmployees
                End If
            End If
        Else
            _Employees = EmpArray
        End If

        'this is the default sorting
        'if cumulative mode, then check if they want to sort differently
        Dim dontSort As Boolean
        ' Cumulative mode with chronological sorting turns off every sort, so earlier results stay
        ' first and new ones stay appended in arrival order.
        If Me.IsCumulativeSearchMode AndAlso SettingsSortChronologically = True Then
            dontSort = True
        Else
            dontSort = False
        End If

        If _Employees IsNot Nothing Then
            If Not dontSort Then
                If Not IsCumulativeSearchMode Then
                    Array.Sort(_Employees, New Employee.EmployeeSorterByName)
                Else
                    If newEmployees IsNot Nothing Then
                        Array.Sort(_Employees, New Employee.EmployeeSorterByName)
                    End If
                End If
            End If


        End If
        _IsSearching = False
        If _Employees IsNot Nothing Then
            If Me.IsCumulativeSearchMode Then
                If (newEmployees Is Nothing) Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception

                    End Try

                    If intEmployeeTotal = 0 Then
                        MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        _mainForm.DisplayStatus("No records found")
                        ' Unlike the other overload, this path reopens no search form when nothing
                        ' is found.
                        Exit Sub
                    Else
                        _mainForm.DisplayStatus("Search complete. " & intEmployeeTotal.ToString & " record(s) found are already displayed.")
                        If intEmployeeTotal = 1 Then
                            Dim thisEmp As Employee.EMP_DATA
                            thisEmp = EmpArray(0)
                            Dim theRow As Integer = Me.getGridRowForEmployee(thisEmp)
                            If theRow >= 0 Then
                              GoToRow(theRow)
                            End If
                        End If
                    End If
                    Exit Sub
                End If
            End If
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception

            End Try
            System.Windows.Forms.Application.DoEvents()
            _mainForm.DisplayStatus("Preparing SearchResults Panel..")
            ShowSearchResults(_Employees, False)

            If Me.IsCumulativeSearchMode Then
                Dim reallySearched As Integer = intEmployeeTotal - newEmployees.Length
                If reallySearched > 0 Then
                    _mainForm.DisplayStatus("Search complete. " & newEmployees.Length.ToString & " new record(s) found.")
                Else
                    _mainForm.DisplayStatus("Search complete. " & newEmployees.Length.ToString & " record(s) found.")

                End If
            End If

            Try

                ' The grid column sort is skipped too, so chronological order survives into the
                ' display.
                If Not dontSort Then
                    Me.grdResults.SortByColumn(0, System.Windows.Forms.SortOrder.None)
                End If

            Catch ex As Exception

            End Try

            'select first row
            Me.grdResults.Item(0, 0).OwningRow.Selected = True
            UpdateEmployeePool(_Employees, IsCumulativeSearchMode)

            Me.ShowSelected(Nothing, New System.EventArgs)
            tsbSelect.Enabled = True
            tsmSelectHighlighted.Enabled = True
            ' Moves keyboard focus to the results grid after a successful search.
            Me.grdResults.Focus()
        Else
            Try
                grdResults.Rows.Clear()
            Catch ex As Exception

            End Try
            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception

            End Try


            MsgBox("No employees matching the specification were found", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            _GridIndex = -1
            _mainForm.DisplayStatus("No records found")
            UpdateEmployeePool(_Employees, False)
            tsbSelect.Enabled = False
            tsmSelectHighlighted.Enabled = False
        End If
    End Sub




    ''' <summary>
    ''' Keeps the hits whose SSN is not already on a grid row, in their original order. Duplicates
    ''' within emps itself are kept. The pool is checked only to decide whether to filter at all.
    ''' </summary>
    Private Function GetNewEmployees(ByVal emps() As Employee.EMP_DATA) As Employee.EMP_DATA()
        If emps Is Nothing Then Return Nothing
        If EmployeeLoader.EmployeePool Is Nothing Then Return emps
        If EmployeeLoader.EmployeePool.Count < 1 Then Return emps

        Dim cc() As Employee.EMP_DATA = Nothing
        Dim ccIndx As Integer = 0
        For Each e As Employee.EMP_DATA In emps
            'check if this SSN is already in the collection
            'if not add
            If IsEmployeeInGrid(e) Then
                Continue For
            End If
            ' The output array grows by one slot for each employee kept; it stays Nothing when
            ' every hit is already in the grid.
            ReDim Preserve cc(ccIndx)
            cc(ccIndx) = e
            ccIndx += 1

        Next
        Return cc
    End Function



    Private Function IsEmployeeInGrid(ByVal emp As Employee.EMP_DATA) As Boolean
        ' Errors do not stop the scan; if no row matches, the function ends without a Return and
        ' yields False.
        On Error Resume Next

        With grdResults
            If .Rows Is Nothing Then Return False
            If .Rows.Count < 1 Then Return False
            Dim thisEmp As Employee.EMP_DATA
            For Each r As DataGridViewRow In .Rows
                ' Row Tags hold the EMP_DATA placed by ShowSearchResults; a match is by SSN alone.
                thisEmp = CType(r.Tag, Employee.EMP_DATA)
                If thisEmp.SSN = emp.SSN Then Return True
            Next
        End With

    End Function

    ''' <summary>
    ''' Delegates to UpdateEmployeePoolEx; the mode flag is not passed on.
    ''' </summary>
    Private Sub UpdateEmployeePool(ByVal empArray() As Employee.EMP_DATA, ByVal cumulativeMode As Boolean)
        UpdateEmployeePoolEx(empArray)


    End Sub

    ''' <summary>
    ''' Builds the pool from the grid rows rather than from empArray. Entries are keyed by SSN, and
    ''' the first row wins when two rows share an SSN. An empty grid yields an empty dictionary,
    ''' which replaces the old pool.
    ''' </summary>
    Private Sub UpdateEmployeePoolEx(ByVal empArray() As Employee.EMP_DATA)
        'erase employee pool
        'now build employee pool

        Dim employeePool As New Dictionary(Of String, Employee)
        With grdResults
            If .Rows IsNot Nothing Then
                If .Rows.Count > 0 Then
                    Dim thisEmp As Employee.EMP_DATA
                    Dim realEmp As Employee

                    For Each r As DataGridViewRow In .Rows
                        thisEmp = CType(r.Tag, Employee.EMP_DATA)
                        realEmp = Employee.FromStructure(thisEmp)
                        If employeePool.ContainsKey(realEmp.SSN) Then
                            'do nothing
                        Else
                            employeePool.Add(realEmp.SSN, realEmp)
                        End If
                    Next


                End If
            End If
        End With

        EmployeeLoader.EmployeePool = employeePool

    End Sub


    ''' <summary>
    ''' Clears the grid and writes one row per element of pE, then selects and moves to the first
    ''' row. Row Tags keep the full records for later lookups.
    ''' </summary>
    Private Sub ShowSearchResults(ByVal pE() As Employee.EMP_DATA, ByVal isImporting As Boolean)
        Dim intIndex As Integer
        With Me
            ._invokedByDropdownSelection = False
            With Me.grdResults
                .AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
                .Rows.Clear()
                ' The column 4 header depends on _GETEMXByte11; digit values and any unlisted
                ' value all show "SSN".
                Select Case _GETEMXByte11
                    Case "L", "R"
                        .Columns(4).HeaderText = "External Ref"
                    Case "B"
                        .Columns(4).HeaderText = "SSN/Ext Ref"
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        .Columns(4).HeaderText = "SSN"
                    Case Else
                        .Columns(4).HeaderText = "SSN"
                End Select

                ' Allocates every row at once from the array bounds before the cells are filled.
                .RowCount = UBound(pE) + 1
                For intIndex = LBound(pE) To UBound(pE)
                    .Item(0, intIndex).Value = getDisplayNameForGrid(pE(intIndex))
                    Select Case pE(intIndex).Gender
                        Case GENDERINFO.Female
                            .Item(5, intIndex).Value = "F"
                        Case GENDERINFO.Male
                            .Item(5, intIndex).Value = "M"
                        Case Else
                            .Item(5, intIndex).Value = "-"
                    End Select

                    If String.IsNullOrEmpty(Trim(pE(intIndex).HLName)) Then
                        .Item(1, intIndex).Value = Nothing
                    Else
                        .Item(1, intIndex).Value = Trim(pE(intIndex).HLName) & ", " & Trim(pE(intIndex).HFName) & Space(1) & Trim(pE(intIndex).HMName)
                    End If
                    .Item(2, intIndex).Value = Trim(pE(intIndex).PName)
                    .Item(3, intIndex).Value = pE(intIndex).District
                    ' The cell Tag keeps the raw SSN, while the visible value goes through
                    ' EnforceUserSecForGrid with the same flag that chose the header.
                    .Item(4, intIndex).Tag = pE(intIndex).SSN
                    .Item(4, intIndex).Value = EnforceUserSecForGrid(pE(intIndex), _GETEMXByte11)

                    .Item(6, intIndex).Value = pE(intIndex).EmpType
                    .Item(7, intIndex).Value = pE(intIndex).WorkLocation
                    .Item(8, intIndex).Value = pE(intIndex).BargainingUnit
                    .Item(9, intIndex).Value = pE(intIndex).ReportCode
                    .Item(10, intIndex).Value = pE(intIndex).LeaveGroup

                    ' A term date appears only when TermFlag is "Y" in either case; a Nothing or
                    ' other flag leaves the cell empty.
                    If pE(intIndex).TermFlag IsNot Nothing Then
                        If UCase(pE(intIndex).TermFlag) = "Y" Then
                            .Item(11, intIndex).Value = modGlobal.getMMDDYYYYDateFromDate(pE(intIndex).TermDate)
                        Else
                            .Item(11, intIndex).Value = Nothing
                        End If
                    Else
                        .Item(11, intIndex).Value = Nothing
                    End If

                    .Item(12, intIndex).Value = GetTrimmedPhoneNumber(pE(intIndex).WorkPhone.Number.ToString)

                    ' The whole record is kept on the row for IsEmployeeInGrid,
                    ' UpdateEmployeePoolEx and getGridRowForEmployee lookups.
                    .Rows(intIndex).Tag = pE(intIndex)

                Next intIndex

                .Select()
                .Rows(0).Selected = True
            End With

            ' In cumulative mode the caller writes the status instead, since it knows how many
            ' rows are new.
            If Not IsCumulativeSearchMode Then
                If Not isImporting Then
                    _mainForm.DisplayStatus("Search complete. " & (UBound(pE) + 1).ToString & " record(s) found.")
                Else
                    _mainForm.DisplayStatus("Import complete. " & (UBound(pE) + 1).ToString & " record(s) imported.")

                End If

            End If
            'set first row as current row
            'this will automatically highlight
            TELTANORGlobal.CloseProgress()
            ' Row colouring is driven by _DisplayedEmployees rather than by pE.
            ColorGridRows(_DisplayedEmployees)
            _GridIndex = 0
            If pE IsNot Nothing Then
                ' More than one row sets the flag before GoToRow(0) runs, so moving to the first
                ' row sees it.
                Me._donotProcessLoadOfMultipleDataforms = pE.Length > 1
            End If
            GoToRow(_GridIndex)

        End With
    End Sub

    ''' <summary>
    ''' Removes every space and then inserts one space before the first "x"; e.g. "555 123 4567x12"
    ''' becomes "5551234567 x12". A blank input returns Nothing.
    ''' </summary>
    Private Function GetTrimmedPhoneNumber(ByVal thePhoneNumber As String) As String
        If String.IsNullOrEmpty(Trim(thePhoneNumber)) Then Return Nothing
        Dim b As New StringBuilder
        Dim c As Char
        For Each c In thePhoneNumber.ToCharArray
            If c <> Space(1) Then
                b.Append(c, 1)
            End If
        Next

        If b.ToString.Contains("x") Then
            Dim n As Integer = b.ToString.IndexOf("x")
            Try
                b.Insert(n, Space(1), 1)
            Catch ex As Exception

            End Try

        End If

        Return b.ToString
    End Function

    ''' <summary>
    ''' Starts with "LName, FName MName". When HLName is non-blank, the HLName/HFName/HMName form
    ''' leads instead and the LName form follows in brackets on a second line. A non-blank PName
    ''' adds a line in parentheses, and a district other than the user's is appended in parentheses.
    ''' Trimming happens part by part, so a blank middle name leaves a trailing space, e.g. "Doe,
    ''' Jane ".
    ''' </summary>
    Private Function getDisplayNameForGrid(ByVal theEmpData As Employee.EMP_DATA) As String
        Dim D As String = Nothing
        If String.IsNullOrEmpty(Trim(theEmpData.HLName)) Then
            D = Trim(theEmpData.LName) & ", " & Trim(theEmpData.FName) & Space(1) & Trim(theEmpData.MName)
        Else
            D = Trim(theEmpData.HLName) & ", " & Trim(theEmpData.HFName) & Space(1) & Trim(theEmpData.HMName) & vbNewLine & " [" & Trim(theEmpData.LName) & ", " & Trim(theEmpData.FName) & Space(1) & Trim(theEmpData.MName) & "]"
        End If

        If Not String.IsNullOrEmpty(Trim(theEmpData.PName)) Then
            D = D & vbNewLine & " (" & Trim(theEmpData.PName) & ")"
        End If

        If theEmpData.District <> TELTANORClass.UserDiNo Then
            D = D & " (" & theEmpData.District & ")"
        End If

        Return D

    End Function

End Class
