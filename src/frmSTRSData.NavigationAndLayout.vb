' Holds the navigation, layout and transaction-loading parts of the STRS data form.
' LoadStrsTransFields refills the qgRetTrans grid from the _STRSTransData array in three passes:
' it adds the rows, fills them by position, then sorts and selects a cell. The First, Previous,
' Next and Last handlers find the shown employee in EmployeeLoader.EmployeePoolArray and then
' assign CurrentEmployee. That setter sets _MyID and calls DisplayData and Search, so every move
' between employees goes through it. Setting Mode lowers it to suspend unless the link node's
' security flag is "W", and then EnableSave applies the mode to the save controls and the grid.
' The setup methods build the menu icons, the gender list and the two status strips.
Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls.GridNET
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI

Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

#Region " Variable Declarations "

    ' variables to track changes 
    ' -----------------------------------------

    ' Current control information
    '------------------------------


    ' RETSYS Database D_STRS structures 
    '-------------------------------------------------------------

    ' Variables for the statusstrip manager
    '------------------------------------------------------

    ' This will control adding rows cause the row added event to be invoked
    ' for processing validations

#End Region

#Region " Controls "

#End Region

#Region " Load Data "

    ' This method loads the STRS transactions into the grid
    ' ------------------------------------------------------
    Private Sub LoadStrsTransFields()
        ' rowIndex starts at 0 and counts up in the fill pass, so transaction k in _STRSTransData
        ' is written into grid row k.
        Dim rowIndex As Integer
        Dim trans As D_STRS_TRANS

        trans = NewDst()

        ' Makes sure element 0 exists, because the empty-data branch below writes the new row's
        ' transaction into _STRSTransData(0).
        If _STRSTransData Is Nothing Then
            ReDim _STRSTransData(0)
        End If

        With qgRetTrans
            ' A grid with no columns can hold no rows, so the method leaves before clearing
            ' anything or touching _AddingRows.
            If qgRetTrans.Columns.Count = 0 Then
                Exit Sub
            End If

            Try
                ' Commits any cell edit in progress before Rows.Clear removes the rows being
                ' edited; a failure here is ignored and the reload goes on.
                .EndEdit()
                .Rows.Clear()
            Catch ex As Exception
                'Swallow any exception
            End Try

            ' Stays True for the whole add pass and is set back to False on both the data path and
            ' the empty path.
            _AddingRows = True

            Try
                ' The array counts as holding data only when the first entry has a non-blank
                ' DstStatus. A single default entry with a blank status takes the Else branch,
                ' which sets up one new row instead.
                If _STRSTransData IsNot Nothing AndAlso _STRSTransData.Length > 0 AndAlso Trim(_STRSTransData(0).DstStatus).Length > 0 Then
                    For Each transRow As D_STRS_TRANS In _STRSTransData
                        Dim row As New DataGridViewRow
                        ' Entries with status "I" still get a grid row, so row positions stay in
                        ' step with array positions, but the row is hidden before and after it is
                        ' added.
                        If transRow.DstStatus = "I" Then
                            row.Visible = False
                            Dim addedIndex As Integer = .Rows.Add(row)
                            Application.DoEvents()
                            .Rows(addedIndex).Visible = False
                            Application.DoEvents()
                        Else
                            .Rows.Add(row)
                        End If
                    Next
                    ' Called with the number of loaded transactions, which is the index just after
                    ' the last loaded row; with 3 transactions it receives 3.
                    InitNewRow(_STRSTransData.Length)
                Else
                    ' Empty case: row 0 is prepared by InitNewRow, and the next line relies on
                    ' that row's Tag holding a D_STRS_TRANS, which then becomes the only array
                    ' entry. The fill and sort passes are skipped by the early exit.
                    InitNewRow(0)
                    _STRSTransData(0) = CType(.Rows(0).Tag, D_STRS_TRANS)
                    _AddingRows = False
                    Exit Sub
                End If

                Application.DoEvents()
                _AddingRows = False
            Catch ex As Exception
                'Swallow any exception
            End Try

            Try
                If _STRSTransData IsNot Nothing AndAlso _STRSTransData.Length > 0 Then
                    ' Second pass: the rows already exist, so each transaction is written into the
                    ' row at the same index. The last argument is True when DstMembCode is blank
                    ' after trimming.
                    For Each trans In _STRSTransData
                        ' Marks every entry loaded from the array with the Tag "Original" before
                        ' its fields go into the grid.
                        trans.Tag = "Original"
                        LoadStrsTransField(rowIndex, trans, String.IsNullOrEmpty(Trim(trans.DstMembCode)))
                        rowIndex += 1
                        Application.DoEvents()
                    Next
                End If
            Catch ex As Exception
                'Swallow any exception
            End Try

            Try
                ' Sorting comes after all rows are filled, so row 0 below is the first row in
                ' sorted order, not the first array entry.
                SortGrid()
                If .RowCount > 0 Then
                    ' The current cell is cleared first and then moved to the colStatus cell of
                    ' row 0. If that row is hidden, the grid rejects it as the current cell, and
                    ' the inner catch keeps the sort without a selection.
                    .CurrentCell = Nothing
                    Try
                        .CurrentCell = .Rows(0).Cells("colStatus")
                    Catch ex As Exception
                        'Swallow any exception
                    End Try
                End If
            Catch ex As Exception
                'Swallow any exception
            End Try
        End With
    End Sub

