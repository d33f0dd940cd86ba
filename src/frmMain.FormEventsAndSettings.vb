' Manages the main window's lifecycle, layout and persisted user settings. On close it saves the
' window bounds and hot keys, then closes the other windows one at a time, and cancels the
' shutdown if any window survives its close. On load it applies colours, hot keys, dimensions and
' search defaults from the stored settings. The splitter width is shared through
' SettingsMainFormTreeWidth by the resize and splitter handlers, and the _SplitterMoving flag
' tells a user drag apart from a layout move. Grid navigation works through _GridIndex, and the
' recently viewed combo uses _ignoreRecentlyViewedEmployeeComboSelection to stop its own selection
' changes from re-entering the handler.
Imports System
Imports System.Text
Imports TELNEZA.Employee
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.ICoreRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.UserCriteria
Imports TELTANORSystem.TELTANORNetBase.SearchCriteriaUnits
Imports TELTANORSystem.TELTANORNetBase.TELTANOREventArgs
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TelneZa
Imports TELTANORSystem.TelneZa.DATA_EXTRACTION
Imports TELTANORSystem.TelneZa.EMP_NODE
Imports TELTANORSystem.TelneZa.MENU_LOOKUP
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

#Region "form methods"

    ''' <summary>
    ''' Runs the shutdown in a fixed order: save state, end at once on forced or non-user closes,
    ''' close the windows listed in the menu, close the other open forms, then save settings.
    ''' Reaching SaveSettings means every other window accepted its close.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Bounds are saved only in the Normal state, so maximized or minimized bounds never
        ' replace the restorable size.
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, modGlobal.SettingsMainFormLocSize)
        End If

        e.Cancel = False

        ' Set before any child window is closed so those windows can see that the application is
        ' closing. Both cancel paths reset it to False.
        EntryPoint.__AppIsClosing = True

        DisplayStatus("closing ...")

        ErrorProvider1.Clear()

        ' Hot keys are serialized here, before the early End below, so the setting holds the
        ' current bindings on every path.
        modGlobal.SettingsMainFormTreeHotKeys = GenerateHotKeySaveString()

        ' VB's End stops the process immediately. A forced termination, or any close reason other
        ' than UserClosing, therefore skips the child-window loops and SaveSettings.
        If Me._IsForcedTermination OrElse _
            e.CloseReason <> CloseReason.UserClosing Then End

        Try
            ' Records the name of each window that was asked to close. If a name turns up again on
            ' a later pass, that window stayed open, and the whole shutdown is cancelled. Matching
            ' is by Name, so a second window with the same Name counts as a refused close.
            Dim closeAttempt As New List(Of String)
            With EntryPoint._mainForm
                Dim restartLoop As Boolean = False
                ' Enumeration restarts after every Close because the menu's item collection can
                ' change between passes. For example, with windows A and B: pass one closes A,
                ' pass two closes B, and pass three finds nothing. If A refused, pass two would
                ' find A again and cancel.
                Do
                    restartLoop = False
                    For Each item As ToolStripMenuItem In .mnuNonEmployeeWindows.DropDownItems
                        ' Items with no Tag, or whose Tag is not a Form, are not tracked windows
                        ' and are skipped.
                        If item.Tag Is Nothing Then Continue For
                        Dim CurrentForm As Form = CType(item.Tag, Form)
                        If CurrentForm Is Nothing Then Continue For
                        If closeAttempt.Contains(CurrentForm.Name) Then
                            e.Cancel = True
                            EntryPoint.__AppIsClosing = False
                            DisplayStatus("close cancelled")
                            Exit Sub
                        Else
                            closeAttempt.Add(CurrentForm.Name)
                            CurrentForm.Close()
                            restartLoop = True
                            Exit For
                        End If
                    Next
                Loop While restartLoop = True
            End With
        Catch ex As Exception
        End Try

        Try
            ' A second sweep covers any forms the menu does not list. The main form, the progress
            ' form and the wait form are left open so shutdown can finish and show status.
            Dim ignoreList As List(Of String) = New List(Of String) From {"frmProgress", "frmMain", "frmWait"}

            Dim closeAttempt As List(Of String) = New List(Of String)
            Dim continueLoop As Boolean = False

            Do
                continueLoop = False
                ' Application.OpenForms changes when a form closes, and enumerating it after a
                ' change fails. So each pass closes one form and then starts again, with the same
                ' refused-close detection by name as above.
                For Each ctrl As Form In Application.OpenForms
                    If ignoreList.Contains(ctrl.Name) Then
                        Continue For
                    End If
                    If closeAttempt.Contains(ctrl.Name) Then
                        e.Cancel = True
                        EntryPoint.__AppIsClosing = False
                        DisplayStatus("close cancelled")
                        Exit Sub
                    End If
                    closeAttempt.Add(ctrl.Name)
                    ctrl.Close()
                    continueLoop = True
                    Exit For
                Next
            Loop While continueLoop = True
        Catch ex As Exception
        End Try

        Try
            ' Runs only when no window cancelled the close. Any failure is swallowed so the form
            ' still closes.
            SaveSettings()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: F1 shows help and moves to the search panel, Ctrl+Enter opens the
    ''' current grid row, and Ctrl+NumPad0 to NumPad3 select a default search tab.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then

            ' The name-format help appears only while the name box has focus. Focus moves to the
            ' search panel for every F1 press.
            If _FocusOnTxtName Then
                Dim msg As String = Nothing
                With New StringBuilder
                    .Append("Enter last name/first name of the employee in the following format(s):")
                    .AppendLine()
                    .AppendLine("1) " + "<LastName>, <FirstName>" + " (soundex for last name)")
                    .AppendLine("2) " + "<LastName>/, <FirstName>" + " (exact match for last name)")
                    msg = .ToString()
                End With

                MsgBox(msg, MsgBoxStyle.Information, "Employee Maintenance Assistant")

            End If

            FocusToSearchPanel(sender, e)

            e.Handled = True
        End If

        ' The comparison binds before And, so this tests the Control modifier and the Enter key
        ' together. A negative current row means no row is selected, and the key is then left
        ' unhandled.
        If e.Control And e.KeyCode = Keys.Enter Then
            Try
                If grdResults.GetCurrentRow() >= 0 Then
                    e.Handled = True
                    GoToRow(grdResults.GetCurrentRow())
                End If
            Catch ex As Exception

            End Try
        End If

        Try
            ' simulate CTRL-# for switching between main tabs in search panel
            If e.Control And e.KeyCode = Keys.NumPad0 Then
                ' Calls the same handler as clicking the matching default-search menu item, so the
                ' shortcut and the menu act alike. Only the first matching key is processed.
                tsmDefSearch_Click(tsmDefSearch0, EventArgs.Empty)
                e.Handled = True
                Exit Sub
            ElseIf e.Control And e.KeyCode = Keys.NumPad1 Then
                tsmDefSearch_Click(tsmDefSearch1, EventArgs.Empty)
                e.Handled = True
                Exit Sub
            ElseIf e.Control And e.KeyCode = Keys.NumPad2 Then
                tsmDefSearch_Click(tsmDefSearch2, EventArgs.Empty)
                e.Handled = True
                Exit Sub
            ElseIf e.Control And e.KeyCode = Keys.NumPad3 Then
                tsmDefSearch_Click(tsmDefSearch3, EventArgs.Empty)
                e.Handled = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadMe()

        ' The developer menu is hidden after LoadMe, so nothing run during loading can leave it
        ' visible.
        mnuDeveloper.Visible = False
    End Sub

    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        With Me
            Try
                ' Re-enabled on every activation. Focus goes to the search panel when that setting
                ' is on. Otherwise the tree takes focus, but only when no control has focus or the
                ' splitter holds it.
                treeMain.Enabled = True

                If modGlobal.SettingsFocusOnSearchPanel Then
                    .FocusToSearchPanel(sender, e)
                Else
                    If Me.ActiveControl Is Nothing Then
                        treeMain.Focus()
                    ElseIf Me.ActiveControl Is SplitContainer1 Then
                        treeMain.Focus()
                    End If
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

#End Region

#Region "Load Application Settings"
    ''' <summary>
    ''' Applies the stored settings in order. Colours come first, then hot keys, then layout, then
    ''' search options.
    ''' </summary>
    Private Sub LoadSettings()
        With Me
            .LoadHatchColors(SettingsHatchColors)
            .LoadHatch16Colors(SettingsHatch16Colors)
            .LoadEmpColorMode(SettingsEmployeeColorMode)

            .LoadHatchForeColors(SettingsHatchForeColors)
            .LoadHatch16ForeColors(SettingsHatch16ForeColors)

            .LoadGridHighlightBackColor(SettingsGridHighlightBackColor)
            .LoadGridHighlightForeColor(SettingsGridHighlightForeColor)

            ' The hotkey manager must exist before LoadHotKeys, which uses it right away. It is
            ' created once and reused on later loads.
            If .HKM Is Nothing Then .HKM = New HotkeyManager(Me, Me._ValidHotKeys)
            .LoadHotKeys(modGlobal.SettingsMainFormTreeHotKeys)

            .LoadFormDimensions()
            .LoadTreeWidth()
            .LoadGridColumnWidths()
            .LoadAutoHighlightRequiredFields(modGlobal.SettingsAutoHighlightRequiredFields)

            .LoadAddToGridOption(modGlobal.SettingsAddToGrid)
            .LoadDefaultEmpSearchTabIndex(modGlobal.SettingsEmployeeSearchDefaultTabIndex)
            .LoadSortChronologically(modGlobal.SettingsSortChronologically)

        End With
    End Sub

#Region "Hot Keys"
    ''' <summary>
    ''' Clears every binding and applies the empty set first, so the form has no stale keys even
    ''' when hotKeyString is Nothing. The string holds entries separated by '#', and each entry is
    ''' parsed by KeyCombination.FromCompactString.
    ''' </summary>
    Private Sub LoadHotKeys(ByVal hotKeyString As String)
        With Me.HKM
            .ResetHotKeys()
            Me.HKM.EnforceHotKeysOnForm(Me, AddressOf HandleHotKeyAction)
        End With

        If hotKeyString Is Nothing Then
            Exit Sub
        End If

        Dim tblNumber As String
        Dim strSplit() As String = Split(hotKeyString, "#")
        For Each tblNumber In strSplit
            ' Empty or blank entries are skipped; a non-zero trimmed length converts to True. For
            ' example, "A##B" splits into "A", "", "B", and only A and B are processed.
            If Not tblNumber Is Nothing AndAlso Trim(tblNumber).Length Then
                Dim key As KeyCombination = Nothing

                key = KeyCombination.FromCompactString(tblNumber, Me._ValidHotKeys)

                ' The key's Tag is first tried as a master file ID, padded to four characters. If
                ' no tree node matches, the Tag text is looked up as a favourite macro node
                ' instead.
                Dim con As LinkNode = getLinkNodeFromMasterFileID(GetFixedLengthString(key.Tag.ToString(), 4, " "c, True))
                Dim favMacroNodeText As MacroNode = Nothing
                If con Is Nothing Then
                    favMacroNodeText = CType(MyFavoritesManager.GetFavoriteMacroNodeFromText(key.Tag.ToString()), MacroNode)
                    If favMacroNodeText Is Nothing Then
                        ' A key whose Tag matches neither a tree node nor a favourite macro is
                        ' dropped and never reaches the manager.
                        Continue For
                    End If

                    ' The Tag is swapped from the stored text to the resolved node, so the key and
                    ' its node refer to each other.
                    key.Tag = favMacroNodeText ' assign fav node
                    favMacroNodeText.HotKey = key

                    If favMacroNodeText.HotKey IsNot Nothing Then
                        favMacroNodeText.ToolTipText = "Hotkey: " + key.ToString
                    Else
                        favMacroNodeText.ToolTipText = Nothing
                    End If
                Else
                    key.Tag = con ' assign tree node
                    con.HotKey = key
                    ' Any favourite that mirrors this tree node gets the same tooltip, so both
                    ' show the hotkey.
                    Dim favNode As LinkNode = MyFavoritesManager.GetFavoriteNodeFromMasterfileID(con.MasterFileID)
                    If con.HotKey IsNot Nothing Then
                        con.ToolTipText = "Hotkey: " + key.ToString
                    Else
                        con.ToolTipText = Nothing
                    End If

                    If favNode IsNot Nothing Then
                        favNode.ToolTipText = con.ToolTipText
                    End If
                End If

                Me.HKM.AddHotKey(key)

            End If
        Next

        ' Applied a second time so the form's bindings include every key added in the loop.
        Me.HKM.EnforceHotKeysOnForm(Me, AddressOf HandleHotKeyAction)
    End Sub
