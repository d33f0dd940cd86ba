' Handles editing and save preparation for the qgRetTrans grid, where each grid row keeps a
' D_STRS_TRANS record in its Tag. As the user types, CellLeave rewrites each cell into a standard
' form: codes are zero-filled, amounts are given two decimals, and dates are shortened.
' CurrentCellDirtyStateChanged compares the current cell with the row's record, sets _IsDirty and
' flags edited new rows as "new". When saving, GetSaveData builds a fresh record for each grid row
' from NewDst defaults plus the cell values and copies identity fields from the Tag record. It
' keeps only the rows DPTDirty reports as changed and ValidateData accepts, then stores them in
' _tempSTRSTransData.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS

Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

#Region "Enrich Existing Code"

    ''' <summary>
    ''' Runs as the user leaves a cell and rewrites the edited text into the stored form for that
    ''' column. Text that will not parse becomes an empty string rather than raising an error.
    ''' </summary>
    Private Sub qgRetTrans_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave
        ' If the ReadOnly lookup throws, for example on an index outside the row collection, the
        ' error is swallowed and processing carries on. Only rows explicitly marked read-only
        ' return early.
        Try
            If qgRetTrans.Rows(e.RowIndex).ReadOnly Then Exit Sub
        Catch ex As Exception
        End Try

        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex

        Dim text As String = "" ' empty string

        Dim column As System.Windows.Forms.DataGridViewCell

        Dim value As Double = 0.0
        Dim dateValue As Date = TELTANORDateTimePicker.ZERO_DATE
        Dim intValue As Integer

        ' The row's Tag holds the D_STRS_TRANS record the row was loaded from. Records created by
        ' NewDst carry the Tag "New".
        Dim row As D_STRS_TRANS = CType(qgRetTrans.Rows(rowIndex).Tag, D_STRS_TRANS)
        Dim hasValue As Boolean = RowHasValue(rowIndex)

        Dim IsNew As Boolean = (row.Tag.ToString = "New")
        Dim IsActive As Boolean = (row.DstStatus = "A")

        Dim requiredField As Boolean

        With qgRetTrans
            column = .Rows(rowIndex).Cells(colIndex)

            ' If user tried to put value in and then clear it out, set it to an empty string
            If column.Value Is Nothing Then
                column.Value = String.Empty
                .EndEdit()
                Exit Sub
            End If

            ' A new row that RowHasValue reports as empty treats every column except status as
            ' required. Blank text there is stored as empty, the edit is committed and the method
            ' exits without the per-column normalising.
            If IsNew AndAlso Not hasValue AndAlso colIndex <> .Columns("colStatus").Index Then
                requiredField = True
            End If

            text = column.EditedFormattedValue.ToString.Trim


            If requiredField AndAlso text = String.Empty Then
                column.Value = String.Empty
                .EndEdit()
                Exit Sub
            End If

            Select Case colIndex
                Case .Columns("colStatus").Index
                    ' New rows and rows that are not active leave the status cell as typed. This
                    ' branch exits before SetCellValue and EndEdit. On other rows, blank text
                    ' becomes "A". Text found within "AI" is uppercased, so "i" becomes "I", and
                    ' any other text reverts to "A".
                    If IsNew Or Not IsActive Then Exit Sub
                    If text = String.Empty Then
                        column.Value = "A"
                    ElseIf "AI".Contains(text.ToUpper) Then
                        column.Value = text.ToUpper
                    Else
                        column.Value = "A"
                    End If

                Case .Columns("colMembCode").Index
                    ' The edited text is parsed and fixed to two characters with '0' as the fill.
                    If Not Int32.TryParse(text, intValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(text, 2, "0"c, False)
                    End If

                ' Like the member code, this account code and the pay and contribution codes below
                ' keep two characters with '0' as the fill.
                Case .Columns("colRetAcctCode").Index
                    If Not Int32.TryParse(text, intValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(text, 2, "0"c, False)
                    End If

                ' Amount columns follow one rule. Unparseable text is blanked and zero is shown as
                ' "0". Any other number gets a thousands separator and two decimals, so 1234.5
                ' becomes "1,234.50".
                Case .Columns("colUnits").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colRetBaseSalary").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colRetPayCode").Index
                    If Not Int32.TryParse(text, intValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(text, 2, "0"c, False)
                    End If

                Case .Columns("colRetGross").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colRetRate").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colRetContCode").Index
                    If Not Int32.TryParse(text, intValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(text, 2, "0"c, False)
                    End If

                Case .Columns("colRetContAmt").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colBoContRate").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                Case .Columns("colBoContAmt").Index
                    If Not Double.TryParse(text, value) Then
                        column.Value = String.Empty
                    ElseIf value = 0.0 Then
                        column.Value = "0"
                    Else
                        column.Value = Format(value, "#,##0.00")
                    End If

                ' Date columns show the current culture's short date. The zero-date placeholder is
                ' shown blank, the same as unparseable text.
                Case .Columns("colServBeganDate").Index
                    If Not Date.TryParse(text, dateValue) Then
                        column.Value = String.Empty
                    ElseIf isZeroDate(dateValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = dateValue.ToShortDateString
                    End If

                Case .Columns("colServEndedDate").Index
                    If Not Date.TryParse(text, dateValue) Then
                        column.Value = String.Empty
                    ElseIf isZeroDate(dateValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = dateValue.ToShortDateString
                    End If

                ' The warrant number is the only code kept at eight characters with '0' as the
                ' fill, matching the length GetSaveData writes back.
                Case .Columns("colWrNo").Index
                    If Not Int32.TryParse(text, intValue) Then
                        column.Value = String.Empty
                    Else
                        column.Value = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(text, 8, "0"c, False)
                    End If

            End Select

            ' SetCellValue on the grid stores the normalised value before EndEdit commits it. Text
            ' the user typed is therefore never committed unformatted.
            .SetCellValue(colIndex, rowIndex, column.Value)
            .EndEdit()

        End With

    End Sub

    ''' <summary>
    ''' Decides whether the current cell really differs from the value stored on the row's
    ''' D_STRS_TRANS record. If it does, the form-wide _IsDirty flag is set.
    ''' </summary>
    Private Sub qgRetTrans_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged
        ' something has changed so mark as dirty (after date has been verified)

        Dim column As System.Windows.Forms.DataGridViewCell
        Dim colIndex As Integer
        Dim originalValue As Double
        Dim changedValue As Double
        Dim isvaluefield As Boolean
        Dim originalDateValue As Date
        Dim changedDateValue As Date
        Dim isDatefield As Boolean
        Dim originalText As String
        Dim rowIndex As Integer
        Dim cellText As String
        Dim transRow As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS

        With qgRetTrans
            ' A cell with no value at all is neither compared nor marked dirty.
            If .CurrentCell.Value Is Nothing Then Exit Sub
            column = .CurrentCell
            rowIndex = .CurrentCell.RowIndex
            colIndex = .CurrentCell.ColumnIndex

            transRow = CType(.Rows(rowIndex).Tag, D_STRS_TRANS)

            cellText = .CurrentCell.Value.ToString
            originalText = ""


            ' Chooses which record field to compare against and how to compare it. Amount columns
            ' compare as numbers, the two service dates compare as dates, and everything else
            ' compares as trimmed text.
            Select Case colIndex

                Case .Columns("colStatus").Index
                    originalText = transRow.DstStatus.ToString

                Case .Columns("colMembCode").Index
                    originalText = transRow.DstMembCode

                Case .Columns("colRetAcctCode").Index
                    originalText = transRow.DstRetAcctCode

                Case .Columns("colUnits").Index
                    originalText = transRow.DstUnits.ToString
                    isvaluefield = True

                Case .Columns("colRetBaseSalary").Index
                    originalText = transRow.DstRetBaseSalary.ToString
                    isvaluefield = True

                Case .Columns("colRetPayCode").Index
                    originalText = transRow.DstRetPayCode.ToString

                Case .Columns("colRetGross").Index
                    originalText = transRow.DstRetGross.ToString
                    isvaluefield = True

                Case .Columns("colRetRate").Index
                    originalText = transRow.DstRetRate.ToString
                    isvaluefield = True

                Case .Columns("colRetContCode").Index
                    originalText = transRow.DstRetContCode.ToString

                Case .Columns("colRetContAmt").Index
                    originalText = transRow.DstRetContAmt.ToString
                    isvaluefield = True

                Case .Columns("colBoContRate").Index
                    originalText = transRow.DstBoContRate.ToString
                    isvaluefield = True

                Case .Columns("colBoContAmt").Index
                    originalText = transRow.DstBoContAmt.ToString
                    isvaluefield = True

                Case .Columns("colServBeganDate").Index
                    originalDateValue = transRow.DstServBeganDate
                    isDatefield = True

                Case .Columns("colServEndedDate").Index
                    originalDateValue = transRow.DstServEndedDate
                    isDatefield = True

                Case .Columns("colWrNo").Index
                    originalText = transRow.DstWrNo.ToString

            End Select

            ' The numeric comparison lets formatting differences pass unnoticed. For example, a
            ' record value of 1234.5 and cell text "1,234.50" both parse to 1234.5, so the row is
            ' not marked dirty. Cell text that does not parse changes nothing here.
            If isvaluefield Then
                If Double.TryParse(cellText, changedValue) Then
                    ' If the record's own value cannot be parsed back, any parseable cell value
                    ' counts as a change.
                    If Double.TryParse(originalText, originalValue) Then
                        If originalValue <> changedValue Then
                            ' On a row created by NewDst, the first real change sets the status to
                            ' "new" in both the record and the status cell. GetSaveData later
                            ' turns that marker into "A".
                            If transRow.Tag.ToString = "New" Then
                                transRow.DstStatus = "new"
                                .Rows(rowIndex).Cells("colStatus").Value = "new"
                            End If

                            _IsDirty = True
                        End If
                    Else
                        _IsDirty = True
                    End If
                End If
            ElseIf isDatefield Then
                ' Cell text that is not a valid date, such as the blank CellLeave leaves for a
                ' zero date, always marks the form dirty.
                If Date.TryParse(cellText, changedDateValue) Then
                    If originalDateValue <> changedDateValue Then
                        If transRow.Tag.ToString = "New" Then
                            transRow.DstStatus = "new"
                            .Rows(rowIndex).Cells("colStatus").Value = "new"
                        End If

                        _IsDirty = True
                    End If
                Else
                    _IsDirty = True
                End If
            Else
                ' Codes and status compare as trimmed text, so padding spaces alone never count as
                ' a change.
                If Trim(originalText) <> Trim(cellText) Then
                    If transRow.Tag.ToString = "New" Then
                        transRow.DstStatus = "new"
                        .Rows(rowIndex).Cells("colStatus").Value = "new"
                    End If
                    _IsDirty = True
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Builds the set of records to save from the grid. It returns True only when at least one
    ''' changed, valid row was collected into _tempSTRSTransData. On the first missing date or
    ''' failed validation, it reports the problem, selects the offending cell and returns False.
    ''' </summary>
    Private Function GetSaveData() As Boolean

        If qgRetTrans.Rows.Count = 0 Then
            Return False
        End If

        Dim column As System.Windows.Forms.DataGridViewCell = Nothing
        Dim value As Double
        Dim row, originalRow As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        Dim dateValue As Date
        Dim columnHeader As String = ""
        Dim msg As String = ""
        Dim errColumnHeader As String = ""
        Dim rowsToAdd(0) As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        Dim rowAddIndex As Integer
        Dim rowIndex As Integer = -1
        Dim nullCell As String = ""

        ' The shared buffer is reset first, so a False return never leaves records from an earlier
        ' call behind.
        ReDim _tempSTRSTransData(0)

        With qgRetTrans
            ' Committing the edit and then moving to the status column raises CellLeave on the
            ' cell being edited. This normalises its text before the cells are read, and any
            ' failure in the move is ignored.
            .EndEdit()
            If .CurrentCell IsNot Nothing Then
                Try
                    If .CurrentCell.ColumnIndex <> .Columns("colStatus").Index Then .CurrentCell = .Rows(.CurrentCell.RowIndex).Cells("colStatus")
                Catch ex As Exception
                End Try
            End If


            ' Empty cells are set to an empty string so that the many Value.ToString calls below
            ' do not fail on Nothing.
            For Each row2 As DataGridViewRow In .Rows
                For Each column In row2.Cells
                    If column.Value Is Nothing Then
                        nullCell = column.OwningColumn.Name
                        column.Value = String.Empty
                    End If
                Next

                rowIndex = row2.Index

                ' The Tag record is the row as loaded. Its identity fields are copied into the new
                ' record, and DPTDirty compares against it.
                originalRow = CType(row2.Tag, D_STRS_TRANS)

                ' drop out if we are deleting an existing row
                If originalRow.DstStatus = "I" Then Continue For

                ' Rows that RowHasValue reports as blank produce no record.
                If Not RowHasValue(row2.Index) Then Continue For

                ' Starting from NewDst gives every field a default. The Tag "temp" separates these
                ' save candidates from grid rows created as "New".
                row = NewDst()
                row.Tag = "temp"

                ' A non-numeric sequence number leaves the value NewDst supplied from GetNewSeqNo.
                Dim seqNo As Integer = 0
                column = row2.Cells("colSeqNo")
                If Not Int32.TryParse(column.Value.ToString, seqNo) Then
                    ' keep row seq No
                Else
                    row.DstSeqNo = seqNo
                End If
                ' The lowercase "new" marker from editing is saved as active. Any other status is
                ' stored uppercased.
                If CType(row2.Cells("colStatus").Value.ToString, String) = "new" Then
                    row.DstStatus = "A"
                Else
                    row.DstStatus = row2.Cells("colStatus").Value.ToString.ToUpper
                End If

                ' Reaching here with "I" means the record was not inactive but the grid now says
                ' it is. FillDstFromOrig copies the original fields, and the row jumps straight to
                ' being added, skipping parsing, the dirty check and validation.
                If row.DstStatus = "I" Then
                    FillDstFromOrig(originalRow, row, True)
                    GoTo SkipValidation
                End If

                row.DstMembCode = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(row2.Cells("colMembCode").Value.ToString.Trim, 2, "0"c, False)

                row.DstRetAcctCode = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(row2.Cells("colRetAcctCode").Value.ToString.Trim, 2, "0"c, False)

                ' For each amount, unparseable text leaves the field at the value NewDst gave it
                ' instead of failing the save.
                value = 0.0
                column = row2.Cells("colUnits")
                If Double.TryParse(column.Value.ToString, value) Then row.DstUnits = value

                value = 0.0
                column = row2.Cells("colRetBaseSalary")
                If Double.TryParse(column.Value.ToString, value) Then row.DstRetBaseSalary = value

                row.DstRetPayCode = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(row2.Cells("colRetPayCode").Value.ToString.Trim, 2, "0"c, False)

                value = 0.0
                column = row2.Cells("colRetGross")
                If Double.TryParse(column.Value.ToString, value) Then row.DstRetGross = value

                value = 0.0
                column = row2.Cells("colRetRate")
                If Double.TryParse(column.Value.ToString, value) Then row.DstRetRate = value

                row.DstRetContCode = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(row2.Cells("colRetContCode").Value.ToString.Trim, 2, "0"c, False)

                value = 0.0
                column = row2.Cells("colRetContAmt")
                If Double.TryParse(column.Value.ToString, value) Then row.DstRetContAmt = value

                value = 0.0
                column = row2.Cells("colBoContRate")
                If Double.TryParse(column.Value.ToString, value) Then row.DstBoContRate = value

                value = 0.0
                column = row2.Cells("colBoContAmt")
                If Double.TryParse(column.Value.ToString, value) Then row.DstBoContAmt = value

                ' Both service dates are required for any row that has values. A blank or
                ' unparseable date stops the whole save with "<column header> date needed", and
                ' that cell is selected.
                dateValue = TELTANORDateTimePicker.ZERO_DATE
                column = row2.Cells("colServBeganDate")
                If Not Date.TryParse(column.Value.ToString, dateValue) Then
                    msg = column.OwningColumn.HeaderText & " date needed"
                    GoTo ErrExit
                Else
                    row.DstServBeganDate = dateValue
                End If

                dateValue = TELTANORDateTimePicker.ZERO_DATE
                column = row2.Cells("colServEndedDate")
                If Not Date.TryParse(column.Value.ToString, dateValue) Then
                    msg = column.OwningColumn.HeaderText & " date needed"
                    GoTo ErrExit
                Else
                    row.DstServEndedDate = dateValue
                End If

                ' A numeric warrant number is zero-filled to eight characters. If the typed value
                ' was shorter, the padded form is also written back to the grid so the user sees
                ' what will be saved.
                If row2.Cells("colWrNo").Value IsNot Nothing Then
                    If IsNumeric(Trim(row2.Cells("colWrNo").Value.ToString)) Then
                        row.DstWrNo = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(row2.Cells("colWrNo").Value.ToString), 8, "0"c, False)
                        If Trim(row2.Cells("colWrNo").Value.ToString).Length < 8 Then
                            row2.Cells("colWrNo").Value = row.DstWrNo
                        End If
                    End If
                End If

                ' Audit fields are cleared on every candidate record.
                row.DstAuditId = String.Empty
                row.DstAuditDate = TELTANORDateTimePicker.ZERO_DATE
                row.DstAuditTime = 0

                ' unchanged variables
                row.DstDiNo = _CurrentEmployee.District
                ' set to current month and year
                row.DstRepMonth = MonthID()
                ' Only the last two characters of the year box are kept, so a four-digit year
                ' contributes its final two digits.
                row.DstRepYear = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Strings.Right(qtxtYear.Text.Trim, 2), 2, "0"c, False)
                ' Identity fields come from the original record, so DPTDirty never reports these
                ' as changed.
                row.DstSsn = originalRow.DstSsn
                row.DstSsn0 = originalRow.DstSsn0
                row.DstSsn02 = originalRow.DstSsn02
                row.DstSsn2 = originalRow.DstSsn2
                row.DstCcClassCode = originalRow.DstCcClassCode
                row.DstCcBaseHours = originalRow.DstCcBaseHours

                ' A row identical to its loaded record in every compared field is not saved.
                If Not DPTDirty(row, originalRow) Then
                    Continue For
                End If

                ' validate data
                If Not ValidateData(row, errColumnHeader, columnHeader) Then
                    ' ValidateData has returned the message in errColumnHeader and a column name
                    ' in columnHeader. If ColumnIndex cannot find that column, the status cell is
                    ' selected instead.
                    Dim colIndex As Integer = ColumnIndex(columnHeader)

                    If colIndex >= 0 Then
                        column = .Rows(rowIndex).Cells(colIndex)
                    Else
                        column = .Rows(rowIndex).Cells("colStatus")
                    End If

                    msg = errColumnHeader

                    GoTo ErrExit
                End If
SkipValidation:
                ' The array grows one slot at a time, and slot 0 exists from the start. When a
                ' third row arrives, for example, the length is 2 and rowAddIndex is 2, so it is
                ' resized to hold index 2.
                If rowsToAdd.Length <= rowAddIndex Then ReDim Preserve rowsToAdd(rowAddIndex)
                rowsToAdd(rowAddIndex) = row
                rowAddIndex += 1
            Next
        End With

        If rowsToAdd(0).DstStatus Is Nothing Then
            MessageBox.Show("No changes to save", "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        End If

        ' Only on success does the form-wide buffer receive the collected records.
        _tempSTRSTransData = rowsToAdd

        Return True

ErrExit:

        ' The status line gets the message on one line. The message box instead breaks it after
        ' each sentence that ends with two spaces.
        DisplayStatus(Replace(msg, vbCrLf, " "))

        MessageBox.Show(msg.Replace(".  ", "." & vbCrLf), "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        ' column was pointed at the failing cell before the jump, so the user lands on it after
        ' closing the message.
        qgRetTrans.CurrentCell = column
        Return False

    End Function

    ''' <summary>
    ''' Always returns 0, so records from NewDst start with sequence number 0 unless the grid
    ''' supplies one.
    ''' </summary>
    Private Function GetNewSeqNo() As Integer

        Return 0

    End Function

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Toggling the checkbox updates the _ShowInactive setting and reloads the grid through
    ''' LoadStrsTransFields.
    ''' </summary>
    Private Sub qchkInactive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkInactive.CheckedChanged

        _ShowInactive = qchkInactive.Checked
        LoadStrsTransFields()

    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the operation that caused the grid data error from completing.
    ''' </summary>
    Private Sub qgRetTrans_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The Clear Row button is enabled only for rows whose record was created as "New". Header
    ''' positions and rows without a record disable it.
    ''' </summary>
    Private Sub qgRetTrans_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
        With qgRetTrans
            Dim rowIndex As Integer = e.RowIndex
            If rowIndex < 0 OrElse .Rows(rowIndex).Tag Is Nothing Then
                tsbClearRow.Enabled = False
                Exit Sub
            End If

            Dim row As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS = CType(.Rows(rowIndex).Tag, TELTANORSystem.Databases.RETSYS.D_STRS_TRANS)

            ' if row is new then we can clear it, otherwise it is an existing row
            tsbClearRow.Enabled = (row.Tag.ToString = "New")
        End With
    End Sub

    ''' <summary>
    ''' Each row the user adds is set up by InitNewRow at its grid index.
    ''' </summary>
    Private Sub qgRetTrans_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
        InitNewRow(e.Row.Index)
    End Sub

#End Region

#Region "Functions that return new or existing objects"

    ''' <summary>
    ''' Creates a blank transaction for the current employee. It uses the employee's district and
    ''' SSN, the selected month and year, zero dates, empty codes and the lowercase status "new".
    ''' The Tag "New" is what CellLeave, RowEnter and CurrentCellDirtyStateChanged check to treat a
    ''' row as unsaved.
    ''' </summary>
    Private Function NewDst() As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS

        Dim seqNo As Integer = GetNewSeqNo()

        Dim row As New TELTANORSystem.Databases.RETSYS.D_STRS_TRANS
        row.Tag = "New"
        row.DstSeqNo = seqNo
        row.DstAuditDate = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        row.DstAuditId = String.Empty
        row.DstDiNo = _CurrentEmployee.District
        row.DstMembCode = String.Empty
        row.DstRepMonth = String.Empty
        row.DstRepYear = String.Empty
        row.DstRetAcctCode = String.Empty
        ' set to current month and year
        row.DstRepMonth = MonthID()
        row.DstRepYear = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtxtYear.Text.Trim, 2, "0"c, False)
        row.DstRetContCode = String.Empty
        row.DstRetPayCode = String.Empty
        row.DstServBeganDate = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        row.DstServEndedDate = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        row.DstSsn = _CurrentEmployee.SSN
        row.DstSsn0 = "0"
        row.DstSsn02 = "0"
        row.DstSsn2 = _CurrentEmployee.SSN
        row.DstStatus = "new"
        row.DstWrNo = String.Empty
        row.DstCcClassCode = "00"
        Return row

    End Function

#End Region

#Region "Do not modify this region"

    ''' <summary>
    ''' Returns True as soon as any listed field differs, checking them in order, and False only
    ''' when all of them match. Audit fields, CcClassCode, CcBaseHours and Tag are not compared.
    ''' Because DstDiNo is compared and GetSaveData sets it from the current employee, a loaded
    ''' record from another district always counts as changed.
    ''' </summary>
    Private Function DPTDirty(ByVal dst As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS, ByVal DstOriginal As TELTANORSystem.Databases.RETSYS.D_STRS_TRANS) As Boolean
        If dst.DstBoContRate <> DstOriginal.DstBoContRate Then Return True
        If dst.DstBoContAmt <> DstOriginal.DstBoContAmt Then Return True
        If dst.DstDiNo <> DstOriginal.DstDiNo Then Return True
        If dst.DstMembCode <> DstOriginal.DstMembCode Then Return True
        If dst.DstRetAcctCode <> DstOriginal.DstRetAcctCode Then Return True
        If dst.DstRepMonth <> DstOriginal.DstRepMonth Then Return True
        If dst.DstRepYear <> DstOriginal.DstRepYear Then Return True
        If dst.DstRetBaseSalary <> DstOriginal.DstRetBaseSalary Then Return True
        If dst.DstRetContAmt <> DstOriginal.DstRetContAmt Then Return True
        If dst.DstRetContCode <> DstOriginal.DstRetContCode Then Return True
        If dst.DstRetGross <> DstOriginal.DstRetGross Then Return True
        If dst.DstRetPayCode <> DstOriginal.DstRetPayCode Then Return True
        If dst.DstRetRate <> DstOriginal.DstRetRate Then Return True
        If dst.DstSeqNo <> DstOriginal.DstSeqNo Then Return True
        If dst.DstServBeganDate <> DstOriginal.DstServBeganDate Then Return True
        If dst.DstServEndedDate <> DstOriginal.DstServEndedDate Then Return True
        If dst.DstSsn <> DstOriginal.DstSsn Then Return True
        If dst.DstSsn0 <> DstOriginal.DstSsn0 Then Return True
        If dst.DstSsn02 <> DstOriginal.DstSsn02 Then Return True
        If dst.DstSsn2 <> DstOriginal.DstSsn2 Then Return True
        If dst.DstStatus <> DstOriginal.DstStatus Then Return True
        If dst.DstUnits <> DstOriginal.DstUnits Then Return True
        If dst.DstWrNo <> DstOriginal.DstWrNo Then Return True

        Return False

    End Function

#End Region

End Class
