' Supports the PERS transaction grid qgRetTrans and the reporting-period controls on this form: it
' checks rows for entered data, starts new rows, sorts, maps record field names to columns and
' manages column widths. SetupPresetDate picks a reporting period by setting qtxtYear and
' qcboMonth, calling GetMTRANSCTL and then reading _MTransCtlRec. It can step back a month at a
' time until the control status is open or reopened. ShowMTRANSCTLStatus turns that shared record
' into the form Mode and the status label, so it must run after each GetMTRANSCTL call. The
' window-menu handlers pass the current employee to EmployeeLoader.
Option Explicit On
Imports System.ComponentModel

Imports TELTANORSystem.DoDTransactionLog
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.ColumnHdrLib
Imports TELTANORSystem.GUI.Grid
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORInterop

Partial Class frmPERSData
    Inherits System.Windows.Forms.Form

    'member controls

#Region " _MTransCtl "
#End Region

    ''' <summary>
    ''' Checks the data-entry cells of a row one by one and returns True at the first non-blank
    ''' trimmed value, so a row whose cells are all Nothing or whitespace gives False. Row number,
    ''' sequence, audit and sort columns are never checked, so values there alone do not count.
    ''' </summary>
    Private Function RowHasValue(row As Integer) As Boolean
        Dim CELL As DataGridViewCell
        Dim CVAL As String = ""
        With qgRetTrans
            CELL = .Rows(row).Cells("colBoContAmt")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetBaseSalary")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetContAmt")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetGross")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetRate")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colSurvBen")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colUnits")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colBoContCode")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colPersCoverageCode")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetContCode")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colRetPayCode")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colServMonth")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colServYear")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            ' Status is treated differently from the other cells: it counts only when the cell is
            ' editable and holds exactly "I" after trimming, so a read-only status or any other
            ' code does not mark the row as having data.
            CELL = .Rows(row).Cells("colStatus")
            If CELL.ReadOnly = False Then
                If CELL.Value IsNot Nothing Then
                    If CELL.Value.ToString.Trim = "I" Then
                        Return True
                    End If
                End If
            End If

            CELL = .Rows(row).Cells("colWorkSched")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colWrNo")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
            CELL = .Rows(row).Cells("colWrNo2")
            If CELL.Value IsNot Nothing Then
                If CELL.Value.ToString.Trim <> "" Then
                    Return True
                End If
            End If
        End With


        Return False
    End Function

    ''' <summary>
    ''' Builds a fresh record from NewDpt, gives it a new sequence number from GetNewSeqNo, and then
    ''' writes it into the grid row through LoadPersTransField.
    ''' </summary>
    Private Sub InitNewRow(row As Integer)
        Dim dpt As D_PERS_TRANS
        dpt = NewDpt()
        dpt.DptSeqNo = GetNewSeqNo()
        LoadPersTransField(row, dpt, True)
    End Sub

    ''' <summary>
    ''' Row order follows the colSort column in ascending order.
    ''' </summary>
    Private Sub SortGrid()
        With qgRetTrans
            .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
        End With
    End Sub

    ''' <summary>
    ''' Turns a record field name into a grid column index by swapping a leading "dpt" prefix,
    ''' matched case-insensitively, for "col". For example "DptRetGross" becomes "colRetGross". An
    ''' empty name or a name with no matching column gives -1.
    ''' </summary>
    Private Function ColumnIndex(FieldName As String) As Integer
        If FieldName = "" Then
            Return -1
        End If
        If FieldName.ToLower.StartsWith("dpt") Then
            FieldName = "col" & FieldName.Substring(3)
        End If
        If qgRetTrans.Columns(FieldName) Is Nothing Then
            Return -1
        Else
            Return qgRetTrans.Columns(FieldName).Index
        End If
    End Function

    ''' <summary>
    ''' Fills the year and month controls and loads the matching control record. There are three
    ''' starting points: the user's entry, today when no preset date exists, or the stored preset
    ''' date. Only the first two go on to the step-back search below.
    ''' </summary>
    Private Sub SetupPresetDate(Optional StartFromUserEntry As Boolean = False)
        Dim prDate As DateTime = _PERSPresetDate
        Dim yr As Integer = prDate.Year
        Dim mo As Integer = prDate.Month
        Dim dtlimit As DateTime
        Dim dtLastGood As DateTime

        ' Starts one month before the month selected in the combo. With year 2024 and January
        ' selected, Month() gives "01", so mo becomes 0 and rolls over to December 2023.
        If StartFromUserEntry AndAlso IsNumeric(qtxtYear.Text) Then
            yr = CInt(getFullYear(qtxtYear.Text))
            mo = CInt(Month()) - 1
            If mo < 1 Then
                mo = 12
                yr -= 1
            ElseIf mo > 12 Then
                mo = 12
            End If
            qtxtYear.Text = yr.ToString
            qcboMonth.SelectedIndex = mo - 1
            dtLastGood = TELTANORDateTimePicker.ZERO_DATE
            ' As below, at most three months are checked, counting back from the starting month.
            dtlimit = DateSerial(yr, mo - 2, 1)
        ElseIf isZeroDate(_PERSPresetDate) Then
            prDate = Today
            yr = prDate.Year
            mo = prDate.Month
            qtxtYear.Text = yr.ToString
            qcboMonth.SelectedIndex = mo - 1
            dtLastGood = TELTANORDateTimePicker.ZERO_DATE
            dtlimit = prDate
            ' Sets the limit two months before today, so March 2024 gives 1 January 2024 and
            ' February 2024 gives 1 December 2023.
            If prDate.Month >= 3 Then
                dtlimit = DateSerial(prDate.Year, prDate.Month - 2, 1)
            ElseIf prDate.Month = 2 Then
                dtlimit = DateSerial(prDate.Year - 1, 12, 1)
            ElseIf prDate.Month = 1 Then
                dtlimit = DateSerial(prDate.Year - 1, 11, 1)
            End If

        Else
            ' A stored preset date is shown and its status loaded as it is, with no search back
            ' through earlier months.
            qtxtYear.Text = yr.ToString
            qcboMonth.SelectedIndex = mo - 1
            GetMTRANSCTL()
            ShowMTRANSCTLStatus()
            Return
        End If

        'make sure it is not more than the period set in dtlimit
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        ' The loop runs while regressing is on, the current month is not before dtlimit, and the
        ' status is missing or not O or R. It stops at the first open or reopened month, or once
        ' the stepped-back month falls before dtlimit; the control record for that month has
        ' already been loaded by then.
        While _IsRegressing AndAlso DateSerial(yr, mo, 1) >= dtlimit AndAlso
            (_MTransCtlRec.MtcStatus Is Nothing OrElse ("OR".Contains(_MTransCtlRec.MtcStatus) = False))
            '** reduce the presetdate until GetMTransCtlStatus is no longer Closed
            '** don't let it go too far back in time
            '** use last good reporting period date
            If _MTransCtlRec.MtcStatus IsNot Nothing AndAlso isZeroDate(dtLastGood) Then
                '** the last good one was closed.  Save it here as the default next month
                dtLastGood = DateSerial(yr, mo, 1)
            End If

            If mo > 1 Then
                mo -= 1
            Else
                mo = 12
                yr -= 1
            End If
            qtxtYear.Text = yr.ToString
            qcboMonth.SelectedIndex = mo - 1
            ' Lets the UI repaint the changed year and month and handle pending events before the
            ' next lookup.
            Application.DoEvents()
            ' Checked again because event handlers run inside DoEvents can change _IsRegressing
            ' before the next lookup.
            If _IsRegressing Then
                GetMTRANSCTL()
                ShowMTRANSCTLStatus()
            End If

        End While

        ' Any status other than missing, C, O or R matches no case here, and nothing more is done
        ' for it.
        Select Case _MTransCtlRec.MtcStatus
            Case Nothing, "C"
                'no control setup or closed. If regressing, then you are trying to find an open one
                'didn't find any, so go to last closed
                If _IsRegressing Then
                    ' The fallback goes to today's month when no month in the searched range had a
                    ' control record. Otherwise it goes to dtLastGood, and the status is then
                    ' reloaded for whichever month was chosen.
                    If isZeroDate(dtLastGood) Then
                        '** never found even an open one, so we regressed back to the limit
                        yr = Today.Year
                        mo = Today.Month
                        qtxtYear.Text = yr.ToString
                        qcboMonth.SelectedIndex = mo - 1
                    Else
                        '** show the earliest month that was found closed
                        yr = dtLastGood.Year
                        mo = dtLastGood.Month
                        qtxtYear.Text = yr.ToString
                        qcboMonth.SelectedIndex = mo - 1
                    End If
                    Application.DoEvents()
                    GetMTRANSCTL()
                    ShowMTRANSCTLStatus()
                End If
            Case "O", "R"
                ShowMTRANSCTLStatus()
                ' Storing the first of the found month makes later calls take the stored-preset
                ' branch rather than search again.
                _PERSPresetDate = DateSerial(yr, mo, 1)
        End Select



    End Sub

    ''' <summary>
    ''' A missing or closed period puts the form in add mode, and an open or reopened period puts it
    ''' in edit mode. Any other status code leaves Mode and the label unchanged.
    ''' </summary>
    Private Sub ShowMTRANSCTLStatus()
        With _MTransCtlRec
            Select Case .MtcStatus
                Case Nothing
                    Mode = DATA_FORM_MODE.fAdd
                    qlRTStatus.Text = "Reporting Period control not established"
                Case "C"
                    Mode = DATA_FORM_MODE.fAdd
                    qlRTStatus.Text = "Closed"
                Case "O"
                    Mode = DATA_FORM_MODE.fEdit
                    qlRTStatus.Text = "Open"
                Case "R"
                    Mode = DATA_FORM_MODE.fEdit
                    qlRTStatus.Text = "Reopened"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Gives the 1-based month from the combo index, passed to GetFixedLengthString with width 2
    ''' and fill character "0". For example index 2 gives month 3.
    ''' </summary>
    Private Function Month() As String
        Return GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function

    ''' <summary>
    ''' Does nothing when the status-strip manager, its progress panel or tspProgress is missing.
    ''' Any exception is ignored, so a progress failure never stops the caller.
    ''' </summary>
    Private Sub StartProgress()
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Return
            ' The bar is set to Blocks with value 0 before it is switched to Marquee, so it starts
            ' from an empty bar.
            tspProgress.Style = ProgressBarStyle.Blocks
            tspProgress.Value = 0
            tspProgress.Style = ProgressBarStyle.Marquee
            tspProgress.Visible = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stops the marquee and, when Peg is True, fills the bar to 100 before enabling
    ''' tmrCloseProgress. If an exception occurs, the timer is disabled instead.
    ''' </summary>
    Private Sub CloseProgress(Optional Peg As Boolean = True)
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Return
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100

            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' The result comes from Employee.ToStructure applied to pool entry IDX. An index outside the
    ''' pool makes the array access throw.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
        Dim E As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District,
                              EmployeeLoader.EmployeePoolArray(IDX).SSN)
        EDFromEmployeePoolArray = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function


    ''' <summary>
    ''' A blank year is accepted without further checks, and a non-numeric year cancels validation
    ''' so focus stays in the box.
    ''' </summary>
    Private Sub qtxtYear_Validating(sender As Object, e As CancelEventArgs) Handles qtxtYear.Validating
        Dim Yr As Integer

        If CoreRoutines.BlankStringValue(qtxtYear.Text) Then Return
        If Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("Year should be 1, 2 or 4 digits")
            e.Cancel = True
            Return
        End If

        Yr = CInt(qtxtYear.Text)
        ' Values below 100 or above 1900 are accepted and passed through getFullYear, so "24" and
        ' "2024" both pass, while 100 to 1900, including 1900 itself, are rejected. An accepted
        ' year reloads the period status and runs Search.
        If (Yr < 100) Or (Yr > 1900) Then
            qtxtYear.Text = CoreRoutines.getFullYear(qtxtYear.Text)
            GetMTRANSCTL()
            ShowMTRANSCTLStatus()
            Search()
        Else
            DisplayStatus("Year out of range")
            e.Cancel = True
        End If

    End Sub


    Private Sub btnSSN_Click(sender As System.Object, e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles the SSN caption's visibility and keeps the button text in step with it.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If

    End Sub

    ''' <summary>
    ''' Saves the column count and one width string per column, in column index order. The array is
    ''' resized to match, so zero columns give an empty array.
    ''' </summary>
    Private Sub SaveColumnWidths()
        SettingsPERSFormColCount = qgRetTrans.Columns.Count.ToString
        ReDim SettingsPERSFormColWidths(qgRetTrans.Columns.Count - 1)

        For i As Integer = 0 To qgRetTrans.Columns.Count - 1
            SettingsPERSFormColWidths(i) = qgRetTrans.Columns(i).Width.ToString
        Next

    End Sub

    ''' <summary>
    ''' Copies each listed field from dptOrig into dpt. The status is copied only when SkipStatus is
    ''' False; with the default True, dpt keeps its own status. dpt is ByRef, so the changes reach
    ''' the caller's variable.
    ''' </summary>
    Private Sub FillDptFromOrig(ByRef dptOrig As D_PERS_TRANS, ByRef dpt As D_PERS_TRANS, Optional SkipStatus As Boolean = True)
        dpt.DptAuditDate = dptOrig.DptAuditDate
        dpt.DptAuditId = dptOrig.DptAuditId
        dpt.DptAuditTime = dptOrig.DptAuditTime
        dpt.DptBoContAmt = dptOrig.DptBoContAmt
        dpt.DptBoContCode = dptOrig.DptBoContCode
        dpt.DptDiNo = dptOrig.DptDiNo
        dpt.DptPersCoverageCode = dptOrig.DptPersCoverageCode
        dpt.DptRepMonth = dptOrig.DptRepMonth
        dpt.DptRepYear = dptOrig.DptRepYear
        dpt.DptRetBaseSalary = dptOrig.DptRetBaseSalary
        dpt.DptRetContAmt = dptOrig.DptRetContAmt
        dpt.DptRetContCode = dptOrig.DptRetContCode
        dpt.DptRetGross = dptOrig.DptRetGross
        dpt.DptRetPayCode = dptOrig.DptRetPayCode
        dpt.DptRetRate = dptOrig.DptRetRate
        dpt.DptSeqNo = dptOrig.DptSeqNo
        dpt.DptServMonth = dptOrig.DptServMonth
        dpt.DptServYear = dptOrig.DptServYear
        dpt.DptSsn = dptOrig.DptSsn
        dpt.DptSsn0 = dptOrig.DptSsn0
        dpt.DptSsn02 = dptOrig.DptSsn02
        dpt.DptSsn2 = dptOrig.DptSsn2
        If Not SkipStatus Then
            dpt.DptStatus = dptOrig.DptStatus
        End If
        dpt.DptSurvBen = dptOrig.DptSurvBen
        dpt.DptUnits = dptOrig.DptUnits
        dpt.DptWorkSched = dptOrig.DptWorkSched
        dpt.DptWrNo = dptOrig.DptWrNo
        dpt.DptWrNo2 = dptOrig.DptWrNo2

    End Sub


    Private Sub frmPERSData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '*** make sure the formloader knows this one is going away
        _IsLoaded = False
    End Sub

    ''' <summary>
    ''' Falls back to _DEFAULTDESC when the form has no link node; otherwise returns the node's
    ''' description trimmed.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function

    Private Sub _MTransCtl_DisplayStatusMessage(msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Both the menu item and the toolbar button use this handler to ask _MTransCtl to cancel
    ''' record retrieval.
    ''' </summary>
    Private Sub tsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsmStopSearching.Click, tsbStopSearching.Click
        ToggleCancelButton(False)
        _MTransCtl.CancelGetRecords()
    End Sub

    Private Sub ToggleCancelButton(OnOff As Boolean)
    End Sub

    ''' <summary>
    ''' Each window-menu handler converts CurrentEmployee with Employee.FromStructure and passes it
    ''' to the matching EmployeeLoader routine for this employee or for the others.
    ''' </summary>
    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(sender As Object, e As EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(sender As Object, e As EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(sender As Object, e As EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Resets every column to its width from DefaultColumnWidth. Any exception is ignored, so a
    ''' failure part-way through leaves the earlier columns already resized.
    ''' </summary>
    Private Sub tsbRestoreDefaultColumnWidths_Click(sender As Object, e As EventArgs) Handles tsmRestoreDefaultColumnWidths.Click, tsbRestoreDefaultColumnWidths.Click
        Try
            For Each C As DataGridViewColumn In qgRetTrans.Columns
                C.Width = DefaultColumnWidth(C.Name)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks up the width by lower-cased column name, so "colRetGross" gives 57. An empty, Nothing
    ''' or unlisted name gives the default of 100.
    ''' </summary>
    Private Function DefaultColumnWidth(colname As String) As Integer
        DefaultColumnWidth = 100
        If colname Is Nothing OrElse colname = "" Then Return DefaultColumnWidth
        Select Case colname.ToLower
            Case "colrownumber" : Return 41
            Case "colseqno" : Return 35
            Case "colstatus" : Return 47
            Case "colperscoveragecode" : Return 42
            Case "colunits" : Return 38
            Case "colretbasesalary" : Return 58
            Case "colretpaycode" : Return 36
            Case "colretgross" : Return 57
            Case "colretcontcode" : Return 71
            Case "colretrate" : Return 91
            Case "colretcontamt" : Return 87
            Case "colsurvben" : Return 48
            Case "colbocontcode" : Return 92
            Case "colbocontamt" : Return 88
            Case "colworksched" : Return 55
            Case "colservyear" : Return 34
            Case "colservmonth" : Return 43
            Case "colwrno" : Return 62
            Case "colwrno2" : Return 62
            Case "colauditid" : Return 77
            Case "colauditdate" : Return 68
            Case "colaudittime" : Return 70
            Case "colsort" : Return 32

        End Select
    End Function
End Class
