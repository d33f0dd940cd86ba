' Provides the appointment-detail editing, validation, saving and employee navigation for the
' frmCARTAI form. The form's rows are held in the array _CurrentPAs, which the grid qgDetails
' displays; AddRow, UpdateRow, RemoveRow and DeleteAll change that array, then re-sort it, reload
' the grid and reselect the row. An array holding one Nothing element stands for "no rows":
' DeleteAll creates it, AddRow fills that slot, and SaveData sends it to the server as a count of
' zero. The four Show*Employee routines find the current employee in
' EmployeeLoader.EmployeePoolArray, offer to save unsaved edits, and then assign CurrentEmployee
' to load the employee they chose. Status and user-section messages all pass through _SSManager,
' so each message call does nothing when it is Nothing.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

#Region "DGI different in each screen"

    ''' <summary>
    ''' Copies one appointment record into the single-row edit controls. RpaMiscFlag packs two
    ''' flags: character 1 equal to "Y" ticks Inactive, and character 0 selects the matching
    ''' rate-type entry by its string.
    ''' </summary>
    Private Sub SetItemData(ByVal pa As GlobalServerCalls.DPERSAPPT, ByVal RowIndex As Integer)
        Dim dts As RETSYS.D_PERS_APPT = pa.Value

        qchkInactive1.Checked = _
            dts.RpaMiscFlag.Chars(1) = "Y"
        qtbEffPeriodMMFrom1.Text = dts.RpaEffMmB
        qtbEffPeriodYYFrom1.Text = dts.RpaEffYyB
        qtbEffPeriodMMTo1.Text = dts.RpaEffMmE
        qtbEffPeriodYYTo1.Text = dts.RpaEffYyE
        qdpEffDate1.Value = dts.RpaApptEffDate
        qdpLastDate1.Value = dts.RpaLastDateOfService
        qtbApptID1.Text = dts.RpaApptId.Trim
        ' Only the first five characters of the coverage code are shown. Mid with start 1 returns
        ' the whole string when it is shorter.
        qtbCovCode1.Text = Mid(dts.RpaCoverageCode, 1, 5)
        qmbRate1.FormattedValue = dts.RpaRetBase.ToString
        SelectItemByString(qcbRateType1, dts.RpaMiscFlag.Chars(0), True, True, -1)

    End Sub 'SetItemData

#End Region


    ''' <summary>
    ''' Toggles whether the SSN caption is shown.
    ''' </summary>
    Private Sub btnSSN_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnSSN.Click
        ShowHideSSN()
    End Sub 'btnSSN_Click

    ''' <summary>
    ''' Flips the caption's visibility and sets the button text to the action the next click will
    ''' take. The button reads "Hide SSN" while the SSN is shown.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible = True Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub 'ShowHideSSN

    ''' <summary>
    ''' Restores the saved form location and size before column widths, so the widths are applied to
    ''' a grid already laid out in the restored form.
    ''' </summary>
    Private Sub GetSettings()
        Dim m As Form = Me
        SetupFormLocSize(m, SettingsCARTAIFormLocSize, False)

        SetGridColumnWidths()

    End Sub 'GetSettings


    ''' <summary>
    ''' Passing True disables the Options and Window menus and the first, previous, next and last
    ''' commands in both the menu and the toolbar. Passing False enables them all again.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)

        With Me
            .tsmOptions.Enabled = Not disable
            tsmFirst.Enabled = Not disable
            .tsmPrevious.Enabled = Not disable
            .tsmNext.Enabled = Not disable
            .tsmLast.Enabled = Not disable
            .tsbFirst.Enabled = Not disable
            .tsbPrevious.Enabled = Not disable
            .tsbNext.Enabled = Not disable
            .tsbLast.Enabled = Not disable
            .tsmWindow.Enabled = Not disable
        End With 'Me


    End Sub 'EnableDisableEmployeeNavigation

    ''' <summary>
    ''' Returns False without contacting the server when ValidateData fails. Otherwise it sends the
    ''' whole _CurrentPAs array, with a row count, for the current employee's district and SSN.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim iT As Integer
        Dim AnswerOnFailure As DialogResult
        Dim RetVal As Boolean

        RetVal = ValidateData()
        If RetVal = False Then Return RetVal

        ' A one-element array whose only entry is Nothing means "no rows" (see DeleteAll), so the
        ' count sent becomes 0. The server is then asked to keep no appointments for this
        ' employee.
        iT = _CurrentPAs.Length
        If iT = 1 AndAlso _CurrentPAs(0) Is Nothing Then
            iT = 0
        End If

        RetVal = GlobalServerCalls.UpdateDPERSAPPT(EntryPoint._MySocketProxy, _CurrentEmployee.District, _
            CurrentEmployee.SSN, iT, _CurrentPAs)

        ' On failure, the server's error text goes both to the status bar and to a modal error
        ' box, and the result is returned so that callers can stop.
        If RetVal = True Then
            DisplayStatus("Save succeeded")
        Else
            DisplayStatus(GlobalServerCalls._UpdateDPERSAPPTResultErrorMsg)
            AnswerOnFailure = MessageBox.Show(GlobalServerCalls._UpdateDPERSAPPTResultErrorMsg, _
             "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, _
             "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
             ContentAlignment.TopLeft, ImageLayout.Center)
        End If

        Return RetVal

    End Function 'SaveData


    ''' <summary>
    ''' Falls back to _DEFAULTDESC when the form has no link node. Otherwise it returns the node's
    ''' description, trimmed.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function 'Description

    ''' <summary>
    ''' Writes 1-based numbers into the row headers, so the row at index 0 shows "1" and the row at
    ''' index 4 shows "5".
    ''' </summary>
    Private Sub RenumberRows()
        Dim ROW As DataGridViewRow
        For Each ROW In qgDetails.Rows
            ROW.HeaderCell.Value = (ROW.Index + 1).ToString
        Next 'ROW

    End Sub 'RenumberRows

    ''' <summary>
    ''' Runs the validation of whichever edit box has focus before a row is added or updated. A
    ''' toolbar or default-button click may not move focus, so without this call the last typed
    ''' value could be read before it is trimmed, padded or reformatted. All exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub ValidateActiveControl()
        Dim M As New System.ComponentModel.CancelEventArgs
        Dim T As TELTANORTextBox
        Dim TT As TELTANORMoneyTextBoxControl
        Try

            If Not (Me.ActiveControl Is Nothing) Then
                'do this to get rid of default button issue leaving tb goes
                'back to save button
                T = TryCast(Me.ActiveControl, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                ' For a money box, assigning FormattedValue back to itself makes the control
                ' reformat its current text. No other control type is handled.
                If T Is Nothing Then
                    TT = TryCast(Me.ActiveControl, TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl)
                    If TT Is Nothing Then Exit Sub
                    TT.FormattedValue = TT.FormattedValue
                    Exit Sub
                End If
                Select Case T.Name
                    ' When the focused text box has an empty name, the text on screen in both date
                    ' pickers is committed into their Value properties. Each commit has its own
                    ' Try, so a bad date in one picker does not stop the other from being
                    ' committed.
                    Case ""
                        Try
                            qdpEffDate1.Value = qdpEffDate1.DateOnScreen
                        Catch ex As Exception
                        End Try
                        Try
                            qdpLastDate1.Value = qdpLastDate1.DateOnScreen
                        Catch ex As Exception
                        End Try
                        Exit Sub
                    Case Else
                End Select
                ' Calls the matching Validating handler directly according to the box's content
                ' spec. A spec other than Text or Number gets no validation, only SelectAll.
                Select Case T.ContentSpec
                    Case TELTANOREnumerations.TELTANORTextSpec.Text
                        TextBox_Validating(T, M)
                    Case TELTANOREnumerations.TELTANORTextSpec.Number
                        NumericTextBox_Validating(T, _
                            New System.ComponentModel.CancelEventArgs)
                End Select
                T.SelectAll()
                If M.Cancel = True Then Exit Sub
            End If
        Catch

        End Try


    End Sub 'ValidateActiveControl

    ''' <summary>
    ''' Selects the grid row for a given record. The array index is used directly as the grid row
    ''' index, so the grid must list _CurrentPAs in array order. Nothing entries are skipped, and
    ''' matching uses Equals.
    ''' </summary>
    Private Sub GotoRow(ByVal pa As GlobalServerCalls.DPERSAPPT)
        Dim RowI As Integer
        Dim obj As GlobalServerCalls.DPERSAPPT

        Try
            If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then Exit Sub

            For RowI = 0 To _CurrentPAs.Length - 1
                obj = _CurrentPAs(RowI)
                If obj Is Nothing Then Continue For
                If obj.Equals(pa) Then
                    qgDetails.GotoCell(RowI, 0, True)
                    Exit Sub
                End If
            Next 'RowI
        Catch ex As Exception

        End Try

    End Sub 'GotoRow

    ''' <summary>
    ''' Adds the record built from the edit controls. Nothing happens when GetItemData returns
    ''' Nothing, for example because its input is invalid.
    ''' </summary>
    Private Sub AddRow()

        Try
            ValidateActiveControl()
            Dim pa As GlobalServerCalls.DPERSAPPT = GetItemData()
            If pa Is Nothing Then Exit Sub

            ' How the array grows: a Nothing or empty array becomes one slot; an array whose first
            ' slot is Nothing reuses its last slot; otherwise the array gains one slot. For
            ' example, three filled entries become four, and pa goes into index 3.
            If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then
                ReDim _CurrentPAs(0)
            Else
                If _CurrentPAs(0) Is Nothing Then
                    'array with blank entry
                Else
                    ReDim Preserve _CurrentPAs(_CurrentPAs.Length)
                End If
            End If

            _CurrentPAs(_CurrentPAs.Length - 1) = pa

            ' The order matters: sort first so the array matches the display order, then reload
            ' the grid, then find pa, because GotoRow turns an array position into a grid row.
            SortDetails()
            LoadGrid()
            GotoRow(pa)

            ' The entry now lives only in the array. The user-section message records that the
            ' server still does not have it.
            IsEntryUncommitted = False

            DisplayUsersec("Changes have not been saved")

        Catch ex As Exception

        End Try

        ' Runs even when an exception was swallowed above, so the enabled state of the buttons is
        ' always refreshed.
        CheckEnabled(False)
    End Sub 'AddRow

    ''' <summary>
    ''' Deletes the current grid row from _CurrentPAs after the user confirms. The grid row index is
    ''' used as the array index.
    ''' </summary>
    Private Sub RemoveRow()
        Dim Answer As DialogResult
        Dim NewPAs() As GlobalServerCalls.DPERSAPPT
        Dim I As Integer
        Dim J As Integer
        Dim R As Integer

        DisplayStatus("")
        Try
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            R = qgDetails.CurrentRow.Index
            If R < 0 Then Exit Sub

            Answer = MessageBox.Show((("Delete row " + (R + 1).ToString) & "?"), "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                ContentAlignment.TopLeft, ImageLayout.Center)
            If Answer = DialogResult.No Then
                Exit Sub
            End If

            ' Builds an array one slot shorter that skips index R. For example, with three entries
            ' and R=1, entries 0 and 2 become NewPAs(0) and NewPAs(1). With one entry, ReDim(-1)
            ' yields an empty array, which AddRow and SaveData both accept.
            ReDim NewPAs(_CurrentPAs.Length - 2)
            For I = 0 To _CurrentPAs.Length - 1
                If I <> R Then
                    NewPAs(J) = _CurrentPAs(I)
                    J += 1
                End If
            Next 'I
            _CurrentPAs = NewPAs

            SortDetails()
            LoadGrid()
            DisplayUsersec("Changes have not been saved")

        Catch ex As Exception

        End Try

        CheckEnabled(False)

    End Sub 'RemoveRow

    ''' <summary>
    ''' Replaces the current row's record with the values from the edit controls. The grid row index
    ''' R is used as the array index.
    ''' </summary>
    Private Sub UpdateRow()
        Dim SortNeeded As Boolean
        Dim pa As GlobalServerCalls.DPERSAPPT
        Dim R As Integer

        Try
            ValidateActiveControl()
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            R = qgDetails.CurrentRow.Index
            If R < 0 Then Exit Sub

            pa = GetItemData()
            If pa Is Nothing Then Exit Sub

            ' Only the appointment effective date is compared, so when just the other fields
            ' change the array order is kept and no re-sort is done.
            SortNeeded = _CurrentPAs(R).Value.RpaApptEffDate <> pa.Value.RpaApptEffDate

            _CurrentPAs(R) = pa

            If SortNeeded Then SortDetails()
            LoadGrid()
            GotoRow(pa)
            IsEntryUncommitted = False

            DisplayUsersec("Changes have not been saved")

        Catch ex As Exception

        End Try

    End Sub 'UpdateRow

    ''' <summary>
    ''' Clears the rows only in memory. The rows are removed from the database only when the next
    ''' save succeeds.
    ''' </summary>
    Private Sub DeleteAll()
        Dim Answer As DialogResult

        Answer = _
            MessageBox.Show("Are you sure you want to delete all rows?" & vbNewLine & _
            "(Save is still needed to delete from the database)", "Delete All", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
            ContentAlignment.TopLeft, ImageLayout.Center)
        If Answer = DialogResult.No Then
            Exit Sub
        End If
        ' ReDim(0) leaves a single Nothing element, the "no rows" form that SaveData sends as a
        ' count of zero.
        ReDim _CurrentPAs(0)
        LoadGrid()
        DisplayStatus("Save is still needed to delete from the database")
        DisplayUsersec("Changes have not been saved")

    End Sub 'DeleteAll
    ''' <summary>
    ''' Shows the text for the current Mode in the data-access-mode panel, if a status manager is
    ''' attached.
    ''' </summary>
    Public Sub DisplayMode()

        If _SSManager Is Nothing Then Exit Sub
        _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)

    End Sub 'DisplayMode
    ''' <summary>
    ''' Logs the message first, when STATUS logging is on, and then shows it. Each step has its own
    ''' Try, so a logging failure cannot stop the message from being shown. An empty string clears
    ''' the status.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)

        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try

    End Sub 'DisplayStatus

    ''' <summary>
    ''' Shows a message in the user-section area. Failures are ignored.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal msg As String)

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setUsersecString(msg)
        Catch ex As Exception

        End Try

    End Sub 'DisplayUsersec

    ''' <summary>
    ''' Marks the form as clean, so the navigation routines stop offering to save.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub 'ResetDirtyFlag

    ''' <summary>
    ''' Each navigation handler serves both the toolbar button and the menu item with the same
    ''' action.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsmLast.Click
        ShowLastEmployee()

    End Sub 'tsbLast_Click

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        ShowFirstEmployee()

    End Sub 'tsbFirst_Click

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click, tsmNext.Click
        ShowNextEmployee()

    End Sub 'tsbNext_Click

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        ShowPreviousEmployee()

    End Sub 'tsbPrevious_Click

    ''' <summary>
    ''' The window-management menu items convert the current employee structure into an Employee
    ''' object, because EmployeeLoader works with that form.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmShowThis_Click

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click

        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmShowOthers_Click

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmCloseEmpThis_Click

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmCloseEmpOthers_Click

    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmMinimizeThis_Click

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub 'tsmMinimizeOthers_Click

    ''' <summary>
    ''' Rearranges all data forms.
    ''' </summary>
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()

    End Sub 'RearrangeAllScreensToolStripMenuItem_Click
#Region "/*   ShowFirstEmployee(), ShowPreviousEmployee(), ShowNextEmployee(), ShowLastEmployee() and EDFromEmployeePoolArray()*/"
    ''' <summary>
    ''' Moves to the first employee in the shared pool. Menu and toolbar are disabled while the
    ''' routine runs and are re-enabled at AllDone on every path, including the save-failure and
    ''' cancel paths.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        Dim Idx As Integer
        Dim IDX_First As Integer
        Dim AnswerOnDirty As DialogResult
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Idx = -1
        IDX_First = -1

        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                ' Array.IndexOf compares with Equals against a fresh Employee built from the
                ' structure. An employee not in the pool gives -1, and then nothing is loaded.
                Idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'CurrentEmployee not found
            End Try
            If Idx >= 0 Then
                If Idx = 0 Then
                    'already is first employee

                Else
                    IDX_First = 0

                    ' In View mode there can be no edits to keep, so no save prompt is shown
                    ' there.
                    If Mode <> TELTANOREnumerations.DATA_FORM_MODE.View Then
                        'check dirty, offer to save
                        If _IsDirty Then
                            ' Yes saves and gives up on failure. Cancel stays on the current
                            ' employee. No drops the dirty flag, so the unsaved edits are
                            ' discarded.
                            AnswerOnDirty = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                                ContentAlignment.TopLeft, ImageLayout.Center)
                            If AnswerOnDirty = DialogResult.Yes Then
                                If Not SaveData() Then
                                    'should ask what to do
                                    'give up for now
                                    GoTo AllDone
                                End If
                            ElseIf AnswerOnDirty = DialogResult.Cancel Then
                                GoTo AllDone
                            Else
                                ResetDirtyFlag()

                            End If
                        End If
                    End If

                End If
            End If
        End If

        'If we get here, then either CurrentEmployee was not found, 
        'or IDX_First points to EmployeePoolArray element containing 
        'the employee to load.
        If IDX_First >= 0 Then

            ' Assigning CurrentEmployee is the step that actually moves the form to the other
            ' employee.
            CurrentEmployee = EDFromEmployeePoolArray(IDX_First)

        End If
