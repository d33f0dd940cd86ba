Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private members"

#End Region

#Region "Coloring of Grid Rows"
    ''' <summary>
    ''' Sets the tags of each Node of treeMain
    ''' Algorithm: Iterate through the list of nodes
    ''' Only tag the ones that are link nodes
    ''' Tag the grid link nodes as T and all other link nodes as S
    ''' Assign an index value to each node by order of iteration
    ''' </summary>
    Private Sub TagNodes()
        Dim treeNodes As ArrayList = GetAllNodes(treeMain)
        Dim i As Integer = 0
        Dim newTag As String
        Dim node As TreeNode
        Dim recType As String
        For Each node In treeNodes
            ' This is an exact type test, so nodes of a class derived from LinkNode are skipped as
            ' well.
            If node.GetType IsNot GetType(LinkNode) Then
                Continue For
            End If
            recType = IIf(DirectCast(node, LinkNode).RecordType = "G", "T", "S")
            ' i counts only link nodes, not every tree node. For example, the third link node,
            ' with RecordType "G", is tagged "2T".
            newTag = i & recType
            node.Tag = newTag
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Colors the rows in a grid containing employee search results, as specified
    ''' </summary>
    ''' <param name="displayedEmployees">The Employee objects that are, in particular,
    ''' currently displayed in the grid</param>
    Private Sub ColorGridRows(displayedEmployees As Dictionary(Of String, Employee))
        ' Colours are reset before any are applied. A row whose employee is no longer in
        ' displayedEmployees drops its old colour, even when the dictionary is Nothing.
        ResetGridRowColors()

        If displayedEmployees Is Nothing Then
            Exit Sub
        End If

        For Each kvp As KeyValuePair(Of String, Employee) In displayedEmployees
            Dim emp As Employee = kvp.Value
            Dim curEmpColor As System.Drawing.Color = EmployeeLoader.getColorCodeForemployee(emp)

            Dim rowIndex As Integer = getGridRowForEmployee(emp)
            ' A negative index means the employee has no row in the grid. That row is skipped.
            If rowIndex < 0 Then
            Else
                grdResults.Rows(rowIndex).DefaultCellStyle.BackColor = curEmpColor
            End If
        Next kvp

    End Sub

    ''' <summary>
    ''' Resets the colors of grid rows the their original values
    ''' </summary>
    Private Sub ResetGridRowColors()
        Try
            If grdResults.RowCount > 0 Then
                For Each row As DataGridViewRow In grdResults.Rows
                    ' Even rows take the grid default and odd rows take the alternating colour.
                    ' For example, row 0 gets the default and row 1 gets the alternating colour,
                    ' matching how the grid paints unstyled rows.
                    If row.Index Mod 2 = 0 Then
                        row.DefaultCellStyle.BackColor = grdResults.DefaultCellStyle.BackColor
                    Else
                        row.DefaultCellStyle.BackColor = grdResults.AlternatingRowsDefaultCellStyle.BackColor
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gets the row-number inside Grid that is occupied by emp's data.
    ''' Returns just the index for the 1st match, if any; otherwise, a negative number that
    ''' indicates NOT FOUND.
    ''' </summary>
    ''' <param name="emp">Employee object whose row number is to be retrieved</param>
    ''' <returns>An integer indicating the 0-based row-number of emp in Grid, 
    ''' or else a negative number indicating NOT FOUND</returns>
    Private Function getGridRowForEmployee(emp As Employee) As Integer
        Dim result As Integer = -1

        Try
            If grdResults.RowCount > 0 Then
                For Each row As DataGridViewRow In grdResults.Rows
                    Dim rowEmployee As Employee.EMP_DATA = row.Tag
                    ' Rows are matched on SSN alone, and the first matching row wins. Any
                    ' exception while scanning leaves the result at -1.
                    If rowEmployee.SSN = emp.SSN Then
                        result = row.Index
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Gets the row-number inside Grid that is occupied by emp's data.
    ''' Returns just the index for the 1st match, if any; otherwise, a negative number that
    ''' indicates NOT FOUND.
    ''' </summary>
    ''' <param name="emp">Employee structure whose row number is to be retrieved</param>
    ''' <returns>An integer indicating the 0-based row-number of emp in Grid, 
    ''' or else a negative number indicating NOT FOUND</returns>
    Private Function getGridRowForEmployee(emp As Employee.EMP_DATA) As Integer
        Dim result As Integer = -1

        Try
            If grdResults.RowCount > 0 Then
                For Each row As DataGridViewRow In grdResults.Rows
                    Dim rowEmployee As Employee.EMP_DATA = row.Tag
                    ' Rows are matched on SSN alone, and the first matching row wins. Any
                    ' exception while scanning leaves the result at -1.
                    If rowEmployee.SSN = emp.SSN Then
                        result = row.Index
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        Return result
    End Function

#End Region

#Region "Distinctive Styling of Colors/Fonts"

    ''' <summary>
    ''' Gets the string equivalent of the selected employee color mode
    ''' </summary>
    Private Function GetEmpColorModeString() As String
        ' This is the enum's numeric value as text, which is the form LoadEmpColorMode reads back.
        Return CInt(_EmpColorMode).ToString
    End Function

    ''' <summary>
    ''' Gets the string equivalent of the specified array of Hatch Colors
    ''' </summary>
    Private Function GetHatchColorsString(colors As Color()) As String
        Dim colorConverter As New ColorConverter
        Dim hColorStrings(colors.Length - 1) As String
        Dim counter As Integer = 0
        For Each currColor As Color In colors
            hColorStrings(counter) = colorConverter.ConvertToString(currColor)
            counter += 1
        Next
        ' Entries are joined with "#", the separator the Load methods split on. For example, {Red,
        ' Blue} becomes "Red#Blue". An empty array gives an empty string.
        Return Join(hColorStrings, "#")
    End Function

    ''' <summary>
    ''' Gets the string equivalent of the specified array of Hatch Colors
    ''' </summary>
    Private Function GetHatch16ColorsString(colors As Color()) As String
        Dim colorConverter As New ColorConverter
        Dim hColorStrings(colors.Length - 1) As String
        Dim counter As Integer = 0
        For Each currColor As Color In colors
            hColorStrings(counter) = colorConverter.ConvertToString(currColor)
            counter += 1
        Next
        ' Entries are joined with "#", the separator LoadHatch16Colors splits on.
        Return Join(hColorStrings, "#")
    End Function

    ''' <summary>
    ''' Gets the string equivalent of the specified array of Hatch Fore Colors
    ''' </summary>
    Private Function GetHatchForeColorsString(colors As Color()) As String
        Dim colorConverter As New ColorConverter
        Dim hColorStrings(colors.Length - 1) As String
        Dim counter As Integer = 0
        For Each currColor As Color In colors
            hColorStrings(counter) = colorConverter.ConvertToString(currColor)
            counter += 1
        Next
        ' Entries are joined with "#", the separator LoadHatchForeColors splits on.
        Return Join(hColorStrings, "#")
    End Function

    Private Sub LoadHatchColors(HColors As String)
        If HColors Is Nothing Then
            ' Arrays are reference types, so _HatchColors and _DefaultHatchColors now share one
            ' array.
            _HatchColors = _DefaultHatchColors
        Else
            Dim hColorStrings() As String = Split(HColors, "#")
            Dim counter As Integer = 0
            Dim colorConverter As New ColorConverter
            For Each hColorString As String In hColorStrings
                ' Entries fill the existing array by position. It must already have at least as
                ' many slots as the stored string has entries.
                _HatchColors(counter) = DirectCast(colorConverter.ConvertFromString(hColorString), Color)
                counter += 1
            Next
        End If
    End Sub

    Private Sub LoadHatch16Colors(HColors As String)
        If HColors Is Nothing Then
            _Hatch16Colors = _DefaultHatch16Colors
        Else
            Dim hColorStrings() As String = Split(HColors, "#")
            Dim counter As Integer = 0
            Dim colorConverter As New ColorConverter
            For Each hColorString As String In hColorStrings
                ' Entries fill the existing array by position. It must already have at least as
                ' many slots as the stored string has entries.
                _Hatch16Colors(counter) = DirectCast(colorConverter.ConvertFromString(hColorString), Color)
                counter += 1
            Next
        End If
    End Sub

    Private Sub LoadEmpColorMode(colorModeString As String)
        ' Only "1" selects BasicColors. Any other value, Nothing included, falls back to
        ' WindowsColors. The two menu checks are kept mutually exclusive.
        If colorModeString = "1" Then
            EmpColorMode = ColorMode.BasicColors
            tsmBasicColors.Checked = True
            tsmWindowsColors.Checked = False
        Else
            EmpColorMode = ColorMode.WindowsColors
            tsmBasicColors.Checked = False
            tsmWindowsColors.Checked = True
        End If
    End Sub

    Private Sub LoadAutoHighlightRequiredFields(onOff As Boolean)
        tsmAutoHighlightRequiredFields.Checked = onOff
    End Sub

    Private Sub LoadHatchForeColors(HColors As String)
        If HColors Is Nothing Then
            _HatchForeColors = _DefaultHatchForeColors
        Else
            Dim hColorStrings() As String = Split(HColors, "#")
            Dim counter As Integer = 0
            Dim colorConverter As New ColorConverter
            For Each hColorString As String In hColorStrings
                ' Entries fill the existing array by position. It must already have at least as
                ' many slots as the stored string has entries.
                _HatchForeColors(counter) = DirectCast(colorConverter.ConvertFromString(hColorString), Color)
                counter += 1
            Next
        End If
    End Sub

    Private Sub LoadHatch16ForeColors(HColors As String)
        If HColors Is Nothing Then
            _Hatch16ForeColors = _DefaultHatchForeColors
        Else
            Dim hColorStrings() As String = Split(HColors, "#")
            Dim counter As Integer = 0
            Dim colorConverter As New ColorConverter
            For Each hColorString As String In hColorStrings
                ' Entries fill the existing array by position. It must already have at least as
                ' many slots as the stored string has entries.
                _Hatch16ForeColors(counter) = DirectCast(colorConverter.ConvertFromString(hColorString), Color)
                counter += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the specified Employee Search Results Grid Alternating Row Color, or if none
    ''' specified, loads the default grid alternating row Color
    ''' </summary>
    ''' <param name="c">A String containing the serialized Color to define as the new grid
    ''' alternating row Color</param>
    Private Sub LoadGridAlernatingColor(c As String)
        If c Is Nothing Then
            Dim colorConverter As New ColorConverter
            ' When no colour is stored, the default is also written to the setting so that a later
            ' save persists it. A stored value is applied but not written back.
            SettingsSearchGridAlternatingColor = colorConverter.ConvertToString(_DefaultSearchGridAlernatingColor)
            grdResults.AlternatingRowsDefaultCellStyle.BackColor = _DefaultSearchGridAlernatingColor
        Else
            grdResults.AlternatingRowsDefaultCellStyle.BackColor = DirectCast(New ColorConverter().ConvertFromString(c), Color)
        End If
    End Sub

    ''' <summary>
    ''' Loads the specified Employee Search Results Grid Highlight Back Color, or if none
    ''' specified, loads the default grid Highlight Back Color
    ''' </summary>
    ''' <param name="c">A String containing the serialized Color to define as the new grid
    ''' Highlight Back Color</param>
    Private Sub LoadGridHighlightBackColor(c As String)
        If c Is Nothing Then
            Dim colorConverter As New ColorConverter
            SettingsGridHighlightBackColor = colorConverter.ConvertToString(_DefaultGridHighlightBackColor)
            ' Even and odd rows get the same selection colour, so a selected row looks the same
            ' wherever it sits.
            grdResults.AlternatingRowsDefaultCellStyle.SelectionBackColor = _DefaultGridHighlightBackColor
            grdResults.RowsDefaultCellStyle.SelectionBackColor = _DefaultGridHighlightBackColor
        Else
            grdResults.RowsDefaultCellStyle.SelectionBackColor = DirectCast(New ColorConverter().ConvertFromString(c), Color)
            grdResults.AlternatingRowsDefaultCellStyle.SelectionBackColor = DirectCast(New ColorConverter().ConvertFromString(c), Color)
        End If
    End Sub

    ''' <summary>
    ''' Loads the specified Employee Search Results Grid Highlight Fore Color, or if none
    ''' specified, loads the default grid Highlight Fore Color
    ''' </summary>
    ''' <param name="c">A String containing the serialized Color to define as the new grid
    ''' Highlight Fore Color</param>
    Private Sub LoadGridHighlightForeColor(c As String)
        If c Is Nothing Then
            Dim colorConverter As New ColorConverter
            SettingsGridHighlightForeColor = colorConverter.ConvertToString(_DefaultGridHighlightForeColor)
            grdResults.AlternatingRowsDefaultCellStyle.SelectionForeColor = _DefaultGridHighlightForeColor
            grdResults.RowsDefaultCellStyle.SelectionForeColor = _DefaultGridHighlightForeColor
        Else
            grdResults.RowsDefaultCellStyle.SelectionForeColor = DirectCast(New ColorConverter().ConvertFromString(c), Color)
            grdResults.AlternatingRowsDefaultCellStyle.SelectionForeColor = DirectCast(New ColorConverter().ConvertFromString(c), Color)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns the subset of link nodes in _LinkNodes that are supported, ignoring the ones that are
    ''' not.
    ''' </summary>
    Private Function getAllSupportedLinkNodes() As LinkNode()
        ' This stays Nothing when no link node qualifies, so callers get Nothing rather than an
        ' empty array.
        Dim retLNs() As LinkNode = Nothing
        Dim count As Integer = 0
        For Each ln As LinkNode In _LinkNodes
            If LinkNode.ShouldLinkNodeBeDisplayed(ln) Then
                ' The array grows by one element for each node that qualifies.
                ReDim Preserve retLNs(count)
                retLNs(count) = ln
                count += 1
            End If
        Next
        Return retLNs
    End Function

#Region "SSN and EID hiding"
    ''' <summary>
    ''' Shows or hides the hidden columns for all rows currently displayed in Grid
    ''' </summary>
    ''' <param name="willHide">True if the columns are currently visible; False if they are hidden</param>
    Private Sub ShowHideHiddenColumns(willHide As Boolean)
        Try
            If grdResults.RowCount > 0 Then
                For Each row As DataGridViewRow In grdResults.Rows
                    Try
                        ' Rows without a Tag keep their text. Each row has its own Try, so one bad
                        ' row does not stop the others.
                        If row.Tag IsNot Nothing Then
                            Dim emp As Employee.EMP_DATA = row.Tag
                            ' When hiding, column 0 shows the grid display name in place of the
                            ' full displayed name.
                            If willHide Then
                                grdResults(0, row.Index) _
                                    .Value = getDisplayNameForGrid(emp)
                            Else
                                grdResults(0, row.Index) _
                                    .Value = Employee.getDisplayedName(emp)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Columns 1 to 3 are only toggled when the grid has rows.
                grdResults.Columns(1).Visible = Not willHide
                grdResults.Columns(2).Visible = Not willHide
                grdResults.Columns(3).Visible = Not willHide
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "DoubleClick"

    ''' <summary>
    ''' Handles when the user selects a row in the grid
    ''' </summary>
    ''' <param name="sender">The object containing information about the caller</param>
    ''' <param name="e">Event args reflecting the doubleclick event</param>
    Private Sub HandleGridRowDoubleClick(sender As Object, e As EventArgs)
        ShowSelected(sender, e)
    End Sub

