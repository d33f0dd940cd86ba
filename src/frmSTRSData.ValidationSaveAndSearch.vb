' Validates, saves and searches the transaction rows of the current employee for one reporting
' month and year, and normalizes what users type into the grid and the year box. ValidateData
' checks a single D_STRS_TRANS record. SaveData sends the working array _tempSTRSTransData to
' EntryPoint._STRSData.Update in batches of at most 100 rows, then calls Search to reload. Search
' first confirms the reporting-period control record through ValidateMonthYear, then fetches rows
' and loads them into the grid. The _IsSearching and _IsProcessing flags make SaveData and Search
' return at once while either is set, and _IsDirty and _IsSaved record the outcome of a save.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.RETSYSEnumerations
Imports TELTANORSystem.Databases.RETSYS

Imports TELTANORSystem.GUI.Controls


Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check runs, and each failing check appends its message to MsgOut, so the caller
    ''' receives all the problems at once. FieldName keeps the first failing field so the caller can
    ''' move focus there. The function returns True only when MsgOut is still empty.
    ''' </summary>
    Public Function ValidateData(ByVal dst As D_STRS_TRANS, ByRef MsgOut As String, ByRef FieldName As String) As Boolean
        MsgOut = ""
        FieldName = ""

        ' Status must be "A", "I" or "new". A null or empty status fails through the Else branch,
        ' and a blank string fails through BlankStringValue.
        If Not String.IsNullOrEmpty(dst.DstStatus) Then
            If BlankStringValue(dst.DstStatus) OrElse Not (dst.DstStatus = "A" OrElse dst.DstStatus = "I" OrElse dst.DstStatus = "new") Then
                MsgOut &= "Status must be A or I.  "
                FieldName = "DstStatus"
            End If
        Else
            MsgOut &= "Status must be A or I.  "
            FieldName = "DstStatus"
        End If


        ' The code fields only need to pass IsNumeric here; the grid's CellEndEdit already pads
        ' them to two digits.
        If Not IsNumeric(dst.DstRetAcctCode) Then
            MsgOut &= "Account code is required.  "
            If FieldName = "" Then FieldName = "DstRetAcctCode"
        End If


        If Not IsNumeric(dst.DstMembCode) Then
            MsgOut &= "Member code is required.  "
            If FieldName = "" Then FieldName = "DstMembCode"
        End If


        If dst.DstUnits < 0 Then
            MsgOut &= "Number of units cannot be negative.  "
            If FieldName = "" Then FieldName = "DstUnits"
        End If

        If Not IsNumeric(dst.DstRetPayCode) Then
            MsgOut &= "Pay code is required.  "
            If FieldName = "" Then FieldName = "DstRetPayCode"
        End If


        Dim PreBO As Double
        Dim vcont As Double


        ' Select Case True runs only the first case whose condition is true. Once a pair conflict
        ' is reported, the rate-times-earnings check is skipped, and taxed figures take precedence
        ' over Pre-tax/BO figures.
        Select Case True


            ' When all four contribution figures are zero, no cross-check is needed.
            Case (dst.DstRetContAmt = 0 And dst.DstRetRate = 0 And dst.DstBoContAmt = 0 And dst.DstBoContRate = 0)
                'okay -- one must be zero


            Case (dst.DstRetContAmt <> 0 And dst.DstBoContAmt <> 0)
                ' The record is rejected outright when both amounts are non-zero, before any rate
                ' arithmetic.
                MsgOut &= "Either Taxed Contribution Amount" & vbCrLf & _
                          "OR Pre-tax/BO Contribution Amount can be supplied, but not both.  "
                If FieldName = "" Then FieldName = "DstRetContAmt"


            Case (dst.DstRetRate <> 0 And dst.DstBoContRate <> 0)
                MsgOut &= "Either Taxed Contribution Rate" & vbCrLf & _
                          "OR Pre-tax/BO Contribution Rate can be supplied, but not both.  "
                If FieldName = "" Then FieldName = "DstRetRate"

            ' This case is reached only when the two pairs do not conflict and at least one taxed
            ' figure is non-zero. The expected amount is earnings × rate / 100, rounded to cents
            ' away from zero. For example, 1234.56 × 8.5 / 100 = 104.9376, which rounds to 104.94.
            Case (dst.DstRetContAmt <> 0 Or dst.DstRetRate <> 0)
                vcont = Round(dst.DstRetGross * dst.DstRetRate / 100, 2, MidpointRounding.AwayFromZero)
                If vcont <> dst.DstRetContAmt Then
                    ' A mismatch is only a warning. OK accepts the entered amount, and Cancel
                    ' turns the warning into a validation error. Button2 (Cancel) is the default,
                    ' so pressing Enter rejects the record.
                    If MessageBox.Show("Earnings times the Taxed Contribution Rate (=" & vcont.ToString("N2") & ") " & _
                                       "does not equal the entered Taxed Contribution Amount (" & dst.DstRetContAmt.ToString("N2") & ")." & _
                                       vbCrLf & vbCrLf & _
                                       "If this is intentional, press OK to continue.", _
                                       "Validating Data", _
                                       MessageBoxButtons.OKCancel, _
                                       MessageBoxIcon.Warning, _
                                       MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then

                        MsgOut &= "Earnings times the Taxed Contribution Rate (=" & vcont.ToString("N2") & ") " & _
                                  "does not equal the entered Taxed Contribution Amount (" & dst.DstRetContAmt.ToString("N2") & ")." & _
                                  "  "
                        If FieldName = "" Then FieldName = "DstRetRate"
                    End If
                End If


            ' This is the same rate check applied to the Pre-tax/BO pair. It runs only when both
            ' taxed figures are zero.
            Case (dst.DstBoContAmt <> 0 Or dst.DstBoContRate <> 0)
                PreBO = Round(dst.DstRetGross * dst.DstBoContRate / 100, 2, MidpointRounding.AwayFromZero)
                If PreBO <> dst.DstBoContAmt Then
                    If MessageBox.Show("Earnings times the Pre-tax/BO Contribution Rate (=" & PreBO.ToString("N2") & ") " & _
                                       "does not equal the entered Pre-tax/BO Contribution Amount (" & dst.DstBoContAmt.ToString("N2") & ")." & _
                                       vbCrLf & vbCrLf & _
                                       "If this is intentional, press OK to continue.", _
                                       "Validating Data", _
                                       MessageBoxButtons.OKCancel, _
                                       MessageBoxIcon.Warning, _
                                       MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then

                        MsgOut &= "Earnings times the Pre-tax/BO Contribution Rate (=" & PreBO.ToString("N2") & ") " & _
                                  "does not equal the entered Pre-tax/BO Contribution Amount (" & dst.DstBoContAmt.ToString("N2") & ")." & _
                                  "  "
                        If FieldName = "" Then FieldName = "DstBoContRate"
                    End If
                End If


        End Select


        ' A contribution code is required only when a taxed rate or amount is present.
        If Not IsNumeric(dst.DstRetContCode) Then
            If dst.DstRetContAmt <> 0 OrElse dst.DstRetRate <> 0 Then
                MsgOut &= "Contribution code is required if the Taxed Contribution Rate or Amount is not zero.  "
                If FieldName = "" Then FieldName = "DstRetContCode"
            End If
        End If

        If isZeroDate(dst.DstServBeganDate) Then
            MsgOut &= "Service Period is required.  "
            If FieldName = "" Then FieldName = "DstServBeganDate"
        End If

        If isZeroDate(dst.DstServEndedDate) Then
            MsgOut &= "Service Period is required.  "
            If FieldName = "" Then FieldName = "DstServEndedDate"
        End If

        ' The order comparison is made only when both dates are set, so a missing date produces
        ' only the "required" message.
        If Not (isZeroDate(dst.DstServBeganDate)) AndAlso Not (isZeroDate(dst.DstServEndedDate)) AndAlso dst.DstServEndedDate < dst.DstServBeganDate Then
            MsgOut &= "Service Ended cannot be before Service Began.  "
            If FieldName = "" Then FieldName = "DstServEndedDate"
        End If

        If Not IsNumeric(dst.DstWrNo) Then
            MsgOut &= "Warrant# is required.  "
            If FieldName = "" Then FieldName = "DstWrNo"
        End If

        ' Pay rate must be in [0, 1,000,000). Earnings and both amounts must lie strictly between
        ' -100,000 and 100,000, and both rates in [0, 10).
        If dst.DstRetBaseSalary < 0 OrElse dst.DstRetBaseSalary >= 1000000 Then
            MsgOut &= "Pay Rate out of range.  "
            If FieldName = "" Then FieldName = "DstRetBaseSalary"
        End If

        If dst.DstRetGross <= -100000 OrElse dst.DstRetGross >= 100000 Then
            MsgOut &= "Pay Earnings out of range.  "
            If FieldName = "" Then FieldName = "dstRetGross"
        End If

        If dst.DstRetRate < 0 OrElse dst.DstRetRate >= 10 Then
            MsgOut &= "Contributions Rate out of range.  "
            If FieldName = "" Then FieldName = "DstRetRate"
        End If

        If dst.DstRetContAmt <= -100000 OrElse dst.DstRetContAmt >= 100000 Then
            MsgOut &= "Contributions Amount out of range.  "
            If FieldName = "" Then FieldName = "DstRetContAmt"
        End If

        If dst.DstBoContRate < 0 OrElse dst.DstBoContRate >= 10 Then
            MsgOut &= "Employer Rate out of range.  "
            If FieldName = "" Then FieldName = "DstBoContRate"
        End If

        If dst.DstBoContAmt <= -100000 OrElse dst.DstBoContAmt >= 100000 Then
            MsgOut &= "Paid Amount out of range.  "
            If FieldName = "" Then FieldName = "DstBoContAmt"
        End If


        If MsgOut = "" Then Return True
        Return False
    End Function


    ''' <summary>
    ''' The data argument is not read. GetSaveData must succeed first; the rows it leaves in
    ''' _tempSTRSTransData are what gets sent.
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)
        Dim ok As Boolean
        Dim k As Integer
        If _IsSearching Or _IsProcessing Then Exit Sub
        If Not GetSaveData() Then Exit Sub

        Dim STRSTrans() As D_STRS_TRANS
        Dim parms As STRSTrans.STRSTransUpdateParms
        Dim i, j As Integer

        Try
            parms = New STRSTrans.STRSTransUpdateParms
            ' Arrays of more than 100 rows are sent in chunks. For example, 250 rows go as 100,
            ' 100 and 50. k carries the source position across chunks, and i counts the rows not
            ' yet copied.
            If _tempSTRSTransData.Length > 100 Then
                i = _tempSTRSTransData.Length
                While i > 0
                    If i >= 100 Then
                        ReDim STRSTrans(99)
                        i -= 100
                    Else
                        ' The final chunk is sized to the remainder, so RecCount matches the rows
                        ' actually sent.
                        ReDim STRSTrans(i - 1)
                        i = 0
                    End If
                    For j = 0 To STRSTrans.Length - 1
                        STRSTrans(j) = _tempSTRSTransData(k)
                        k += 1
                    Next j

                    parms.District = _CurrentEmployee.District
                    parms.EmployeeSSN = _CurrentEmployee.SSN
                    parms.ReportingPeriodMonthMM = MonthID()
                    parms.ReportingPeriodYearYYYY = qtxtYear.Text
                    parms.RecCount = STRSTrans.Length
                    ok = EntryPoint._STRSData.Update(EntryPoint._MySocketProxy, parms, STRSTrans)
                    ' A failed chunk stops the loop. This method does not undo chunks already
                    ' sent.
                    If Not ok Then Exit While
                End While
            Else
                parms.District = _CurrentEmployee.District
                parms.EmployeeSSN = _CurrentEmployee.SSN
                parms.ReportingPeriodMonthMM = MonthID()
                parms.ReportingPeriodYearYYYY = qtxtYear.Text
                parms.RecCount = _tempSTRSTransData.Length
                ok = EntryPoint._STRSData.Update(EntryPoint._MySocketProxy, parms, _tempSTRSTransData)
            End If
        Catch ex As System.Exception
            ' Any exception during the update is treated as a failed save, so the status bar shows
            ' "Update Failed".
            ok = False
        End Try


        ' _IsSaved and _IsDirty are updated only after the whole save finishes. The grid is
        ' reloaded only on success.
        _IsSaved = ok

        If ok Then
            _IsDirty = False
            DisplayStatus("Update Succeeded")

            MessageBox.Show("Update Succeeded", _
                            "STRS Transactions Update", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
            ' The reload re-reads the saved rows for the same period, so the grid reflects what
            ' the update wrote.
            Search()

        Else
            DisplayStatus("Update Failed")
        End If

    End Sub


    ''' <summary>
    ''' The caller is stored before Close so that code running during the close can tell who
    ''' requested it.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' The mode panel is updated only when a status-strip manager is attached.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager Is Nothing Then
            Exit Sub
        End If
        _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
    End Sub

    ''' <summary>
    ''' The grid is cleared before the employee data loads. It is then made editable and prepared
    ''' with a fresh row at index 0.
    ''' </summary>
    Public Sub DisplayData()
        Me.qgRetTrans.Rows.Clear()
        GetRetMaster()
        LoadEmpFields()
        qgRetTrans.Editable = True
        InitNewRow(0)
    End Sub

    ''' <summary>
    ''' Errors are ignored so that a missing "EmployeePanel" item never interrupts the form.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Logging and the status-bar update are wrapped in separate Try blocks, so a logging error
    ''' cannot stop the message from being shown.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As System.Exception

        End Try

        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.setStatusMessage(message)
        Catch ex As System.Exception

        End Try

    End Sub


    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    ''' <summary>
    ''' The view is refreshed only when the displayed month matches the updated month and the
    ''' expanded year equals fullyear. The refresh re-runs the month-combo handler, and any error
    ''' from it is ignored.
    ''' </summary>
    Public Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer)
        Try
            ' The month number is taken from the first two characters of the combo text.
            If IsNumeric(qtxtYear.Text) AndAlso IsNumeric(Strings.Left(qcboMonth.Text, 2)) AndAlso CInt(Strings.Left(qcboMonth.Text, 2)) = month Then
                Dim yr As Integer = CInt(qtxtYear.Text)
                ' Only values below 100 or above 1900 are accepted and expanded with getFullYear.
                ' Values from 100 to 1900 are left alone.
                If yr < 100 Or yr > 1900 Then
                    qtxtYear.Text = getFullYear(qtxtYear.Text)
                    If CInt(qtxtYear.Text) = fullyear Then
                        Try
                            qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs)
                        Catch ex As System.Exception

                        End Try
                    End If
                End If
            End If
        Catch ex As System.Exception

        End Try
    End Sub


    ''' <summary>
    ''' Selecting the whole year on entry lets a typed value replace the old one.
    ''' </summary>
    Private Sub qtxtYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Enter
        qtxtYear.SelectAll()
    End Sub

    ''' <summary>
    ''' Control keys, Ctrl/Alt combinations, function keys and navigation keys pass through. Any
    ''' Shift combination is blocked, and any other key passes only if it is a number key.
    ''' </summary>
    Private Sub qtxtYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtxtYear.KeyDown

        If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Enter OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            e.SuppressKeyPress = False
        ElseIf IsFunctionKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf IsNavigationKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf (e.Shift) Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = Not IsNumberKey(e.KeyCode)
        End If

    End Sub

    ''' <summary>
    ''' Enter validates the reporting period, and the key is marked handled so the textbox does not
    ''' process it further.
    ''' </summary>
    Private Sub qtxtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            ValidateMonthYear()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A blank year is allowed. A non-numeric year, or one from 100 to 1900, cancels validation and
    ''' keeps focus in the box. Otherwise the year is expanded and a search runs.
    ''' </summary>
    Private Sub qtxtYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtxtYear.Validating
        If BlankStringValue(qtxtYear.Text) Then
            Exit Sub
        ElseIf Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("Year should be 1, 2 or 4 digits")
            e.Cancel = True
        Else
            Dim yr As Integer = CInt(qtxtYear.Text)
            If yr < 100 Or yr > 1900 Then
                qtxtYear.Text = getFullYear(qtxtYear.Text)
                Search()
            Else
                DisplayStatus("Year out of range")
                e.Cancel = True
            End If
        End If
    End Sub



    Private Sub tsmSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tsmSearch.Click, _
        tsbSearch.Click

        Search()

    End Sub

    ''' <summary>
    ''' If the reporting period cannot be confirmed, the data array is reset to a single empty
    ''' element and the fields are reloaded, which clears the previous results.
    ''' </summary>
    Private Sub Search()
        If _IsSearching Or _IsProcessing Then Exit Sub
        Try
            If Not ValidateMonthYear() Then
                ReDim _STRSTransData(0)
                LoadStrsTransFields()
                Exit Sub
            End If
        Catch ex As System.Exception

        End Try
        Dim searchFailed As Boolean = False
        Try
            DisplayStatus("searching ...")
            StartProgress()
            Dim parms As STRSTrans.STRSTransSearchParms
            parms = New STRSTrans.STRSTransSearchParms
            parms.District = _CurrentEmployee.District
            ' The search passes the employee's SSN in the STRSTransID slot. The status filter is
            ' left empty.
            parms.STRSTransID = _CurrentEmployee.SSN
            parms.ServicePeriodMonthMM = MonthID()
            parms.ServicePeriodYearYYYY = qtxtYear.Text
            parms.Status = ""

            EntryPoint._STRSData.SearchParms = parms
            _STRSTransData = EntryPoint._STRSData.GetSTRSTransRecord(EntryPoint._MySocketProxy)
            LoadStrsTransFields()
        Catch ex As System.Exception
            searchFailed = True
        End Try
        ' Any exception in the search is swallowed, so the progress bar is always closed and the
        ' status shows whether the search failed.
        CloseProgress(True)
        If searchFailed Then
            DisplayStatus("Search Failed")
        Else
            DisplayStatus("")
        End If

    End Sub

    ''' <summary>
    ''' Header captions are set and default widths applied first. An exception here skips the rest
    ''' of the Try block.
    ''' </summary>
    Private Sub SetGridColumnWidths()

        Dim c As DataGridViewColumn
        With qgRetTrans
            Try

                .Columns("colRetContCode").HeaderText = "Contrib" & ControlChars.CrLf & "Code"
                .Columns("colRetContAmt").HeaderText = "Taxed" & ControlChars.CrLf & "Contrib Amt"
                .Columns("colRetRate").HeaderText = "Taxed" & ControlChars.CrLf & "Contrib Rate"
                .Columns("colBoContRate").HeaderText = "Pre-tax/BO" & ControlChars.CrLf & "Contrib Rate"
                .Columns("colBoContAmt").HeaderText = "Pre-tax/BO" & ControlChars.CrLf & "Contrib Amt"
                For Each c In .Columns
                    c.Width = DefaultColumnWidth(c.Name)
                Next
            Catch ex As System.Exception
            End Try
        End With

        ' When saved settings exist, a column takes the saved width at the same index only if that
        ' entry is a positive number. Otherwise the current widths are saved so that later runs
        ' have a baseline.
        If CInt(SettingsSTRSFormColCount) > 0 Then
            'set the column widths from settings
            For i As Integer = 0 To qgRetTrans.Columns.Count - 1
                If i <= SettingsSTRSFormColWidths.Length - 1 AndAlso IsNumeric(SettingsSTRSFormColWidths(i)) AndAlso CInt(SettingsSTRSFormColWidths(i)) > 0 Then
                    qgRetTrans.Columns(i).Width = CInt(SettingsSTRSFormColWidths(i))
                End If
            Next i
        Else
            SaveColumnWidths()
        End If

    End Sub

    ''' <summary>
    ''' A False result puts the form in ADD mode. qlRTStatus stays blank when the control lookup
    ''' fails and shows a message when the record exists but has no status.
    ''' </summary>
    Private Function ValidateMonthYear() As Boolean

        DisplayStatus("Validating reporting period ...")

        If Not GetMTRANSCTL() Then
            Me.Mode = DATA_FORM_MODE.ADD
            qlRTStatus.Text = ""
            DisplayStatus("")
            Return False
        End If

        If _MTransCtlRec.MtcStatus Is Nothing Then
            Me.Mode = DATA_FORM_MODE.ADD
            qlRTStatus.Text = "Reporting Period control not established"
            DisplayStatus("")
            Return False
        End If

        ShowMTRANSCTLStatus()
        DisplayStatus("")
        Return True
    End Function

    ''' <summary>
    ''' The timer disables itself first, so it hides the progress bar at most once per start.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick

        Try
            tmrCloseProgress.Enabled = False
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Exit Sub
            tspProgress.Visible = False
        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Edited values are normalized as soon as an edit ends. Anything unparseable becomes an empty
    ''' string, so ValidateData later reports it as missing.
    ''' </summary>
    Private Sub qgRetTrans_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit

        Dim row As Integer = e.RowIndex
        Dim col As Integer = e.ColumnIndex

        Dim cell As DataGridViewCell = qgRetTrans.Rows(row).Cells(col)

        Select Case cell.OwningColumn.Name
            ' Codes are converted to integers, so "7" becomes 7 and is passed to
            ' GetFixedLengthString with length 2 and fill '0'. Negative codes are cleared.
            Case "colMembCode", "colRetAcctCode", "colRetPayCode", "colRetContCode"
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Dim x As Integer = CInt(cell.Value.ToString)
                    If x < 0 Then
                        cell.Value = ""
                    Else
                        cell.Value = GetFixedLengthString(x.ToString, 2, "0"c, False)
                    End If
                End If

            Case "colStatus"
                ' Status is accepted case-insensitively and stored in upper case. The value "new"
                ' is not accepted here.
                If cell.Value Is Nothing OrElse Not (cell.Value.ToString.ToUpper = "A" OrElse cell.Value.ToString.ToUpper = "I") Then
                    cell.Value = ""
                Else
                    cell.Value = cell.Value.ToString.ToUpper
                End If

            Case "colWrNo"
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Dim x As Integer = CInt(cell.Value.ToString)
                    cell.Value = GetFixedLengthString(x.ToString, 8, "0"c, False)
                End If

            ' Dates are re-written in short date format for the current culture.
            Case "colServBeganDate", "colServEndedDate"
                If cell.Value Is Nothing OrElse Not IsDate(cell.Value.ToString) Then
                    cell.Value = ""
                Else
                    cell.Value = CDate(cell.Value.ToString).ToShortDateString
                End If


            ' Money columns keep their sign. For example, 1234.5 is shown as "1,234.50".
            Case "colRetContAmt", "colRetGross", "colBoContAmt"
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        Dim x As Double
                        If Double.TryParse(cell.Value.ToString, x) Then
                            cell.Value = Format(x, "#,##0.00")
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As System.Exception
                    End Try
                End If


            ' Rates, units and pay rate are shown as "0" when zero or negative. For example, -3
            ' becomes "0" and 2.5 becomes "2.50".
            Case "colRetBaseSalary", "colRetRate", "colUnits", "colBoContRate"
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        Dim x As Double
                        If Double.TryParse(cell.Value.ToString, x) Then
                            If x <= 0 Then
                                cell.Value = "0"
                            Else
                                cell.Value = Format(x, "#,##0.00")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As System.Exception
                    End Try
                End If


        End Select

        ' EndEdit commits the normalized value to the grid.
        qgRetTrans.EndEdit()
    End Sub

    Private Sub qgRetTrans_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgRetTrans.CellFormatting

    End Sub

End Class