AllDone:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True
        Me.Activate()
    End Sub


    ''' <summary>
    ''' Moves one employee back in the pool, for example from index 3 to index 2. It does nothing
    ''' when the current employee is first or is not in the pool, and offers to save in the same way
    ''' as ShowFirstEmployee.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        Dim Idx As Integer
        Dim IDX_Previous As Integer
        Dim AnswerOnDirty As DialogResult
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Idx = -1
        IDX_Previous = -1

        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                Idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'CurrentEmployee not found
            End Try
            If Idx >= 0 Then
                If Idx = 0 Then
                    'already is first employee

                Else
                    IDX_Previous = Idx - 1

                    If Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.View Then
                        'check dirty, offer to save
                        If _IsDirty Then
                            AnswerOnDirty = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                                ContentAlignment.TopLeft, ImageLayout.Center)
                            If AnswerOnDirty = DialogResult.Yes Then
                                If Not SaveData() Then
                                    'should ask what to do
                                    'give up for now
                                    GoTo AllDone
                                End If
                            ElseIf AnswerOnDirty = DialogResult.Cancel Then
                                GoTo AllDone
                            Else
                                ResetDirtyFlag()

                            End If
                        End If
                    End If

                End If
            End If
        End If

        'If we get here, then either CurrentEmployee was not found, 
        'or IDX_Previous points to EmployeePoolArray element containing 
        'the previous employee to load.
        If IDX_Previous >= 0 Then
            CurrentEmployee = EDFromEmployeePoolArray(IDX_Previous)

        End If