#End Region

    ''' <summary>
    ''' Marks the matching default-search menu item, selects the same tab, and focuses the SSN box
    ''' when the index is 0. An index with no menu item throws before the tab changes, and the error
    ''' is swallowed.
    ''' </summary>
    Private Sub LoadDefaultEmpSearchTabIndex(ByVal idx As Integer)
        Try
            With Me

                .CheckDefSearchToolStripMenu(idx)

                .tabSearch.SelectedIndex = idx

                If idx = 0 Then
                    .txtSSN.Focus()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadSortChronologically(ByVal onOff As Boolean)
        Me.tsmSortChronologically.Checked = onOff
    End Sub
#End Region

#Region "Handle sub-menu check in the search menu"
    ''' <summary>
    ''' Makes the four default-search items behave like radio buttons. Every item among the first
    ''' four except OneToRemainChecked is unchecked. A non-menu item there would end the loop
    ''' through the swallowed cast error.
    ''' </summary>
    Private Sub UncheckAllOtherDefSearchOptions(ByVal sender As Object, ByVal e As EventArgs, ByRef OneToRemainChecked As ToolStripMenuItem)
        Try
            With Me
                Dim i As Integer
                Dim item As ToolStripMenuItem

                For i = 0 To 3
                    item = CType(.tsmDefSearch.DropDownItems(i), ToolStripMenuItem)
                    If item Is OneToRemainChecked Then Continue For

                    If item.Checked Then
                        item.Checked = False
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsmDefSearch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDefSearch0.CheckedChanged, tsmDefSearch1.CheckedChanged, tsmDefSearch2.CheckedChanged, tsmDefSearch3.CheckedChanged
        With Me
            ' Static guard: unchecking the other items raises CheckedChanged on each of them, and
            ' without the guard each would re-enter this method. The catch resets it so a failure
            ' cannot leave the handler blocked.
            Static _BlockDefSearchCheckUnchekLoop As Boolean = False

            Try
                If _BlockDefSearchCheckUnchekLoop Then Exit Sub
                _BlockDefSearchCheckUnchekLoop = True
                Dim box As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
                .UncheckAllOtherDefSearchOptions(sender, e, box)
                _BlockDefSearchCheckUnchekLoop = False
            Catch ex As Exception
                _BlockDefSearchCheckUnchekLoop = False
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Checking the item raises tsmDefSearch_CheckedChanged, which clears the other three. The
    ''' function sets no return value, so it yields 0.
    ''' </summary>
    Private Function CheckDefSearchToolStripMenu(ByVal idx As Integer) As Integer
        Try
            With Me
                Dim box As ToolStripMenuItem = CType(.tsmDefSearch.DropDownItems(idx), ToolStripMenuItem)

                If Not box.Checked Then
                    box.Checked = True
                End If
            End With
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "Handle form move/resize event"
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Me.WindowState = FormWindowState.Normal Then
            ' Skips moves while the form is hidden or not yet created, so those bounds are not saved.
            If Not Me.Visible OrElse Not Me.Created Then
                Exit Sub
            End If
            With Me
                SaveFormLocSize(Me, modGlobal.SettingsMainFormLocSize)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint. The district name comes from _DistrictsDictionary, then
    ''' from UserDiName if that lookup or cast fails, and finally from the literal "NO NAME".
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim formTitle As String = ""
        Try
            With Me
                SetupFormCaption(Me, formTitle + ApplicationFriendlyName, UserDiNo + " - " + CType(_DistrictsDictionary(UserDiNo), DISTRICT).Name, "TELTANOR/OASIS")
            End With
        Catch ex As Exception
            Try
                With Me
                    SetupFormCaption(Me, formTitle + ApplicationFriendlyName, UserDiNo + " - " + UserDiName, "TELTANOR/OASIS")
                End With
            Catch ex1 As Exception
                SetupFormCaption(Me, formTitle + ApplicationFriendlyName, UserDiNo + " - " + "NO NAME", "TELTANOR/OASIS")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' On maximize, the splitter is released from its fixed panel and the saved tree width is
    ''' restored. A value that is not a number, or is zero or negative, leaves the splitter as it
    ''' is.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Maximized Then
            Try
                With Me
                    .SplitContainer1.FixedPanel = FixedPanel.None

                    Dim newWidth As Integer

                    If Integer.TryParse(SettingsMainFormTreeWidth, newWidth) Then
                        If newWidth > 0 Then
                            .SplitContainer1.SplitterDistance = newWidth
                        End If
                    End If
                End With
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' At the start of a resize in the Normal state, the current tree width is saved and Panel1 is
    ''' fixed, so the tree keeps its width while the window is dragged. frm_ResizeEnd releases it.
    ''' </summary>
    Private Sub frmMain_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then
            Exit Sub
        End If
        Try
            With Me
                SettingsMainFormTreeWidth = .SplitContainer1.SplitterDistance.ToString
                .SplitContainer1.FixedPanel = FixedPanel.Panel1
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ends the resize started in frmMain_ResizeBegin. Normal releases the fixed panel and saves
    ''' the bounds, Maximized restores the saved tree width, and Minimized changes nothing.
    ''' </summary>
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Select Case Me.WindowState
            Case FormWindowState.Normal
                Try
                    With Me
                        SplitContainer1.FixedPanel = FixedPanel.None

                        SaveFormLocSize(Me, modGlobal.SettingsMainFormLocSize)
                    End With
                Catch ex As Exception
                End Try

            Case FormWindowState.Maximized
                Try
                    With Me
                        SplitContainer1.FixedPanel = FixedPanel.None

                        Dim newWidth As Integer

                        If Integer.TryParse(SettingsMainFormTreeWidth, newWidth) Then
                            If newWidth > 0 Then
                                .SplitContainer1.SplitterDistance = newWidth
                            End If
                        End If
                    End With
                Catch ex As Exception
                End Try

            Case FormWindowState.Minimized

        End Select
    End Sub
#End Region

#Region "Save splitter distance change"
    ''' <summary>
    ''' _SplitterMoving is True only after a user drag raised SplitterMoving. In that case the final
    ''' SplitX becomes the saved width. Any other move is treated as a layout change, and the saved
    ''' width is put back.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        Try
            If _SplitterMoving Then
                SettingsMainFormTreeWidth = e.SplitX.ToString
            Else
                Dim newWidth As Integer

                If Integer.TryParse(SettingsMainFormTreeWidth, newWidth) Then
                    If newWidth > 0 Then
                        Me.SplitContainer1.SplitterDistance = newWidth
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        ' Cleared on every path, so a later layout-driven move is not mistaken for a drag.
        _SplitterMoving = False
    End Sub

    ''' <summary>
    ''' Stores the cursor X as a provisional width during the drag. SplitterMoved replaces it with
    ''' the final SplitX.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs) Handles SplitContainer1.SplitterMoving
        Try
            SettingsMainFormTreeWidth = e.MouseCursorX.ToString()
        Catch ex As Exception
        End Try

        _SplitterMoving = True
    End Sub
