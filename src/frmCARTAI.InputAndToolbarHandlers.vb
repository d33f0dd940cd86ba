' Handles input, grid and toolbar events for a form that edits one entry at a time in a set of
' fields and lists up to 20 entries in the qgDetails grid. Changes to the entry fields set
' IsEntryUncommitted. Changes to the appointment ID or effective date, grid row additions and
' removals, and the context menu opening all call CheckEnabled, which enables or disables the
' matching menu, toolbar and context-menu items. ValidateRow checks one entry's fields in a fixed
' order and stops at the first failure, showing a status message and focusing the offending
' control. Toolbar and menu clicks pass to SaveData, Search, AddRow and the other row operations.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the month/year pairs and their from/to order first, then the other rules, and returns
    ''' False at the first one that fails. A non-empty field or a checked box makes Effective Date
    ''' and a numeric Appointment ID required, so an entirely blank row passes.
    ''' </summary>
    Private Function ValidateRow(qchk As TELTANORCheckBox,
                                 qtbMMFrom As TELTANORTextBox,
                                 qtbYYFrom As TELTANORTextBox,
                                 qtbMMTo As TELTANORTextBox,
                                 qtbYYTo As TELTANORTextBox,
                                 qdpEFF As TELTANORDateTimePicker2,
                                 qdpSep As TELTANORDateTimePicker2,
                                 qtbID As TELTANORTextBox,
                                 qtbCode As TELTANORTextBox,
                                 qmbRate As TELTANORMoneyTextBoxControl,
                                 qcbRateType As TELTANORComboBox) As Boolean
        'validate one row
        If Not ValidateMMYY(qtbMMFrom, qtbYYFrom) Then Return False
        If Not ValidateMMYY(qtbMMTo, qtbYYTo) Then Return False
        If Not ValidateFromTo(qtbMMFrom, qtbYYFrom, qtbMMTo, qtbYYTo) Then Return False

        Dim rate As Double, Require As Boolean

        ' If the formatted value does not parse, rate keeps its default of 0 and is treated as no
        ' rate in every check below.
        Double.TryParse(qmbRate.FormattedValue, rate)
        ' Runs the shared Validating handler on the ID and code boxes before their Text is read
        ' below; the CancelEventArgs result is discarded.
        TextBox_Validating(qtbID, New System.ComponentModel.CancelEventArgs)
        TextBox_Validating(qtbCode, New System.ComponentModel.CancelEventArgs)

        ' For example, with only Rate Type filled in, Require becomes True and the row fails first
        ' on the missing Effective Date.
        If qchk.Checked = True OrElse qtbMMFrom.Text <> "" OrElse qtbYYFrom.Text <> "" OrElse qtbMMTo.Text <> "" OrElse qtbYYTo.Text <> "" OrElse Not isZeroDate(qdpEFF.DateOnScreen) OrElse Not isZeroDate(qdpSep.DateOnScreen) OrElse qtbID.Text <> "" OrElse qtbCode.Text <> "" OrElse rate <> 0 OrElse qcbRateType.Text <> "" Then Require = True

        If Require Then
            If isZeroDate(qdpEFF.DateOnScreen) Then
                DisplayStatus("Effective Date is required")
                FocusDateControl(qdpEFF)
                Return False
            End If
            ' IsNumeric fails for a blank ID and for non-numeric text alike, so both get the same
            ' "required" message.
            If Not IsNumeric(qtbID.Text) Then
                DisplayStatus("Appointment ID is required")
                qtbID.Focus()
                Return False
            End If
        End If

        ' Date order is checked only when both dates are set; equal dates pass.
        If Not isZeroDate(qdpEFF.DateOnScreen) AndAlso Not isZeroDate(qdpSep.DateOnScreen) AndAlso qdpSep.DateOnScreen < qdpEFF.DateOnScreen Then
            DisplayStatus("Last Date of Service cannot be earlier than Effective Date")
            FocusDateControl(qdpSep)
            Return False
        End If
        ' Rate and Rate Type must be entered together, and focus goes to whichever one is missing.
        If rate <> 0 AndAlso qcbRateType.Text = "" Then
            DisplayStatus("Rate Type is required if Rate is entered")
            qcbRateType.Focus()
            Return False
        ElseIf rate = 0 AndAlso qcbRateType.Text <> "" Then
            DisplayStatus("Rate is required if Rate Type is entered")
            qmbRate.Focus()
            Return False
        End If
        ' The coverage code is optional; a blank code skips this check.
        If qtbCode.Text <> "" AndAlso Not IsNumeric(qtbCode.Text) Then
            DisplayStatus("Coverage Code must conatin only digits")
            qtbCode.Focus()
            Return False
        End If

        Return True

    End Function

    Private Sub qcb_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles qcbRateType1.SelectionChangeCommitted
        IsEntryUncommitted = True
    End Sub

    ''' <summary>
    ''' Only an appointment ID change calls CheckEnabled, because RequiredOK reads that field to
    ''' decide whether Add and Update are enabled.
    ''' </summary>
    Private Sub qtb_TextChanged(sender As Object, e As System.EventArgs) Handles qtbEffPeriodYYFrom1.TextChanged, qtbEffPeriodMMFrom1.TextChanged, qtbEffPeriodMMTo1.TextChanged, qtbEffPeriodYYTo1.TextChanged, _
qtbCovCode1.TextChanged, qtbApptID1.TextChanged, qmbRate1.TextChanged
        ' The money box is not a TELTANORTextBox, so it needs its own cast. A sender of any other
        ' type leaves the entry unchanged.
        Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If qtb Is Nothing Then
            Dim qtbcontrol As TELTANORMoneyTextBoxControl = TryCast(sender, TELTANORMoneyTextBoxControl)
            If qtbcontrol Is Nothing Then Exit Sub
        Else
            If qtb Is qtbApptID1 Then
                CheckEnabled()
            End If
        End If
        IsEntryUncommitted = True
    End Sub

    Private Sub qchk_CheckedChanged(sender As Object, e As System.EventArgs) Handles qchkInactive1.CheckedChanged
        IsEntryUncommitted = True
    End Sub

    ''' <summary>
    ''' Clearing a date to zero does not mark the entry uncommitted; only a non-zero on-screen date
    ''' does.
    ''' </summary>
    Private Sub qdpEffDate1_TextChanged(sender As Object, e As System.EventArgs) Handles qdpLastDate1.TextChanged, qdpEffDate1.TextChanged
        Dim qdp As TELTANORDateTimePicker2 = TryCast(sender, TELTANORDateTimePicker2)
        If qdp Is Nothing Then Exit Sub
        If isZeroDate(qdp.DateOnScreen) Then Exit Sub

        IsEntryUncommitted = True
    End Sub

    Private Sub qdpEffDate1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles qdpEffDate1.Validating
        ' CheckEnabled runs before the zero-date exit, so the buttons also refresh when the date
        ' has been cleared.
        CheckEnabled()
        If isZeroDate(qdpEffDate1.DateOnScreen) Then Exit Sub

        IsEntryUncommitted = True
    End Sub

    Private Sub qdpLastDate1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles qdpLastDate1.Validating

        If isZeroDate(qdpLastDate1.DateOnScreen) Then Exit Sub
        IsEntryUncommitted = True
    End Sub

    ''' <summary>
    ''' Unlike the TextChanged handler, this marks the entry uncommitted even when the new date is
    ''' zero.
    ''' </summary>
    Private Sub qdp_ValueChanged(sender As Object, e As System.EventArgs) Handles qdpEffDate1.ValueChanged, qdpLastDate1.ValueChanged
        Dim qdp As TELTANORDateTimePicker2 = TryCast(sender, TELTANORDateTimePicker2)
        If qdp Is Nothing Then Exit Sub
        If qdp Is qdpEffDate1 Then
            ' Passing True makes RequiredOK test the effective date picker's Value instead of
            ' DateOnScreen.
            CheckEnabled(True)
        End If
        IsEntryUncommitted = True
    End Sub


    ''' <summary>
    ''' Moves focus through the form's SelectNextControl, starting from qdp, going backward,
    ''' including nested controls and not wrapping, instead of calling qdp.Focus directly.
    ''' </summary>
    Private Sub FocusDateControl(qdp As TELTANORDateTimePicker2)
        SelectNextControl(qdp, False, False, True, False)
    End Sub

    ''' <summary>
    ''' The check box turns green while it has focus, and qchk_Leave restores the system control
    ''' color.
    ''' </summary>
    Private Sub qchk_Enter(sender As Object, e As System.EventArgs) Handles qchkInactive1.Enter
        Dim qchk As CheckBox = TryCast(sender, CheckBox)
        If qchk Is Nothing Then Exit Sub
        qchk.BackColor = Color.Green

    End Sub

    Private Sub qchk_Leave(sender As Object, e As System.EventArgs) Handles qchkInactive1.Leave
        Dim qchk As CheckBox = TryCast(sender, CheckBox)
        If qchk Is Nothing Then Exit Sub
        qchk.BackColor = SystemColors.Control
    End Sub
    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value; only the ID, code and MM-to
    ''' boxes are wired to this.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles qtbApptID1.Enter, qtbCovCode1.Enter, qtbEffPeriodMMTo1.Enter
        Dim s As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If s Is Nothing Then Exit Sub
        s.SelectAll()
    End Sub


    Private Sub qgDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDetails.CellClick
        Try


            ' Clicks on the header row (RowIndex -1) are ignored; any exception raised while
            ' loading the row is swallowed.
            If e.RowIndex < 0 Then Return
            EditCurrentRow()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub qgDetails_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles qgDetails.KeyUp
        ' The Apps key (or RButton key code) opens the context menu at the grid's top-left corner;
        ' Ctrl+Enter loads the current row into the entry fields.
        If e.KeyCode = Keys.RButton OrElse e.KeyCode = Keys.Apps Then
            ContextMenuStrip1.Show(qgDetails, New Drawing.Point(0, 0))
            Exit Sub
        End If

        If e.Control Then
            If e.KeyCode = Keys.Return Then
                EditCurrentRow()
            End If
        End If
    End Sub




    Private Sub qgDetails_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseMove
        Try
            Dim DGVHitTest As System.Windows.Forms.DataGridView.HitTestInfo
            With qgDetails
                DGVHitTest = .HitTest(e.X, e.Y)
                ' Shows a hand cursor over data rows and the default cursor over headers and empty
                ' grid space.
                If DGVHitTest.RowIndex >= 0 Then
                    .Cursor = Cursors.Hand
                Else
                    .Cursor = Cursors.Default
                End If
            End With
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub qgDetails_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseUp
        If e.Button = MouseButtons.Right Then
            Try
                Dim DGVHitTest As System.Windows.Forms.DataGridView.HitTestInfo

                With qgDetails
                    DGVHitTest = .HitTest(e.X, e.Y)
                    ' A right-click first makes the row under the pointer current, so menu actions
                    ' act on it; a right-click off any row still opens the menu.
                    If DGVHitTest.RowIndex >= 0 Then
                        .GoToRow(DGVHitTest.RowIndex)
                    End If
                End With
            Catch ex As System.Exception

            End Try
            ContextMenuStrip1.Show(qgDetails, New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub

    Private Sub qgDetails_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgDetails.RowsAdded
        CheckEnabled()
        ' Row numbers are recomputed after every add and remove.
        RenumberRows()
    End Sub

    Private Sub qgDetails_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles qgDetails.RowsRemoved
        CheckEnabled()
        RenumberRows()
    End Sub

    ''' <summary>
    ''' Each action has a menu item (tsm), a toolbar button (tsb) and a context-menu item (tscm),
    ''' all set together. Add needs both required fields and fewer than 20 rows. Update needs the
    ''' required fields and at least one row. Both deletes need at least one row, and Edit needs a
    ''' current row. For example, with 20 rows and valid fields, Add is off, Update is on and the
    ''' limit message is shown.
    ''' </summary>
    Private Sub CheckEnabled(Optional useDateValue As Boolean = False)
        Dim ShowAdd As Boolean, ShowEdit As Boolean, ShowDeleteRow As Boolean, ShowDeleteAll As Boolean, MaxHit As Boolean, IsEmpty As Boolean
        Dim HasCurrent As Boolean, IsRequiredOK As Boolean

        IsRequiredOK = RequiredOK(useDateValue)
        ' The limit is tested by exact equality with 20.
        MaxHit = qgDetails.Rows.Count = 20
        IsEmpty = qgDetails.Rows.Count = 0
        HasCurrent = qgDetails.CurrentRow IsNot Nothing

        ShowAdd = IsRequiredOK And Not MaxHit
        ShowDeleteRow = Not IsEmpty
        ShowDeleteAll = Not IsEmpty

        Dim ShowUpdate As Boolean = False
        If IsRequiredOK AndAlso Not IsEmpty Then ShowUpdate = True

        tsmEditRow.Enabled = HasCurrent
        tsbEditRow.Enabled = HasCurrent
        tscmEditRow.Enabled = HasCurrent

        tsmAddRow.Enabled = ShowAdd
        tsbAddRow.Enabled = ShowAdd
        tscmAddRow.Enabled = ShowAdd

        tsmDeleteRow.Enabled = ShowDeleteRow
        tsbDeleteRow.Enabled = ShowDeleteRow
        tscmDeleteRow.Enabled = ShowDeleteRow

        tsmDeleteAll.Enabled = ShowDeleteAll
        tsbDeleteAll.Enabled = ShowDeleteAll
        tscmDeleteAll.Enabled = ShowDeleteAll

        tsmUpdateRow.Enabled = ShowUpdate
        tsbUpdateRow.Enabled = ShowUpdate
        tscmUpdateRow.Enabled = ShowUpdate

        If MaxHit Then
            DisplayStatus("The maximum of 20 entries has been reached")
        End If

    End Sub

    ''' <summary>
    ''' Counts the two required entries, a non-zero effective date and a numeric appointment ID, and
    ''' returns True only when both are present. useDateValue chooses whether the picker's Value or
    ''' its DateOnScreen is tested.
    ''' </summary>
    Private Function RequiredOK(Optional useDateValue As Boolean = False) As Boolean
        Dim count As Integer
        If useDateValue Then
            If Not isZeroDate(qdpEffDate1.Value) Then count += 1
        Else
            If Not isZeroDate(qdpEffDate1.DateOnScreen) Then count += 1
        End If
        If IsNumeric(qtbApptID1.Text) Then count += 1
        Return count = 2

    End Function



    Private Sub AutoHighlightRequiredFields_Click(sender As Object, e As System.EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus("")

        ' Stores the checked state in _PinkON, then highlights or unhighlights the required fields
        ' to match it.
        _PinkON = tsmAutoHighlightRequiredFields.Checked

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

        End If

        If tsmAutoHighlightRequiredFields.Checked Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub


    Private Sub ClearScreen_Click(sender As Object, e As System.EventArgs) Handles tsmClearScreen.Click, tsbClearScreen.Click
        DisplayStatus("")
        ClearField()
    End Sub
    Private Sub SaveAndStay_Click(sender As Object, e As System.EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        ' After a successful save, Search reloads the data, and the success message is set after
        ' the reload.
        If SaveData() Then
            Search()
            DisplayStatus("Save succeeded")
        End If

    End Sub

    Private Sub SaveAndReturn_Click(sender As Object, e As System.EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        ' The form closes only after a successful save; on failure it stays open.
        If SaveData() Then
            MessageBox.Show("Save succeeded")
            Close()
        End If

    End Sub

    Private Sub Search_Click(sender As Object, e As System.EventArgs) Handles tsbRefresh.Click, tsmRefresh.Click
        DisplayStatus("")
        Search()
    End Sub


    Private Sub Close_Click(sender As Object, e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Close()
    End Sub

    Private Sub PrintScreen_Click(sender As Object, e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        DisplayStatus("")
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub GridOutput_Click(sender As Object, e As System.EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click
        qgDetails.OutputGrid()
    End Sub

    ''' <summary>
    ''' Grid column positions start at 0 with Inactive, so RateType is column 7.
    ''' </summary>
    Private Enum Cols
        Inactive = 0
        EffPeriod
        EffDate
        LastDate
        ApptID
        CovCode
        Rate
        RateType

    End Enum


    Private Sub tscmEditRow_Click(sender As Object, e As System.EventArgs) Handles tsmEditRow.Click, tscmEditRow.Click, tsbEditRow.Click
        EditCurrentRow()
        ' Resets the flag after loading, so the newly loaded row counts as unchanged even if the
        ' field change handlers fired while it was written.
        IsEntryUncommitted = False
    End Sub

    Private Sub AddRow_Click(sender As Object, e As System.EventArgs) Handles tsmAddRow.Click, tsbAddRow.Click, tscmAddRow.Click
        AddRow()

    End Sub

    Private Sub RemoveRow_Click(sender As Object, e As System.EventArgs) Handles tsmDeleteRow.Click, tsbDeleteRow.Click, tscmDeleteRow.Click
        RemoveRow()
    End Sub

    Private Sub DeleteAll_Click(sender As Object, e As System.EventArgs) Handles tsmDeleteAll.Click, tsbDeleteAll.Click, tscmDeleteAll.Click
        DeleteAll()
    End Sub

    Private Sub UpdateRow_Click(sender As Object, e As System.EventArgs) Handles tsmUpdateRow.Click, tsbUpdateRow.Click, tscmUpdateRow.Click
        UpdateRow()
    End Sub

    ''' <summary>
    ''' Called with False, it calls itself once with True and returns, with no other effect.
    ''' </summary>
    Public Sub test(done As Boolean)
        If done Then Exit Sub
        test(True)

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Refreshes the enabled state each time the context menu opens, so its items match the
        ' current grid and fields.
        CheckEnabled()
    End Sub

    Public Sub EditCurrentRow()
        If qgDetails.CurrentRow Is Nothing Then Exit Sub

        Dim r As Integer = qgDetails.CurrentRow.Index
        If r < 0 Then Exit Sub

        ' Uses the grid row index directly as the index into _CurrentPAs, so the grid order must
        ' match that list's order; for example, current row 3 loads _CurrentPAs(3).
        SetItemData(_CurrentPAs(r), r)

    End Sub

End Class