AllDone:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True
        Me.Activate()
    End Sub


    ''' <summary>
    ''' Moves to the last pool entry, for example to index 4 in a pool of 5. It does nothing when
    ''' the current employee is already last or is not in the pool.
    ''' </summary>
    Private Sub ShowLastEmployee()
        Dim Idx As Integer
        Dim IDX_Last As Integer
        Dim AnswerOnDirty As DialogResult
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Idx = -1
        IDX_Last = -1

        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                Idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'CurrentEmployee not found
            End Try
            If Idx >= 0 Then
                If Idx = (EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    'already is last employee

                Else
                    IDX_Last = EmployeeLoader.EmployeePoolArray.Length - 1

                    If Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.View Then
                        'check dirty, offer to save
                        If _IsDirty Then
                            AnswerOnDirty = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                                ContentAlignment.TopLeft, ImageLayout.Center)
                            If AnswerOnDirty = DialogResult.Yes Then
                                If Not SaveData() Then
                                    'should ask what to do
                                    'give up for now
                                    GoTo AllDone
                                End If
                            ElseIf AnswerOnDirty = DialogResult.Cancel Then
                                GoTo AllDone
                            Else
                                ResetDirtyFlag()

                            End If
                        End If
                    End If

                End If
            End If
        End If

        'If we get here, then either CurrentEmployee was not found, 
        'or IDX_Last points to EmployeePoolArray element containing 
        'the last employee to load.
        If IDX_Last >= 0 Then
            CurrentEmployee = EDFromEmployeePoolArray(IDX_Last)

        End If
