' Loads a grid of retirement transaction records for one employee, shows and reacts to them, and
' wires the form's toolbar and menu commands. LoadPersTransFields fills the grid from the
' _PERSTransData array by calling LoadPersTransField once per record, and stores each record in
' its row's Tag. The CellEndEdit and CellLeave handlers then normalize what the user types into
' fixed text formats. The CurrentEmployee and Mode properties drive reloading. Changing the
' employee rebuilds the form ID and calls DisplayData and Search, while changing the mode is
' limited by the link node's security flag before the display and save state are refreshed.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports Statements "

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.RETSYS

#End Region

Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region " Form Level Variables "

#Region " Partial Form Declarations "
#End Region

#Region " RetTrans Columns "
#End Region

#End Region


#Region " Retirement Functions "

#Region " Retirement Private Functions "

    ''' <summary>
    ''' Rebuilds the whole grid from _PERSTransData. An empty or blank-status array yields one
    ''' initialized row whose Tag record is copied back into slot 0, so the array is never left
    ''' without an element.
    ''' </summary>
    Private Sub LoadPersTransFields()
        Dim i As Integer
        Dim intRow As Integer
        Dim strTime As String = ""
        Dim dptTemp As D_PERS_TRANS = NewDpt()

        With qgRetTrans

            ' A missing array becomes a one-element array, so the Length and index 0 checks below
            ' cannot fail on Nothing.
            If _PERSTransData Is Nothing Then
                ReDim _PERSTransData(0)
            End If

            ' Clear The Grid
            .Rows.Clear()
            ' _AddingRows is raised only while rows are created and initialized, and it is lowered
            ' before any cell values are written on either path.
            _AddingRows = True

            ' Data exists only when the first record has a non-blank status. For example, three
            ' records add rows 0 to 2, and InitNewRow then receives 3, the index just past them.
            If _PERSTransData.Length > 0 AndAlso Trim(_PERSTransData(0).DptStatus).Length > 0 Then
                intRow = .Rows.Add(_PERSTransData.Length)
                InitNewRow(_PERSTransData.Length)
            Else
                InitNewRow(0)
                ' With no data, the freshly initialized row 0 supplies the record, which keeps the
                ' array and the grid's row Tags in step.
                _PERSTransData(0) = CType(.Rows(0).Tag, D_PERS_TRANS)
                _AddingRows = False
                Exit Sub
            End If

            _AddingRows = False

            ' The loop position i is also the grid row index, so records land in rows 0 to
            ' Length-1 in array order. Each record is marked Original, and a record with a blank
            ' coverage code is shown as a blank row.
            For Each dptTemp In _PERSTransData
                dptTemp.Tag = "Original"
                LoadPersTransField(i, dptTemp, String.IsNullOrEmpty(Trim(dptTemp.DptPersCoverageCode)))
                i += 1
            Next

            ' Sorting happens only after every row is filled, because it relies on the colSort key
            ' written by LoadPersTransField.
            SortGrid()

        End With

    End Sub

    ''' <summary>
    ''' Writes one record into one grid row and sets that row's visibility and locks. With BlankRow
    ''' set, zero amounts and the service year and month show empty instead of 0, so a placeholder
    ''' row does not look like real zero data.
    ''' </summary>
    Private Sub LoadPersTransField(ByVal row As Integer, ByVal dpt As D_PERS_TRANS, Optional ByVal BlankRow As Boolean = False)

        Dim strTemp As String = ""

        With qgRetTrans

            ' The record is the tag value of the row
            .Rows(row).Tag = dpt

            .SetCellValue(.Columns("colRowNumber").Index, row, row.ToString)

            ' Builds the sort key from the status fixed to one character and the sequence number
            ' fixed to three characters padded with 0, so that a string sort of colSort orders by
            ' status first and then by sequence.
            strTemp = CoreRoutines.GetFixedLengthString(dpt.DptStatus, 1, " "c, True) & CoreRoutines.GetFixedLengthString(dpt.DptSeqNo.ToString, 3, "0"c, False)
            .SetCellValue(.Columns("colSort").Index, row, strTemp)

            .SetCellValue(.Columns("colSeqNo").Index, row, dpt.DptSeqNo.ToString)
            .SetCellValue(.Columns("colStatus").Index, row, dpt.DptStatus)
            .SetCellValue(.Columns("colPersCoverageCode").Index, row, dpt.DptPersCoverageCode)

            ' The same pattern repeats for each amount. Zero shows as empty or "0" depending on
            ' BlankRow, and any other value uses two decimals with no thousands separator, for
            ' example 1234.5 shows as 1234.50.
            If dpt.DptUnits = 0 Then
                .SetCellValue(.Columns("colUnits").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colUnits").Index, row, Format(dpt.DptUnits, "0.00"))
            End If

            If dpt.DptRetBaseSalary = 0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dpt.DptRetBaseSalary, "0.00"))
            End If

            .SetCellValue(.Columns("colRetPayCode").Index, row, dpt.DptRetPayCode)

            If dpt.DptRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dpt.DptRetGross, "0.00"))
            End If

            If dpt.DptRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dpt.DptRetRate, "0.00"))
            End If

            .SetCellValue(.Columns("colRetContCode").Index, row, dpt.DptRetContCode)

            If dpt.DptRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dpt.DptRetContAmt, "0.00"))
            End If

            If dpt.DptSurvBen = 0 Then
                .SetCellValue(.Columns("colSurvBen").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colSurvBen").Index, row, Format(dpt.DptSurvBen, "0.00"))
            End If

            .SetCellValue(.Columns("colBoContCode").Index, row, dpt.DptBoContCode)

            If dpt.DptBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dpt.DptBoContAmt, "0.00"))
            End If

            .SetCellValue(.Columns("colWorkSched").Index, row, dpt.DptWorkSched)

            .SetCellValue(.Columns("colServYear").Index, row, IIf(BlankRow, "", dpt.DptServYear).ToString())
            .SetCellValue(.Columns("colServMonth").Index, row, IIf(BlankRow, "", dpt.DptServMonth).ToString())
            .SetCellValue(.Columns("colWrNo").Index, row, dpt.DptWrNo)
            .SetCellValue(.Columns("colWrNo2").Index, row, dpt.DptWrNo2)
            .SetCellValue(.Columns("colAuditId").Index, row, dpt.DptAuditId)

            ' A zero date counts as no date, so the audit date shows empty for placeholder rows
            ' and for records that were never audited.
            .SetCellValue(.Columns("colAuditDate").Index, row, IIf(BlankRow OrElse modGlobal.isZeroDate(dpt.DptAuditDate), "", dpt.DptAuditDate.ToShortDateString))

            strTemp = modGlobal.HPTimeToStr(dpt.DptAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, strTemp)

            ' Inactive records (status I) are locked against editing as a whole row.
            .Rows(row).ReadOnly = dpt.DptStatus = "I"

            ' Any exception here is swallowed. When one occurs, the cell locks after the failing
            ' line are not applied, but the row's values written above remain.
            Try

                ' Inactive rows stay hidden unless _ShowInactive is set, while records tagged New
                ' are always shown.
                .Rows(row).Visible = (dpt.Tag.ToString() = "New") OrElse (dpt.DptStatus <> "I" OrElse _ShowInactive)
                .Rows(row).Cells("colStatus").ReadOnly = dpt.DptStatus = "I" Or dpt.DptStatus = "new"
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True

            Catch ex As Exception

            End Try

        End With

    End Sub