#End Region

#Region "Grid Sort Date"
    ''' <summary>
    ''' Only the terminated column is compared through GridSortDates, so its values sort by date.
    ''' Every other column keeps the grid's default comparison.
    ''' </summary>
    Private Sub grdResults_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles grdResults.SortCompare
        If e.Column.Name = "colTerminated" Then
            e.SortResult = GridSortDates(e.CellValue1, e.CellValue2)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Search"
    Private Sub tsbSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsbSearch.Click
        doSearch()
    End Sub
#End Region

#Region "Advanced Search"
    Private Sub tsbAdvancedSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsmAdvancedSearch.Click, tsbAdvancedSearch.Click
        ' Static flag that is True only on the first call during the form's lifetime. Every later
        ' call passes False.
        Static onceOnly As Boolean = True

        ' The button is disabled while the search runs so a second click cannot start another one.
        tsbAdvancedSearch.Enabled = False
        LaunchAdvancedSearchEx(onceOnly)
        onceOnly = False
        tsbAdvancedSearch.Enabled = True
    End Sub
#End Region

#Region "Save/Retrieve form settings"
    Private Sub tsmLastSavedSettings_Click(sender As System.Object, e As System.EventArgs)
        ' The current template is cleared first, so the last saved settings are loaded without a
        ' template over them, and then the form is reset to match.
        _myAppSettingsMgr.CurrTemplate = Nothing
        LoadLastSavedSettings()
        ResetMe()
    End Sub

    Private Sub tsmSettingsSave_Click(sender As System.Object, e As System.EventArgs)
        ' The expanded tree nodes are captured before saving so the stored settings include them.
        ' An active template is saved before the current settings.
        SettingsExpandedNodes = GetExpandedNodesString()

        If _myAppSettingsMgr.CurrTemplate IsNot Nothing Then
            _myAppSettingsMgr.CurrTemplate.Save()
        End If

        _myAppSettingsMgr.CurrSettings.Save()

        _HasAppSettingsManagerChanged = True
    End Sub

