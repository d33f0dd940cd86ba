' The form partial handles three jobs: moving to the next employee in the loader's pool, setting
' up menus and status strips, and turning edited grid rows into PERS transaction records ready to
' save. Search first checks the reporting-period control record through ValidateMonthYear. It then
' builds search parameters from _CurrentEmployee and the period fields, queries through
' _MySocketProxy, and reloads the grid from _PERSTransData. GetSaveData rebuilds each eligible row
' into a fresh record from NewDpt, compares it with the original record kept in the row's Tag
' using DPTDirty, and validates it. Only changed records are collected into _tempPERSTransData.
' ShowNextEmployee locks both toolstrips while it prompts to save, and every path out of it passes
' the Exit_SaveAndMove label.
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Friend Class frmPERSData_Developer
    Inherits Form

#Region "Navigation Buttons Click Events"

#Region "Evaluate Changes"

    ''' <summary>
    ''' Saves changes made to disk and loads next Employee record in the parent form recordset
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowNextEmployee()
        ' j holds the current employee's position in the pool; it stays -1 when the employee is
        ' not found, and then nothing moves.
        Dim j As Integer = -1
        ' m is the target index and stays -1 unless a following record exists.
        Dim m As Integer = -1
        ' 3. Move to next Employee if appropriate
        tlStrpAc.Enabled = False
        ' Both toolstrips stay disabled through the prompt and the save so navigation cannot start
        ' again midway; the label at the end turns them back on.
        ToolStrip1.Enabled = False
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                ' IndexOf matches the converted structure against pool entries by the type's
                ' equality; any exception is swallowed, which leaves j at -1 so the method ends
                ' without moving.
                j = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception


            End Try

            ' The move happens only when the current employee is found and is not the last entry;
            ' with a pool of 5 and j = 4 the check fails and the form stays put.
            If j >= 0 AndAlso j < (EmployeeLoader.EmployeePoolArray.Length - 1) Then
                m = j + 1

                ' The save prompt appears only when the form is editable and holds unsaved edits.
                If Mode <> DATA_FORM_MODE.Display AndAlso _IsDirty Then
                    Dim myMsgBoxResult As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?" _
                                                                         , "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If myMsgBoxResult = DialogResult.Yes Then
                        ' If SaveData leaves _IsSaved False, the form stays on the current
                        ' employee so the edits are not lost.
                        SaveData(Nothing)
                        If _IsSaved = False Then
                            GoTo Exit_SaveAndMove
                        End If
                    ElseIf myMsgBoxResult = DialogResult.Cancel Then
                        ' Cancel keeps the current employee with its edits intact.
                        GoTo Exit_SaveAndMove
                    Else
                        ' Answering No discards the edits by clearing the dirty flag before the
                        ' next employee is loaded.
                        ResetDirtyFlag()
                    End If
                End If
                If m >= 0 Then
                    ' The next pool entry is converted by EDFromEmployeePoolArray and assigned
                    ' through the CurrentEmployee property.
                    CurrentEmployee = EDFromEmployeePoolArray(m)
                End If
            End If
        End If
' Reached on normal completion and from both GoTo branches, so the toolstrips are always
' re-enabled.
Exit_SaveAndMove:
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        ' Activate returns focus to this form after any message box.
        Activate()
    End Sub

#End Region

#End Region

#Region "Supporting Methods"

