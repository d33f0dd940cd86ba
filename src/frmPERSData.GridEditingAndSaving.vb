Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.NetTools
Imports System.Windows.Forms
Imports System.Windows.Forms.Keys

Partial Class frmPERSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the edited cell text with the matching field of the D_PERS_TRANS stored in the
    ''' row's Tag, and sets _IsDirty only on a real change. Columns not listed leave oldValString
    ''' empty and compare as text.
    ''' </summary>
    Private Sub qgRetTrans_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged

        Dim monitoredcell As DataGridViewCell
        Dim columnindex As Integer
        Dim newdecval As Double
        Dim OldValIsNum As Boolean = False
        Dim olddecval As Double
        Dim dpt As D_PERS_TRANS
        Dim oldValString As String
        Dim newval As String
        Dim rowindex As Integer
        With qgRetTrans
            'return if cell has no value...
            If .CurrentCell.Value Is Nothing Then Return

            monitoredcell = .CurrentCell
            rowindex = .CurrentCell.RowIndex
            columnindex = .CurrentCell.ColumnIndex

            'Here, get me the D_PERS_TRANS object for the current row.  Remember, they are in the row's .Tag.
            dpt = CType(qgRetTrans.Rows.Item(rowindex).Tag, D_PERS_TRANS)
            newval = .CurrentCell.Value.ToString

            oldValString = ""
            Select Case columnindex

                Case .Columns("colStatus").Index
                    oldValString = dpt.DptStatus.ToString
                Case .Columns("colPersCoverageCode").Index
                    oldValString = dpt.DptPersCoverageCode
                Case .Columns("colUnits").Index
                    oldValString = dpt.DptUnits.ToString
                    OldValIsNum = True 'numeric
                Case .Columns("colRetBaseSalary").Index
                    oldValString = dpt.DptRetBaseSalary.ToString
                    OldValIsNum = True 'numeric

                Case .Columns("colRetPayCode").Index
                    oldValString = dpt.DptRetPayCode.ToString
                Case .Columns("colRetGross").Index
                    oldValString = dpt.DptRetGross.ToString
                    OldValIsNum = True 'numeric
                Case .Columns("colRetRate").Index
                    oldValString = dpt.DptRetRate.ToString
                    OldValIsNum = True 'numeric

                Case .Columns("colRetContCode").Index
                    oldValString = dpt.DptRetContCode.ToString

                Case .Columns("colRetContAmt").Index
                    oldValString = dpt.DptRetContAmt.ToString
                    OldValIsNum = True 'numeric

                Case .Columns("colSurvBen").Index
                    oldValString = dpt.DptSurvBen.ToString
                    OldValIsNum = True 'numeric

                Case .Columns("colBoContCode").Index
                    oldValString = dpt.DptBoContCode.ToString
                Case .Columns("colBoContAmt").Index
                    oldValString = dpt.DptBoContAmt.ToString
                    OldValIsNum = True 'numeric

                Case .Columns("colWorkSched").Index
                    oldValString = dpt.DptWorkSched.ToString
                Case .Columns("colServYear").Index
                    oldValString = dpt.DptServYear.ToString
                Case .Columns("colServMonth").Index
                    oldValString = dpt.DptServMonth.ToString

                Case .Columns("colWrNo").Index
                    oldValString = dpt.DptWrNo.ToString
                Case .Columns("colWrNo2").Index
                    oldValString = dpt.DptWrNo2.ToString

            End Select

            ' Numeric columns compare as numbers, so retyping "1.5" as "1.50" does not mark the
            ' form dirty. Only a real change in value does.
            If OldValIsNum Then
                'if new value is numeric, then make the comparison as numbers.
                If Double.TryParse(newval, newdecval) Then
                    If Double.TryParse(oldValString, olddecval) Then
                        If olddecval <> newdecval Then
                            'no need to reset status if it is 'new'; user may be trying to error-free defaults.
                            If dpt.Tag.ToString = "New" Then
                                dpt.DptStatus = "new"
                                .Rows.Item(rowindex).Cells("colStatus").Value = "new"
                            End If
                            _IsDirty = True
                            'Else, not dirty.
                        End If
                        'else, not dirty.
                    Else
                        ' The stored value does not parse as a number, so any edit to it counts as
                        ' a change.
                        _IsDirty = True
                    End If
                Else
                    ' Text that is not numeric, including an empty cell, always marks the form
                    ' dirty here.
                    _IsDirty = True
                End If
                'else, if old value & new value are not both numeric, do a string comparison with trimmed values.
            Else
                ' Text columns compare after trimming, so added leading or trailing spaces alone
                ' never set the dirty flag.
                If Trim(oldValString) <> Trim(newval) Then
                    'no need to reset status if it is 'new'; user may be trying to error-free defaults.
                    If dpt.Tag.ToString = "New" Then
                        dpt.DptStatus = "new"
                        .Rows.Item(rowindex).Cells("colStatus").Value = "new"
                    End If
                    _IsDirty = True
                    'else, not dirty
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog when a cell value
    ''' cannot be converted.
    ''' </summary>
    Private Sub qgRetTrans_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError
        e.Cancel = True
    End Sub

    Private Sub qgRetTrans_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
        Dim dpt As D_PERS_TRANS
        With qgRetTrans
            Dim idx As Integer = e.RowIndex
            ' A negative index or a row with no attached transaction disables Clear Row. Otherwise
            ' Clear Row is enabled only for rows tagged "New".
            If idx < 0 OrElse .Rows.Item(idx).Tag Is Nothing Then
                tsbClearRow.Enabled = False
            Else
                dpt = CType(.Rows.Item(idx).Tag, D_PERS_TRANS)
                tsbClearRow.Enabled = If(dpt.Tag.ToString = "New", True, False)
            End If
        End With
    End Sub

    Private Sub qgRetTrans_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
        InitNewRow(e.Row.Index)
    End Sub

    Private Sub qchkInactive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkInactive.CheckedChanged
        _ShowInactive = qchkInactive.Checked
        LoadPersTransFields()
    End Sub

    Private Sub tsmClearRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClearRow.Click, tsbClearRow.Click
        Dim dpt As D_PERS_TRANS
        With qgRetTrans
            If .CurrentRow Is Nothing Then Exit Sub
            Dim idx As Integer = .CurrentRow.Index
            dpt = CType(.CurrentRow.Tag, D_PERS_TRANS)
            ' Rows loaded from the database, tagged "Original", are never blanked. Only new rows
            ' can be cleared.
            If dpt.Tag.ToString = "Original" Then
                Exit Sub
            Else
                ' Clears every column from coverage code to WrNo2, relying on those columns being
                ' next to each other in grid order. Status and the columns to its left are kept.
                For c As Integer = .Columns("colPersCoverageCode").Index To .Columns("colWrNo2").Index
                    .SetCellValue(c, idx, "")
                Next
            End If

        End With
    End Sub

    ''' <summary>
    ''' _IsRegressing is set only while SetupPresetDate runs. A click while it is set clears it and
    ''' restores the button caption.
    ''' </summary>
    Private Sub btnRegressPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegressPeriod.Click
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
        DisplayStatus("")
    End Sub

    ''' <summary>
    ''' Skipped while a digit key is held down. KeyUp runs the same lookup once, so it is not also
    ''' run for each selection the key causes.
    ''' </summary>
    Private Sub qcboMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectionChangeCommitted
        If _qcboMonth_KeyIsDown = True Then Exit Sub

        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        Search()
    End Sub

    ''' <summary>
    ''' Digits 2 to 9 select entry digit minus one, so 2 selects index 1. Suppressing the key press
    ''' stops the combo box's own type-ahead from changing the selection again. The keys 0 and 1
    ''' still set the flag but select nothing.
    ''' </summary>
    Private Sub qcboMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyDown
        If IsNumberKey(e.KeyCode) Then
            _qcboMonth_KeyIsDown = True

            ' add any switches for numeric keys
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


        End If

    End Sub

    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
        _qcboMonth_KeyIsDown = False
        If IsNumberKey(e.KeyCode) Then

            GetMTRANSCTL()
            ShowMTRANSCTLStatus()
            Search()


        End If
    End Sub

    ''' <summary>
    ''' Clears the flag in case focus leaves before the KeyUp arrives. Otherwise later mouse
    ''' selections would be ignored.
    ''' </summary>
    Private Sub qcboMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.LostFocus
        _qcboMonth_KeyIsDown = False
    End Sub


    ''' <summary>
    ''' Returns True only when no test added a message. Warrant number 2 is not checked.
    ''' </summary>
    Public Function ValidateData(ByVal dpt As D_PERS_TRANS, ByRef MsgOut As String, ByRef FieldName As String) As Boolean
        MsgOut = ""
        FieldName = ""

        'dpt represents current pers transaction.  Note that it is still a Dbase field.
        '   current order of fields in grid:
        '#  !	Status	PersCC	Units	PayRate	PayCode	Gross	EEContRate EECCode	EEContAmt SurvBen	EmpCode	EmpAmt	WorkSched	ServYear	ServMonth	WrN	WrN2	
        '    DstStatus, DstPersCoverageCode, DstUnits, DstRetBaseSalary ('Pay Rate'), DstRetPayCode,   DstRetGross, DstRetRate, DstRetContCode,  DstRetContAmt, DstSurvBen, DstBoContCode, DstBoContAmt, DstWorkSched, DstServYear, DstServMonth,                          DstWrNo, DstWrNo2
        'TEST 1	dpt.DstStatus
        With dpt
            ' Only the exact values "A", "I" and the lower-case "new" status that edited new
            ' rows are given are accepted.
            If String.IsNullOrEmpty(.DptStatus) OrElse
            BlankStringValue(.DptStatus) OrElse
            Not (.DptStatus = "A" OrElse .DptStatus = "I" OrElse .DptStatus = "new") Then
                MsgOut &= "Status must be A or I.  "
                FieldName = "DptStatus"
            End If


            'TEST 2	dpt.DptPersCoverageCode
            If Not IsNumeric(.DptPersCoverageCode) Then
                MsgOut &= "Coverage code is always required.  "
                If FieldName = "" Then FieldName = "DptPersCoverageCode"
            End If


            'TEST 3	dpt.DstUnits	cannot be negative or zero; normally less than 1
            If .DptUnits <= 0D OrElse .DptUnits >= 100000D Then
                MsgOut &= "Units out of range.  "
                If FieldName = "" Then FieldName = "DptUnits"
            End If


            'TEST 4	dpt.DptRetBaseSalary	
            If .DptRetBaseSalary < 0D OrElse .DptRetBaseSalary >= 100000D Then
                MsgOut &= "Pay Rate out of range.  "
                If FieldName = "" Then FieldName = "DptRetBaseSalary"
            End If

            'TEST 5	dpt.DptRetPayCode	required
            If Not IsNumeric(.DptRetPayCode) Then
                MsgOut &= "Pay code is required.  "
                If FieldName = "" Then FieldName = "DptRetPayCode"
            End If

            'TEST 6	dpt.DptRetGross	
            If .DptRetGross <= -100000D OrElse .DptRetGross >= 100000D Then
                MsgOut &= "Pay Earnings out of range.  "
                If FieldName = "" Then FieldName = "DptRetGross"
            End If

            'TEST 7	dpt.DptRetRate	must be at least 0 and less than 10
            If .DptRetRate < 0D OrElse .DptRetRate >= 10D Then
                MsgOut &= "Contributions Rate is out of range.  "
                If FieldName = "" Then FieldName = "DptRetRate"
            End If

            'TEST 8	dpt.DptRetContCode	required	
            If Not IsNumeric(.DptRetContCode) Then
                MsgOut &= "Contributions code is required.  "
                If FieldName = "" Then FieldName = "DptRetContCode"
            End If

            'TEST 9	dpt.DptRetContAmt	at most one of the two amt columns should be filled in 
            'or else the first would '0'; this test can therefore be delayed.  

            'If all data is absent, why even save the row?
            'Right now, I'm saying that .DptRetRate is an indicator of a need for data.....
            Select Case True

                ' Select Case True runs only the first matching case. A row with a contribution
                ' amount, no rate and an employer amount gets only the rate message, not the
                ' both-amounts message.
                Case (.DptRetContAmt = 0D And .DptRetRate = 0D And .DptBoContAmt = 0D)
                    'if all amt fields are empty, ignore whatever data is in employee code.

                Case (.DptRetContAmt <> 0D And .DptRetRate = 0D)
                    'contribution amt is supplied, contr rate is not.
                    MsgOut &= "Contribution rate is required if contribution amount is supplied.  "
                    If FieldName = "" Then FieldName = "DptRetRate"

                Case (.DptRetContAmt <> 0D And .DptBoContAmt <> 0D)
                    'if both amt field have data, employer code & amt must be empty
                    MsgOut &= "Either Contribution amount OR employer amount can be supplied, but not both.  "
                    If FieldName = "" Then FieldName = "DptRetContAmt"

            End Select


            If .DptRetContAmt <= -100000D OrElse .DptRetContAmt >= 100000D Then
                MsgOut &= "Contributions Amount out of range.  "
                If FieldName = "" Then FieldName = "DptRetContAmt"
            End If


            'TEST 11	dpt.DptSurvBen	must be at least 0 and less than 10
            If .DptSurvBen < 0D OrElse .DptSurvBen >= 10D Then
                MsgOut &= "Survivor Benefit is out of range.  "
                If FieldName = "" Then FieldName = "DptSurvBen"
            End If


            'TEST 12	dpt.DptBoContCode	Required
            If Not IsNumeric(.DptBoContCode) Then
                MsgOut &= "Employer Code is required.  "
                If FieldName = "" Then FieldName = "DptBoContCode"
            End If

            'TEST 13	dpt.DptBoContAmt	
            If .DptBoContAmt <= -100000D OrElse .DptBoContAmt >= 100000D Then
                MsgOut &= "Paid Amount out of range.  "
                If FieldName = "" Then FieldName = "DptBoContAmt"
            End If

            'TEST 14	dpt.DptWorkSched	Required
            If Not IsNumeric(.DptWorkSched) Then
                MsgOut &= "Work Schedule is required.  "
                If FieldName = "" Then FieldName = "DptWorkSched"
            End If

            'TEST 15	dpt.DptServYear	Required
            If Not IsNumeric(.DptServYear) Then
                MsgOut &= "Service year is required.  "
                If FieldName = "" Then FieldName = "DptServYear"
            End If

            'TEST 16	dpt.DstServMonth	Required; 1-12
            If Not IsNumeric(.DptServMonth) Then
                MsgOut &= "Service Month is required.  "
                If FieldName = "" Then FieldName = "DptServMonth"
            Else
                ' IsNumeric accepts decimals and CInt rounds them, so "12.4" passes as 12. "0" and
                ' "13" fail.
                If CInt(.DptServMonth) < 1 OrElse
                CInt(.DptServMonth) > 12 Then
                    MsgOut &= "Service Month is out of range.  "
                    If FieldName = "" Then FieldName = "DptServMonth"
                End If
            End If

            'TEST 17	dpt.DstWrNo	Required
            If Not IsNumeric(.DptWrNo) Then
                MsgOut &= "Warrant # is required.  "
                If FieldName = "" Then FieldName = "DptWrNo"
            End If


            ' Every test runs and the messages pile up. FieldName keeps only the first failing
            ' field, so the caller can point at the earliest problem.
            ValidateData = (MsgOut = "")

        End With
    End Function

    'This is an interface item.
    Public Sub SaveData(ByVal data As Object)


        ' if there is unsaved data in the data grid,
        ' get and save any data to the internal array.
        qgRetTrans.EndEdit()

        ' create an array of data to save, and
        ' then save it.
        If GetSaveData() = False Then Exit Sub

        ' if more than 100 records, do this in pieces (the monthly update procedure
        '   in prcsys only handles a maximum of 100 records)
        Dim retval As Boolean
        Try
            ' Batches hold at most 100 rows. For example, 250 rows go as 100, 100 and 50, each
            ' with its own RecCount. Exactly 100 rows take the single-call path below.
            If _tempPERSTransData.Length > 100 Then
                Dim rowsLeft As Integer = _tempPERSTransData.Length
                Dim idx As Integer = 0

                Do
                    Dim chunk() As D_PERS_TRANS
                    If rowsLeft >= 100 Then
                        ReDim chunk(99)
                        rowsLeft -= 100
                    Else
                        ReDim chunk(rowsLeft - 1)
                        rowsLeft = 0
                    End If
                    For c As Integer = 0 To chunk.Length - 1
                        chunk(c) = _tempPERSTransData(idx)
                        idx += 1
                    Next
                    Dim bufPERSTransUpdateParms As PERSTrans.PERSTransUpdateParms
                    With bufPERSTransUpdateParms
                        .District = _CurrentEmployee.District
                        .EmployeeSSN = _CurrentEmployee.SSN
                        .ReportingPeriodMonthMM = Month()
                        .ReportingPeriodYearYYYY = qtxtYear.Text
                        .RecCount = chunk.Length

                    End With
                    retval = _PERSData.Update(_MySocketProxy, bufPERSTransUpdateParms, chunk)
                    ' Sending stops at the first failed batch. Batches already sent are not undone
                    ' here, and retval reports only the last attempt.
                    If Not retval Then Exit Do
                Loop While rowsLeft > 0

            Else
                'Here, update the database from _TempPERSTransData
                Dim bufPERSTransUpdateParms As PERSTrans.PERSTransUpdateParms
                With bufPERSTransUpdateParms
                    .District = _CurrentEmployee.District
                    .EmployeeSSN = _CurrentEmployee.SSN
                    .ReportingPeriodMonthMM = Month()
                    .ReportingPeriodYearYYYY = qtxtYear.Text
                    .RecCount = _tempPERSTransData.Length

                End With
                retval = _PERSData.Update(_MySocketProxy, bufPERSTransUpdateParms, _tempPERSTransData)
            End If
        Catch ex As Exception
            retval = False
        End Try

        ' Navigation code checks this flag after calling SaveData, to decide whether it may move
        ' to another employee.
        _IsSaved = retval

        ' update status
        If retval Then
            _IsDirty = False
            DisplayStatus("Update Succeeded")
            MessageBox.Show("Update Succeeded", "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            'refresh data entry screen
            Search()
        Else
            DisplayStatus("Update Failed")

        End If


    End Sub

    '''<summary> 
    ''' This is an interface item 
    '''</summary> 
    '''<remarks></remarks>
    Public Sub CloseForm(ByVal caller As Object)
        ' Saved before Close so code that runs while the form closes can see who asked.
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the form's dirty flag.  Generally called by the invoking form after saving data.
    ''' </summary>
    ''' <remarks>Interface item.  May be called from within or without this form.</remarks>
    Sub ResetDirtyFlag()
        ' Also used by the navigation methods when the user chooses not to save.
        _IsDirty = False

    End Sub


    ''' <summary>
    ''' Places the mode string on the main form status strip.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager Is Nothing Then Exit Sub


        _SSManager.DataAccessModePanel.Text = modGlobal.ModeString(Me.Mode)

    End Sub

    ''' <summary>
    ''' Displays retirement transaction details.
    ''' </summary>
    ''' <remarks>Interface item plus internal calls.</remarks>
    Public Sub DisplayData()


        ' Rows are cleared before the master and employee data load. The blank row is set up only
        ' after the grid is made editable.
        qgRetTrans.Rows.Clear()
        GetRetMaster()
        LoadEmpFields()
        qgRetTrans.Editable = True
        InitNewRow(0)

    End Sub

    ''' <summary>
    ''' Displays the employee name on the main form status strip.
    ''' </summary>
    ''' <param name="EmpName">Name of the desired employee.</param>
    ''' <remarks>Called by internal procedures to change the displayed employee.</remarks>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        ' Failures, such as a missing manager or panel, are ignored, and the name simply is not
        ' shown.
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DisplayStatus(ByVal message As String)

        ' Logging and the status strip are each wrapped on their own, so a failure in one still
        ' lets the other run.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try


        Try
            ' With no status strip manager attached, nothing is displayed.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub


    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property


    ''' <summary>
    ''' Handles uncommitted updates to the reporting month/year; 
    ''' if all goes well, it triggers a search for retirement master and other support data.
    ''' </summary>
    ''' <param name="fullyear">The full 4-digit year.</param>
    ''' <param name="month">The numeric value for month.</param>
    Public Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer)

        Try
            ' Acts only when the year box is numeric and the first two characters of the month
            ' text equal the month passed in. Otherwise the call is ignored.
            If IsNumeric(qtxtYear.Text) AndAlso
            IsNumeric(Strings.Left(qcboMonth.Text, 2)) AndAlso
            CInt(Strings.Left(qcboMonth.Text, 2)) = month Then
                Dim y As Integer = CInt(qtxtYear.Text)
                ' Years below 100 or above 1900 go through getFullYear. Years from 100 to 1900 are
                ' left as typed and trigger nothing.
                If y < 100 Or y > 1900 Then
                    qtxtYear.Text = getFullYear(qtxtYear.Text)

                    If CInt(qtxtYear.Text) = fullyear Then
                        'OK
                        Try
                            ' Calls the month handler directly so the usual control-record lookup,
                            ' status display and search run. A null sender is fine, because the
                            ' handler does not use it.
                            qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs()) 'simulate intended event
                        Catch ex As Exception
                        End Try
                    End If
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Both tool strips are disabled for the whole move, so a second navigation click cannot start
    ''' while a save prompt or load is in progress.
    ''' </summary>
    Private Sub ShowFirstEmployee()

        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        'locates the first employee and displays the form for the 1st record.
        Dim z As Integer = -1
        Dim newz As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                ' IndexOf returns -1 if the current employee is not in the pool. An exception also
                ' leaves z at -1, and either case means no move.
                z = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' if current record was index 0 in the pool array,
            '   or if for some reason the current record index
            '   in the pool array cannot be found,
            '   there is nothing to move to - we're already at the first possible record.
            If z >= 0 AndAlso z <> 0 Then

                ' otherwise...
                newz = 0 'index postion for first record in array.

                If Mode <> DATA_FORM_MODE.None_Mode AndAlso _IsDirty Then
                    ' Yes saves and moves only if the save succeeded. Cancel stays on the current
                    ' employee. Any other answer discards the changes and moves.
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                        Case MsgBoxResult.Yes
                            SaveData(Nothing)
                            If Not _IsSaved Then
                            Else 'ok
                                If newz < 0 Then

                                Else
                                    CurrentEmployee = EDFromEmployeePoolArray(newz)
                                End If

                            End If
                        Case MsgBoxResult.Cancel
                            'do nothing and get out.

                        Case Else
                            ResetDirtyFlag()
                            If newz < 0 Then
                            Else
                                CurrentEmployee = EDFromEmployeePoolArray(newz)
                            End If


                    End Select
                Else
                    If newz < 0 Then
                    Else
                        CurrentEmployee = EDFromEmployeePoolArray(newz)
                    End If

                End If
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        ' Brings this form back to the front after any message box.
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Moves to the employee just before the current one in the pool, using the same save prompt
    ''' and the same toolbar lock as the other navigation methods.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        'locates the current employee and the previous employee in the active tree array,
        'and displays the form for the previous record.
        Dim z As Integer = -1
        Dim newz As Integer = -1


        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                z = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try


            ' if current record was index 0 in the pool array,
            '   or if for some reason the current record index
            '   in the pool cannot be found,
            '   there is nothing to move to - we're already at the first possible record.
            If z >= 0 AndAlso z <> 0 Then


                ' otherwise... get the previous employee.
                newz = z - 1

                ' Skipped in add mode, or when nothing has changed, so the move happens without a
                ' prompt.
                If Mode <> DATA_FORM_MODE.ADD_MODE AndAlso _IsDirty Then

                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                        Case MsgBoxResult.Yes
                            SaveData(Nothing)
                            If Not _IsSaved Then
                            Else

                                If newz < 0 Then
                                Else
                                    CurrentEmployee = EDFromEmployeePoolArray(newz)
                                End If

                            End If
                        Case MsgBoxResult.Cancel
                            'do nothing and get out.

                        Case Else
                            ResetDirtyFlag()
                            If newz < 0 Then
                            Else
                                CurrentEmployee = EDFromEmployeePoolArray(newz)
                            End If

                    End Select


                Else

                    If newz < 0 Then
                    Else
                        CurrentEmployee = EDFromEmployeePoolArray(newz)
                    End If

                End If
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        Me.Activate()
    End Sub

    ''' <summary>
    ''' Moves to the last employee in the pool, with the same unsaved-change handling as the other
    ''' navigation methods.
    ''' </summary>
    Private Sub ShowLastEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False
        'locates the last employee and displays the form for the last record.
        Dim z As Integer = -1
        Dim newz As Integer = -1


        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                z = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try


            ' if the current record was in the last position of the pool,
            '   or if for some reason the current record index
            '   in the pool array could not be found,
            '   there is nothing to move to - we're already at the last possible record.
            If z >= 0 AndAlso z < EmployeeLoader.EmployeePoolArray.Length - 1 Then

                newz = EmployeeLoader.EmployeePoolArray.Length - 1
                If Mode <> DATA_FORM_MODE.ADD_MODE AndAlso _IsDirty Then
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                        Case MsgBoxResult.Yes
                            SaveData(Nothing)
                            If Not _IsSaved Then
                            Else 'ok
                                If newz < 0 Then
                                Else
                                    CurrentEmployee = EDFromEmployeePoolArray(newz)
                                End If

                            End If
                        Case MsgBoxResult.Cancel

                            'do nothing and get out.

                        Case Else
                            ResetDirtyFlag()
                            If newz < 0 Then
                            Else
                                CurrentEmployee = EDFromEmployeePoolArray(newz)
                            End If


                    End Select

                Else

                    If newz < 0 Then
                    Else
                        CurrentEmployee = EDFromEmployeePoolArray(newz)
                    End If
                End If
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        Me.Activate()
    End Sub


End Class