#End Region

#Region "Grid navigation"

    Private Sub tsmFirst_Click(sender As System.Object, e As System.EventArgs) Handles tsmFirst.Click
        ' A negative _GridIndex means there is no result to navigate, and this applies to all four
        ' navigation handlers.
        If _GridIndex < 0 Then
            Exit Sub
        End If

        _GridIndex = 0
        GoToRow(_GridIndex)
    End Sub

    Private Sub tsmPrevious_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrevious.Click
        ' previous
        If _GridIndex < 0 Then
            Exit Sub
        End If

        If _GridIndex > 0 Then
            _GridIndex = _GridIndex - 1
            GoToRow(_GridIndex)
        End If
    End Sub

    Private Sub tsmNext_Click(sender As System.Object, e As System.EventArgs) Handles tsmNext.Click
        ' next
        If _GridIndex < 0 Then
            Exit Sub
        End If

        ' Moves forward only while a later row exists. With 5 rows, index 4 is the last one, and
        ' the click does nothing there.
        If _GridIndex < Me.grdResults.Rows.Count - 1 Then
            _GridIndex = _GridIndex + 1
            GoToRow(_GridIndex)
        End If
    End Sub

    Private Sub tsmLast_Click(sender As System.Object, e As System.EventArgs) Handles tsmLast.Click
        ' last
        If _GridIndex < 0 Then
            Exit Sub
        End If

        ' Jumps to Rows.Count - 1. With 5 rows that is index 4.
        _GridIndex = Me.grdResults.Rows.Count - 1
        GoToRow(_GridIndex)
    End Sub