AllDone:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True
        Me.Activate()
    End Sub


    ''' <summary>
    ''' Moves one employee forward in the pool, for example from index 1 to index 2. It stops at the
    ''' last entry and does nothing if the current employee is not in the pool.
    ''' </summary>
    Private Sub ShowNextEmployee()
        Dim Idx As Integer
        Dim IDX_Next As Integer
        Dim AnswerOnDirty As DialogResult
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Idx = -1
        IDX_Next = -1

        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                Idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'CurrentEmployee not found
            End Try
            If Idx >= 0 Then
                If Idx = (EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    'already is last employee

                Else
                    IDX_Next = Idx + 1

                    If Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.View Then
                        'check dirty, offer to save
                        If _IsDirty Then
                            AnswerOnDirty = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                                ContentAlignment.TopLeft, ImageLayout.Center)
                            If AnswerOnDirty = DialogResult.Yes Then
                                If Not SaveData() Then
                                    'should ask what to do
                                    'give up for now
                                    GoTo AllDone
                                End If
                            ElseIf AnswerOnDirty = DialogResult.Cancel Then
                                GoTo AllDone
                            Else
                                ResetDirtyFlag()

                            End If
                        End If
                    End If

                End If
            End If
        End If

        'If we get here, then either CurrentEmployee was not found, 
        'or IDX_Next points to EmployeePoolArray element containing 
        'the next employee to load.
        If IDX_Next >= 0 Then
            CurrentEmployee = EDFromEmployeePoolArray(IDX_Next)

        End If