#Region "Prepare Data"

    Private Sub PrintForm()
        ' Printing is handed to the shared form printer together with this form instance.
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Configure the menu and toolstrip icons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupMenuIcons()
        With Me

            ' Each call pairs a menu item with its matching toolbar button and gives both the same
            ' icon resource name.
            SetupMenuAndButton(.tsmSave, .tsbSave, "icoDISJ24", Nothing)
            SetupMenuAndButton(.tsmSaveClose, .tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
            SetupMenuAndButton(.tsmSearch, .tsbSearch, "icoBINOCULR24", Nothing)
            SetupMenuAndButton(.tsmClearRow, .tsbClearRow, "icoERASE24", Nothing)
            SetupMenuAndButton(.tsmPrint, .tsbPrintForm, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmFirst, .tsbFirst, "icoSTART24", Nothing)
            SetupMenuAndButton(.tsmPrevious, .tsbPrevious, "icoPREVIOUS24", Nothing)
            SetupMenuAndButton(.tsmNext, .tsbNext, "icoNEXT24", Nothing)
            SetupMenuAndButton(.tsmLast, .tsbLast, "icoLAST24", Nothing)
            SetupMenuAndButton(.tsmStopSearching, .tsbStopSearching, "icoALARM24", Nothing)
        End With

    End Sub

    Private Sub SetupGender()
        Dim gender As TELTANORListItem

        ' Clearing first keeps repeated calls from adding duplicate entries.
        qcboGender.Items.Clear()

        ' The blank entry maps to Neither so the combo can show no gender selected.
        gender = New TELTANORListItem(" ", GENDERINFO.Neither)
        qcboGender.Items.Add(gender)
        gender = New TELTANORListItem("Female", GENDERINFO.Female)
        qcboGender.Items.Add(gender)
        gender = New TELTANORListItem("Male", GENDERINFO.Male)
        qcboGender.Items.Add(gender)

    End Sub

#End Region

#Region "Initialize and Configure"

    ''' <summary>
    ''' Sets up the status information Panels in the lower status strip at the bottom of the form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpStatusStrips()
        Dim tspPanel As ToolStripStatusLabel
        Dim tspMessage As ToolStripItem
        Dim tspProgressPanel As ToolStripItem
        Dim tspAccessMode As ToolStripItem
        Dim tspEmployee As ToolStripItem
        ' Each call creates a new manager and replaces any previous one held in _SSManager.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Normal, DATA_FORM_MODE.Add)

        Try


            ' References to the manager's panels are taken before the upper strip is cleared, so
            ' they can be added back in a chosen order.
            tspMessage = _SSManager.MessagePanel
            tspProgressPanel = _SSManager.ProgressbarPanel
            tspAccessMode = _SSManager.DataAccessModePanel

            'Add Employee info panel in the Upper status strip of the main form if desired
            tspEmployee = _SSManager.UpperStatusStrip.Items.Add("")
            ' TryCast yields Nothing if the added item is not a status label; the next line would
            ' then throw, and the Catch skips the rest of this block.
            tspPanel = TryCast(tspEmployee, ToolStripStatusLabel)
            tspPanel.BorderSides = ToolStripStatusLabelBorderSides.All
            tspPanel.BorderStyle = Border3DStyle.SunkenInner

            tspEmployee.DisplayStyle = ToolStripItemDisplayStyle.Text
            tspEmployee.Name = "EmployeePanel"
            tspEmployee.AutoSize = True
            tspEmployee.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
            tspEmployee.Text = "Employee Name"

            'Add entries to the appropriate status strips
            _SSManager.UpperStatusStrip.Items.Clear()
            ' After the clear, the upper strip holds the employee panel, then the message,
            ' progress and access-mode panels, from left to right.
            _SSManager.UpperStatusStrip.Items.Add(tspEmployee)
            _SSManager.UpperStatusStrip.Items.Add(tspMessage)
            _SSManager.UpperStatusStrip.Items.Add(tspProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(tspAccessMode)


        Catch ex As Exception

        End Try

        'Set Mode Display -- Its at the top Status Strip
        _SSManager.DataAccessModePanel.Text = "Change"

        'Set Progress Display
        tspProgress = _SSManager.ProgressbarPanel
        ' DirectCast requires the manager's progress panel to be a ToolStripProgressBar; the bar
        ' starts hidden.
        With DirectCast(tspProgress, ToolStripProgressBar)
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            ' In Marquee style the bar animates continuously, so Minimum, Maximum and Value have
            ' no visible effect while this style is set.
            .Style = ProgressBarStyle.Marquee
        End With

        'Change color for better visibility on screens with lower resolution
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        ' Both strips get the same color so the upper and lower bars match.
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)

    End Sub


    ''' <summary>
    ''' Builds "Last, First", adding " M" only when a middle initial is present. For example,
    ''' LastName "X ", FirstName "Y" and MiddleInitial "" give "X, Y".
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim strBuilder As StringBuilder = New StringBuilder()
        'Lastname, FirstName 
        'Trim in case of nulls
        strBuilder.Append(Trim(emp.LastName))
        strBuilder.Append(",")
        strBuilder.Append(Space(1))
        strBuilder.Append(Trim(emp.FirstName))
        ' VB's Trim returns an empty string for Nothing, so a null middle initial is treated as
        ' absent.
        If Trim(emp.MiddleInitial) <> "" Then
            strBuilder.Append(Space(1))
            strBuilder.Append(Trim(emp.MiddleInitial))
        End If
        Return strBuilder.ToString()
    End Function

#End Region

#Region "Complete Save Data"

    ''' <summary>
    ''' Enable or disable the save menu or toolbar items depending on the form mode and the given
    ''' conditions.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableSave()
        ' ReadOnly and Add both enable the save items and make the grid editable; only Display
        ' locks them. Any other mode leaves the items unchanged.
        Select Case Mode
            Case DATA_FORM_MODE.ReadOnly
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

                'If Data Grid is there -- set it to Enabled
                qgRetTrans.ReadOnly = False

            Case DATA_FORM_MODE.Add
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

                'If Data Grid is there -- set it to Enabled
                qgRetTrans.ReadOnly = False

            Case DATA_FORM_MODE.Display
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                'If Data Grid is there -- set it to Read Only
                qgRetTrans.ReadOnly = True

        End Select
    End Sub

    ''' <summary>
    ''' True disables the items and False enables them; the Options and Window menus are toggled
    ''' together with the navigation items.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        With Me
            .tsmOptions.Enabled = Not disable
            tsmFirst.Enabled = Not disable
            .tsmPrevious.Enabled = Not disable
            .tsmNext.Enabled = Not disable
            .tsmLast.Enabled = Not disable
            .tsbFirst.Enabled = Not disable
            .tsbPrevious.Enabled = Not disable
            .tsbNext.Enabled = Not disable
            .tsbLast.Enabled = Not disable
            .tsmWindow.Enabled = Not disable
        End With
    End Sub

#End Region

#Region "Retrieve and Display Data"


    Private Sub Search()

        ' When the period control check fails, no query runs; the grid is reset to a single blank
        ' record and redrawn.
        If Not ValidateMonthYear() Then
            ' ReDim with upper bound 0 leaves one default element, not an empty array.
            ReDim _PERSTransData(0)

            LoadPersTransFields()
        Else
            Try

                ' Progress started here is closed after the Try, on both the success path and the
                ' failure path.
                StartProgress()
                Dim srchparms As PERSTrans.PERSTransSearchParms
                srchparms = New PERSTrans.PERSTransSearchParms

                With srchparms
                    .District = _CurrentEmployee.District
                    ' The transaction ID criterion is filled from the employee's SSN.
                    .PERSTransID = _CurrentEmployee.SSN
                    .ServicePeriodMonthMM = Month()
                    .ServicePeriodYearYYYY = qtxtYear.Text
                    .Status = ""
                End With

                _PERSData.SearchParms = srchparms
                ' The query goes through _MySocketProxy, and its result replaces _PERSTransData.
                _PERSTransData = _PERSData.GetPERSTransRecord(_MySocketProxy)

                LoadPersTransFields()
            Catch ex As Exception
                ' On failure the grid is cleared to one blank record before the error is shown, so
                ' rows from an earlier search are not left on screen.
                ReDim _PERSTransData(0)
                LoadPersTransFields()
                MessageBox.Show(ex.Message, "Retrieving Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            End Try
            ' CloseProgress runs after either outcome of the Try.
            CloseProgress(True)
        End If
    End Sub
#End Region

#Region "Prepare and Save Data"

#Region "Set Column Widths"

    ''' <summary>
    ''' Set the Grid Column Widths according to the stored values in the Local Settings.
    ''' </summary>
    ''' <remarks>If (first time the form is opened), then FormUtility to set colWidthCount = 0.
    ''' Column Widths will be stored in the Local Settings file when the form is closed.</remarks>
    Private Sub SetGridColumnWidths()
        Dim iWidthCount As Integer
        Dim j As Integer

        Dim grid As TELTANORGridNET = qgRetTrans
        With grid
            ' Fixed default widths are applied first; widths stored in the settings override them
            ' below.
            .Columns("colSeqNo").Width = 35
            .Columns("colStatus").Width = 47
            .Columns("colPersCoverageCode").Width = 42
            .Columns("colUnits").Width = 38
            .Columns("colRetBaseSalary").Width = 58
            .Columns("colRetPayCode").Width = 36
            .Columns("colRetGross").Width = 57
            .Columns("colRetRate").Width = 72
            .Columns("colRetContCode").Width = 71
            .Columns("colRetContAmt").Width = 71
            .Columns("colSurvBen").Width = 48
            .Columns("colBoContCode").Width = 55
            .Columns("colBoContAmt").Width = 62
            .Columns("colWorkSched").Width = 55
            .Columns("colServYear").Width = 34
            .Columns("colServMonth").Width = 43
            .Columns("colWrNo").Width = 62
            .Columns("colWrNo2").Width = 62
            .Columns("colAuditID").Width = 77
            .Columns("colAuditDate").Width = 68
            .Columns("colAuditTime").Width = 70
        End With

        iWidthCount = SettingsPERSFormColCount
        ' A count above 0 means widths were stored earlier. Columns past the stored count keep
        ' their defaults; with 18 stored widths and 21 columns, columns 0–17 come from settings
        ' and 18–20 keep the widths above.
        If iWidthCount > 0 Then
            For j = 0 To qgRetTrans.Columns.Count - 1
                If j <= iWidthCount - 1 Then
                    ' Stored entries that are not numeric are skipped, and that column keeps its
                    ' default width.
                    If IsNumeric(SettingsPERSFormColWidths(j)) Then
                        qgRetTrans.Columns(j).Width = SettingsPERSFormColWidths(j)
                    End If
                End If
            Next

        Else
            ' With no stored widths, the defaults just applied are saved, so the next opening
            ' finds them.
            SaveColumnWidths()
        End If

    End Sub

#End Region

#Region "Validate and Prepare Data"

    ''' <summary>
    ''' Validates that the current Month and Year designate a valid PERS_TRANS_CONTROL record (Month-End record.)
    ''' </summary>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function ValidateMonthYear() As Boolean
        ' This status message shows while the control record is fetched, and every return path
        ' clears it.
        DisplayStatus("Validating reporting period ...")
        ' If the control record cannot be fetched, the form switches to Display, which EnableSave
        ' maps to disabled save controls, and the status label is cleared.
        If Not GetMTRANSCTL() Then
            Mode = DATA_FORM_MODE.Display
            qlRTStatus.Text = ""
            DisplayStatus("")
            Return False
        End If

        ' A control record with no status counts as not established. The form goes to Display, the
        ' label explains why, and the method returns False.
        If _MTransCtlRec.MtcStatus Is Nothing Then
            Mode = DATA_FORM_MODE.Display
            qlRTStatus.Text = "Reporting Period control not established"
        Else
            ' This is the only path that returns True.
            ShowMTRANSCTLStatus()
            DisplayStatus("")
            Return True
        End If
        DisplayStatus("")
        Return False
    End Function

    ''' <summary>
    ''' Prepares tempData for save.
    ''' </summary>
    ''' <returns>Returns true if there are any changes to save.</returns>
    ''' <remarks>Changes should be validated before being sent to database.
    ''' <para>Once validated, changes are accumulated in tempData</para></remarks>
    Private Function GetSaveData() As Boolean
        Dim cccol As DataGridViewCell
        Dim errMessage As String = ""
        Dim errColumn As String = ""
        Dim colname As String = ""
        Dim qCount As Integer = 0
        Dim m As Integer = -1
        Dim rowNdx As Integer = -1
        Dim newPERSTransData(0) As D_PERS_TRANS

        ' An empty grid has nothing to save, and no message is shown.
        If qgRetTrans.Rows.Count = 0 Then
            Return False
        End If

        ' Reset before the loop and replaced only on success, so after any failure it holds a
        ' single default element.
        ReDim _tempPERSTransData(0)

        With qgRetTrans
            ' EndEdit commits the cell being edited so its value is read below.
            .EndEdit()

            For Each row As DataGridViewRow In .Rows

                'Iterate over the cells of a row and check for NULL
                For Each cell As DataGridViewCell In row.Cells
                    ' Null cells are set to "" so the ToString calls that follow do not throw.
                    If cell.Value Is Nothing Then
                        colname = cell.OwningColumn.Name
                        cell.Value = ""
                    End If
                Next

                rowNdx = row.Index
                ' The row's Tag holds the record the row was loaded from. It supplies the SSN
                ' parts, and DPTDirty compares against it.
                Dim dpt As D_PERS_TRANS = CType(row.Tag, D_PERS_TRANS)

                ' Rows whose original record has status "I" are skipped entirely.
                If dpt.DptStatus = "I" Then Continue For

                ' Rows where RowHasValue finds nothing entered are left out.
                If Not RowHasValue(row.Index) Then
                    Continue For
                End If

                ' NewDpt supplies the defaults, and the "temp" tag marks this record as built
                ' during the save pass.
                Dim dptTemp As D_PERS_TRANS = NewDpt()
                dptTemp.Tag = "temp"
                m = 0

                cccol = row.Cells("colSeqNo")
                ' If the sequence cell does not parse, the default from NewDpt is kept.
                If Integer.TryParse(cccol.Value.ToString(), m) Then
                    dptTemp.DptSeqNo = m
                End If

                'DptStatus
                If row.Cells("colStatus").Value.ToString() = "new" Then
                    ' Rows added in the grid carry the marker "new" and are sent with status "A".
                    ' Any other status is uppercased, so "c" becomes "C".
                    dptTemp.DptStatus = "A"
                Else
                    dptTemp.DptStatus = row.Cells("colStatus").Value.ToString().ToUpper()
                End If

                'DptPersCoverageCode
                If dptTemp.DptStatus = "I" Then

                    ' A row switched to "I" takes its fields from the original through
                    ' FillDptFromOrig. It then jumps to NEXTROW, skipping the dirty check and
                    ' validation, so it is always collected.
                    FillDptFromOrig(dpt, dptTemp, True)
                    GoTo NEXTROW
                Else
                    dptTemp.DptPersCoverageCode = row.Cells("colPersCoverageCode").Value.ToString().Trim()
                End If

                Dim dptUnits As Double = 0.0
                cccol = row.Cells("colUnits")
                ' Each numeric cell is parsed with TryParse; text that fails to parse leaves
                ' whatever NewDpt put in the field.
                If Double.TryParse(cccol.Value.ToString(), dptUnits) Then
                    dptTemp.DptUnits = dptUnits
                End If

                'DptRetBaseSalary, Units
                Dim dptRetBaseSalary As Double = 0.0
                cccol = row.Cells("colRetBaseSalary")
                If Double.TryParse(cccol.Value.ToString(), dptRetBaseSalary) Then
                    dptTemp.DptRetBaseSalary = dptRetBaseSalary
                End If

                'DptRetPayCode
                dptTemp.DptRetPayCode = row.Cells("colRetPayCode").Value.ToString()

                'DptRetGross Amount
                Dim dptRetGross As Double = 0.0
                cccol = row.Cells("colRetGross")
                If Double.TryParse(cccol.Value.ToString(), dptRetGross) Then
                    dptTemp.DptRetGross = dptRetGross
                End If

                'DptRetRate
                Dim dptRetRate As Double = 0.0
                cccol = row.Cells("colRetRate")
                If Double.TryParse(cccol.Value.ToString(), dptRetRate) Then
                    dptTemp.DptRetRate = dptRetRate
                End If

                'DptRetContCode
                Dim retContCode As Integer = 0
                cccol = row.Cells("colRetContCode")
                ' A non-numeric code leaves retContCode at 0.
                If IsNumeric(cccol.Value) Then
                    Integer.TryParse(cccol.Value.ToString(), retContCode)
                End If
                ' The code gets a "0" prefix: 5 becomes "05" and 0 becomes "00", but 12 becomes
                ' "012", so the width is not fixed.
                dptTemp.DptRetContCode = "0" + retContCode.ToString()


                'DptRetContAmt
                Dim dptRetContAmt As Double = 0.0
                cccol = row.Cells("colRetContAmt")
                If Double.TryParse(cccol.Value.ToString(), dptRetContAmt) Then
                    dptTemp.DptRetContAmt = dptRetContAmt
                End If

                'DptSurvBen
                Dim dptSurvBen As Double = 0.0
                cccol = row.Cells("colSurvBen")
                If Double.TryParse(cccol.Value.ToString(), dptSurvBen) Then
                    dptTemp.DptSurvBen = dptSurvBen
                End If

                'DptBoContCode
                dptTemp.DptBoContCode = row.Cells("colBoContCode").Value.ToString()

                'DptBoContAmt
                Dim dptBoContAmt As Double = 0.0
                cccol = row.Cells("colBoContAmt")
                If Double.TryParse(cccol.Value.ToString(), dptBoContAmt) Then
                    dptTemp.DptBoContAmt = dptBoContAmt
                End If

                'DptWorkSched
                dptTemp.DptWorkSched = row.Cells("colWorkSched").Value.ToString()

                'DptServYear 
                dptTemp.DptServYear = row.Cells("colServYear").Value.ToString().Trim()

                'DptServMonth
                dptTemp.DptServMonth = row.Cells("colServMonth").Value.ToString().Trim()

                'DptWrNo 
                dptTemp.DptWrNo = row.Cells("colWrNo").Value.ToString()

                'DptWrNo2
                dptTemp.DptWrNo2 = row.Cells("colWrNo2").Value.ToString()

                ' Audit fields are blanked rather than copied; DPTDirty does not compare them, so
                ' blanking them alone never counts as a change.
                dptTemp.DptAuditId = ""
                dptTemp.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
                dptTemp.DptAuditTime = 0 ' = HH:MM:SS

                'DptDiNo
                dptTemp.DptDiNo = _CurrentEmployee.District

                'Fields that are set from Reporting Period Panel
                dptTemp.DptRepMonth = Month()

                'DptRepYear
                Dim repYear As Integer = 0
                ' A year that is not an integer stops the whole preparation. At that point cccol
                ' still points at this row's colBoContAmt cell, which ENDLOOPERROR selects.
                If Not Integer.TryParse(qtxtYear.Text, repYear) Then
                    errMessage = "Service Period Year required."
                    GoTo ENDLOOPERROR
                End If
                ' The year is cut to its last two digits and padded with "0" to length 2; for
                ' example, 2024 gives "24".
                dptTemp.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(repYear.ToString(), 2), 2, "0"c, False)

                'Fields that are set from the original record of the row
                'DptSsn 
                dptTemp.DptSsn = dpt.DptSsn

                'DptSsn0                
                dptTemp.DptSsn0 = dpt.DptSsn0

                'DptSsn02 
                dptTemp.DptSsn02 = dpt.DptSsn02

                'DptSsn2 
                dptTemp.DptSsn2 = dpt.DptSsn2

                'On the DataGridView that is the user interface, users 
                'can edit all records now being displayed,
                'and they can add more records to the bottom of the visible list.
                'As a result, users can change existing records  or they
                'can add new ones or both.

                'Check to see whether there is a change to save
                If Not DPTDirty(dptTemp, dpt) Then
                    ' Unchanged rows are not collected, so only real edits reach the save.
                    Continue For
                End If

                'Validate Data to be Changed
                If Not ValidateData(dptTemp, errMessage, errColumn) Then
                    ' ValidateData fills in errMessage and errColumn. Focus goes to the named
                    ' column when it exists, and to the status cell otherwise.
                    Dim ndx As Integer = ColumnIndex(errColumn)
                    If ndx >= 0 Then
                        cccol = .Rows(rowNdx).Cells(ndx)
                    Else
                        cccol = .Rows(rowNdx).Cells("colStatus")
                    End If
                    GoTo ENDLOOPERROR
                End If

' Both changed rows and rows switched to "I" arrive here.
NEXTROW:
                ' add DataGridViewRow.Tag here in case the row is subsequently deleted --
                ' delete won't work
                If newPERSTransData.Length <= qCount Then
                    ' The array grows one slot at a time; the first record fills the original slot
                    ' 0 without a ReDim.
                    ReDim Preserve newPERSTransData(qCount)
                End If
                newPERSTransData(qCount) = dptTemp
                qCount += 1

            Next
        End With
        ' Every collected record gets a non-null status, so a Nothing status in slot 0 means
        ' nothing was collected.
        If newPERSTransData(0).DptStatus IsNot Nothing Then
            _tempPERSTransData = newPERSTransData
            Return True
        Else
            ' Also reached when the grid has rows but none of them changed.
            MessageBox.Show("No changes to save", "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        End If
' Reached only by GoTo, after a failed year parse or a failed validation.
ENDLOOPERROR:
        DisplayStatus(errMessage)
        ' Each double space after a period becomes a line break, so "A.  B." shows on two lines.
        MessageBox.Show(errMessage.Replace(".  ", "." & vbCrLf), "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

        ' Selecting the cell moves the user to the row and field that failed.
        qgRetTrans.CurrentCell = cccol
        Return False

    End Function


    Private Function GetNewSeqNo() As Integer
        ' Always returns 0. NewDpt stores this as the default sequence number, and GetSaveData
        ' overwrites it when colSeqNo parses.
        Return 0
    End Function

    ''' <summary>
    ''' Get a blank row for a new DPT
    ''' </summary>
    ''' <returns>A populated DPT record</returns>
    ''' <remarks>
    ''' Assign new value to decision counters
    ''' </remarks>
    Private Function NewDpt() As D_PERS_TRANS
        Dim repYear As Integer
        Dim nt As Integer

        nt = GetNewSeqNo()
        ' The implicit return variable NewDpt is filled field by field and returned at End
        ' Function.
        NewDpt.Tag = "New" 'Label the row as new 

        ' now initialize all values in a new Dpt record

        NewDpt.DptSeqNo = nt
        NewDpt.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
        NewDpt.DptAuditId = ""
        NewDpt.DptBoContCode = ""
        NewDpt.DptDiNo = _CurrentEmployee.District
        NewDpt.DptPersCoverageCode = ""
        NewDpt.DptRepMonth = Month()

        repYear = 0
        ' A failed parse leaves repYear at 0, so the year string is built from "0" and padded to
        ' two characters.
        Integer.TryParse(qtxtYear.Text, repYear)

        NewDpt.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(repYear.ToString(), 2), 2, "0"c, False)
        NewDpt.DptRetContCode = ""
        NewDpt.DptRetPayCode = ""
        NewDpt.DptServMonth = ""
        NewDpt.DptServYear = ""
        NewDpt.DptSsn = _CurrentEmployee.SSN
        ' DptSsn and DptSsn2 take the employee's SSN, and the two middle parts default to "0";
        ' GetSaveData overwrites all four from the original row.
        NewDpt.DptSsn0 = "0"
        NewDpt.DptSsn02 = "0"
        NewDpt.DptSsn2 = _CurrentEmployee.SSN
        ' "new" is the grid marker that GetSaveData converts to "A".
        NewDpt.DptStatus = "new"
        NewDpt.DptWorkSched = ""
        NewDpt.DptWrNo = ""
        NewDpt.DptWrNo2 = ""

    End Function

    ''' <summary>
    ''' Compares field by field and returns True at the first difference. Doubles are compared
    ''' exactly, so a parsed "1.0" equals a stored 1. Tag and the audit fields are not compared.
    ''' </summary>
    Private Function DPTDirty(ByVal dpt As D_PERS_TRANS, ByVal DptOriginal As D_PERS_TRANS) As Boolean
        If dpt.DptBoContAmt <> DptOriginal.DptBoContAmt Then
            Return True
        End If

        If dpt.DptBoContCode <> DptOriginal.DptBoContCode Then
            Return True
        End If

        If dpt.DptDiNo <> DptOriginal.DptDiNo Then
            Return True
        End If

        If dpt.DptPersCoverageCode <> DptOriginal.DptPersCoverageCode Then
            Return True
        End If

        If dpt.DptRepMonth <> DptOriginal.DptRepMonth Then
            Return True
        End If

        If dpt.DptRepYear <> DptOriginal.DptRepYear Then
            Return True
        End If

        If dpt.DptRetBaseSalary <> DptOriginal.DptRetBaseSalary Then
            Return True
        End If

        If dpt.DptRetContAmt <> DptOriginal.DptRetContAmt Then
            Return True
        End If

        If dpt.DptRetContCode <> DptOriginal.DptRetContCode Then
            Return True
        End If

        If dpt.DptRetGross <> DptOriginal.DptRetGross Then
            Return True
        End If

        If dpt.DptRetPayCode <> DptOriginal.DptRetPayCode Then
            Return True
        End If

        If dpt.DptRetRate <> DptOriginal.DptRetRate Then
            Return True
        End If

        If dpt.DptSeqNo <> DptOriginal.DptSeqNo Then
            Return True
        End If

        If dpt.DptServMonth <> DptOriginal.DptServMonth Then
            Return True
        End If

        If dpt.DptServYear <> DptOriginal.DptServYear Then
            Return True
        End If

        If dpt.DptSsn <> DptOriginal.DptSsn Then
            Return True
        End If

        If dpt.DptSsn0 <> DptOriginal.DptSsn0 Then
            Return True
        End If

        If dpt.DptSsn02 <> DptOriginal.DptSsn02 Then
            Return True
        End If

        If dpt.DptSsn2 <> DptOriginal.DptSsn2 Then
            Return True
        End If

        If dpt.DptStatus <> DptOriginal.DptStatus Then
            Return True
        End If

        If dpt.DptSurvBen <> DptOriginal.DptSurvBen Then
            Return True
        End If

        If dpt.DptUnits <> DptOriginal.DptUnits Then
            Return True
        End If

        If dpt.DptWorkSched <> DptOriginal.DptWorkSched Then
            Return True
        End If

        If dpt.DptWrNo <> DptOriginal.DptWrNo Then
            Return True
        End If

        If dpt.DptWrNo2 <> DptOriginal.DptWrNo2 Then
            Return True
        End If

        ' Reached only when every compared field is equal.
        Return False
    End Function

#End Region

#End Region

#End Region

End Class
