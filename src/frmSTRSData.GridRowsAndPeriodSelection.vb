' Maintains the transaction grid qgRetTrans and the reporting-period selectors of the STRS data
' form. Each grid row keeps its D_STRS_TRANS record in the row Tag. LoadStrsTransField writes that
' record and InitNewRow uses it for new rows, the clear-row handler reads it back, and RowHasValue
' tells whether a row holds any entered data. The period is picked through the year box, the month
' combo and the period-code combo; changing the month rebuilds the period-code list, which then
' runs Search. SetupPresetDate chooses a starting period from _STRSPresetDate or today and, while
' _IsRegressing is set, steps back through DecrementMonthID until the control record in
' _MTransCtlRec is open or reopened; each GetMTRANSCTL call is followed by ShowMTRANSCTLStatus,
' which turns that status into the form mode and label.
Imports TELTANORSystem.ApplicationSettings
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls

Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as any one listed data cell holds something, so one filled field marks
    ''' the row as used; audit, sort, sequence and row-number cells are never checked. A row loaded
    ''' with zero amounts shows "0" in them and so counts, while zero amounts on a row from
    ''' InitNewRow show as "" and do not.
    ''' </summary>
    Private Function RowHasValue(ByVal row As Integer) As Boolean
        Dim cell As DataGridViewCell
        ' Each name must match a grid column name, because looking up a cell by an unknown column
        ' name throws.
        Dim ColumnNames() As String = New String() {"colStatus", "colMembCode", "colRetAcctCode",
            "colUnits", "colRetBaseSalary", "colRetPayCode",
            "colRetGross", "colRetRate", "colRetContCode", "colRetContAmt",
            "colBoContRate", "colBoContAmt", "colServBeganDate",
            "colServEndedDate", "colWrNo"}
        Dim ColumnValue As String = ""

        With qgRetTrans
            For Each ColumnName As String In ColumnNames
                cell = .Rows(row).Cells(ColumnName)

                If ColumnName = "colStatus" Then
                    ' A status of "I" counts only when the status cell is editable, and
                    ' LoadStrsTransField locks that cell for rows loaded with status "I".
                    If cell.ReadOnly = False AndAlso cell.Value IsNot Nothing Then
                        If cell.Value.ToString.Trim = "I" Then
                            Return True
                        End If
                    End If
                ElseIf ColumnName = "colServBeganDate" OrElse ColumnName = "colServEndedDate" Then
                    ' Date cells count only when they hold a parseable date other than the form's
                    ' zero date, so an empty date entry is treated as no data.
                    If IsDate(cell.Value) AndAlso Not (isZeroDate(CDate(cell.Value))) Then
                        Return True
                    End If
                Else
                    ' Any other cell counts when its trimmed text is non-blank, so "0" or "0.00"
                    ' still counts as a value.
                    If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                        Return True
                    End If
                End If
            Next
        End With

        Return False

    End Function

    ''' <summary>
    ''' Prepares a grid row for a new record: takes a fresh record from NewDst, gives it the next
    ''' sequence number, and loads it with BlankRow set so zero amounts appear as empty cells rather
    ''' than "0".
    ''' </summary>
    Private Sub InitNewRow(ByVal row As Integer)

        Dim dstRec As D_STRS_TRANS

        dstRec = NewDst()

        dstRec.DstSeqNo = GetNewSeqNo()
        LoadStrsTransField(row, dstRec, True)
    End Sub

    ''' <summary>
    ''' Copies one record into grid row row and sets that row's read-only state and visibility. Zero
    ''' amounts become "" when BlankRow is True and "0" otherwise; non-zero amounts use two
    ''' decimals, so 1234.5 shows as "1234.50". Zero dates become "" and other dates use the short
    ''' date format.
    ''' </summary>
    Private Sub LoadStrsTransField(ByVal row As Integer, ByVal dst As D_STRS_TRANS,
            Optional ByVal BlankRow As Boolean = False)

        Dim sortString As String
        Dim ExcHrsDth As String = ""

        With qgRetTrans
            ' The record is kept on the row so later handlers, such as the clear-row command, can
            ' read it back from the grid.
            .Rows(row).Tag = dst

            'Add Row number
            .SetCellValue(.Columns("colRowNumber").Index, row, (row + 1).ToString)

            'Standard fields
            'NOTE SORT COLUMN IS FIXED LENGTH STRING LEFT JUSTIFIED
            sortString = GetFixedLengthString(dst.DstStatus, 1, " "c, True) &
                              GetFixedLengthString(dst.DstSeqNo.ToString, 3, "0"c, False)
            ' The sort key is the status followed by the sequence number padded with zeros to
            ' three characters, so SortGrid groups rows by status and keeps sequence 9 ahead of
            ' sequence 10 within a status.
            .SetCellValue(.Columns("colSort").Index, row, sortString)

            .SetCellValue(.Columns("colSeqNo").Index, row, dst.DstSeqNo.ToString)
            .SetCellValue(.Columns("colStatus").Index, row, dst.DstStatus)
            .SetCellValue(.Columns("colMembCode").Index, row, dst.DstMembCode)
            .SetCellValue(.Columns("colRetAcctCode").Index, row, dst.DstRetAcctCode)

            If dst.DstUnits = 0 Then
                .SetCellValue(.Columns("colUnits").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colUnits").Index, row, Format(dst.DstUnits, "0.00"))
            End If
            If dst.DstRetBaseSalary = 0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dst.DstRetBaseSalary, "0.00"))
            End If

            .SetCellValue(.Columns("colRetPayCode").Index, row, dst.DstRetPayCode)
            If dst.DstRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dst.DstRetGross, "0.00"))
            End If
            If dst.DstRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dst.DstRetRate, "0.00"))
            End If

            .SetCellValue(.Columns("colRetContCode").Index, row, dst.DstRetContCode)
            If dst.DstRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dst.DstRetContAmt, "0.00"))
            End If
            If dst.DstBoContRate = 0 Then
                .SetCellValue(.Columns("colBoContRate").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colBoContRate").Index, row, Format(dst.DstBoContRate, "0.00"))
            End If
            If dst.DstBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dst.DstBoContAmt, "0.00"))
            End If
            If isZeroDate(dst.DstServBeganDate) Then
                .SetCellValue(.Columns("colServBeganDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colServBeganDate").Index, row, dst.DstServBeganDate.ToShortDateString)
            End If
            If isZeroDate(dst.DstServEndedDate) Then
                .SetCellValue(.Columns("colServEndedDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colServEndedDate").Index, row, dst.DstServEndedDate.ToShortDateString)
            End If

            .SetCellValue(.Columns("colWrNo").Index, row, dst.DstWrNo)

            .SetCellValue(.Columns("colAuditId").Index, row, dst.DstAuditId)

            If isZeroDate(dst.DstAuditDate) Then
                .SetCellValue(.Columns("colAuditDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colAuditDate").Index, row, dst.DstAuditDate.ToShortDateString)
            End If
            ExcHrsDth = HPTimeToStr(dst.DstAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, ExcHrsDth)

            '20100402   set these cells to readonly if status is I
            .Rows(row).ReadOnly = (dst.DstStatus = "I")
            '   hide rows if necessary
            Try
                With .Rows(row)
                    ' A row stays visible when its record is tagged "New", when its status is
                    ' anything but "I", or when _ShowInactive is set. If dst.Tag is Nothing,
                    ' ToString throws and the Catch below silently skips the remaining visibility
                    ' and read-only settings for that row.
                    If dst.Tag.ToString = "New" OrElse
                                   dst.DstStatus <> "I" OrElse _ShowInactive Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End With
                ' The status cell is locked when the status is exactly "I" or exactly "new"; the
                ' comparison is case-sensitive.
                .Rows(row).Cells("colStatus").ReadOnly = (dst.DstStatus = "I") Or (dst.DstStatus = "new")

                ' These audit, row-number and sequence cells are locked on every load that gets
                ' this far, so users cannot edit them.
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True
            Catch ex As System.Exception
            End Try

        End With
    End Sub

    '20100326  sort grid
    Private Sub SortGrid()

        With qgRetTrans
            ' Sorts ascending on the colSort key built in LoadStrsTransField, so rows group by
            ' status and then by sequence number.
            .Sort(.Columns("colSort"),
                System.ComponentModel.ListSortDirection.Ascending)
        End With

    End Sub

    ''' <summary>
    ''' Blanks the data cells of the current row for both the menu item and the toolbar button. Rows
    ''' whose record is tagged "Original" are left untouched, and only grid cells are cleared; the
    ''' D_STRS_TRANS stored in the row Tag keeps its values.
    ''' </summary>
    Private Sub tsmClearRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsmClearRow.Click, tsbClearRow.Click
        Dim rowIndex As Integer, dst As D_STRS_TRANS
        Dim begDateColIdx As Integer, endDateColIdx As Integer, ColIdx As Integer
        Dim nullCell As TELTANORNullableCalendarCell

        With qgRetTrans
            ' Commits any pending cell edit so the edited value is in the grid before the row is
            ' inspected and cleared.
            .EndEdit()
            If .CurrentRow Is Nothing Then Exit Sub

            rowIndex = .CurrentRow.Index
            dst = CType(.CurrentRow.Tag, D_STRS_TRANS)

            If dst.Tag.ToString = "Original" Then _
                Exit Sub


            begDateColIdx = ColumnIndex("colServBeganDate")
            endDateColIdx = ColumnIndex("colServEndedDate")
            nullCell = Nothing
            ' The current cell is moved to this row's status column before any other cell of the
            ' row is blanked.
            .CurrentCell = .Rows(rowIndex).Cells("colStatus")

            ' Clears every column whose index lies between colMembCode and colWrNo inclusive, so
            ' the result depends on the grid's column order; any column placed inside that span is
            ' cleared too.
            For ColIdx = .Columns("colMembCode").Index To .Columns("colWrNo").Index
                If ColIdx = begDateColIdx Then
                    ' The two service-date columns hold TELTANORNullableCalendarCell cells and are
                    ' cleared by setting the cell Value to "" rather than through SetCellValue.
                    nullCell = CType(.Rows(rowIndex).Cells(ColIdx), TELTANORNullableCalendarCell)
                    nullCell.Value = ""
                ElseIf ColIdx = endDateColIdx Then
                    nullCell = CType(.Rows(rowIndex).Cells(ColIdx), TELTANORNullableCalendarCell)
                    nullCell.Value = ""
                Else
                    .SetCellValue(ColIdx, rowIndex, "")
                End If
            Next ColIdx

        End With

    End Sub

    ''' <summary>
    ''' Maps a field name to its grid column index, accepting either the column name or the record
    ''' field name. A name beginning with "dst" in any letter case has those three letters replaced
    ''' by "col", so "DstWrNo" becomes "colWrNo"; an empty or unknown name returns -1.
    ''' </summary>
    Private Function ColumnIndex(ByVal FieldName As String) As Integer
        'accept old or new name of field but return the column index

        If FieldName = "" Then Return -1
        If FieldName.ToLower.StartsWith("dst") Then
            FieldName = "col" + FieldName.Substring(3)
        End If

        If qgRetTrans.Columns(FieldName) Is Nothing Then
            Return -1
        Else
            Return qgRetTrans.Columns(FieldName).Index
        End If
    End Function

    ''' <summary>
    ''' Picks the reporting period shown on entry and, when regressing, walks backward to an open or
    ''' reopened period. Month numbers here are fiscal period numbers from the month combo, where 1
    ''' is July and 12 is June, and they are passed to DateSerial as if they were calendar months.
    ''' </summary>
    Private Sub SetupPresetDate(Optional ByVal StartFromUserEntry As Boolean = False)
        Dim ptrDate As Date = _STRSPresetDate
        Dim ptrYear As Integer = ptrDate.Year
        Dim ptrMonth As Integer = ptrDate.Month
        Dim zeroDate As Date
        Dim regressLimit As Date

        ' With StartFromUserEntry, the search starts one period before the one on screen. This
        ' branch needs a numeric year and a successful DecrementMonthID, and it leaves
        ' regressLimit at the default Date, so only DecrementMonthID failing or a cancel stops the
        ' loop below.
        If StartFromUserEntry AndAlso IsNumeric(qtxtYear.Text) AndAlso DecrementMonthID() Then
            'force the search regression
            Integer.TryParse(getFullYear(qtxtYear.Text), ptrYear)
            ' ptrMonth is one less than the month combo's two-digit number after the step back; if
            ' the combo then reads "05", ptrMonth is 4.
            ptrMonth = CInt(Month()) - 1

        ElseIf Not isZeroDate(ptrDate) Then
            ' A saved preset period is restored directly and its control record shown, with no
            ' regression.
            qtxtYear.Text = ptrYear.ToString
            qcboMonth.SelectedIndex = ptrMonth - 1
            '5.10.16 need monthID to be reset as the extraordinary input with the < or >
            'or = requires the monthID
            qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

            Call GetMTRANSCTL()
            Call ShowMTRANSCTLStatus()
            Exit Sub

        Else
            ' Without a preset, today's date is turned into a fiscal period: July to December add
            ' one to the year and subtract six from the month, and January to June add six.
            ' October of year Y becomes period 4 of Y+1, and March of year Y becomes period 9 of
            ' Y.
            ptrDate = Today
            ptrYear = ptrDate.Year
            ptrMonth = ptrDate.Month

            If ptrMonth >= 7 Then
                'july, force to Jan
                ptrYear += 1
                ptrMonth -= 6
            Else
                ptrMonth += 6
            End If

            qtxtYear.Text = ptrYear.ToString
            qcboMonth.SelectedIndex = ptrMonth - 1
            '5.10.16 need monthID to be reset as the extraordinary input with the < or >
            'or = requires the monthID
            qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

            ' zeroDate will record the first period on the walk that has a control record; it
            ' starts at the form's zero date.
            zeroDate = TELTANORDateTimePicker.ZERO_DATE
            'need to have this limit in the past so that closed files will be detected
            regressLimit = ptrDate
            ' regressLimit is two periods before today's period: period 5 gives period 3 of the
            ' same year, period 2 gives period 12 of the previous year, and period 1 gives period
            ' 11 of the previous year. Period 1 arises only from July, so the inner month test
            ' always holds.
            If ptrMonth >= 3 Then
                regressLimit = DateSerial(ptrYear, ptrMonth - 2, 1)
            ElseIf ptrMonth = 2 Then
                regressLimit = DateSerial(ptrYear - 1, 12, 1)
            Else ' ptrMonth = 1 Then
                If ptrDate.Month = 7 Then
                    regressLimit = DateSerial(ptrYear - 1, 11, 1)
                End If
            End If
        End If

        Call GetMTRANSCTL()
        Call ShowMTRANSCTLStatus()

        'If user is regressing and the record is closed, we will loop toward the Oldest in periodid
        'to look for open or reopen that is new enough to use
        While _IsRegressing AndAlso DateSerial(ptrYear, ptrMonth, 1) >= regressLimit AndAlso
                (_MTransCtlRec.MtcStatus Is Nothing OrElse
                 Not "OR".Contains(_MTransCtlRec.MtcStatus))
            ' The loop continues while regressing, while the period is not older than
            ' regressLimit, and while the status is missing or not "O" or "R". The first period
            ' met with any control record is kept in zeroDate as a fallback.
            If _MTransCtlRec.MtcStatus IsNot Nothing AndAlso
                    isZeroDate(zeroDate) Then
                zeroDate = DateSerial(ptrYear, ptrMonth, 1)
            End If
            ' If DecrementMonthID cannot step back, the walk ends with whatever record is loaded.
            If DecrementMonthID() Then
                'need to reload the data to get reporting period to test
                Integer.TryParse(qtxtYear.Text, ptrYear)
                ' The month comes from the month combo, because MonthID is the two-digit
                ' period code, which for a supplement is a value such as 21, not a month.
                Integer.TryParse(Month(), ptrMonth)
                ' Application.DoEvents lets a second click on btnRegressPeriod run and clear
                ' _IsRegressing, which is why the flag is tested again before the next load; the
                ' cleared flag also ends the loop.
                Call Application.DoEvents()
                If _IsRegressing Then
                    Call GetMTRANSCTL()
                    Call ShowMTRANSCTLStatus()
                End If
            Else
                Exit While
            End If
        End While

        ' After the walk, a missing or closed record falls back to a period that can be shown,
        ' while an open or reopened one is kept and saved as the preset. If regression was
        ' cancelled, a missing or closed record is left as loaded, and statuses other than these
        ' four do nothing here.
        Select Case _MTransCtlRec.MtcStatus
            Case Nothing, "C"
                If _IsRegressing Then
                    ' The walk stops on a supplement of an earlier month; the fallback shows the
                    ' base period of its month.
                    qcboMonthID.SelectedIndex = 0
                    ' Setting the period-code combo to index 0 above makes the month handler keep
                    ' index 0, so the base period is chosen. With no control record found on the
                    ' walk, the fallback is today's fiscal period; otherwise it is the first
                    ' period that had one.
                    If isZeroDate(zeroDate) Then
                        ptrYear = Today.Year
                        ptrMonth = Today.Month

                        If ptrMonth >= 7 Then
                            'july, force to Jan
                            ptrYear += 1
                            ptrMonth -= 6
                        Else
                            ptrMonth += 6
                        End If

                        qtxtYear.Text = ptrYear.ToString
                        qcboMonth.SelectedIndex = ptrMonth - 1
                        qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

                    Else
                        ptrYear = zeroDate.Year
                        ptrMonth = zeroDate.Month

                        qtxtYear.Text = ptrYear.ToString
                        qcboMonth.SelectedIndex = ptrMonth - 1
                        qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

                    End If
                    Call Application.DoEvents()
                    Call GetMTRANSCTL()
                    Call ShowMTRANSCTLStatus()
                End If

            Case "O", "R"
                Call ShowMTRANSCTLStatus()
                ' Saving the found period in _STRSPresetDate makes a later SetupPresetDate call
                ' without StartFromUserEntry restore it directly.
                _STRSPresetDate = DateSerial(ptrYear, ptrMonth, 1)
        End Select


    End Sub

    ''' <summary>
    ''' Turns the loaded control status into the form mode: no record or "C" gives search mode, and
    ''' "O" or "R" gives add mode, each with its label text. Any other status leaves the mode and
    ''' label unchanged.
    ''' </summary>
    Private Sub ShowMTRANSCTLStatus()

        Select Case _MTransCtlRec.MtcStatus
            Case Nothing
                Mode = TELTANOREnumerations.DATA_FORM_MODE.SearchMode
                qlRTStatus.Text = "Reporting Period control not established"
            Case "C"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.SearchMode
                qlRTStatus.Text = "Closed"
            Case "O"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode
                qlRTStatus.Text = "Open"
            Case "R"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode
                qlRTStatus.Text = "Reopened"
        End Select

    End Sub

    ''' <summary>
    ''' Toggles regression. A click while the walk is running arrives through Application.DoEvents
    ''' inside SetupPresetDate and only clears _IsRegressing, which stops the walk and skips its
    ''' fallback; otherwise the walk runs to completion within this click, and the flag and caption
    ''' are reset afterwards.
    ''' </summary>
    Private Sub btnRegressPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnRegressPeriod.Click
        If _IsRegressing Then
            _IsRegressing = False
            btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
        Else
            btnRegressPeriod.Text = "Cancel Regression"
            Call DisplayStatus("Searching for an open or reopened reporting period ...")
            ' The flag must be set before SetupPresetDate, since the walk loop and its fallback
            ' both run only while it is True.
            _IsRegressing = True
            Call SetupPresetDate(True)
            _IsRegressing = False
            btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"

        End If
        Call DisplayStatus("")

    End Sub

    Private Sub qcboMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles qcboMonth.KeyDown

        ' Only number keys set the flag; KeyUp and LostFocus clear it.
        If IsNumberKey(e.KeyCode) Then
            _qcboMonth_KeyIsDown = True

        End If

    End Sub
    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles qcboMonth.KeyUp

        ' Every key release runs Search, not only releases of number keys.
        _qcboMonth_KeyIsDown = False

        'Do not search until key is released so we have the exact string
        Call Search()

    End Sub
    Private Sub qcboMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles qcboMonth.LostFocus

        _qcboMonth_KeyIsDown = False

    End Sub
    ''' <summary>
    ''' Rebuilds the period-code list for the chosen month, then reselects the earlier position and
    ''' runs the search through the period-code handler. Supplements add 20, 40, 60 or 80 to the
    ''' month's code, so August's base code is 02 and its Supp #3 is 62; the Supplemental entry uses
    ''' 13 to 17.
    ''' </summary>
    Private Sub qcboMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles qcboMonth.SelectionChangeCommitted

        ' The position is saved before the list is cleared so the same supplement level carries
        ' across months, for example Supp #2 of July becomes Supp #2 of August; no selection
        ' defaults to the base period.
        Dim ptr As Integer = qcboMonthID.SelectedIndex

        If ptr < 0 Then ptr = 0 'default to zero

        Select Case qcboMonth.SelectedIndex
            Case 0 '"01 - July"
                With qcboMonthID
                    .Clear()
                    .Items.Add("01 - July")
                    .Items.Add("21 - July Supp #1")
                    .Items.Add("41 - July Supp #2")
                    .Items.Add("61 - July Supp #3")
                    .Items.Add("81 - July Supp #4")
                End With
            Case 1 '"02 - August"
                With qcboMonthID
                    .Clear()
                    .Items.Add("02 - August")
                    .Items.Add("22 - August Supp #1")
                    .Items.Add("42 - August Supp #2")
                    .Items.Add("62 - August Supp #3")
                    .Items.Add("82 - August Supp #4")
                End With
            Case 2 '"03 - September"
                With qcboMonthID
                    .Clear()
                    .Items.Add("03 - September")
                    .Items.Add("23 - September Supp #1")
                    .Items.Add("43 - September Supp #2")
                    .Items.Add("63 - September Supp #3")
                    .Items.Add("83 - September Supp #4")
                End With
            Case 3 '"04 - October"
                With qcboMonthID
                    .Clear()
                    .Items.Add("04 - October")
                    .Items.Add("24 - October Supp #1")
                    .Items.Add("44 - October Supp #2")
                    .Items.Add("64 - October Supp #3")
                    .Items.Add("84 - October Supp #4")
                End With
            Case 4 '"05 - November"
                With qcboMonthID
                    .Clear()
                    .Items.Add("05 - November")
                    .Items.Add("25 - November Supp #1")
                    .Items.Add("45 - November Supp #2")
                    .Items.Add("65 - November Supp #3")
                    .Items.Add("85 - November Supp #4")
                End With
            Case 5 '"06 - December"
                With qcboMonthID
                    .Clear()
                    .Items.Add("06 - December")
                    .Items.Add("26 - December Supp #1")
                    .Items.Add("46 - December Supp #2")
                    .Items.Add("66 - December Supp #3")
                    .Items.Add("86 - December Supp #4")
                End With
            Case 6 '"07 - January"
                With qcboMonthID
                    .Clear()
                    .Items.Add("07 - January")
                    .Items.Add("27 - January Supp #1")
                    .Items.Add("47 - January Supp #2")
                    .Items.Add("67 - January Supp #3")
                    .Items.Add("87 - January Supp #4")
                End With
            Case 7 '"08 - February"
                With qcboMonthID
                    .Clear()
                    .Items.Add("08 - February")
                    .Items.Add("28 - February Supp #1")
                    .Items.Add("48 - February Supp #2")
                    .Items.Add("68 - February Supp #3")
                    .Items.Add("88 - February Supp #4")
                End With
            Case 8 '"09 - March"
                With qcboMonthID
                    .Clear()
                    .Items.Add("09 - March")
                    .Items.Add("29 - March Supp #1")
                    .Items.Add("49 - March Supp #2")
                    .Items.Add("69 - March Supp #3")
                    .Items.Add("89 - March Supp #4")
                End With
            Case 9 '"10 - April"
                With qcboMonthID
                    .Clear()
                    .Items.Add("10 - April")
                    .Items.Add("30 - April Supp #1")
                    .Items.Add("50 - April Supp #2")
                    .Items.Add("70 - April Supp #3")
                    .Items.Add("90 - April Supp #4")
                End With
            Case 10 '"11 - May"
                With qcboMonthID
                    .Clear()
                    .Items.Add("11 - May")
                    .Items.Add("31 - May Supp #1")
                    .Items.Add("51 - May Supp #2")
                    .Items.Add("71 - May Supp #3")
                    .Items.Add("91 - May Supp #4")
                End With
            Case 11 '"12 - June"
                With qcboMonthID
                    .Clear()
                    .Items.Add("12 - June")
                    .Items.Add("32 - June Supp #1")
                    .Items.Add("52 - June Supp #2")
                    .Items.Add("72 - June Supp #3")
                    .Items.Add("92 - June Supp #4")
                End With
            Case 12 '"Supplemental
                With qcboMonthID
                    .Clear()
                    .Items.Add("13 - Supplemental")
                    .Items.Add("14 - Supplemental Supp #1")
                    .Items.Add("15 - Supplemental Supp #2")
                    .Items.Add("16 - Supplemental Supp #3")
                    .Items.Add("17 - Supplemental Supp #4")
                End With
            ' With no month selected, the period-code list is emptied and no search runs.
            Case Else
                With qcboMonthID
                    .Clear()
                End With
                Return
        End Select

        '20100624 noticed fiscal year miscarried slightly.  this is an attempt to mitigate that.
        qcboMonthID.SelectedIndex = ptr
        qcboMonthID_SelectionChangeCommitted(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Runs Search only when a period code is selected and the year box holds a number, widening a
    ''' short year through getFullYear until it has at least four characters. A non-numeric year on
    ''' any pass ends the handler without searching.
    ''' </summary>
    Private Sub qcboMonthID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles qcboMonthID.SelectionChangeCommitted

        If qcboMonthID.SelectedIndex < 0 Then Return
        Do
            If Not IsNumeric(qtxtYear.Text) Then Return
            If qtxtYear.Text.Length >= 4 Then Exit Do
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        Loop
        Call Search()
    End Sub

    ''' <summary>
    ''' Gives the selected month as a two-digit fiscal period number, such as "01" for the July
    ''' entry at index 0.
    ''' </summary>
    Private Function Month() As String
        Return GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function

    ''' <summary>
    ''' Takes the period code from the first two characters of the period-code text, such as "62"
    ''' from "62 - August Supp #3".
    ''' </summary>
    Private Function MonthID() As String
        Return Mid(qcboMonthID.Text, 1, 2)
    End Function
End Class
