' Loads, edits and prepares the PERS transaction rows of one employee for one reporting month and
' year. Search first checks the reporting period with ValidateMonthYear, then puts search
' parameters on the shared EntryPoint._PERSData object and loads the returned records into the
' grid. GetSaveData goes through the grid rows and builds one record per changed row from NewDpt
' defaults. It compares each record with the original kept in the row's Tag using DPTDirty,
' validates it, and collects the results in _tempPERSTransData. _CurrentEmployee, Month and
' qtxtYear are read by search, record building and navigation alike, so they must be set before
' those run.
#Region "Imports"

Imports System.ComponentModel
Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELNEZA.EDFieldProperties
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.DB
Imports TELTANORSystem.DB.Employee
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.udtBenHis

#End Region

Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region "Form Methods"

    ''' <summary>
    ''' Display the next employee ID in the array of employees.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowNextEmployee()
        ' Both toolbars stay disabled while the move and any save prompt are in progress, so no
        ' second navigation can start. Every exit path reaches CleanUp, which turns them back on.
        Me.tlStrpAc.Enabled = False
        Me.ToolStrip1.Enabled = False
        ' -1 means "no position". It stays -1 when there is no pool or the lookup throws, and then
        ' the form does not move.
        Dim intCurrentEEIndex As Integer = -1
        Dim intNextEEIndex As Integer = -1
        'Get the next employee to view.
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                ' The position is found by matching an Employee built from the current structure,
                ' so it depends on how Employee instances compare. An exception here is swallowed
                ' and leaves the index at -1.
                intCurrentEEIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try
            ' The upper bound leaves out the last employee. With 5 employees, current index 2
            ' gives next index 3, but current index 4 gives no next, and the form stays on the
            ' same employee.
            If intCurrentEEIndex >= 0 AndAlso intCurrentEEIndex < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                intNextEEIndex = intCurrentEEIndex + 1
                ' Nothing can be edited in BROWSE mode, so the unsaved-changes check runs only in
                ' the other modes.
                If Me.Mode <> DATA_FORM_MODE.BROWSE Then
                    'Check for dirty data
                    If Me._IsDirty Then
                        ' Yes saves before moving, Cancel keeps the current employee, and any
                        ' other answer throws the edits away.
                        Dim result As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, System.Drawing.ContentAlignment.TopLeft, ImageLayout.Center)
                        If result = Windows.Forms.DialogResult.Yes Then
                            Me.SaveData(Nothing)
                            ' The move goes on only when the save reports success through
                            ' _IsSaved. A failed save jumps to CleanUp, which keeps the current
                            ' employee and its edits.
                            If _IsSaved Then GoTo step1
                            GoTo CleanUp
                        ElseIf result = Windows.Forms.DialogResult.Cancel Then
                            GoTo CleanUp
                        Else
                            ' The dirty flag is cleared so the discarded edits do not trigger the
                            ' prompt again.
                            ResetDirtyFlag()
                        End If
                    End If
step1:
                End If

                If intNextEEIndex >= 0 Then
                    ' The new employee is assigned through the CurrentEmployee property rather
                    ' than the _CurrentEmployee field, so any logic in that property runs for the
                    ' new employee.
                    Me.CurrentEmployee = Me.EDFromEmployeePoolArray(intNextEEIndex)
                End If


            End If

        End If