#End Region


#Region "UpdateEmployeeSSNChange"
    Friend Sub UpdateEmployeeSSNChange(newSSN As String)
        ' With no selected employee (SSN is Nothing) there is nothing to rename, and no store is
        ' touched.
        If SelectedEmployee.SSN Is Nothing Then
            Exit Sub
        End If

        ' EMP_DATA is a structure, so this is a copy. It still holds the old SSN after the next
        ' line changes _SelectedEmployee. The grid row, the recently viewed list and _Employees
        ' are all looked up by that old SSN, so take this copy first.
        Dim oldEmployee As Employee.EMP_DATA = SelectedEmployee

        _SelectedEmployee.SSN = newSSN

        Dim rowIndex As Integer = getGridRowForEmployee(oldEmployee)
        If rowIndex >= 0 Then
            'A match occurred. Now, update the SSN in the grid structures included
            Dim theEmployee As Employee.EMP_DATA = Nothing
            Try
                ' The Tag is unboxed into a copy. Edits to theEmployee only reach the grid when it
                ' is assigned back to the row Tag further down.
                theEmployee = DirectCast(grdResults.Rows(rowIndex).Tag, Employee.EMP_DATA)
            Catch ex As Exception
                Exit Sub
            End Try

            theEmployee.SSN = newSSN
            ' Cell 4 keeps the raw SSN in its Tag. Its Value holds whatever EnforceUserSecForGrid
            ' returns for the current user.
            grdResults(4, rowIndex).Tag = newSSN
            grdResults(4, rowIndex).Value = EnforceUserSecForGrid(SelectedEmployee, _GETEMXByte11)
            grdResults.Rows(rowIndex).Tag = theEmployee
        End If

        Try
            ' A failure in the list manager is ignored, so the grid and _Employees are still
            ' updated.
            RecentlyViewedEmployeesListMgr.ChangeEmployeeSSN(oldEmployee.SSN, newSSN)
        Catch ex As Exception

        End Try

        If _Employees IsNot Nothing AndAlso _Employees.Length >= 1 Then
            Dim curIndex As Integer = 0
            For Each currentEmployee As Employee.EMP_DATA In _Employees
                If currentEmployee.SSN = oldEmployee.SSN Then
                    ' The loop variable is a copy of the array element, so the write goes through
                    ' the index. Only the first entry with the old SSN is changed.
                    _Employees(curIndex).SSN = newSSN
                    Exit For
                End If
                curIndex += 1
            Next
        End If

        ' Runs last so the recently viewed list is rebuilt after every store holds the new SSN.
        UpdateRecentlyViewedEmployeesManager()
    End Sub