#End Region

#Region " Properties "

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so the count is one value for all instances of the form, not one per window.
    ''' </summary>
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get

        Set(ByVal value As Employee.EMP_DATA)
            ' The guard applies only when an employee is already shown and the new SSN differs.
            ' Assigning the same SSN skips both checks and reloads the display.
            If _CurrentEmployee.SSN IsNot Nothing Then
                If _CurrentEmployee.SSN <> value.SSN Then
                    ' Before the form has finished loading, a switch to a different employee is
                    ' ignored and the current employee stays.
                    If _IsLoaded = False Then
                        Exit Property
                    End If
                    '------ Prompt before discarding changes
                    If _IsDirty = True Then
                        ' With unsaved changes, Cancel keeps the current employee. OK, or any
                        ' other result, discards the changes and goes on to load the new one.
                        If MessageBox.Show("Discard unsaved changes?", Trim(_CurrentEmployee.FName).ToUpper & "'s changes have not been saved", _
                                       MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) _
                         = Windows.Forms.DialogResult.Cancel Then
                            Exit Property
                        End If
                    End If

                End If
            End If

            _CurrentEmployee = value
            ' The ID joins the SSN with the enum name of the mode. For example, SSN "A1" in
            ' TELTANOR_EDIT gives "A1TELTANOR_EDIT".
            _MyID = value.SSN & Mode.ToString

            ' DisplayData runs after _CurrentEmployee and _MyID are updated, and Search runs after
            ' it, so both work with the new employee.
            Call DisplayData()

            Search()
        End Set
    End Property

    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get

        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            ' Any mode other than suspend is lowered to suspend when SecurityFlag is not exactly
            ' "W". Asking for TELTANOR_EDIT with any other flag gives TELTANOR_SUSPEND, which then
            ' disables saving and makes the grid read-only.
            If value <> TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND
                End If
            End If

            _MyMode = value
            ' Both refresh calls run on every assignment, even when the value does not change, so
            ' the save buttons and grid always match the stored mode.
            Call DisplayMode()
            Call EnableSave()

        End Set
    End Property

    Public Property ID() As String
        Get
            Try
                ' The getter builds the ID again from the current SSN and mode each time instead
                ' of returning _MyID, so a value stored through the setter is not what this
                ' returns. Any exception gives Nothing.
                Return Me.CurrentEmployee.SSN & Mode.ToString
            Catch EX As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal Value As String)
            Me._MyID = Value
        End Set
    End Property

#End Region

#Region "Topnav buttons"

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' The menu Close goes through CloseForm with the sender, while the toolbar Close below
        ' calls Me.Close directly.
        CloseForm(sender)
    End Sub

    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click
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

    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        ' Saves and then closes the form in the same click; the menu item version below does the
        ' same.
        SaveData(Nothing)
        Close()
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
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves the File and Options menus and the toolbar buttons; when the setting is
    ''' on, hovering over any of them brings this form to the front.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFile.MouseEnter, tsbFirst.MouseEnter, tsbPrevious.MouseEnter, tsbNext.MouseEnter, tsbLast.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Activate()
        End If
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region

