Imports TELTANORSystem.GUI.Controls
Imports System.ComponentModel
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures

Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A row counts as filled when any data cell has non-blank text. The SeqNo, sort and audit
    ''' columns are not checked, so a row holding only those counts as empty.
    ''' </summary>
    Private Function RowHasValue(ByVal row As Integer) As Boolean
        Dim cell As DataGridViewCell
        'Check for values that would indicate the row is not empty.
        Dim cellValue As String = ""

        With qgRetTrans

            cell = .Rows(row).Cells("colBoContAmt")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetBaseSalary")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetContAmt")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetGross")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetRate")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colSurvBen")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colUnits")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colBoContCode")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colPersCoverageCode")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetContCode")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colRetPayCode")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colServMonth")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colServYear")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colStatus")
            ' Status counts only when the cell is editable, and then only the value "I". Other
            ' status text does not mark the row as filled.
            If cell.ReadOnly = False Then 'Only look at Status if it is not a read only column
                If cell.Value IsNot Nothing Then
                    If cell.Value.ToString.Trim = "I" Then Return True
                End If
            End If

            cell = .Rows(row).Cells("colWorkSched")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colWrNo")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If

            cell = .Rows(row).Cells("colWrNo2")
            If cell.Value IsNot Nothing Then
                If cell.Value.ToString.Trim <> "" Then Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' The new record gets its sequence number before its fields are written into the row.
    ''' </summary>
    Private Sub InitNewRow(ByVal row As Integer)
        Dim dptNew As D_PERS_TRANS = NewDpt()

        'Set the SeqNo
        dptNew.DptSeqNo = GetNewSeqNo()

        LoadPersTransField(row, dptNew, True)

    End Sub

    Private Sub SortGrid()
        With qgRetTrans
            .Sort(.Columns("colSort"), ListSortDirection.Ascending)
        End With
    End Sub

    ''' <summary>
    ''' Maps a field name such as "DptRetRate" to its column "colRetRate". Returns -1 for an empty
    ''' name or a field with no column.
    ''' </summary>
    Private Function ColumnIndex(ByVal FieldName As String) As Integer
        'Returns the Column index for the column used to display this field

        If FieldName = "" Then Return -1

        'First make sure it is a Col Name
        If FieldName.ToLower.StartsWith("dpt") Then
            FieldName = "col" & FieldName.Substring(3)
        End If

        'If the column does not exist then return -1
        If qgRetTrans.Columns(FieldName) Is Nothing Then Return -1

        'Return the cellSeqNo
        Return qgRetTrans.Columns(FieldName).Index
    End Function

    Private Sub SetupPresetDate(Optional ByVal StartFromUserEntry As Boolean = False)
        Dim showdate As Date
        Dim firstStatusDate As Date
        Dim searchLimitDate As Date
        Dim curYear As Integer
        Dim curMonth As Integer

        'Assume that MainForm's month control has the preSet date
        showdate = _PERSPresetDate
        curYear = showdate.Year
        curMonth = showdate.Month

        'If StartFromUserEntry is True then decrement the present date by 1
        'month and begin the Opened,Closed, Re-opened search from there
        If StartFromUserEntry AndAlso IsNumeric(qtxtYear.Text) Then
            curYear = CInt(getFullYear(qtxtYear.Text))
            curMonth = CInt(Month()) - 1 'Previous month
            ' Month() returns 01 to 12, so January minus one gives 0, which wraps to December of
            ' the year before.
            If curMonth < 1 Then
                curMonth = 12
                curYear -= 1
            ElseIf curMonth > 12 Then
                curMonth = 12
            End If
            qtxtYear.Text = curYear.ToString
            qcboMonth.SelectedIndex = curMonth - 1
        Else

            ' A preset date stored earlier (see the "O"/"R" case below) is shown as is, with no
            ' search for an open month.
            If Not isZeroDate(showdate) Then
                qtxtYear.Text = curYear.ToString
                qcboMonth.SelectedIndex = curMonth - 1
                GetMTRANSCTL()
                ShowMTRANSCTLStatus()
                Exit Sub
            End If

            'This means our Main form needs a value (It Decrements the presetDate prior to loading this form
            'Start with the Current month/year and search from there . . .
            showdate = Today
            curYear = showdate.Year
            curMonth = showdate.Month
            qtxtYear.Text = curYear.ToString
            qcboMonth.SelectedIndex = curMonth - 1

            'Set the first firstStatusDate to the 1st of the current month. We decrement it
            'Until the first Un-Reported Status ... then we know where
            'We actually have to find the first month with "O" status before we can handle the "R" Status
            firstStatusDate = TELTANORDateTimePicker.ZERO_DATE
            'Get the previous month
            searchLimitDate = showdate
            ' The search reaches back two months from today's month: May gives a limit of March 1,
            ' February gives December 1 and January gives November 1 of the year before.
            If showdate.Month >= 3 Then
                searchLimitDate = DateSerial(showdate.Year, showdate.Month - 2, 1)
            ElseIf showdate.Month = 2 Then
                searchLimitDate = DateSerial(showdate.Year - 1, 12, 1)
            ElseIf showdate.Month = 1 Then
                searchLimitDate = DateSerial(showdate.Year - 1, 11, 1)
            End If
        End If

        'See if this date has been reported
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()

        'Look for next month down that has been reported (as long as we are regressing down and the start date is >= first reported date)
        'Keep trying to find a Reported month. Stop if it has been reported, 
        Do While _IsRegressing AndAlso (DateSerial(curYear, curMonth, 1) >= searchLimitDate) AndAlso (_MTransCtlRec.MtcStatus Is Nothing OrElse _
                                                                                               Not "OR".Contains(_MTransCtlRec.MtcStatus))

            'At this point, firstStatus will either be ZERO_DATE, or the nextmonth down that doesn't have a control record

            If _MTransCtlRec.MtcStatus IsNot Nothing AndAlso isZeroDate(firstStatusDate) Then
                'Note the first time that we find the previous (going in reverse) month with a status.  This will be the date we start with
                firstStatusDate = DateSerial(curYear, curMonth, 1)
            End If

            'Stop searching when we get to previous Date which was reported control record
            'decrement the month 1 position to see if it has been reported
            If curMonth > 1 Then
                curMonth -= 1
            Else
                curMonth = 12
                curYear -= 1
            End If
            qtxtYear.Text = curYear.ToString
            qcboMonth.SelectedIndex = curMonth - 1

            'check for another monthy down the line that has not been yet reported
            System.Windows.Forms.Application.DoEvents()
            'See if this date has been reported
            If _IsRegressing Then
                GetMTRANSCTL()
                ShowMTRANSCTLStatus()
            End If
        Loop

        'Now we are at a status (or one before NO RECORD yet)

        Select Case _MTransCtlRec.MtcStatus
            ' VB string comparison treats Nothing as equal to "", so an empty status also takes
            ' this branch.
            Case Nothing, "C"
                'Lets switch back one month - the Open or Reopen Status of the previous month
                'Set the revised generic date for all other forms if the original date is unreported
                '(So we can restart here if the user comes back)
                If _IsRegressing Then
                    ' A zero firstStatusDate means no month walked past had any status record.
                    If isZeroDate(firstStatusDate) Then
                        'Dev 754
                        'If there is no previous month with a status and there is no
                        'record for the current (Today's) date, they want to see this month
                        'for the start date

                        curYear = Today.Year
                        curMonth = Today.Month
                        qtxtYear.Text = curYear.ToString
                        qcboMonth.SelectedIndex = curMonth - 1
                    Else
                        curYear = firstStatusDate.Year
                        curMonth = firstStatusDate.Month
                        qtxtYear.Text = curYear.ToString
                        qcboMonth.SelectedIndex = curMonth - 1
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    GetMTRANSCTL()
                    ShowMTRANSCTLStatus()
                End If

            Case "O", "R"
                'We found the open or reopen Month (if this is not in the past system, then something needs fixing
                'The entry system chokes if there is no start date Entry point
                ShowMTRANSCTLStatus()
                ' Storing the found month lets the next call take the nonzero-preset path and show
                ' it without searching again.
                _PERSPresetDate = DateSerial(curYear, curMonth, 1)
        End Select

    End Sub

    Private Sub ShowMTRANSCTLStatus()
        'Show the Status of this Grid/This Period and Districts
        Select Case _MTransCtlRec.MtcStatus
            Case Nothing
                Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.cVIEW
                ' The cancel message is shown once. The flag is reset so the next lookup without a
                ' record shows the normal text.
                If _StopSearching_Clicked Then
                    qlRTStatus.Text = "the search was cancelled"
                    _StopSearching_Clicked = False
                Else
                    qlRTStatus.Text = "Reporting Period control not established"
                End If
            Case "C"
                Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.cVIEW
                qlRTStatus.Text = "Closed"
            Case "O"
                Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.cEDIT
                qlRTStatus.Text = "Open"
            Case "R"
                Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.cEDIT
                qlRTStatus.Text = "Reopened"
        End Select
    End Sub

    ''' <summary>
    ''' SelectedIndex 0 to 11 gives "01" to "12", e.g. index 2 gives "03".
    ''' </summary>
    Private Function Month() As String
        Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function

    Private Sub StartProgress()
        ' Value is reset while the style is Blocks, then Marquee animates while the duration is
        ' unknown.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub
    ''' <summary>
    ''' Peg fills the bar to 100 to show completion, and the error path passes False. If anything
    ''' here throws, the bar is hidden at once and the timer stopped.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then
                tspProgress.Value = 100
            End If
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' IDX must be a valid index into EmployeeLoader.EmployeePoolArray.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        'Added to remove Proxy bypass assumption
        Dim emp As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return (Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX)))
    End Function

    Private Sub qtxtYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtxtYear.Validating

        ' A blank year passes validation and triggers no lookup.
        If BlankStringValue(qtxtYear.Text) Then Exit Sub
        If Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("Year should be 1, 2 or 4 digits")
            e.Cancel = True
            Exit Sub
        End If
        Dim tmpYear As Integer = CInt(qtxtYear.Text)
        ' Values below 100 are accepted and expanded by getFullYear, and values above 1900 are
        ' accepted as they are. Values from 100 to 1900 are refused and focus stays in the box.
        ' E.g. "24" is expanded, "2024" passes and "500" is refused.
        If tmpYear < 100 Or tmpYear > 1900 Then
            qtxtYear.Text = CoreRoutines.getFullYear(qtxtYear.Text)
            ' The force flag is on only for this one fetch.
            _ForceMTRANSCtlSearch = True
            GetMTRANSCTL()
            _ForceMTRANSCtlSearch = False
            ShowMTRANSCTLStatus()
            Search()
        Else
            DisplayStatus("Year out of range")
            e.Cancel = True
        End If

    End Sub
    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    ''' <summary>
    ''' The caption and the button text switch together, so the text always names the next action.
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

    Private Sub SaveColumnWidths()
        'Save the locations and widths of all columns in the Grids
        SettingsPERSFormColCount = qgRetTrans.Columns.Count.ToString
        ' Widths are saved by column index, not display order, so they only fit a grid whose
        ' columns are in the same order. The count is saved with them.
        ReDim SettingsPERSFormColWidths(qgRetTrans.Columns.Count - 1)
        For ix As Integer = 0 To qgRetTrans.Columns.Count - 1
            SettingsPERSFormColWidths(ix) = qgRetTrans.Columns(ix).Width.ToString
        Next
    End Sub

    ''' <summary>
    ''' Copies every field from dptOrig to dpt. With the default SkipStatus True, dpt keeps its own
    ''' status. Both are ByRef, so the assignments reach the caller's variable even if D_PERS_TRANS
    ''' is a value type.
    ''' </summary>
    Private Sub FillDptFromOrig(ByRef dptOrig As D_PERS_TRANS, ByRef dpt As D_PERS_TRANS, Optional ByVal SkipStatus As Boolean = True)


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

    Private Sub frmPERSData_Developer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Falls back to _DEFAULTDESC when no link node is set, and trims the node's description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    Private Sub tsbStopSearching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmStopSearching.Click, tsbStopSearching.Click
        ' ShowMTRANSCTLStatus reads this flag to show the cancelled message, and GetMTRANSCTLX
        ' clears it at the start of each lookup.
        _StopSearching_Clicked = True
        ToggleCancelButton(False)
        _MTransCtl.CancelGetRecords()
    End Sub

    Private Sub ToggleCancelButton(ByVal OnOff As Boolean)
    End Sub

    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    Private Sub btnGetAllPeriods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetAllPeriods.Click


        ' The button is disabled during the scan because the DoEvents calls below would otherwise
        ' let a second click start a nested scan.
        btnGetAllPeriods.Enabled = False
        TeltanorGridNET1.Rows.Clear()

        ' The range is fixed at 15 years of 12 months, which makes 180 lookups, one at a time.
        For year As Integer = 1997 To 2011
            For monthNo As Integer = 1 To 12

                'Wait for the system to become idle
                Do Until Not (_IsSearching Or _IsProcessing)
                    System.Windows.Forms.Application.DoEvents()
                Loop

                'Do the search
                GetMTRANSCTLX(year, monthNo)
                Do Until Not (_IsSearching Or _IsProcessing)
                    System.Windows.Forms.Application.DoEvents()
                Loop


                ' The result is read from Requested_MTransCtl after the wait, not from
                ' _MTransCtlRec.
                Dim m As M_TRANS_CTL = _MTransCtl.Requested_MTransCtl


                With m
                    ' Months with no control record get no row, so the row header numbers count
                    ' found periods only.
                    If .MtcStatus Is Nothing Then
                        Continue For
                    End If
                    ' Status, four-digit year and month are joined into one text, e.g. "C", 2005
                    ' and "03" give "C200503".
                    Dim mtcStatusYrMo As String = .MtcStatus & getFullYear(.MtcRepYear) & .MtcRepMonth
                    Dim mtcRepMo As String = .MtcRepMonth
                    Dim mtcRepYr As String = getFullYear(.MtcRepYear)
                    Dim mtcRS As String = .MtcRetSystem
                    Dim MTcStatus As String = .MtcStatus
                    Dim mtcDateOpened As Date = .MtcDateOpened
                    Dim mtcDateClosed As Date = .MtcDateClosed
                    Dim mtcDateReopened As Date = .MtcDateReopened


                    With TeltanorGridNET1
                        .AddRow()
                        Dim row As Integer = .Rows.Count - 1
                        .Rows(row).HeaderCell.Value = (row + 1).ToString
                        .SetCellValue(.Columns("qcolStatusYearMonth").Index, row, mtcStatusYrMo)
                        .SetCellValue(.Columns("qcolmonth").Index, row, mtcRepMo)
                        .SetCellValue(.Columns("qcolYear").Index, row, mtcRepYr)
                        .SetCellValue(.Columns("qcolStatus").Index, row, MTcStatus)
                        ' Zero dates leave their cells blank.
                        If Not isZeroDate(mtcDateOpened) Then .SetCellValue(.Columns("qcolOpened").Index, row, mtcDateOpened.ToShortDateString)
                        If Not isZeroDate(mtcDateClosed) Then .SetCellValue(.Columns("qcolClosed").Index, row, mtcDateClosed.ToShortDateString)
                        If Not isZeroDate(mtcDateReopened) Then .SetCellValue(.Columns("qcolReopened").Index, row, mtcDateReopened.ToShortDateString)
                        .SetCellValue(.Columns("qcolRS").Index, row, mtcRS)
                    End With
                End With
            Next
        Next
        btnGetAllPeriods.Enabled = True


    End Sub
    ''' <summary>
    ''' Returns False without searching while another search or processing is running, and also when
    ''' the lookup throws. True only means the wait finished, and the record may still have no
    ''' status.
    ''' </summary>
    Private Function GetMTRANSCTLX(ByVal yr As Integer, ByVal mo As Integer) As Boolean
        'get The trans control record related (e.g. ER or PERS) for this Month/Year

        _StopSearching_Clicked = False

        _MTransCtlRec = Nothing   'Clear this First so we can tell when the search is complete
        Dim MTransCtlParms As New MTransCtl.MTransCtlSearchParms ' Create a Search Parm Socket Package

        MTransCtlParms.Year = yr.ToString
        ' The month is sent as two digits, e.g. 3 becomes "03".
        MTransCtlParms.Month = Format(mo, "00")

        MTransCtlParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS

        ' This check comes after the parameters are built but before they are assigned, so a busy
        ' call leaves the running search's parameters untouched.
        If _IsSearching Or _IsProcessing Then
            Return False
        End If

        _MTransCtl.SearchParms = MTransCtlParms

        Try
            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd

            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            ToggleCancelButton(True)

            _MTransCtl.GetRecords(EntryPoint._MySocketProxy)

            'Busy wait here so form controls cannot preempt this process
            Do Until Not (_IsSearching Or _IsProcessing)
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            ' Clearing both flags here keeps later lookups from being refused as busy forever.
            _IsSearching = False
            _IsProcessing = False
            ToggleCancelButton(False)
            CloseProgress(False)
            Return False
        End Try
        ToggleCancelButton(False)
        CloseProgress(True)
        Return True
    End Function

    Private Sub TeltanorGridNET1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TeltanorGridNET1.CellClick
        If e.ColumnIndex >= 0 Then

            If e.RowIndex < 0 Then Exit Sub ' Cell might not exist if the row doesn't exist

            Dim mo As String
            Dim mtcYear As String

            'Get Year from cell
            With TeltanorGridNET1
                mtcYear = .GetCellValue(.Columns("qcolYear").Index, e.RowIndex).ToString
                mo = .GetCellValue(.Columns("qcolMonth").Index, e.RowIndex).ToString

                'Display Date on this form only don't send it to MDI Form or

                qtxtYear.Text = mtcYear
                ' Month text such as "03" maps to index 2.
                qcboMonth.SelectedIndex = CInt(mo) - 1

                ' The handler is called directly because setting SelectedIndex in code does not
                ' raise SelectionChangeCommitted.
                qcboMonth_SelectionChangeCommitted(TeltanorGridNET1, New EventArgs)
            End With
        End If
    End Sub

    Private Sub tsbRestoreDefaultColumnWidths_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRestoreDefaultColumnWidths.Click, tsmRestoreDefaultColumnWidths.Click
        Try
            For Each col As DataGridViewColumn In qgRetTrans.Columns
                ' Setting a width below a column's MinimumWidth throws. The Try then stops at that
                ' column, and the remaining columns keep their widths.
                col.Width = DefaultColumnWidth(col.Name)
            Next
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

    Private Function DefaultColumnWidth(ByVal colname As String) As Integer
        Dim ColWidth As Integer = 100

        ' Names are compared in lower case, so "COLSTATUS" and "colStatus" both give 47. Empty,
        ' Nothing and unlisted names such as colSort get 100.
        If colname Is Nothing OrElse colname = "" Then Return ColWidth
        Select Case colname.ToLower
            Case "colSeqNo".ToLower : ColWidth = 35
            Case "colStatus".ToLower : ColWidth = 47
            Case "colPersCoverageCode".ToLower : ColWidth = 42
            Case "colUnits".ToLower : ColWidth = 38
            Case "colRetBaseSalary".ToLower : ColWidth = 58
            Case "colRetPayCode".ToLower : ColWidth = 36
            Case "colRetGross".ToLower : ColWidth = 57
            Case "colRetRate".ToLower : ColWidth = 72
            Case "colRetContCode".ToLower : ColWidth = 71
            Case "colRetContAmt".ToLower : ColWidth = 71
            Case "colSurvBen".ToLower : ColWidth = 48
            Case "colBoContCode".ToLower : ColWidth = 55
            Case "colBoContAmt".ToLower : ColWidth = 62
            Case "colWorkSched".ToLower : ColWidth = 55
            Case "colServYear".ToLower : ColWidth = 34
            Case "colServMonth".ToLower : ColWidth = 43
            Case "colWrNo".ToLower : ColWidth = 62
            Case "colWrNo2".ToLower : ColWidth = 62
            Case "colAuditID".ToLower : ColWidth = 77
            Case "colAuditDate".ToLower : ColWidth = 68
            Case "colAuditTime".ToLower : ColWidth = 70
        End Select

        Return ColWidth
    End Function

End Class