AllDone:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True
        Me.Activate()
    End Sub


    ''' <summary>
    ''' Converts the pool's Employee object at IDX back into the EMP_DATA structure that
    ''' CurrentEmployee takes. IDX must be a valid pool index.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

#End Region

    ''' <summary>
    ''' Normalises the effective-period month and year boxes. Input that is not numeric after
    ''' trimming is cleared to an empty string. Numeric input is brought to the box's MaxLength with
    ''' '0' as the fill character. An out-of-range month only shows a status message and is not
    ''' cancelled, so the save-time checks must reject it.
    ''' </summary>
    Private Sub NumericTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles qtbEffPeriodMMFrom1.Validating, qtbEffPeriodYYFrom1.Validating, _
        qtbEffPeriodMMTo1.Validating, qtbEffPeriodYYTo1.Validating

        Dim qtbSender As TELTANORTextBox
        Dim NewText As String

        qtbSender = TryCast(sender, TELTANORTextBox)
        If qtbSender Is Nothing Then Exit Sub
        NewText = qtbSender.Text.Trim()

        If IsNumeric(NewText) Then
            NewText = CoreRoutines.GetFixedLengthString(NewText, qtbSender.MaxLength, "0"c, False)
            ' Boxes are told apart by their names: any name containing "MM" is range-checked as a
            ' month from 1 to 12.
            If qtbSender.Name.Contains("MM") Then
                If CInt(NewText) < 1 OrElse CInt(NewText) > 12 Then
                    DisplayStatus("Enter a valid reporting month in the range of 1-12")
                Else
                    ' A valid month clears the status message unless
                    ' _DonotClearStatusDuringValidation is set, which keeps an earlier message on
                    ' screen.
                    If Not _DonotClearStatusDuringValidation Then
                        DisplayStatus("")
                    End If
                End If

            ElseIf qtbSender.Name = "qtbApptID1" Then
                NewText = qtbSender.Text.Trim()
            ElseIf qtbSender.Name = "qtbCovCode1" Then
                NewText = qtbSender.Text.Trim()
            End If

        Else
            NewText = ""
        End If

        qtbSender.Text = NewText

    End Sub 'NumericTextBox_Validating

    ''' <summary>
    ''' Trims the coverage-code or appointment-ID text and cuts it to the box's MaxLength.
    ''' </summary>
    Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles qtbCovCode1.Validating, qtbApptID1.Validating

        Dim qtbSender As TELTANORTextBox

        qtbSender = TryCast(sender, TELTANORTextBox)
        If qtbSender Is Nothing Then Exit Sub

        qtbSender.Text = Mid(qtbSender.Text.Trim, 1, qtbSender.MaxLength)

    End Sub 'TextBox_Validating
    ''' <summary>
    ''' Checks one month/year pair. Both boxes are normalised first, then the month must be from 1
    ''' to 12, and the month and year must be both filled or both empty. On failure it shows a
    ''' status message and puts focus on the box to fix. For example, month "05" with an empty year
    ''' fails and focuses the year box.
    ''' </summary>
    Private Function ValidateMMYY(ByVal qtbMM As TELTANORTextBox, ByVal qtbYY As TELTANORTextBox) As Boolean
        Dim CancelArgs As System.ComponentModel.CancelEventArgs

        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbMM, CancelArgs)

        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbYY, CancelArgs)

        If IsNumeric(qtbMM.Text) Then
            If CInt(qtbMM.Text) < 1 OrElse CInt(qtbMM.Text) > 12 Then
                DisplayStatus("Enter a valid reporting month in the range of 1-12")
                qtbMM.Focus()
                Return False
            End If
        End If

        If IsNumeric(qtbMM.Text) AndAlso Not IsNumeric(qtbYY.Text) Then
            DisplayStatus("Effective Period Month and Year must both be entered if either is entered")
            qtbYY.Focus()
            Return False
        ElseIf Not IsNumeric(qtbMM.Text) AndAlso IsNumeric(qtbYY.Text) Then
            DisplayStatus("Effective Period Month and Year must both be entered if either is entered")
            qtbMM.Focus()
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Normalises all four boxes and rejects a To period earlier than its From period, putting
    ''' focus back on the From month. The comparison runs only when all four values are numeric, so
    ''' an incomplete period passes here.
    ''' </summary>
    Private Function ValidateFromTo(ByVal qtbMMFrom As TELTANORTextBox, ByVal qtbYYFrom As TELTANORTextBox, ByVal qtbMMTo As TELTANORTextBox, ByVal qtbYYTo As TELTANORTextBox) As Boolean
        Dim CancelArgs As System.ComponentModel.CancelEventArgs
        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbMMFrom, CancelArgs)
        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbYYFrom, CancelArgs)
        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbMMTo, CancelArgs)
        CancelArgs = New System.ComponentModel.CancelEventArgs
        NumericTextBox_Validating(qtbYYTo, CancelArgs)
        If IsNumeric(qtbMMFrom.Text) AndAlso IsNumeric(qtbYYFrom.Text) AndAlso IsNumeric(qtbMMTo.Text) AndAlso IsNumeric(qtbYYTo.Text) Then
            'and To < From then error
            Dim FromDate As New Date(CInt(getFullYear(qtbYYFrom.Text)), CInt(qtbMMFrom.Text), 1)
            Dim ToDate As New Date(CInt(getFullYear(qtbYYTo.Text)), CInt(qtbMMTo.Text), 1)
            If ToDate < FromDate Then
                DisplayStatus("Effective Period To must not be earlier than Effective Period From")
                qtbMMFrom.Focus()
                Return False
            End If
        End If
        Return True
    End Function


End Class
