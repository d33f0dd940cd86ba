' Edits, checks and saves the PERS transaction rows in the qgRetTrans grid, and moves between
' reporting months and between employees in the loaded pool. A cell edit compares the new text
' with the value held in the row's D_PERS_TRANS Tag and sets _IsDirty. That flag decides whether
' navigation first asks to save. SaveData commits the open edit, builds _tempPERSTransData through
' GetSaveData, sends it to _PERSData.Update and records the outcome in _IsSaved, which the
' navigation routines read right after calling it. The month combo's handlers share
' _qcboMonth_KeyIsDown so that one typed digit reloads the data only once.
Imports TELTANORSystem.TELTANORNetData.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Shared
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Layouts
Imports TELTANORSystem.GUI.Utilities
Imports TELTANORSystem.GUI.Enumerations
Imports TELTANORSystem.Databases.EMPLOYER
Imports TELTANORSystem.GUI.Layouts.Alert
Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form
    Implements IDataFormImplementation

#Region " Editor Events "

    ''' <summary>
    ''' Runs while a cell is being edited. It compares the cell's text with the matching field of
    ''' the row's D_PERS_TRANS and sets _IsDirty on a real change. It never clears the flag; only a
    ''' successful save or ResetDirtyFlag does that.
    ''' </summary>
    Private Sub qgRetTrans_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged
        With qgRetTrans
            If .CurrentCell.Value Is Nothing Then Exit Sub
            Dim dc As DataGridViewCell = .CurrentCell
            Dim r As Integer = .CurrentCell.RowIndex
            Dim c As Integer = .CurrentCell.ColumnIndex

            Dim dpt As D_PERS_TRANS

            ' Each grid row carries its D_PERS_TRANS in Tag, and that Tag's own Tag holds "New" or
            ' "Original". Both this handler and the clear-row commands rely on that.
            dpt = CType(.Rows(r).Tag, D_PERS_TRANS)
            Dim edit As String = .CurrentCell.Value.ToString
            ' A column not listed below keeps original as "". Any non-blank edit in such a column
            ' therefore counts as a change.
            Dim original As String = ""
            ' Defaults to False, so only the columns that set it are compared as numbers. All
            ' other columns are compared as trimmed text.
            Dim _isnumericfield As Boolean
            Select Case c
                Case .Columns("colStatus").Index
                    original = dpt.DptStatus.ToString
                Case .Columns("colPersCoverageCode").Index
                    original = dpt.DptPersCoverageCode
                Case .Columns("colUnits").Index
                    original = dpt.DptUnits.ToString
                    _isnumericfield = True
                Case .Columns("colRetBaseSalary").Index
                    original = dpt.DptRetBaseSalary.ToString
                    _isnumericfield = True
                Case .Columns("colRetPayCode").Index
                    original = dpt.DptRetPayCode.ToString
                Case .Columns("colRetGross").Index
                    original = dpt.DptRetGross.ToString
                    _isnumericfield = True
                Case .Columns("colRetRate").Index
                    original = dpt.DptRetRate.ToString
                    _isnumericfield = True
                Case .Columns("colRetContCode").Index
                    original = dpt.DptRetContCode.ToString
                Case .Columns("colRetContAmt").Index
                    original = dpt.DptRetContAmt.ToString
                    _isnumericfield = True
                Case .Columns("colSurvBen").Index
                    original = dpt.DptSurvBen.ToString
                    _isnumericfield = True
                Case .Columns("colBoContCode").Index
                    original = dpt.DptBoContCode.ToString
                Case .Columns("colBoContAmt").Index
                    original = dpt.DptBoContAmt.ToString
                    _isnumericfield = True
                Case .Columns("colWorkSched").Index
                    original = dpt.DptWorkSched.ToString
                Case .Columns("colServYear").Index
                    original = dpt.DptServYear.ToString
                Case .Columns("colServMonth").Index
                    original = dpt.DptServMonth.ToString
                Case .Columns("colWrNo").Index
                    original = dpt.DptWrNo.ToString
                Case .Columns("colWrNo2").Index
                    original = dpt.DptWrNo2.ToString
            End Select

            ' Example: original "100" and edit "100.00" both parse to 100, so the row stays clean.
            ' If either side does not parse, the cell is treated as changed.
            If _isnumericfield Then 'This is needed to compare numbers for changes due to differences in format
                Dim _dpa As Double
                Dim _dpo As Double
                If Double.TryParse(edit, _dpa) Then
                    If Double.TryParse(original, _dpo) Then
                        If _dpo <> _dpa Then
                            ' Only a row added in the grid has its status turned to "new" when
                            ' edited. ValidateData accepts "new" as a status alongside A and I.
                            If dpt.Tag.ToString = "New" Then
                                dpt.DptStatus = "new"
                                .Rows(r).Cells("colStatus").Value = "new"
                            End If
                            _IsDirty = True
                        End If
                    Else
                        _IsDirty = True
                    End If
                Else
                    _IsDirty = True
                End If
            Else
                ' Text fields ignore spaces at either end, so "12 " against "12" is not a change.
                If Trim(original) <> Trim(edit) Then
                    If dpt.Tag.ToString = "New" Then
                        dpt.DptStatus = "new"
                        .Rows(r).Cells("colStatus").Value = "new"
                    End If
                    _IsDirty = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Cancelling stops the grid's default error dialog when a typed value does not fit the cell.
    ''' The bad value is then caught by the dirty check and ValidateData instead.
    ''' </summary>
    Private Sub qgRetTrans_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError
        'To prevent the popup error on the grid itself.
        e.Cancel = True
    End Sub

#End Region

#Region " Grid Events "

    ''' <summary>
    ''' Clear Row is enabled only on rows created in the grid. It is disabled on the grid's
    ''' placeholder row, whose Tag is Nothing, and on rows loaded from the server.
    ''' </summary>
    Private Sub qgRetTrans_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
        With qgRetTrans
            Dim r As Integer = e.RowIndex
            If r < 0 OrElse .Rows(r).Tag Is Nothing Then
                tsbClearRow.Enabled = False
                Exit Sub
            End If
            Dim dpt As D_PERS_TRANS = CType(.Rows(r).Tag, D_PERS_TRANS)
            tsbClearRow.Enabled = dpt.Tag.ToString = "New"
        End With
    End Sub

    Private Sub qgRetTrans_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
        Dim dgr As DataGridViewRow = e.Row
        ' A row the user adds gets its D_PERS_TRANS Tag and defaults from InitNewRow. The dirty
        ' check and RowEnter both expect that Tag to be present.
        InitNewRow(dgr.Index)
    End Sub

    Private Sub qchkInactive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkInactive.CheckedChanged
        ' Toggling inactive rows rebuilds the grid, so any unsaved cell edits shown are replaced
        ' by reloaded data.
        _ShowInactive = qchkInactive.Checked
        LoadPersTransFields()
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the toolbar button. Rows tagged "Original" are left untouched,
    ''' even if the button state is stale.
    ''' </summary>
    Private Sub tsmClearRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClearRow.Click, tsbClearRow.Click
        With qgRetTrans
            If .CurrentRow Is Nothing Then Exit Sub
            Dim r As Integer = .CurrentRow.Index
            Dim dpt As D_PERS_TRANS = CType(.CurrentRow.Tag, D_PERS_TRANS)
            If dpt.Tag.ToString = "Original" Then Exit Sub
            ' Clears every column whose index lies between colPersCoverageCode and colWrNo2. This
            ' depends on the designer column order; a column moved into that span would be cleared
            ' too, and colStatus is cleared only if it sits in that span.
            For c As Integer = .Columns("colPersCoverageCode").Index To .Columns("colWrNo2").Index
                .SetCellValue(c, r, "")
            Next
        End With
    End Sub

#End Region

#Region " Regress Period Events "

    ''' <summary>
    ''' The button works as a toggle. A click while _IsRegressing is True only clears the flag and
    ''' restores the caption. Otherwise the flag is True exactly while SetupPresetDate(True) runs,
    ''' and it is reset afterwards whatever that call found.
    ''' </summary>
    Private Sub btnRegressPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegressPeriod.Click
        If _IsRegressing Then
            _IsRegressing = False
            btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
        Else
            btnRegressPeriod.Text = "Cancel Regression"
            DisplayStatus("Searching for an open or reopened reporting period ...")
            _IsRegressing = True
            SetupPresetDate(True)
            _IsRegressing = False
            btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
        End If
        ' Clears the search message on both branches, so the status bar never keeps "Searching..."
        ' after the click.
        DisplayStatus("")
    End Sub