#Region "Employee Navigation"

    ' This method shows the first employee in the employee pool
    ' ---------------------------------------------------------
    Private Sub ShowFirstEmployee()
        ' The menu strip and toolbar are disabled while the prompt and the employee load run, and
        ' are enabled again at the end on every path.
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim currentIndex As Integer = -1
        Dim newIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                ' The position comes from Array.IndexOf, which uses Employee's equality on a new
                ' Employee made from the current structure. If there is no match, or an exception
                ' occurs, the index stays -1 and nothing moves.
                currentIndex = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'Swallow any exception
            End Try

            ' Moves only when the current employee is found and is not already first. In a pool of
            ' 5 at index 3, the target is 0; at index 0, nothing happens.
            If currentIndex >= 0 AndAlso currentIndex <> 0 Then
                newIndex = 0
                Dim canMove As Boolean = True
                ' The save prompt appears only when the form is dirty and not in suspend mode. Yes
                ' saves and moves only if _IsSaved is then True. No calls ResetDirtyFlag and
                ' moves. Cancel stays put.
                If Mode <> TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND AndAlso _IsDirty Then
                    Dim result As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If result = Windows.Forms.DialogResult.Yes Then
                        SaveData(Nothing)
                        canMove = _IsSaved
                    ElseIf result = Windows.Forms.DialogResult.Cancel Then
                        canMove = False
                    Else
                        ResetDirtyFlag()
                    End If
                End If

                If canMove AndAlso newIndex >= 0 Then
                    ' Assigning the property, not the field, runs the setter, which also updates
                    ' _MyID, redisplays the data and runs Search.
                    CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ' This method shows the previous employee in the employee pool
    ' ------------------------------------------------------------
    Private Sub ShowPreviousEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim currentIndex As Integer = -1
        Dim newIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                currentIndex = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'Swallow any exception
            End Try

            ' Index 0 has no previous employee. In a pool of 5 at index 3, the target is 2.
            If currentIndex >= 0 AndAlso currentIndex <> 0 Then
                newIndex = currentIndex - 1
                Dim canMove As Boolean = True
                If Mode <> TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND AndAlso _IsDirty Then
                    Dim result As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If result = Windows.Forms.DialogResult.Yes Then
                        SaveData(Nothing)
                        canMove = _IsSaved
                    ElseIf result = Windows.Forms.DialogResult.Cancel Then
                        canMove = False
                    Else
                        ResetDirtyFlag()
                    End If
                End If

                If canMove AndAlso newIndex >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ' This method shows the last employee in the employee pool
    ' --------------------------------------------------------
    Private Sub ShowLastEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim currentIndex As Integer = -1
        Dim newIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                currentIndex = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'Swallow any exception
            End Try

            ' Moves only when the current employee is found and is not already last. In a pool of
            ' 5 at index 2, the target is 4; at index 4, nothing happens.
            If currentIndex >= 0 AndAlso currentIndex < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIndex = EmployeeLoader.EmployeePoolArray.Length - 1
                Dim canMove As Boolean = True
                If Mode <> TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND AndAlso _IsDirty Then
                    Dim result As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If result = Windows.Forms.DialogResult.Yes Then
                        SaveData(Nothing)
                        canMove = _IsSaved
                    ElseIf result = Windows.Forms.DialogResult.Cancel Then
                        canMove = False
                    Else
                        ResetDirtyFlag()
                    End If
                End If

                If canMove AndAlso newIndex >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ' This method shows the next employee in the employee pool
    ' --------------------------------------------------------
    Private Sub ShowNextEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim currentIndex As Integer = -1
        Dim newIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                currentIndex = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'Swallow any exception
            End Try

            ' The last index has no next employee. In a pool of 5 at index 2, the target is 3; at
            ' index 4, nothing happens.
            If currentIndex >= 0 AndAlso currentIndex < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIndex = currentIndex + 1
                Dim canMove As Boolean = True
                If Mode <> TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND AndAlso _IsDirty Then
                    Dim result As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", _
                                       MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If result = Windows.Forms.DialogResult.Yes Then
                        SaveData(Nothing)
                        canMove = _IsSaved
                    ElseIf result = Windows.Forms.DialogResult.Cancel Then
                        canMove = False
                    Else
                        ResetDirtyFlag()
                    End If
                End If

                If canMove AndAlso newIndex >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ' This method prints the form
    ' ---------------------------
    Private Sub PrintForm()
        ' Passes the form to the shared TELTANORFormPrinter with both flags set to True.
        TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

#End Region