#End Region

    Private Sub tsmPreviouslyViewedList_Click(sender As System.Object, e As System.EventArgs) Handles tsmPreviouslyViewedList.Click
        ' The modal dialog is disposed once it closes, and the recently viewed list is then
        ' refreshed to pick up any edits.
        Dim frm As New frmRecentlyUsedSetting()
        With frm
            .ShowDialog(Me)
        End With
        frm.Dispose()

        UpdateRecentlyViewedEmployeesManager()
    End Sub

    Private Sub _myRecentlyViewedEmployeesMgr_StackUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        _myRecentlyViewedEmployeesMgr.StackUpdated
        UpdateRecentlyViewedEmployeesManager()
    End Sub

    Private Sub cmbRecentlyViewed1_DropDown(sender As System.Object, e As System.EventArgs) Handles cmbRecentlyViewed1.DropDown
        ' Marks that the next selection came from the opened drop-down list.
        _invokedByDropdownSelection = True
    End Sub

    ''' <summary>
    ''' Acts on the Tag of the selected item. Index 0 or -1 clears the employee display. An Employee
    ''' is checked for district access and then shown. An EMPLOYEE_LIST starts a list search in the
    ''' user's district. Any other Tag resets the combo.
    ''' </summary>
    Private Sub cmbRecentlyViewed1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRecentlyViewed1.SelectedIndexChanged
        With Me
            Try
                ' Setting SelectedIndex inside this handler raises it again. The guard makes those
                ' nested calls return at once, and each exit path clears it afterwards.
                If _ignoreRecentlyViewedEmployeeComboSelection Then Exit Sub
                If cmbRecentlyViewed1.SelectedIndex <= 0 Then
                    .ClearEmployeeInfo(sender, e)
                    _ignoreRecentlyViewedEmployeeComboSelection = False
                    Exit Sub
                End If
                _ignoreRecentlyViewedEmployeeComboSelection = True
                Dim o As Object = cmbRecentlyViewed1.ListItemTag(cmbRecentlyViewed1.SelectedIndex)
                If o Is Nothing Then
                    .ClearEmployeeInfo(sender, e)
                    _ignoreRecentlyViewedEmployeeComboSelection = False
                    Exit Sub
                End If
                If o.GetType() Is GetType(Employee) Then
                    Dim selectedEmp = CType(o, Employee)
                    If Not modGlobal.IsDistrictAllowed(selectedEmp.District) Then
                        MsgBox("You are not allowed to view employees of district " + selectedEmp.District, CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Microsoft.VisualBasic.MsgBoxStyle), "Employee Maintenance Security")
                        ' Resetting to the blank first item re-enters this handler, and the guard
                        ' set above makes that nested call return at once.
                        cmbRecentlyViewed1.SelectedIndex = 0
                        _ignoreRecentlyViewedEmployeeComboSelection = False
                        Exit Sub
                    End If
                    ' With no result array, the employee is shown alone and added to the loader's
                    ' pool so later lookups can find it.
                    If _Employees Is Nothing Then
                        SelectedEmployee = ToStructure(selectedEmp)
                        Dim emps() As Employee = {CType(o, Employee)}
                        EmployeeLoader.AddEmployeeArrayToPool(emps)
                        .DisplayEmployee(SelectedEmployee)
                    ElseIf _invokedByGridDoubleClick Then
                        ' already invoked by grid
                    Else
                        Dim idx As Integer = .getGridRowForEmployee(CType(o, Employee))
                        If idx < 0 Then
                            ' An employee not in the grid is appended to _Employees by growing the
                            ' array by one. For example, 3 entries become 4, and index 3 receives
                            ' the converted employee.
                            ReDim Preserve _Employees(_Employees.Length)
                            ToStructure(CType(o, Employee), _Employees(_Employees.Length - 1))
                            SelectedEmployee = ToStructure(selectedEmp)
                            DisplayEmployee(SelectedEmployee)
                        ElseIf grdResults.CurrentRow IsNot Nothing Then
                            If grdResults.CurrentRow.Index <> idx Then
                                grdResults.GoToRow(idx)
                            End If
                            ShowSelected(sender, e)
                            _ignoreRecentlyViewedEmployeeComboSelection = False
                            Exit Sub
                        End If
                    End If
                ElseIf o.GetType() Is GetType(EMPLOYEE_LIST) Then
                    .InvokeEmployeeListSearch(UserDiNo, CType(o, EMPLOYEE_LIST))
                Else
                    ' When the grid's double-click caused the selection, the combo is left as it
                    ' is. Otherwise an unrecognised Tag puts it back on the first item.
                    If _invokedByGridDoubleClick Then
                    Else
                        cmbRecentlyViewed1.SelectedIndex = 0
                    End If
                End If
            Catch ex As Exception
            End Try

            _ignoreRecentlyViewedEmployeeComboSelection = False
        End With
    End Sub

    Private Sub tsmPYHDATERange_Click(sender As System.Object, e As System.EventArgs)
        ' Opens a modal date-range dialog seeded with the stored start and end dates.
        With New frmPYHDATERange(SettingsPYHDATEStartDate, SettingsPYHDATEEndDate)
            .ShowDialog(Me)
        End With
    End Sub

    Friend Sub SetHotKey(ByVal selectedKey As KeyCombination)
        ' Stores the chosen key combination for the code that reads SelectedHotKey.
        Me.SelectedHotKey = selectedKey
    End Sub

    Private Sub chkAddToGrid_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkAddToGrid.CheckStateChanged
        ' The setting is saved as soon as the box changes, and then the chronological sort rule is
        ' applied to the new state.
        SettingsAddToGrid = chkAddToGrid.Checked

        EnforceChronologicalSortIfApplicable(sender, e)
    End Sub

    Private Sub mnuClearSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuClearSettings.Click
        Dim msg As StringBuilder = New StringBuilder()
        msg.AppendLine("This action will delete all your custom settings for this application.")
        msg.AppendLine("Are you sure you want to proceed?")

        ' Only sets a flag for exit. DefaultButton2 makes No the default answer, and any answer
        ' other than Yes sets the flag to False.
        ClearSettingsOnExit = (MsgBox(msg.ToString(), Microsoft.VisualBasic.MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirm Settings Deletion") = MsgBoxResult.Yes)
    End Sub

    ''' <summary>
    ''' Shared by the navigation buttons and the top menus. Hovering over any of them activates the
    ''' main window when the hover setting is on.
    ''' </summary>
    Private Sub tsbLast_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbFirst.MouseEnter, tsbPrevious.MouseEnter, tsbNext.MouseEnter, tsbLast.MouseEnter, tsbSearch.MouseEnter, tsbGridOutput.MouseEnter, mnuNonEmployeeWindows.MouseEnter, mnuOptions.MouseEnter, mnuHelp.MouseEnter, mnuFile.MouseEnter, mnuWindow.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If
    End Sub

    Private Sub cboDistricts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDistricts.SelectedIndexChanged
        ' Changing the district clears any validation marks shown on the form.
        Me.ErrorProvider1.Clear()
    End Sub
End Class