' Normal flow and both GoTo CleanUp exits arrive here, so the toolbars are re-enabled on every
' path.
CleanUp:
        Me.tlStrpAc.Enabled = True
        Me.ToolStrip1.Enabled = True
        ' Focus returns to the form after any message box that was shown.
        Me.Activate()
    End Sub


    ''' <summary>
    ''' Print the form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupMenuIcons()
        With Me
            ' Each call pairs a menu item with its toolbar button so both show the same named icon
            ' resource.
            modGlobal.SetupMenuAndButton(.tsmSave, .tsbSave, "icoDISJ24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmSaveClose, .tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmSearch, .tsbSearch, "icoBINOCULR24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmClearRow, .tsbClearRow, "icoERASE24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmPrint, .tsbPrintForm, "icoPRINTSCREEN24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmFirst, .tsbFirst, "icoSTART24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmPrevious, .tsbPrevious, "icoPREVIOUS24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmNext, .tsbNext, "icoNEXT24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmLast, .tsbLast, "icoLAST24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmStopSearching, .tsbStopSearching, "icoALARM24", Nothing)
            modGlobal.SetupMenuAndButton(.tsmRestoreDefaultColumnWidths, .tsbRestoreDefaultColumnWidths, "icoRESETCOLUMNWIDTH24", Nothing)
        End With

    End Sub


    Private Sub SetupGender()
        ' The list is cleared first so that calling SetupGender again does not add duplicate
        ' entries.
        CType(Me.qcboGender, ComboBox).Items.Clear()

        ' The blank first entry maps to UNKNOWN, which allows "no gender chosen". The order is
        ' blank, Female, Male.
        Dim item As New TELTANORListItem(" ", TELTANOREnumerations.GENDERINFO.UNKNOWN)
        CType(Me.qcboGender, ComboBox).Items.Add(item)

        item = New TELTANORListItem("Female", TELTANOREnumerations.GENDERINFO.FEMALE)
        CType(Me.qcboGender, ComboBox).Items.Add(item)

        item = New TELTANORListItem("Male", TELTANOREnumerations.GENDERINFO.MALE)
        CType(Me.qcboGender, ComboBox).Items.Add(item)

    End Sub

    Private Sub SetUpStatusStrips()
        ' The manager builds the upper and lower status strips and their panels. The lines below
        ' rearrange and recolour them.
        Me._SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        Me._SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.EMPLOYEE_CHANGES, DATA_FORM_MODE.ENABLE_ADD)

        Try
            'Assign message and bargraph panel
            Dim spMessage As ToolStripItem = _SSManager.MessagePanel
            Dim spProgress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim spDataMode As ToolStripItem = _SSManager.DataAccessModePanel

            'Add custom panel to application's upper status strip
            Dim tsEmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            Dim slEmployee As ToolStripStatusLabel = TryCast(tsEmployeePanel, ToolStripStatusLabel)
            With slEmployee
                .BorderSides = ToolStripStatusLabelBorderSides.All
                .BorderStyle = Border3DStyle.SunkenInner
            End With
            With tsEmployeePanel
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                .Name = "EmployeePanel"
                .AutoSize = True
                .Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                .Text = "Employee Name"
            End With

            'Clear the upper status strip
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tsEmployeePanel)
            _SSManager.UpperStatusStrip.Items.Add(spMessage)
            _SSManager.UpperStatusStrip.Items.Add(spProgress)
            _SSManager.UpperStatusStrip.Items.Add(spDataMode)

        Catch ex As Exception

        End Try

        ' The data-mode panel starts out showing "Change", whatever the form mode is.
        Me._SSManager.DataAccessModePanel.Text = "Change"

        'Assign progress bar settings
        Me.tspProgress = Me._SSManager.ProgressbarPanel
        ' The bar is hidden until progress starts. In marquee style the Minimum, Maximum and Value
        ' settings do not affect what is shown.
        With Me.tspProgress
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = System.Windows.Forms.ProgressBarStyle.Marquee
        End With
        ' Both strips get the same opaque colour: alpha 255 with RGB 181, 207, 248.
        Me._SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
    End Sub

    ''' <summary>
    ''' Builds "Last, First M" from trimmed parts. The space and middle initial are added only when
    ''' the trimmed initial is not empty, so " Last ", "First", " " gives "Last, First".
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim myText As New StringBuilder

        myText.Append(Trim$(emp.LastName))
        myText.Append(",")

        myText.Append(Space(1))
        myText.Append(Trim$(emp.FirstName))

        If Trim$(emp.MiddleInitial) <> vbNullString Then
            myText.Append(Space(1))
            myText.Append(Trim$(emp.MiddleInitial))
        End If


        Return myText.ToString
    End Function

    ''' <summary>
    ''' Depending on the current mode (NEW or CHANGE), disable or enable the save menu, button, or column widths on the GRID.  
    ''' Data is never saved on close and the column widths depend only on the grid (either the grid is changed or not) 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableSave()
        ' ENABLE_EDIT and ENABLE_ADD get identical settings. A mode not listed here leaves the
        ' controls as they were.
        Select Case Me.Mode
            Case DATA_FORM_MODE.ENABLE_EDIT
                Me.tsmSave.Enabled = True
                Me.tsbSave.Enabled = True
                Me.tsmSaveClose.Enabled = True
                Me.tsbSaveClose.Enabled = True
                ' The grid is made editable only in the modes where saving is allowed, so edits
                ' can always be saved.
                CType(Me.qgRetTrans, TELTANORGridNET).ReadOnly = False

            Case DATA_FORM_MODE.ENABLE_ADD
                Me.tsmSave.Enabled = True
                Me.tsbSave.Enabled = True
                Me.tsmSaveClose.Enabled = True
                Me.tsbSaveClose.Enabled = True
                CType(Me.qgRetTrans, TELTANORGridNET).ReadOnly = False

            Case DATA_FORM_MODE.BROWSE
                Me.tsmSave.Enabled = False
                Me.tsbSave.Enabled = False
                Me.tsmSaveClose.Enabled = False
                Me.tsbSaveClose.Enabled = False
                CType(Me.qgRetTrans, TELTANORGridNET).ReadOnly = True
        End Select
    End Sub

    ''' <summary>
    ''' Passing True turns navigation off. The Options and Window menus are disabled together with
    ''' the First, Previous, Next and Last commands.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        'If disabled set to disable navigation
        With Me
            .tsmOptions.Enabled = Not (disable)
            .tsmFirst.Enabled = Not (disable)
            .tsmPrevious.Enabled = Not (disable)
            .tsmNext.Enabled = Not (disable)
            .tsmLast.Enabled = Not (disable)
            .tsbFirst.Enabled = Not (disable)
            .tsbPrevious.Enabled = Not (disable)
            .tsbNext.Enabled = Not (disable)
            .tsbLast.Enabled = Not (disable)
            .tsmWindow.Enabled = Not (disable)
        End With
    End Sub

#End Region


#Region "Toolbar and Menu Implementations"
    Private Sub Search()
        'Validate MTRANSCTL
        'Don't search if report period is not valid
        If Not Me.ValidateMonthYear() Then
            ' An invalid period loads a one-element empty array, which clears the grid. Progress
            ' has not been started on this path.
            Me._PERSTransData = New Databases.RETSYS.D_PERS_TRANS(0) {}
            Me.LoadPersTransFields()
            Exit Sub
        End If


        Try
            'Get parameters
            Me.StartProgress()
            Dim Params As PERSTrans.PERSTransSearchParms


            ' The employee's SSN is passed as the PERSTransID. Month comes from the Month property
            ' and the year is taken as typed in qtxtYear. Status is left empty.
            With Params
                .District = Me._CurrentEmployee.District
                .PERSTransID = Me._CurrentEmployee.SSN
                .ServicePeriodMonthMM = Me.Month
                .ServicePeriodYearYYYY = Me.qtxtYear.Text
                .Status = ""
            End With

            'Execute search 
            EntryPoint._PERSData.SearchParms = Params
            Me._PERSTransData = EntryPoint._PERSData.GetPERSTransRecord(EntryPoint._MySocketProxy)


            'Load the data 
            Me.LoadPersTransFields()

        Catch ex As Exception
            ' On a search error the grid is cleared the same way as for an invalid period, and
            ' then the message is shown.
            Me._PERSTransData = New Databases.RETSYS.D_PERS_TRANS(0) {}
            Me.LoadPersTransFields()
            MessageBox.Show(ex.Message, "Search", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, System.Drawing.ContentAlignment.TopLeft, ImageLayout.Center)
        End Try
        ' The Catch handles search errors, so the progress display is always closed. The
        ' early exit above never started it.
        Me.CloseProgress(True)

    End Sub

#End Region

#Region "PERS Data Methods"

#Region "Module Specific Column Widths"
    ''' <summary>
    ''' Set the grid column headers and widths, from the saved settings when there are any.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGridColumnWidths()
        Dim colCount As Integer
        Dim col As DataGridViewColumn
        Dim i As Integer

        With Me.qgRetTrans
            Try
                ' The header texts contain line breaks so the captions wrap onto two lines.
                .Columns("colRetContCode").HeaderText = "Contrib" & vbCrLf & "Code"
                .Columns("colRetContAmt").HeaderText = "Taxed" & vbCrLf & "Contrib Amt"
                .Columns("colRetRate").HeaderText = "Taxed" & vbCrLf & "Contrib Rate"
                .Columns("colBoContCode").HeaderText = "Pre-tax/BO" & vbCrLf & "Contrib Code"
                .Columns("colBoContAmt").HeaderText = "Pre-tax/BO" & vbCrLf & "Contrib Amt"

                ' Default widths are applied to every column first, so saved widths below only
                ' override columns that have a usable saved value.
                For Each col In Me.qgRetTrans.Columns
                    col.Width = DefaultColumnWidth(col.Name)
                Next
            Catch ex As Exception

            End Try
        End With

        ' A saved column count above zero means saved widths exist.
        colCount = CInt(modGlobal.SettingsPERSFormColCount)
        If colCount > 0 Then
            For i = 0 To Me.qgRetTrans.Columns.Count - 1
                ' A saved width is used only when its index exists and it is a positive number.
                ' Saved "120", "abc", "0" sets column 0 to 120 and leaves columns 1 and 2 at their
                ' defaults.
                If i <= modGlobal.SettingsPERSFormColWidths.Length - 1 AndAlso IsNumeric(modGlobal.SettingsPERSFormColWidths(i)) AndAlso CInt(modGlobal.SettingsPERSFormColWidths(i)) > 0 Then
                    Me.qgRetTrans.Columns(i).Width = CInt(modGlobal.SettingsPERSFormColWidths(i))
                End If
            Next
        Else
            ' When nothing is saved yet, the current default widths are stored.
            Me.SaveColumnWidths()
        End If
    End Sub

    ''' <summary>
    ''' Validate the report period.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateMonthYear() As Boolean
        Me.DisplayStatus("Validating reporting period ...")

        ' When the control record cannot be read, the form is put into BROWSE mode and the period
        ' status label is cleared before returning False.
        If Not Me.GetMTRANSCTL Then
            Me.Mode = DATA_FORM_MODE.BROWSE
            CType(Me.qlRTStatus, Label).Text = ""


            Me.DisplayStatus("")
            Return False
        End If

        'Check for the MTC_Status and initial status indicator for MTC record.
        If Me._MtransCtlRec.MtcStatus Is Nothing Then
            Me.Mode = DATA_FORM_MODE.BROWSE
            CType(Me.qlRTStatus, Label).Text = "Reporting Period control not established"
            Me.DisplayStatus("")
            Return False
        End If

        ' The period status is shown only once both checks pass.
        Me.ShowMTRANSCTLStatus()
        Me.DisplayStatus("")
        Return True

    End Function
#End Region

#Region "Handle Editing/Changing/Skip"
    ''' <summary>
    ''' Extracts edits from the grid into _tempPERSTransData from which the year-to-date (YTD) records will be updated if the save completes successfully.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSaveData() As Boolean
        ' An empty grid returns False without any message.
        If Me.qgRetTrans.Rows.Count = 0 Then Return False

        Dim msg As String = ""
        Dim azMsg As String = ""
        Dim fieldName As String = ""

        'Array of new or changed records
        Dim arrayIndex As Integer = 0
        Dim myperstransarray(0) As Databases.RETSYS.D_PERS_TRANS

        'New row
        Dim Row As DataGridViewRow
        Dim ndx As Integer = -1

        'New cell
        Dim c As DataGridViewCell
        Dim dataMemberText As String = ""
        Dim cellColIndex As Integer


        ' Reset first, so a failed or empty preparation never leaves records from an earlier call
        ' to be saved.
        Me._tempPERSTransData = New Databases.RETSYS.D_PERS_TRANS(0) {}

        With Me.qgRetTrans
            ' EndEdit commits the cell being edited so its value is included in what is read
            ' below.
            .EndEdit()

            '****
            '**** Prepare the error message for every record in a particular row 
            '****
            For Each Row In .Rows
                For Each c In Row.Cells

                    ' Empty cells are set to "" so the ToString calls below do not meet Nothing.
                    If c.Value Is Nothing Then
                        dataMemberText = c.OwningColumn.Name
                        c.Value = ""
                    End If
                Next

                ndx = Row.Index

                'Get the original record. 
                Dim origDb As Databases.RETSYS.D_PERS_TRANS
                ' A row's Tag holds the record it was loaded from; a row with no Tag has no
                ' original record.
                Dim rowTag As Object = Row.Tag
                If rowTag Is Nothing Then
                    origDb = Nothing
                Else
                    origDb = DirectCast(rowTag, Databases.RETSYS.D_PERS_TRANS)
                End If

                ' Rows whose original status is "I" are skipped, and so are rows where RowHasValue
                ' finds nothing entered.
                If origDb.DptStatus = "I" Then

                ElseIf Not RowHasValue(Row.Index) Then
                    'Do nothing for this row

                Else
                    ' The record starts from the NewDpt defaults; its Tag is then changed from
                    ' "New" to "temp".
                    Dim updateRecord As Databases.RETSYS.D_PERS_TRANS = Me.NewDpt()
                    updateRecord.Tag = "temp"

                    'Last Editable Seqno  comparison
                    Dim iSeqNo As Integer = 0
                    c = Row.Cells("colSeqNo")
                    ' When the sequence number does not parse, the NewDpt value from GetNewSeqNo
                    ' is kept.
                    If Integer.TryParse(c.Value.ToString, iSeqNo) = False Then
                        'Alert if value is not valid then cancel save

                    Else
                        updateRecord.DptSeqNo = iSeqNo
                    End If

                    ' A grid status of "new" is stored as "A". Any other status is upper-cased, so
                    ' "i" becomes "I".
                    If Row.Cells("colStatus").Value.ToString = "new" Then
                        updateRecord.DptStatus = "A"
                    Else
                        updateRecord.DptStatus = Row.Cells("colStatus").Value.ToString.ToUpper
                    End If


                    ' A row set to "I" copies its values from the original record through
                    ' FillDptFromOrig instead of reading the cells.
                    If updateRecord.DptStatus = "I" Then
                        Me.FillDptFromOrig(origDb, updateRecord, True)
                    Else
                        Dim dblValue As Double = 0
                        Dim iValue As Integer = 0


                        updateRecord.DptPersCoverageCode = Row.Cells("colPersCoverageCode").Value.ToString.Trim

                        dblValue = 0
                        c = Row.Cells("colUnits")
                        ' This pattern repeats for each numeric cell: a value that does not parse
                        ' leaves the field as NewDpt left it.
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptUnits = dblValue

                        End If


                        dblValue = 0
                        c = Row.Cells("colRetBaseSalary")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptRetBaseSalary = dblValue

                        End If


                        updateRecord.DptRetPayCode = Row.Cells("colRetPayCode").Value.ToString

                        dblValue = 0
                        c = Row.Cells("colRetGross")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptRetGross = dblValue

                        End If

                        dblValue = 0
                        c = Row.Cells("colRetRate")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptRetRate = dblValue

                        End If


                        iValue = 0
                        c = Row.Cells("colRetContCode")
                        ' A non-numeric code leaves iValue at 0. The code is stored with a leading
                        ' "0", so 5 gives "05", 12 gives "012" and a blank cell gives "00".
                        If IsNumeric(c.Value) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            Integer.TryParse(c.Value.ToString, iValue)
                        End If

                        updateRecord.DptRetContCode = "0" & iValue.ToString

                        dblValue = 0
                        c = Row.Cells("colRetContAmt")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptRetContAmt = dblValue

                        End If


                        dblValue = 0
                        c = Row.Cells("colSurvBen")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptSurvBen = dblValue

                        End If

                        updateRecord.DptBoContCode = Row.Cells("colBoContCode").Value.ToString

                        dblValue = 0
                        c = Row.Cells("colBoContAmt")
                        If Double.TryParse(c.Value.ToString, dblValue) = False Then
                            'Alert if value is not valid then cancel save

                        Else
                            updateRecord.DptBoContAmt = dblValue

                        End If

                        updateRecord.DptWorkSched = Row.Cells("colWorkSched").Value.ToString
                        updateRecord.DptServYear = Row.Cells("colServYear").Value.ToString.Trim
                        updateRecord.DptServMonth = Row.Cells("colServMonth").Value.ToString.Trim
                        If IsNumeric(Trim(Row.Cells("colWrNo").Value.ToString)) Then
                            ' A numeric WR number is made an 8-character string with '0' fill. A
                            ' non-numeric one keeps NewDpt's "".
                            updateRecord.DptWrNo = GetFixedLengthString(Trim(Row.Cells("colWrNo").Value.ToString), 8, "0"c, False)
                        End If


                        ' WR number 2 is always set. If the fixed-length result is not numeric, it
                        ' becomes "00000000".
                        updateRecord.DptWrNo2 = GetFixedLengthString(Trim(Row.Cells("colWrNo2").Value.ToString), 8, "0"c, False)
                        If Not IsNumeric(updateRecord.DptWrNo2) Then updateRecord.DptWrNo2 = "00000000"

                        ' The audit fields are reset here. DPTDirty does not compare them, so they
                        ' never mark a row as changed by themselves.
                        updateRecord.DptAuditId = ""
                        updateRecord.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
                        updateRecord.DptAuditTime = 0
                        updateRecord.DptDiNo = Me._CurrentEmployee.District
                        updateRecord.DptRepMonth = Me.Month

                        iValue = 0
                        ' A year that does not parse stops preparation. At this point c is the
                        ' last cell read, so the cursor goes to the colBoContAmt cell.
                        If Integer.TryParse(Me.qtxtYear.Text, iValue) = False Then
                            'Alert if value is not valid then cancel save
                            msg = "Service Period Year required."
                            GoTo ErrorHandler
                        Else
                            ' Only the last two digits of the year are kept, so "2024" becomes
                            ' "24".
                            updateRecord.DptRepYear = GetFixedLengthString(Microsoft.VisualBasic.Right(iValue.ToString, 2), 2, "0"c, False)
                        End If

                        ' Rows loaded from a record keep that record's SSN fields. Rows without
                        ' one keep the current employee's SSN set by NewDpt.
                        If rowTag IsNot Nothing Then
                            updateRecord.DptSsn = origDb.DptSsn
                            updateRecord.DptSsn0 = origDb.DptSsn0
                            updateRecord.DptSsn02 = origDb.DptSsn02
                            updateRecord.DptSsn2 = origDb.DptSsn2
                        End If

                        ' A row identical to its original record is not collected, so saving it
                        ' would change nothing.
                        If Not DPTDirty(updateRecord, origDb) Then
                            Continue For
                        End If

                        '****
                        '**** Validate edit changes before extracting the data to be saved.
                        '****
                        If Not ValidateData(updateRecord, azMsg, fieldName) Then
                            cellColIndex = ColumnIndex(fieldName)
                            If cellColIndex >= 0 Then
                                c = .Rows(ndx).Cells(cellColIndex)
                            Else
                                ' If column name not specified then position cursor in Status cell.
                                c = .Rows(ndx).Cells("colStatus")
                            End If
                            msg = azMsg
                            GoTo ErrorHandler
                        End If

                    End If


                    '****
                    '**** Resize array for new record and add record data to array
                    '****
                    If myperstransarray.Length <= arrayIndex Then
                        ReDim Preserve myperstransarray(arrayIndex)
                    End If

                    myperstransarray(arrayIndex) = updateRecord
                    arrayIndex += 1

                End If

            Next

        End With


        ' A filled status in slot 0 means at least one record was collected. Only then is the
        ' array handed to _tempPERSTransData.
        If (myperstransarray(0).DptStatus IsNot Nothing) Then
            Me._tempPERSTransData = myperstransarray

            GetSaveData = True
            Exit Function

        Else
            '****
            '**** No changes were detected 
            '****

            MessageBox.Show("No changes to save", "Preparing Data", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, System.Drawing.ContentAlignment.TopLeft, ImageLayout.Center)

            GetSaveData = False
            Exit Function
        End If

' This label is reached only through GoTo, with msg holding the message and c the cell to focus.
ErrorHandler:
        '****
        '**** Show the error and position the cursor in the cell at fault
        '****
        Me.DisplayStatus(msg)

        ' Each ".  " (period and two spaces) becomes a period and line break, so each sentence of
        ' the message shows on its own line.
        MessageBox.Show(msg.Replace(".  ", "." & vbCrLf), "Preparing Data", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, System.Drawing.ContentAlignment.TopLeft, ImageLayout.Center)
        Me.qgRetTrans.CurrentCell = c
        GetSaveData = False
    End Function


    ''' <summary>
    ''' Always returns 0, so every NewDpt record starts with sequence number 0.
    ''' </summary>
    Private Function GetNewSeqNo() As Integer
        Return 0
    End Function


    ''' <summary>
    ''' Builds a default record for the current employee and reporting period, with status "new" and
    ''' Tag "New". GetSaveData then overwrites most fields from the grid.
    ''' </summary>
    Private Function NewDpt() As Databases.RETSYS.D_PERS_TRANS
        Dim seqNo As Integer = Me.GetNewSeqNo

        With NewDpt
            .Tag = "New"
            .DptSeqNo = seqNo
            .DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
            .DptAuditId = ""
            .DptBoContCode = ""
            .DptDiNo = Me._CurrentEmployee.District
            .DptPersCoverageCode = ""
            .DptRepMonth = Me.Month
            ' seqNo is reused to parse the year. A year that does not parse leaves it at 0 before
            ' the two-digit reporting year is formed.
            seqNo = 0
            Integer.TryParse(Me.qtxtYear.Text, seqNo)
            .DptRepYear = GetFixedLengthString(Microsoft.VisualBasic.Right(seqNo.ToString, 2), 2, "0"c, False)
            .DptRetContCode = ""
            .DptRetPayCode = ""
            .DptServMonth = ""
            .DptServYear = ""
            .DptSsn = Me._CurrentEmployee.SSN
            ' Both SSN0 fields start as "0". Both SSN fields take the current employee's SSN.
            .DptSsn0 = "0"
            .DptSsn02 = "0"
            .DptSsn2 = Me._CurrentEmployee.SSN
            .DptStatus = "new"
            .DptWorkSched = ""
            .DptWrNo = ""
            .DptWrNo2 = ""
        End With
    End Function

    ''' <summary>
    ''' Prepared data is compared to original DPT data to determine if changes have been made to be saved.
    ''' </summary>
    ''' <param name="dpt"></param>
    ''' <param name="DptOriginal"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Purpose fully made longer than necessary to prevent mistakes in reading.
    ''' </remarks>
    Private Function DPTDirty(ByVal dpt As Databases.RETSYS.D_PERS_TRANS, ByVal DptOriginal As Databases.RETSYS.D_PERS_TRANS) As Boolean
        ' Compares the fields one by one and returns True at the first difference. Tag and the
        ' audit fields are not compared. With Visual Basic string comparison, Nothing equals "",
        ' so that pair counts as unchanged.
        If dpt.DptBoContAmt <> DptOriginal.DptBoContAmt Then Return True

        If dpt.DptBoContCode <> DptOriginal.DptBoContCode Then Return True

        If dpt.DptDiNo <> DptOriginal.DptDiNo Then Return True

        If dpt.DptPersCoverageCode <> DptOriginal.DptPersCoverageCode Then Return True

        If dpt.DptRepMonth <> DptOriginal.DptRepMonth Then Return True

        If dpt.DptRepYear <> DptOriginal.DptRepYear Then Return True

        If dpt.DptRetBaseSalary <> DptOriginal.DptRetBaseSalary Then Return True

        If dpt.DptRetContAmt <> DptOriginal.DptRetContAmt Then Return True

        If dpt.DptRetContCode <> DptOriginal.DptRetContCode Then Return True

        If dpt.DptRetGross <> DptOriginal.DptRetGross Then Return True

        If dpt.DptRetPayCode <> DptOriginal.DptRetPayCode Then Return True

        If dpt.DptRetRate <> DptOriginal.DptRetRate Then Return True

        If dpt.DptSeqNo <> DptOriginal.DptSeqNo Then Return True

        If dpt.DptServMonth <> DptOriginal.DptServMonth Then Return True

        If dpt.DptServYear <> DptOriginal.DptServYear Then Return True

        If dpt.DptSsn <> DptOriginal.DptSsn Then Return True

        If dpt.DptSsn0 <> DptOriginal.DptSsn0 Then Return True

        If dpt.DptSsn02 <> DptOriginal.DptSsn02 Then Return True

        If dpt.DptSsn2 <> DptOriginal.DptSsn2 Then Return True

        If dpt.DptStatus <> DptOriginal.DptStatus Then Return True

        If dpt.DptSurvBen <> DptOriginal.DptSurvBen Then Return True

        If dpt.DptUnits <> DptOriginal.DptUnits Then Return True

        If dpt.DptWorkSched <> DptOriginal.DptWorkSched Then Return True

        If dpt.DptWrNo <> DptOriginal.DptWrNo Then Return True

        If dpt.DptWrNo2 <> DptOriginal.DptWrNo2 Then Return True
        Return False

    End Function

#End Region

#End Region

End Class