#End Region

#Region " Retirement Properties "

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so the count is one value for all instances of this form rather than one per window.
    ''' </summary>
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a different employee is ignored until the form is loaded, and with unsaved changes
    ''' it needs OK on the prompt. Setting the same SSN again still reloads the data and reruns the
    ''' search.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)

            If _CurrentEmployee.SSN IsNot Nothing Then

                If _CurrentEmployee.SSN <> value.SSN Then

                    If Not _IsLoaded Then Exit Property

                    If _IsDirty Then
                        If MessageBox.Show("Changes have not been saved." & vbCrLf & "Change employee and lose changes?", "Confirm Lose Changes", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) = Windows.Forms.DialogResult.Cancel Then
                            Exit Property
                        End If
                    End If

                End If
            End If

            _CurrentEmployee = value
            ' The form ID is the SSN followed by the mode's name, so the same employee in two
            ' modes gives two distinct IDs.
            _MyID = value.SSN & Mode.ToString
            DisplayData()
            Search()

        End Set
    End Property

    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

            If value <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY Then
                ' They are not tyring to set it to read only so make sure they have the right security 
                ' to do anything else; otherwise force EDIT mode to Read-Only
                If _MyLinkNode.SecurityFlag <> "W" Then value = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY
            End If

            _MyMode = value
            DisplayMode()
            EnableSave()

        End Set
    End Property

    ''' <summary>
    ''' The getter recomputes the ID from the current employee and mode instead of returning the
    ''' stored field, and it returns Nothing if that throws.
    ''' </summary>
    Public Property ID() As String
        Get
            Dim strTemp As String

            Try
                strTemp = CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                strTemp = Nothing
            End Try

            Return strTemp
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

#End Region

#Region " Retirement Private Subs "

    ''' <summary>
    ''' The menu Close item goes through CloseForm with the sender, while the toolbar Close button
    ''' calls Close directly.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
        Exit Sub
    End Sub

    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsmFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsmPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrevious.Click
        ShowPreviousEmployee()
    End Sub

    Private Sub tsmNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsmLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLast.Click
        ShowLastEmployee()
    End Sub

    ''' <summary>
    ''' Save-and-close calls SaveData and then closes unconditionally. Whatever stops the close on
    ''' failure has to happen inside SaveData or the form's closing handlers.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Close()
    End Sub

    ''' <summary>
    ''' One handler serves the listed toolbar and menu items. When the setting is on, hovering over
    ''' any of them activates this window.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsbNext.MouseEnter, tsbFirst.MouseEnter, tsmFile.MouseEnter, tsbPrevious.MouseEnter, tsmOptions.MouseEnter, _
        tsbLast.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter

        If SettingsActivateWindowOnMouseHover Then Activate()

    End Sub

    Private Sub qtxtYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Enter
        qtxtYear.SelectAll()
    End Sub

    ''' <summary>
    ''' Tab, Backspace, Delete, Enter and any Ctrl or Alt combination pass through, as do function
    ''' and navigation keys. Shifted keys are blocked, and other keys are allowed only if
    ''' IsNumberKey accepts them.
    ''' </summary>
    Private Sub qtxtYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtxtYear.KeyDown
        If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Enter OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False

        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            ' This is Control+V for paste.
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            ' This is Control+X for cut.
            e.SuppressKeyPress = False
        ElseIf IsFunctionKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf IsNavigationKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf e.Shift = True Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = Not IsNumberKey(e.KeyCode)
        End If
    End Sub

    ''' <summary>
    ''' Enter validates the month and year right away. Marking the key handled stops the carriage
    ''' return from being processed further by the text box.
    ''' </summary>
    Private Sub qtxtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress
        If e.KeyChar = CChar(ChrW(13)) Then
            ValidateMonthYear()
            e.Handled = True
        End If
    End Sub

    Private Sub tsmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' The timer disables itself first so it acts once per enable. It hides the progress item only
    ''' when the manager, its progress panel and tspProgress all exist, and it swallows any error.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        Try
            tmrCloseProgress.Enabled = False
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Exit Sub
            tspProgress.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes the edited cell's text according to its column and then commits the edit.
    ''' Non-numeric input generally becomes empty, so later code sees either a blank or a value in
    ''' the column's fixed format.
    ''' </summary>
    Private Sub qgRetTrans_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit

        Dim cell As DataGridViewCell
        Dim intCol As Integer
        Dim intRow As Integer
        Dim intValue As Integer
        Dim dblDollars As Double

        intRow = e.RowIndex
        intCol = e.ColumnIndex
        cell = qgRetTrans.Rows(intRow).Cells(intCol)

        Select Case cell.OwningColumn.Name

            Case "colRetContCode"

                ' (PL0028.ScrResetFields, 17400 - 17450): If the field is non-blank and non-numeric, the cell setter will fix it for us.
                If IsNumeric(cell.Value) Then
                    intValue = CInt(cell.Value)
                    If intValue < 0 Then ' Allow BoContCode
                        cell.Value = ""
                        ' (PLPERS02.DataEntry, 21020)
                        qgRetTrans.EndEdit()
                    Else
                        ' Default the BoCont code to RetCont + 10
                        If Not IsNumeric(qgRetTrans.Rows(intRow).Cells("colBoContCode").Value) Then
                            intValue += 10
                            ' PLPERS02.DataEntry, line 21040, I dont think the true value can be negative.
                            qgRetTrans.Rows(intRow).Cells("colBoContCode").Value = CoreRoutines.GetFixedLengthString(intValue.ToString, 2, "0"c, False)
                        End If
                    End If
                Else
                    ' (PL0028.ScrResetFields, 17400 - 17450): If the field is non-blank and non-numeric, set it to blanks
                    If Not IsNumeric(cell.Value) Then cell.Value = ""
                End If

            ' Examples: 12.5 becomes 12.50, -3 or 0 becomes 0, and abc becomes empty. The ##0.00
            ' format adds no thousands separator, so 1234.5 shows as 1234.50.
            Case "colUnits"

                ' (PL0028.ScrResetFields, 17500 - 17550): If the field is non-blank and non-numeric, set it to blanks
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        If Double.TryParse(cell.Value.ToString, dblDollars) Then
                            ' (PL0028.ScrResetFields, 17500 - 17550): If the field is negative, set it to zero
                            If dblDollars <= 0.0# Then
                                cell.Value = "0"
                            Else
                                cell.Value = Format(dblDollars, "##0.00")
                            End If
                        Else
                            ' Reset field to blanks.
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Case "colRetRate", "colSurvBen"

                ' (PL0028.ScrResetFields, 17600 - 17650): If the field is non-blank and non-numeric, set it to blanks
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        If Double.TryParse(cell.Value.ToString, dblDollars) Then
                            ' (PL0028.ScrResetFields, 17600 - 17650): If the field is negative, set it to zero
                            If dblDollars <= 0.0# Then
                                cell.Value = "0"
                            Else
                                cell.Value = Format(dblDollars, "0.00")
                            End If
                        Else
                            ' Reset field to blanks.
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

            ' Uses a thousands separator, for example 1234.5 becomes 1,234.50. Double.TryParse
            ' accepts thousands separators, so re-editing an already formatted value parses again.
            ' Zero or negative values become 0.
            Case "colRetBaseSalary"

                ' (PL0028.ScrResetFields, 17700 - 17750): Blank stays blank, otherwise format as dollars
                If cell.Value Is Nothing Then
                    cell.Value = ""
                ElseIf cell.Value.ToString.Trim = "" Then
                    cell.Value = ""
                Else
                    Try
                        If Double.TryParse(cell.Value.ToString, dblDollars) Then
                            If dblDollars <= 0.0# Then
                                cell.Value = "0"
                            Else
                                cell.Value = Format(dblDollars, "#,##0.00")
                            End If
                        Else
                            ' Reset field to blanks.
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

            ' Unlike the salary column, negative amounts are kept and formatted, for example -5
            ' becomes -5.00, and 0 becomes 0.00.
            Case "colBoContAmt", "colRetContAmt", "colRetGross"

                ' (PL0028.ScrResetFields, 17750 - 17850): Blank stays blank, otherwise format as dollars
                If cell.Value Is Nothing Then
                    cell.Value = ""
                ElseIf cell.Value.ToString.Trim = "" Then
                    cell.Value = ""
                Else
                    Try
                        If Double.TryParse(cell.Value.ToString, dblDollars) Then
                            cell.Value = Format(dblDollars, "#,##0.00")
                        Else
                            ' Reset field to blanks.
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Case "colRetPayCode"

                ' Integer.TryParse rejects decimals, so 7.5 passes IsNumeric but still ends up
                ' empty. A value of 7 becomes 07, and values over 99 keep all their digits, for
                ' example 123 stays 123.
                If IsNumeric(cell.Value) Then
                    Try
                        If Integer.TryParse(cell.Value.ToString, intValue) Then
                            If intValue < 0 Then
                                cell.Value = ""
                            Else
                                cell.Value = Format(intValue, "00")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    cell.Value = ""
                End If

                ' (PL0028.DataEntry, 20480 - 20500):Numeric check but format code 
            Case "colBoContCode", "colServYear", "colServMonth"

                If IsNumeric(cell.Value) Then
                    Try
                        If Integer.TryParse(cell.Value.ToString, intValue) Then
                            If intValue < 0 Then
                                cell.Value = ""
                            Else
                                cell.Value = Format(intValue, "00")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    cell.Value = ""
                End If

                ' (PL0028.DataEntry, 20510 - 20540):Numeric check but format code 
            Case "colWorkSched"

                ' Work schedule is four digits, and zero or negative becomes 0000. For example, 40
                ' becomes 0040.
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        If Integer.TryParse(cell.Value.ToString(), intValue) Then
                            If intValue <= 0 Then
                                cell.Value = "0000"
                            Else
                                cell.Value = Format(intValue, "0000")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' (PL0028.DataEntry, 20550 - 20580):Numeric check but format code 
            Case "colPersCoverageCode"

                ' Coverage code is five digits, for example 12 becomes 00012. A negative value is
                ' cleared rather than zero-filled.
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        If Integer.TryParse(cell.Value.ToString(), intValue) Then
                            If intValue < 0 Then
                                cell.Value = ""
                            Else
                                cell.Value = Format(intValue, "00000")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' (PL0028.DataEntry, 20590 - 20620):Numeric check but format code 
            Case "colWrNo", "colWrNo2"

                ' Both numbers are eight digits, and zero or negative becomes 00000000. For
                ' example, 123 becomes 00000123.
                If Not IsNumeric(cell.Value) Then
                    cell.Value = ""
                Else
                    Try
                        If Integer.TryParse(cell.Value.ToString(), intValue) Then
                            If intValue <= 0 Then
                                cell.Value = "00000000"
                            Else
                                cell.Value = Format(intValue, "00000000")
                            End If
                        Else
                            cell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

        End Select

        ' Commits the normalized value so the grid leaves edit mode showing the reformatted text.
        qgRetTrans.EndEdit()

    End Sub

    ''' <summary>
    ''' Runs when the user leaves any cell, not only the contribution code. It checks the row's
    ''' contribution code each time, so a BoContCode that is blank or non-numeric is refilled from
    ''' it whenever the user moves on.
    ''' </summary>
    Private Sub qgRetTrans_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave

        Dim dgvcCellContCode As DataGridViewCell
        Dim boCodeDefault As Integer

        ' The cell is looked up by column name in the row being left, so this works whichever
        ' column lost focus.
        dgvcCellContCode = qgRetTrans.Rows(e.RowIndex).Cells("colRetContCode")

        If Not IsNumeric(dgvcCellContCode.Value) Then

            ' (PL0028.DataEntry, 19680 - 19710): Again they typically move this up to ScrInit. Make sure numeric 
            ' and defaults to zero.
            dgvcCellContCode.Value = ""

        ElseIf Not IsNumeric(qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value) Then ', So this is the scrinit code.
            ' Default the BoCont code to RetCont + 10

            boCodeDefault = CInt(dgvcCellContCode.Value) + 10
            ' This default is not zero-padded, unlike the one in CellEndEdit, for example 0 gives
            ' 10 and -3 gives 7. The code cell itself is left as typed.
            qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value = boCodeDefault.ToString
        End If

    End Sub

#End Region

#End Region

End Class