#Region "Initialize Form Layout"

    ' This method loads various control information such as
    ' color, image and tooltip
    ' ------------------------------------------------------
    Private Sub SetupMenuIcons()
        With Me
            ' Each call passes a menu item, its matching toolbar button and an icon name, so the
            ' two controls for the same action share one setup.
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
            SetupMenuAndButton(.tsmRestoreDefaultColumnWidths, .tsbRestoreDefaultColumnWidths, "icoRESETCOLUMNWIDTH24", Nothing)
        End With
    End Sub


    ' This method will load the sex combobox
    ' with information
    '------------------------------------------------------
    Private Sub SetupGender()
        'Clear items from dropdowns and reset
        qcboGender.Items.Clear()

        'Add blank row in sex dropdown
        Dim vL As New TELTANORListItem(" ", TELTANOREnumerations.GENDERINFO.TELTANOR_UNKNOWN)
        ' Index 0 is a blank entry with the unknown gender value, so the combo can show no gender;
        ' Female is index 1 and Male index 2.
        qcboGender.Items.Add(vL)

        'Add female to sex dropdown
        vL = New TELTANORListItem("Female", TELTANOREnumerations.GENDERINFO.TELTANOR_FEMALE)
        qcboGender.Items.Add(vL)

        'Add male to sex dropdown
        vL = New TELTANORListItem("Male", TELTANOREnumerations.GENDERINFO.TELTANOR_MALE)
        qcboGender.Items.Add(vL)

    End Sub


    ' This method sets up 2 status strips (top and bottom) 
    ' with information about the progress bar and the name
    ' of the Employee and contribution number as well and also
    ' loads the progress bar
    ' ---------------------------------------------------------
    Private Sub SetUpStatusStrips()
        ' Each call makes a new manager for this form. Every panel flag is True, and the strips
        ' are set up in standard style and insert mode.
        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, _
                                     TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR_STANDARD, _
                                     TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_INSERT)

        Try

            Dim tsMessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim tsParent As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tsDataMode As ToolStripItem = _SSManager.DataAccessModePanel
            Dim tsEmpPanel As ToolStripItem
            Dim vT As ToolStripStatusLabel


            With _SSManager

                ' -----------------------------------------------
                ' Add an employee panel to the upper status strip
                ' -----------------------------------------------
                tsEmpPanel = .UpperStatusStrip.Items.Add("")
                ' If the new item is not a ToolStripStatusLabel, vT is Nothing and the next line
                ' throws. The catch then skips the rest of the upper strip layout, and the steps
                ' after the Try still run.
                vT = TryCast(tsEmpPanel, ToolStripStatusLabel)
                vT.BorderSides = ToolStripStatusLabelBorderSides.All
                vT.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
                tsEmpPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
                tsEmpPanel.Name = "EmployeePanel"
                tsEmpPanel.AutoSize = True
                tsEmpPanel.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
                tsEmpPanel.Text = "Employee Name"
                ' The panels were saved in local variables first, so the upper strip can be
                ' cleared and rebuilt in a set order: employee name, message, progress bar, data
                ' mode.
                .UpperStatusStrip.Items.Clear()
                .UpperStatusStrip.Items.Add(tsEmpPanel)
                .UpperStatusStrip.Items.Add(tsMessagePanel)
                .UpperStatusStrip.Items.Add(tsParent)
                .UpperStatusStrip.Items.Add(tsDataMode)
            End With

        Catch ex As Exception
            'Swallow any exception
        End Try

        ' ------------------------------------------------------
        ' Add text to the mode menu for the Employee span type
        ' -----------------------------------------------------
        _SSManager.DataAccessModePanel.Text = "Change"

        ' --------------------------------------------
        ' Initialize the progress bar on the form
        ' -------------------------------------------
        tspProgress = _SSManager.ProgressbarPanel

        ' The progress bar starts hidden, in marquee style, with a 0 to 100 range.
        With tspProgress
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
            .Value = 0
        End With

        ' -------------------------------------------
        ' Set the color of the lower status strip
        ' -----------------------------------------------
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        ' Both strips get the same opaque color, since the alpha value is 255.
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
    End Sub


    ' This method creates a string in the format of "LastName, FirstName MI" 
    '-------------------------------------------------
    Private Function getDisplayedName(emp As Employee) As String
        ' Employee format LAST, First M 
        Dim sb As New Text.StringBuilder
        ' Example: last "Smith", first "John" and middle initial "Q" give "Smith, John Q". A blank
        ' initial drops the trailing space and gives "Smith, John".
        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        ' Trim turns Nothing into an empty string, so a missing middle initial takes the same path
        ' as a blank one.
        If Trim(emp.MiddleInitial).Length > 0 Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))
        End If
        Return sb.ToString
    End Function


    ' This method allows us to enable the save buttons
    '-------------------------------------------------
    Private Sub EnableSave()
        ' Edit and insert modes turn on all four save controls and make the grid editable, while
        ' suspend turns them off and makes the grid read-only. Any other mode leaves the controls
        ' as they are.
        Select Case Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_EDIT
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                qgRetTrans.ReadOnly = False
            Case TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_INSERT
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                qgRetTrans.ReadOnly = False
            Case TELTANOREnumerations.DATA_FORM_MODE.TELTANOR_SUSPEND
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
                qgRetTrans.ReadOnly = True
        End Select
    End Sub


    ' This method disables and enables the options relating to the
    ' Employee span type
    ' ---------------------------------------------------
    Private Sub EnableDisableEmployeeNavigation(disable As Boolean)
        ' True turns off the Options and Window menus and the eight First, Previous, Next and Last
        ' items; False turns them back on. Save, print and close are not changed here.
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


End Class
