' Loads one employee's header data and retirement transaction records into this form, and handles
' its toolbar, menu, year box and grid edits. LoadPersTransFields drives the grid: it clears
' qgRetTrans, adds one row per _PERSTransData record, passes each record to LoadPersTransField,
' and then sorts. LoadPersTransField keeps the record in the row's Tag and writes its formatted
' cell text. CellEndEdit and CellLeave rewrite typed cell text into fixed formats and derive
' colBoContCode from colRetContCode. The CurrentEmployee setter builds _MyID from the current
' Mode, so Mode should be set before the employee.
Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills the header fields from _CurrentEmployee and _RetMasters, between StartProgress and
	''' CloseProgress. The work is split into two Try blocks that swallow errors, so a failure while
	''' building the name does not stop the gender and retiree fields from loading.
	''' </summary>
	Private Sub LoadEmpFields()

        Dim SBName As StringBuilder
        Dim aryTemp() As String

        StartProgress()

        Try

            '   The SSN has already been validated,  just populate the SSN info in a label
            If Not (_CurrentEmployee.SSN Is Nothing) Then
                lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

                '   Get the external reference name from the History file 
                ReDim aryTemp(1)
                SBName = New StringBuilder
                ' The label text is the displayed name, five spaces, then the two external
                ' reference parts, each trimmed and joined by one space.
                SBName.Append(Employee.getDisplayedName(_CurrentEmployee))
                SBName.Append(Space(5))

                aryTemp(0) = ""
                aryTemp(1) = ""
                _SSNClass.GetSSN_ExtRef(_CurrentEmployee, aryTemp)
                SBName.Append(Trim(aryTemp(0)))
                SBName.Append(Space(1))
                SBName.Append(Trim(aryTemp(1)))
                DisplayEmployeeName(SBName.ToString)


                '   Add the district to the form
                qtxtDistrict.Text = _CurrentEmployee.District

                '   Add the employee type to the form
                qtxtEmpType.Text = _CurrentEmployee.EmpType

            End If

        Catch ex As Exception

        End Try

        Try
            ' Add the gender information to the employee data form
            Select Case _CurrentEmployee.Gender
                Case ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Male
                    qcboGender.SelectedIndex = 1
                Case ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Female
                    qcboGender.SelectedIndex = 2
                Case ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Unknown
                    qcboGender.SelectedIndex = 0
            End Select

            ''''' Add the retirement master data to the employee data form
            'Show the active retirement master only
            Dim MyString As String = ""
            ' Only the first master with status "A" is used. If none matches, qtxtRetireName is
            ' set to an empty string.
            For Each RetMaster As TELTANORSystem.Databases.RETSYS.D_RET_MASTER In _RetMasters
                With RetMaster
                    If .DrmStatus = "A" Then
                        ' The parts are joined with single spaces, so an empty middle initial
                        ' leaves two spaces between the first and last names.
                        MyString = .DrmFirstName & " " & .DrmMidInit & " " & .DrmLastName
                        Exit For
                    End If
                End With
            Next
            qtxtRetireName.Text = MyString

        Catch ex As Exception

        End Try

        CloseProgress(True)

    End Sub

    ''' <summary>
    ''' Rebuilds qgRetTrans from _PERSTransData. When the first record has a blank status, the data
    ''' is treated as empty: the method only sets up a new row and returns without sorting.
    ''' </summary>
    Private Sub LoadPersTransFields()

        Dim PT As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
        Dim RowAfterSort As Integer
        Dim strTime As String = ""

        PT = NewDpt()
        ' This guarantees that element 0 exists, because both branches below read or write
        ' _PERSTransData(0).
        If _PERSTransData Is Nothing Then ReDim _PERSTransData(0)

        '   Set the main grid to zero rows before adding the rows.
        With qgRetTrans
            .Rows.Clear()
            ' _AddingRows stays True only while rows are added and initialized, and both exit
            ' paths reset it.
            _AddingRows = True
            If _PERSTransData.Length > 0 AndAlso Trim(_PERSTransData(0).DptStatus).Length > 0 Then
                ' Adds one grid row per record. InitNewRow then receives the record count, which
                ' is the index just past the data rows.
                Dim RowCount As Integer = .Rows.Add(_PERSTransData.Length)
                InitNewRow(_PERSTransData.Length)
            Else
                InitNewRow(0)
                'Now disable the new tag
                _PERSTransData(0) = CType(.Rows(0).Tag, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)
                _AddingRows = False
                Exit Sub
            End If

            _AddingRows = False
            '   Add the PERSTransData information to the grid.
            For Each PT In _PERSTransData
                With PT
                    ' Marking each loaded record "Original" lets LoadPersTransField hide it when
                    ' it is inactive.
                    .Tag = "Original"
                    ' Records fill rows 0, 1, 2... in array order. A record with a blank coverage
                    ' code is drawn as a blank row, where zero amounts show as empty text instead
                    ' of "0".
                    LoadPersTransField(RowAfterSort, PT, String.IsNullOrEmpty(Trim(PT.DptPersCoverageCode)))
                    RowAfterSort += 1
                End With
            Next

            ' Sorting happens only after every row has its Tag and colSort value, because the Tag
            ' carries the record with the row as it moves.
            SortGrid()

        End With

    End Sub

    ''' <summary>
    ''' Writes one record into grid row row and sets that row's read-only and visibility state.
    ''' BlankRow turns zero amounts, service year/month and the audit date into empty text.
    ''' </summary>
    Private Sub LoadPersTransField(ByVal row As Integer, ByVal dpt As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS, Optional ByVal BlankRow As Boolean = False)

        Dim strSort As String
        Dim strTime As String = ""
        With qgRetTrans

            '   Add the database row tag to the grid so it can be used later to update the database.
            .Rows(row).Tag = dpt
            .SetCellValue(.Columns("colRowNumber").Index, row, row.ToString)
            ' The sort key is the status fitted to one character followed by the sequence number
            ' fitted to three characters with '0' padding. The first character is always the
            ' status, so sorting on colSort groups rows by status and then by sequence.
            strSort = CoreRoutines.GetFixedLengthString(dpt.DptStatus, 1, " "c, True) & _
                        CoreRoutines.GetFixedLengthString(dpt.DptSeqNo.ToString, 3, "0"c, False)
            .SetCellValue(.Columns("colSort").Index, row, strSort)
            .SetCellValue(.Columns("colSeqNo").Index, row, dpt.DptSeqNo.ToString)
            .SetCellValue(.Columns("colStatus").Index, row, dpt.DptStatus)
            .SetCellValue(.Columns("colPersCoverageCode").Index, row, dpt.DptPersCoverageCode)
            ' Each amount column follows the same rule: zero shows "" on a blank row or "0"
            ' otherwise, and any other value shows two decimals, so 12.5 becomes "12.50".
            If dpt.DptUnits = 0 Then
                .SetCellValue(.Columns("colUnits").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colUnits").Index, row, Format(dpt.DptUnits, "0.00"))
            End If
            If dpt.DptRetBaseSalary = 0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dpt.DptRetBaseSalary, "0.00"))
            End If
            .SetCellValue(.Columns("colRetPayCode").Index, row, dpt.DptRetPayCode)
            If dpt.DptRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dpt.DptRetGross, "0.00"))
            End If
            If dpt.DptRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dpt.DptRetRate, "0.00"))
            End If
            .SetCellValue(.Columns("colRetContCode").Index, row, dpt.DptRetContCode)
            If dpt.DptRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dpt.DptRetContAmt, "0.00"))
            End If
            If dpt.DptSurvBen = 0 Then
                .SetCellValue(.Columns("colSurvBen").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colSurvBen").Index, row, Format(dpt.DptSurvBen, "0.00"))
            End If
            .SetCellValue(.Columns("colBoContCode").Index, row, dpt.DptBoContCode)
            If dpt.DptBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, (IIf(BlankRow, "", "0").ToString))
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dpt.DptBoContAmt, "0.00"))
            End If
            .SetCellValue(.Columns("colWorkSched").Index, row, dpt.DptWorkSched)
            .SetCellValue(.Columns("colServYear").Index, row, (IIf(BlankRow, "", dpt.DptServYear).ToString))
            .SetCellValue(.Columns("colServMonth").Index, row, (IIf(BlankRow, "", dpt.DptServMonth).ToString))
            .SetCellValue(.Columns("colWrNo").Index, row, dpt.DptWrNo)
            .SetCellValue(.Columns("colWrNo2").Index, row, dpt.DptWrNo2)
            .SetCellValue(.Columns("colAuditId").Index, row, dpt.DptAuditId)
            ' The audit date is left empty for blank rows and for a zero date, so no placeholder
            ' date is shown.
            .SetCellValue(.Columns("colAuditDate").Index, row, IIf((BlankRow) OrElse (isZeroDate(dpt.DptAuditDate)), "", dpt.DptAuditDate.ToShortDateString))
            strTime = HPTimeToStr(dpt.DptAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, strTime)

            ' Disable updating of inactive rows
            .Rows(row).ReadOnly = (dpt.DptStatus = "I")

            '   Do not show inactive rows
            Try
                ' A row is hidden only when its status is "I", its Tag is not "New", and
                ' _ShowInactive is off. A Nothing Tag makes ToString throw, and the catch then
                ' skips the cell read-only settings below for that row.
                .Rows(row).Visible = If((dpt.Tag.ToString <> "New" AndAlso dpt.DptStatus = "I") AndAlso Not (_ShowInactive), False, True)

                ' Audit, row number and sequence cells are always read-only. The status cell is
                ' also locked for inactive rows and for status "new".
                .Rows(row).Cells("colStatus").ReadOnly = (dpt.DptStatus = "I") Or (dpt.DptStatus = "new")
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True
            Catch ex As Exception

            End Try

        End With

    End Sub

    '' <summary>
    '' Number of instances of the form.
    '' </summary>
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    '' <summary>
    '' This form uses a link node to identify it's position on the form tabs and the menu.
    '' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property

    '' <summary>
    '' This form can be called in View or Modify mode
    '' </summary>
    Public Property Mode() As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

            '   If read only then always show the form in view mode
            If Value <> ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.View AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                Value = ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.View
            End If

            '   Assign the form mode
            _MyMode = Value

            '   Display the form mode to the user
            DisplayMode()

            EnableSave()

        End Set
    End Property

    '' <summary>
    '' This form load or gets an employee.  To allow for multiple forms, when searching the ID is used
    '' to bookmark the record.  We use SSN and ModeName to create a unique ID 
    '' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get

            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)

            ' _MyID is the SSN followed by the enum name of the current Mode, so the mode must
            ' already be set for the ID to be correct. DisplayData and Search then run on every
            ' assignment.
            _CurrentEmployee = Value

            ''   Create the form search id
            _MyID = Value.SSN & Mode.ToString

            DisplayData()
            Search()

        End Set
    End Property

    Public Property ID() As String
        Get

            ' The getter rebuilds the ID from CurrentEmployee and Mode on each read instead of
            ' returning _MyID, and it returns Nothing if that throws. The setter only stores
            ' _MyID.
            Try
                ID = CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                '  Do Nothing
                Return Nothing
            End Try

        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property

    ''' <summary>
    ''' The menu Close goes through CloseForm with the sender, while the toolbar Close calls
    ''' Me.Close directly.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click

        CloseForm(sender)

    End Sub

    Private Sub tsbLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbLast.Click

        '   Go to the last record 
        ShowLastEmployee()

    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFirst.Click

        '   Go to the first record
        ShowFirstEmployee()

    End Sub


    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNext.Click

        '   Go to the next record 
        ShowNextEmployee()

    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click

        '   Go to the previous record
        ShowPreviousEmployee()

    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsmFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFirst.Click


        '   Go to the first record
        ShowFirstEmployee()

    End Sub

    Private Sub tsmPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrevious.Click


        '   Go to the previous record
        ShowPreviousEmployee()

    End Sub

    Private Sub tsmNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNext.Click

        '   Go to the next record 
        ShowNextEmployee()

    End Sub

    Private Sub tsmLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLast.Click

        '   Go to the last record 
        ShowLastEmployee()

    End Sub

    ''' <summary>
    ''' Close runs as soon as SaveData returns, and nothing here checks the outcome of the save.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click

        SaveData(Nothing)
        Me.Close()

    End Sub

    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click

        SaveData(Nothing)

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSave.Click

        SaveData(Nothing)

    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click

        SaveData(Nothing)
        Me.Close()

    End Sub

    ''' <summary>
    ''' One handler is shared by the toolbar buttons and the File/Options menus. It activates the
    ''' form on hover only when the setting is on.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.MouseEnter, tsbLast.MouseEnter, tsbNext.MouseEnter, tsbPrevious.MouseEnter, tsbFirst.MouseEnter, tsbSave.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter
        If (SettingsActivateWindowOnMouseHover) Then Me.Activate()
    End Sub

    Private Sub qtxtYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Enter
        ' Selecting all on entry means typed digits replace the old year instead of being appended
        ' to it.
        qtxtYear.SelectAll()
    End Sub
   
    ''' <summary>
    ''' The branches are checked in order, so Tab, Backspace, Delete, Enter, any Ctrl or Alt
    ''' combination, function keys and navigation keys all pass before the Shift test. Shift+Home is
    ''' allowed, Shift+5 is blocked, and plain keys pass only when IsNumberKey accepts them.
    ''' </summary>
    Private Sub qtxtYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtxtYear.KeyDown
        'TELTANORTextBox KeyDown Event  

        'Block any key that is not a number.  Backspace and delete are allowed
        If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Return OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            'allow paste
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            'allow cut
            e.SuppressKeyPress = False
        ElseIf IsFunctionKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf IsNavigationKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf e.Shift Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = Not (IsNumberKey(e.KeyCode))
        End If

    End Sub

    Private Sub qtxtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress
        'TELTANORTextBox KeyPress Event  

        If e.KeyChar = Chr(13) Then
            ' _ForceMTRANSCtlSearch is True only for the duration of ValidateMonthYear when it is
            ' triggered by Enter. Setting Handled stops the Enter character from reaching the text
            ' box.
            _ForceMTRANSCtlSearch = True
            ValidateMonthYear()
            _ForceMTRANSCtlSearch = False
            e.Handled = True
        End If
    End Sub


    Private Sub tsmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click

        Search()

    End Sub

    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick

        '   Hide the progress indicator
        tspProgress.Visible = False
        ' Disabling the timer makes each enabling hide the progress indicator once, on the first
        ' tick.
        tmrCloseProgress.Enabled = False

    End Sub


    ''' <summary>
    ''' Normalizes the text of the edited cell according to its column, then commits the edit. Text
    ''' that is not a number becomes "" in every case.
    ''' </summary>
    Private Sub qgRetTrans_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit

        Dim dgc As DataGridViewCell
        Dim row As Integer
        Dim col As Integer

        row = e.RowIndex
        col = e.ColumnIndex
        dgc = qgRetTrans.Rows(row).Cells(col)

        Select Case dgc.OwningColumn.Name

            Case "colRetContCode"
                ' A negative code is cleared. A code of 0 or more fills colBoContCode with the
                ' code plus 10 as two digits, for example 3 gives "13", but only when
                ' colBoContCode is not already numeric.
                If IsNumeric(dgc.Value) Then
                    Dim iCont As Integer = CInt(dgc.Value)
                    If iCont < 0 Then
                        dgc.Value = ""
                        qgRetTrans.EndEdit()
                    ElseIf Not IsNumeric(qgRetTrans.Rows(row).Cells("colBoContCode").Value) Then
                        ' If not numeric
                        iCont += 10
                        qgRetTrans.Rows(row).Cells("colBoContCode").Value = CoreRoutines.GetFixedLengthString(iCont.ToString, 2, "0"c, False)
                    End If
                Else
                    If Not IsNumeric(dgc.Value) Then dgc.Value = ""
                End If

            ' Units of zero or less become "0". Other values use "##0.00", so "5" becomes "5.00"
            ' and ".5" becomes "0.50".
            Case "colUnits"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim units As Double
                    Try
                        If Double.TryParse(dgc.Value.ToString, units) Then
                            If units <= 0 Then
                                dgc.Value = "0"
                            Else
                                dgc.Value = Format(units, "##0.00")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Case "colRetRate", "colSurvBen"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim amount As Double
                    Try
                        If Double.TryParse(dgc.Value.ToString, amount) Then
                            If amount <= 0 Then
                                dgc.Value = "0"
                            Else
                                dgc.Value = Format(amount, "0.00")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If


            ' There is no IsNumeric test here. Double.TryParse accepts thousands separators, so
            ' text already formatted as "1,234.50" parses again and keeps its format. Zero or
            ' negative values become "0".
            Case "colRetBaseSalary"
                If dgc.Value Is Nothing Then
                    dgc.Value = ""
                ElseIf dgc.Value.ToString.Trim = "" Then
                    dgc.Value = ""
                Else
                    Dim amount As Double
                    Try
                        If Double.TryParse(dgc.Value.ToString, amount) Then
                            If amount <= 0 Then
                                dgc.Value = "0"
                            Else
                                dgc.Value = Format(amount, "#,##0.00")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
                    
                End If

            ' Negative amounts are kept here, so "-12" becomes "-12.00" and 1234.5 becomes
            ' "1,234.50".
            Case "colBoContAmt", "colRetContAmt", "colRetGross"
                If dgc.Value Is Nothing Then
                    dgc.Value = ""
                ElseIf dgc.Value.ToString.Trim = "" Then
                    dgc.Value = ""
                Else
                    Dim amount As Double
                    Try
                        If Double.TryParse(dgc.Value.ToString, amount) Then
                            dgc.Value = Format(amount, "#,##0.00")
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If

            ' IsNumeric accepts "2.5" and "1,000", but Integer.TryParse rejects them, so such text
            ' is cleared. Negatives are cleared too, and other values get at least two digits: 7
            ' becomes "07" and 123 stays "123".
            Case "colRetPayCode", "colBoContCode", "colServYear", "colServMonth"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim iNum As Integer
                    Try
                        If Integer.TryParse(dgc.Value.ToString, iNum) Then
                            If iNum < 0 Then
                                dgc.Value = ""
                            Else
                                dgc.Value = Format(iNum, "00")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
            
                End If
            Case "colWorkSched"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim iNum As Integer
                    Try
                        If Integer.TryParse(dgc.Value.ToString, iNum) Then
                            ' The schedule is padded to four digits, so 40 becomes "0040", and
                            ' zero or less becomes "0000".
                            If iNum <= 0 Then
                                dgc.Value = "0000"
                            Else
                                dgc.Value = Format(iNum, "0000")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
                    
                End If
            Case "colPersCoverageCode"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim iNum As Integer
                    Try
                        If Integer.TryParse(dgc.Value.ToString, iNum) Then
                            If iNum < 0 Then
                                dgc.Value = ""
                            Else
                                ' Coverage codes are padded to five digits, so 12 becomes "00012".
                                dgc.Value = Format(iNum, "00000")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
            
                End If
            Case "colWrNo", "colWrNo2"
                If Not IsNumeric(dgc.Value) Then
                    dgc.Value = ""
                Else
                    Dim iNum As Integer
                    Try
                        If Integer.TryParse(dgc.Value.ToString, iNum) Then
                            ' Both numbers are padded to eight digits, and zero or less becomes
                            ' "00000000".
                            If iNum <= 0 Then
                                dgc.Value = "00000000"
                            Else
                                dgc.Value = Format(iNum, "00000000")
                            End If
                        Else
                            'then its not a number
                            dgc.Value = ""
                        End If
                    Catch ex As Exception

                    End Try
                  
                End If
        End Select

        ' Commits the rewritten value so the grid shows the normalized text at once.
        qgRetTrans.EndEdit()

    End Sub

    ''' <summary>
    ''' Runs whenever any cell in a row loses focus, not just the contribution code cell. A
    ''' non-numeric colRetContCode is cleared. A numeric one fills an empty or non-numeric
    ''' colBoContCode with the code plus 10, without padding, so 3 gives "13".
    ''' </summary>
    Private Sub qgRetTrans_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave

        Dim dgc As DataGridViewCell = qgRetTrans.Rows(e.RowIndex).Cells("colRetContCode")

        If IsNumeric(dgc.Value) Then
            If Not (IsNumeric(qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value)) Then
                Dim iCont As Integer = CInt(dgc.Value) + 10
                qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value = iCont.ToString
            End If
        Else
            dgc.Value = ""
        End If

    End Sub

End Class