#End Region

#Region "UpdateEmployeeNameChange"
    Friend Sub UpdateEmployeeNameChange(theEmployee As Employee)
        If theEmployee Is Nothing Then
            Exit Sub
        End If

        Dim rowIndex As Integer = getGridRowForEmployee(theEmployee)
        If rowIndex >= 0 Then
            'A match occurred. Now, update the name in the grid structures included
            Dim empStruct As Employee.EMP_DATA = Nothing
            Try
                empStruct = DirectCast(grdResults.Rows(rowIndex).Tag, Employee.EMP_DATA)
            Catch ex As Exception
                Exit Sub
            End Try
            ' The current names are kept in the H fields before they are overwritten with the new
            ' ones.
            empStruct.HFName = empStruct.FName
            empStruct.HMName = empStruct.MName
            empStruct.HLName = empStruct.LName
            empStruct.FName = theEmployee.FirstName
            empStruct.MName = theEmployee.MiddleInitial
            empStruct.LName = theEmployee.LastName
            Dim newDisplayName As String = getDisplayNameForGrid(empStruct)
            ' The edited copy must be stored back in the Tag, or the row keeps the old names.
            grdResults.Rows(rowIndex).Tag = empStruct
            grdResults(0, rowIndex).Value = newDisplayName
            newDisplayName = getDisplayedName(empStruct)
        End If

        ' A fresh Employee keyed by district and SSN carries the new names to the list manager.
        Dim newEmp As New Employee(theEmployee.District, theEmployee.SSN)
        With newEmp
            .FirstName = theEmployee.FirstName
            .MiddleName = theEmployee.MiddleName
            .LastName = theEmployee.LastName
        End With

        Try
            RecentlyViewedEmployeesListMgr.ChangeEmployeeName(newEmp)
        Catch ex As Exception
        End Try

        If _Employees IsNot Nothing AndAlso _Employees.Length >= 1 Then
            Dim curIndex As Integer = 0
            For Each emp As Employee.EMP_DATA In _Employees
                ' The cached array is matched on SSN, because the names are what changed. Only the
                ' first match is updated.
                If emp.SSN = newEmp.SSN Then
                    _Employees(curIndex).FName = theEmployee.FirstName
                    _Employees(curIndex).MName = theEmployee.MiddleName
                    _Employees(curIndex).LName = theEmployee.LastName
                    Exit For
                End If
                curIndex += 1
            Next
        End If

        UpdateRecentlyViewedEmployeesManager()
    End Sub