#End Region

#Region " Month Events "

    ''' <summary>
    ''' Typing digits 2 to 9 jumps straight to list index digit minus one, so 5 selects index 4. The
    ''' key is suppressed so the combo's own typing search does not move the selection again. Digits
    ''' 0 and 1 are not suppressed and reach the combo normally.
    ''' </summary>
    Private Sub qcboMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyDown
        If Not IsNumberKey(e.KeyCode) Then Exit Sub
        ' Raised for every number key, including 0 and 1. It makes SelectionChangeCommitted ignore
        ' selection changes until key-up, so the load happens once, in KeyUp.
        _qcboMonth_KeyIsDown = True
        Select Case e.KeyCode
            Case Keys.D2, Keys.NumPad2
                qcboMonth.SelectedIndex = 1
                e.SuppressKeyPress = True
            Case Keys.D3, Keys.NumPad3
                qcboMonth.SelectedIndex = 2
                e.SuppressKeyPress = True
            Case Keys.D4, Keys.NumPad4
                qcboMonth.SelectedIndex = 3
                e.SuppressKeyPress = True
            Case Keys.D5, Keys.NumPad5
                qcboMonth.SelectedIndex = 4
                e.SuppressKeyPress = True
            Case Keys.D6, Keys.NumPad6
                qcboMonth.SelectedIndex = 5
                e.SuppressKeyPress = True
            Case Keys.D7, Keys.NumPad7
                qcboMonth.SelectedIndex = 6
                e.SuppressKeyPress = True
            Case Keys.D8, Keys.NumPad8
                qcboMonth.SelectedIndex = 7
                e.SuppressKeyPress = True
            Case Keys.D9, Keys.NumPad9
                qcboMonth.SelectedIndex = 8
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' The reload for keyboard selection happens here. It runs in the same order as the mouse path:
    ''' GetMTRANSCTL, then the status display, then Search.
    ''' </summary>
    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
        _qcboMonth_KeyIsDown = False
        If Not IsNumberKey(e.KeyCode) Then Exit Sub
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        Search()
    End Sub

    ''' <summary>
    ''' Resets the key flag if focus leaves between key-down and key-up. Without this, the next
    ''' mouse selection would be ignored.
    ''' </summary>
    Private Sub qcboMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.LostFocus
        _qcboMonth_KeyIsDown = False
    End Sub

    Private Sub qcboMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectionChangeCommitted
        If _qcboMonth_KeyIsDown Then Exit Sub
        ' _ForceMTRANSCtlSearch is True only for the duration of this GetMTRANSCTL call. The
        ' keyboard path in KeyUp calls it with the flag left False.
        _ForceMTRANSCtlSearch = True
        GetMTRANSCTL()
        _ForceMTRANSCtlSearch = False
        ShowMTRANSCTLStatus()
        Search()
    End Sub

#End Region

#Region " Public Interface - Dataformimplementation "

    ''' <summary>
    ''' Checks every rule and appends each failure to MsgOut, so all problems come back in one
    ''' message. FieldName keeps only the first failing field so the caller can focus it. The result
    ''' is True only when MsgOut stays empty.
    ''' </summary>
    Public Function ValidateData(ByVal dpt As D_PERS_TRANS, ByRef MsgOut As String, ByRef FieldName As String) As Boolean
        MsgOut = ""
        FieldName = ""

        ' A status passes only when it is exactly "A", "I" or "new". An empty or blank status
        ' drops through to StatusError.
        If Not String.IsNullOrEmpty(dpt.DptStatus) Then
            If BlankStringValue(dpt.DptStatus) Then GoTo StatusError
            If dpt.DptStatus = "A" OrElse dpt.DptStatus = "I" OrElse dpt.DptStatus = "new" Then
                ' Value is O.K 
                GoTo StatusOK
            End If
        End If