#End Region

#Region "Avail for use elsewhere in the system"

    Private Sub UpdateRecentlyViewedEmployee(emp As Employee)
        If RecentlyViewedEmployeesListMgr Is Nothing Then
            Exit Sub
        End If
        If RecentlyViewedEmployeesListMgr.RecentlyViewedEmployees Is Nothing Then
            Exit Sub
        End If

        RecentlyViewedEmployeesListMgr.GetSubQueueAsDictionary()

    End Sub

    ''' <summary>
    ''' Displays information about the currently-selected employee in the status strip,
    ''' and updates the Recently Viewed Employee list
    ''' </summary>
    Friend Sub DisplayEmployee(E As Employee.EMP_DATA)
        Dim fullName As New System.Text.StringBuilder
        Try
            With Me
                fullName.Append(Trim(E.LName))
                fullName.Append(",")
                fullName.Append(Space(1))
                fullName.Append(Trim(E.FName))
                If Trim(E.MName) IsNot Nothing Then
                    fullName.Append(Space(1))
                    fullName.Append(Trim(E.MName))
                End If

                ' Entries 0, 1 and 2 fill the SSN, external reference and SEID labels. Each label
                ' keeps its caption in Tag and shows the value after a space.
                Dim empInfo As String() = EnforceUserSecForDisplayPanel(E)
                .lblSSNCaption.Text = CStr(.lblSSNCaption.Tag) & Space(1) & empInfo(0)

                If .lblExtRefCaption.Visible Then
                    .lblExtRefCaption.Text = CStr(.lblExtRefCaption.Tag) & Space(1) & empInfo(1)
                End If

                If .lblSEIDCaption.Visible Then
                    .lblSEIDCaption.Text = CStr(.lblSEIDCaption.Tag) & Space(1) & empInfo(2)
                End If

                'Update most recently-viewed employees list if needed
                Try
                    ' Selection index 0 or lower covers the first entry and no selection. In those
                    ' cases, and whenever the call did not come from the dropdown, the employee is
                    ' added or reselected. A dropdown pick of a later entry only clears the flag.
                    If Not _invokedByDropdownSelection _
                        Or cmbRecentlyViewed1.SelectedIndex <= 0 _
                        Then 'Insert into / Retain in the Recently Viewed Employee list, if
                        'invoked by any method except for selection from a dropdown/Pre-selection (i.e. selected in window
                        '    initialization)
                        Dim theEmployee As Employee = Employee.FromStructure(E)
                        ' Checking Contains first keeps the list free of duplicates. An employee
                        ' already in the list is reselected and its name refreshed instead.
                        If Not RecentlyViewedEmployeesListMgr.RecentlyViewedEmployees.Contains(theEmployee) Then
                            AddInRecentlyViewedCombo(theEmployee)
                        Else
                            'The employee is already in the list; do not add it again.
                            SelectInRecentlyViewedCombo(theEmployee)
                        End If
                    Else
                        'Reset for next time
                        _invokedByDropdownSelection = False
                    End If
                Catch ex As Exception

                End Try
            End With

        Catch ex As Exception
            TELTANORSystem.TELTANORNetBase.TELTANORExceptionManager.LogException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the specified Employee into the Most Recently Viewed Employees List, updating
    ''' state.
    ''' </summary>
    ''' <param name="theEmployee">An Employee object containing information about the employee
    ''' to be added into the Most Recently Viewed Employee List</param>
    Private Sub AddInRecentlyViewedCombo(theEmployee As Employee)
        ' The flag is raised around the enqueue so that combo selection changes it causes are
        ' treated as internal.
        _ignoreRecentlyViewedEmployeeComboSelection = True
        RecentlyViewedEmployeesListMgr.EnqueueEmployee(theEmployee)
        _ignoreRecentlyViewedEmployeeComboSelection = False
    End Sub

    ''' <summary>
    ''' Clears the SSN, external reference and SEID labels, keeping only the captions.
    ''' </summary>
    Private Sub ClearEmployeeInfo(sender As Object, e As EventArgs)
        Try
            With Me
                ' An empty structure (no district, no SSN) marks that no employee is selected.
                ' UpdateEmployeeSSNChange checks for this.
                .SelectedEmployee = Employee.ToStructure(New Employee(Nothing, Nothing))
                .lblSSNCaption.Text = .lblSSNCaption.Tag
                ' Hidden labels are left as they are.
                If .lblExtRefCaption.Visible Then
                    .lblExtRefCaption.Text = .lblExtRefCaption.Tag
                End If
                If .lblSEIDCaption.Visible Then
                    .lblSEIDCaption.Text = .lblSEIDCaption.Tag
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Selects the given employee in the Recently Viewed Employee list, refreshing its displayed name
    ''' </summary>
    ''' <param name="theEmployee">An Employee object containing information about the employee
    ''' to be highlighted</param>
    Friend Sub SelectInRecentlyViewedCombo(theEmployee As Employee)
        If theEmployee Is Nothing Then
            Exit Sub
        End If
        ' The flag stays raised while SelectedIndex changes below and is lowered on every exit
        ' path.
        _ignoreRecentlyViewedEmployeeComboSelection = True
        If cmbRecentlyViewed1.ListCount <= 0 Then
            _ignoreRecentlyViewedEmployeeComboSelection = False
            Exit Sub
        End If
        Dim comboItem As Object = Nothing
        For i As Integer = 0 To cmbRecentlyViewed1.ListCount - 1
            comboItem = cmbRecentlyViewed1.ListItemTag(i)
            If comboItem Is Nothing Then
                Continue For
            Else
                ' Entries whose tag is missing or is not an Employee are skipped.
                If comboItem.GetType Is GetType(Employee) Then
                    Dim selectedComboEmployee As Employee = DirectCast(comboItem, Employee)
                    If selectedComboEmployee = theEmployee Then
                        ' If the names already match, only the item text is refreshed. Otherwise
                        ' the stored employee, the item text and the list manager all take the new
                        ' names.
                        If Employee.getDisplayedName(theEmployee) = Employee.getDisplayedName(selectedComboEmployee) Then
                            cmbRecentlyViewed1.Items(i) = getListName(theEmployee)
                            cmbRecentlyViewed1.Refresh()
                            cmbRecentlyViewed1.SelectedIndex = i
                            Exit For
                        Else
                            selectedComboEmployee.FirstName = theEmployee.FirstName
                            selectedComboEmployee.MiddleName = theEmployee.MiddleName
                            selectedComboEmployee.LastName = theEmployee.LastName
                            cmbRecentlyViewed1.Items(i) = getListName(theEmployee)
                            cmbRecentlyViewed1.Refresh()
                            RecentlyViewedEmployeesListMgr.ChangeEmployeeName(theEmployee)

                            cmbRecentlyViewed1.SelectedIndex = i
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        _ignoreRecentlyViewedEmployeeComboSelection = False
    End Sub
#End Region

#Region "Form-specific version of DisplayStatus"
    ' Overloaded version of TELTANORStatusStripMgr.setStatusMessage() with additional status message logging
    ' Add entry to message log
    ' Update status report
    Protected Friend Shadows Sub DisplayStatus(Optional ByVal message As String = "")
        ' Logging and the status strip update are in separate Try blocks, so a failed log write
        ' still lets the message show.
        Try
            If STATUSLogging = True Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try
        Try
            If _SSManager IsNot Nothing Then
                _SSManager.setStatusMessage(message)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