StatusError:
        MsgOut = MsgOut & "Status must be A or I.  "
        FieldName = "DptStatus"
StatusOK:

        If Not IsNumeric(dpt.DptPersCoverageCode) Then
            MsgOut = MsgOut & "Coverage code is always required.  "
            If FieldName = "" Then FieldName = "DptPersCoverageCode"
        End If

        ' Units must lie strictly between 0 and 100000, so 0 fails. Pay rate allows 0 but must
        ' stay below 100000.
        If dpt.DptUnits <= 0 OrElse dpt.DptUnits >= 100000 Then
            MsgOut = MsgOut & "Units out of range.  "
            If FieldName = "" Then FieldName = "DptUnits"
        End If

        If dpt.DptRetBaseSalary < 0 OrElse dpt.DptRetBaseSalary >= 100000 Then
            MsgOut = MsgOut & "Pay Rate out of range.  "
            If FieldName = "" Then FieldName = "DptRetBaseSalary"
        End If

        If Not IsNumeric(dpt.DptRetPayCode) Then
            MsgOut = MsgOut & "Pay code is required.  "
            If FieldName = "" Then FieldName = "DptRetPayCode"
        End If

        ' Gross, contribution amount and employer amount may be negative. Each must stay strictly
        ' inside -100000 to 100000, so -100000 itself fails.
        If dpt.DptRetGross <= -100000 OrElse dpt.DptRetGross >= 100000 Then
            MsgOut = MsgOut & "Pay Earnings out of range.  "
            If FieldName = "" Then FieldName = "DptRetGross"
        End If

        If dpt.DptRetRate < 0 OrElse dpt.DptRetRate >= 10 Then
            MsgOut = MsgOut & "Contributions Rate is out of range.  "
            If FieldName = "" Then FieldName = "DptRetRate"
        End If

        If Not IsNumeric(dpt.DptRetContCode) Then
            MsgOut = MsgOut & "Contributions code is required.  "
            If FieldName = "" Then FieldName = "DptRetContCode"
        End If

        ' Only the first true case runs. Example: ContAmt 5, Rate 0, BoContAmt 3 reports only the
        ' missing rate, not the "not both" message. ContAmt 0 with BoContAmt 7 matches no case and
        ' passes.
        Select Case True
            Case dpt.DptRetContAmt = 0 And dpt.DptRetRate = 0 And dpt.DptBoContAmt = 0
                'Okay
            Case dpt.DptRetContAmt <> 0 And dpt.DptRetRate = 0
                MsgOut = MsgOut & "Contribution rate is required if contribution amount is supplied.  "
                If FieldName = "" Then FieldName = "DptRetRate"
            Case dpt.DptRetContAmt <> 0 And dpt.DptBoContAmt <> 0
                MsgOut = MsgOut & "Either Contribution amount OR employer amount can be supplied, but not both.  "
                If FieldName = "" Then FieldName = "DptRetContAmt"
        End Select

        If dpt.DptRetContAmt <= -100000 OrElse dpt.DptRetContAmt >= 100000 Then
            MsgOut = MsgOut & "Contributions Amount out of range.  "
            If FieldName = "" Then FieldName = "DptRetContAmt"
        End If

        If dpt.DptSurvBen < 0 OrElse dpt.DptSurvBen >= 10 Then
            MsgOut = MsgOut & "Survivor Benefit is out of range.  "
            If FieldName = "" Then FieldName = "DptSurvBen"
        End If

        If Not IsNumeric(dpt.DptBoContCode) Then
            MsgOut = MsgOut & "Employer Code is required.  "
            If FieldName = "" Then FieldName = "DptBoContCode"
        End If

        If dpt.DptBoContAmt <= -100000 OrElse dpt.DptBoContAmt >= 100000 Then
            MsgOut = MsgOut & "Paid Amount out of range.  "
            If FieldName = "" Then FieldName = "DptBoContAmt"
        End If

        If Not IsNumeric(dpt.DptWorkSched) Then
            MsgOut = MsgOut & "Work Schedule is required.  "
            If FieldName = "" Then FieldName = "DptWorkSched"
        End If

        If Not IsNumeric(dpt.DptServYear) Then
            MsgOut = MsgOut & "Service year is required.  "
            If FieldName = "" Then FieldName = "DptServYear"
        End If

        If Not IsNumeric(dpt.DptServMonth) Then
            MsgOut = MsgOut & "Service Month is required.  "
            If FieldName = "" Then FieldName = "DptServMonth"
        Else
            ' Reached only when the value is numeric, so CInt cannot fail here. "13" or "0" report
            ' out of range.
            If CInt(dpt.DptServMonth) < 1 OrElse CInt(dpt.DptServMonth) > 12 Then
                MsgOut = MsgOut & "Service Month is out of range.  "
                If FieldName = "" Then FieldName = "DptServMonth"
            End If
        End If

        If Not IsNumeric(dpt.DptWrNo) Then
            MsgOut = MsgOut & "Warrant # is required.  "
            If FieldName = "" Then FieldName = "DptWrNo"
        End If

        Return MsgOut = ""
    End Function

    Public Sub SaveData(ByVal data As Object) Implements IDataFormImplementation.SaveData
        ' Commits the cell being edited so its value is in the grid before GetSaveData reads the
        ' rows. If GetSaveData returns False, nothing is sent and _IsSaved is not changed.
        qgRetTrans.EndEdit()

        If Not GetSaveData() Then Exit Sub

        Dim success As Boolean

        Try
            Dim rptparms As New PERSTrans.PERSTransUpdateParms
            Dim tmpdpt() As D_PERS_TRANS
            Dim idx As Integer
            ' Sends records in chunks of at most 100. Example: 250 records go as 100, 100 and 50,
            ' with idx carrying on across chunks. Exactly 100 records take the single-call branch
            ' below.
            If _tempPERSTransData.Length > 100 Then
                Dim remainingrecords As Integer = _tempPERSTransData.Length
                Do While remainingrecords > 0
                    If remainingrecords >= 100 Then
                        ReDim tmpdpt(99)
                        remainingrecords -= 100
                    Else
                        ReDim tmpdpt(remainingrecords - 1)
                        remainingrecords = 0
                    End If
                    For i As Integer = 0 To tmpdpt.Length - 1
                        tmpdpt(i) = _tempPERSTransData(idx)
                        idx += 1
                    Next
                    With rptparms
                        .District = _CurrentEmployee.District
                        .EmployeeSSN = _CurrentEmployee.SSN
                        ' Both branches send the same district, SSN and reporting period. Only
                        ' RecCount and the array differ, so RecCount always matches the array
                        ' passed with it.
                        .ReportingPeriodMonthMM = Month()
                        .ReportingPeriodYearYYYY = qtxtYear.Text
                        .RecCount = tmpdpt.Length
                    End With
                    success = _PERSData.Update(_MySocketProxy, rptparms, tmpdpt)
                    ' Stops at the first failed chunk. Chunks already sent are not undone, and the
                    ' whole save is reported as failed.
                    If Not success Then
                        Exit Do
                    End If
                Loop
            Else
                With rptparms
                    .District = _CurrentEmployee.District
                    .EmployeeSSN = _CurrentEmployee.SSN
                    .ReportingPeriodMonthMM = Month()
                    .ReportingPeriodYearYYYY = qtxtYear.Text
                    .RecCount = _tempPERSTransData.Length
                End With
                success = _PERSData.Update(_MySocketProxy, rptparms, _tempPERSTransData)
            End If
        Catch ex As Exception
            success = False
        End Try

        ' Navigation reads this right after calling SaveData to decide whether to move on.
        _IsSaved = success

        If success Then
            _IsDirty = False
            DisplayStatus("Update Succeeded")
            MessageBox.Show("Update Succeeded", "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloads from the server after a successful save, so rows now show their stored
            ' state.
            Search()
        Else
            DisplayStatus("Update Failed")
        End If

    End Sub

    Public Sub CloseForm(ByVal caller As Object) Implements IDataFormImplementation.CloseForm
        ' Stores the caller before closing, so the form's closing logic can tell who asked it to
        ' close.
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag() Implements IDataFormImplementation.ResetDirtyFlag
        _IsDirty = False
    End Sub

    Public Sub DisplayMode() Implements IDataFormImplementation.DisplayMode
        ' Does nothing until a status-strip manager has been assigned.
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    Public Sub DisplayData() Implements IDataFormImplementation.DisplayData
        ' Clears old rows before loading the employee's master data and fields. Then it makes the
        ' grid editable and prepares row 0 as an entry row.
        qgRetTrans.Rows.Clear()
        GetRetMaster()
        LoadEmpFields()

        qgRetTrans.Editable = True
        InitNewRow(0)
    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String) Implements IDataFormImplementation.DisplayEmployeeName
        ' Failures are swallowed; for example, a missing _SSManager or panel simply leaves the
        ' name unshown.
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DisplayStatus(ByVal message As String) Implements IDataFormImplementation.DisplayStatus
        ' Logging and the status bar each have their own Try, so a logging failure still lets the
        ' message reach the status bar.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    Public ReadOnly Property IsDirty() As Boolean Implements IDataFormImplementation.IsDirty
        Get
            Return _IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Reacts only when the combo's first two characters equal the changed month. The year box must
    ''' hold a number below 100 or above 1900; a year in between is ignored. The year is normalised
    ''' through getFullYear and must then equal fullyear.
    ''' </summary>
    Public Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer) Implements IDataFormImplementation.ReportingPeriodWasUpdated
        Try
            If IsNumeric(qtxtYear.Text) AndAlso IsNumeric(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) Then
                If CInt(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) = month Then
                    Dim xx As Integer = CInt(qtxtYear.Text)
                    If xx < 100 Or xx > 1900 Then
                        qtxtYear.Text = getFullYear(qtxtYear.Text)
                        If CInt(qtxtYear.Text) = fullyear Then
                            Try
                                ' Re-runs the mouse-commit path to reload this period. It is
                                ' called directly, so the key-down guard there still applies.
                                qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Toolstrip Commands"
    ''' <summary>
    ''' Jumps to the employee at index 0 of the pool. Nothing happens if the current employee is
    ''' already first or is not found in the pool. Both toolbars are disabled during the move so
    ''' another navigation click cannot start meanwhile.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False
        Dim currentpos As Integer = -1
        Dim newpos As Integer = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                ' Any error during lookup leaves currentpos at -1, which skips the move.
                currentpos = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try
            If currentpos >= 0 Then
                If currentpos = 0 Then
                Else
                    newpos = 0
                    ' The save prompt appears only in an active data mode and only when _IsDirty
                    ' is set. Yes saves and stays put if the save fails; Cancel stays put; No
                    ' discards the changes by clearing the flag.
                    If Mode <> DATA_FORM_MODE.None_Mode Then
                        If _IsDirty Then
                            Dim dr1 As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If dr1 = Windows.Forms.DialogResult.Yes Then
                                SaveData(Nothing)
                                If Not _IsSaved Then 'Cancel close if save fails
                                    GoTo CancelClose
                                End If
                            ElseIf dr1 = Windows.Forms.DialogResult.Cancel Then 'Cancel close if user cancels
                                GoTo CancelClose
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                    If newpos >= 0 Then
                        ' Assigning CurrentEmployee is what switches the form to the chosen
                        ' employee.
                        CurrentEmployee = EDFromEmployeePoolArray(newpos)
                    End If
                End If
            End If
        End If
' Every path, including cancel and save failure, ends here to re-enable both toolbars and return
' focus to the form.
CancelClose:
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow as ShowFirstEmployee, but the target is the entry just before the current one;
    ''' nothing happens at index 0.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False
        Dim currentpos As Integer = -1
        Dim newpos As Integer = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                currentpos = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try
            If currentpos >= 0 Then
                If currentpos = 0 Then
                Else
                    ' Example: current index 4 gives target index 3.
                    newpos = currentpos - 1
                    If Mode <> DATA_FORM_MODE.None_Mode Then
                        If _IsDirty Then
                            Dim dr1 As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If dr1 = Windows.Forms.DialogResult.Yes Then
                                SaveData(Nothing)
                                If Not _IsSaved Then 'Cancel close if save fails
                                    GoTo CancelClose
                                End If
                            ElseIf dr1 = Windows.Forms.DialogResult.Cancel Then 'Cancel close if user cancels
                                GoTo CancelClose
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                    If newpos >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(newpos)
                    End If
                End If
            End If
        End If
CancelClose:
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow again, targeting the last index of the pool. Nothing happens when the current
    ''' employee is already last.
    ''' </summary>
    Private Sub ShowLastEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False
        Dim currentpos As Integer = -1
        Dim newpos As Integer = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                currentpos = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try
            If currentpos >= 0 Then
                If currentpos < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    ' Example: a pool of 10 gives target index 9, and the move runs only if the
                    ' current index is below 9.
                    newpos = EmployeeLoader.EmployeePoolArray.Length - 1
                    If Mode <> DATA_FORM_MODE.None_Mode Then
                        If _IsDirty Then
                            Dim dr1 As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If dr1 = Windows.Forms.DialogResult.Yes Then
                                SaveData(Nothing)
                                If Not _IsSaved Then 'Cancel close if save fails
                                    GoTo CancelClose
                                End If
                            ElseIf dr1 = Windows.Forms.DialogResult.Cancel Then 'Cancel close if user cancels
                                GoTo CancelClose
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                    If newpos >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(newpos)
                    End If
                End If
            End If
        End If
' Re-enables both toolbars and reactivates the form on every exit path, as in the other two
' routines.
CancelClose:
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

#End Region
End Class
