' Handles the main form's tree view, context menus, search tabs, results-grid navigation and
' data-form window commands, all coordinated through shared form fields. A tree click runs
' MouseDown, then NodeMouseClick, then MouseUp, and _MouseUpPending lets only one NodeMouseClick
' through per mouse press. Right clicks choose a context menu from the GetTopOrSub code of the
' node and its parent, and park the clicked node in fields such as _FavNodeToBeAdded for the
' chosen menu item to use later, while left clicks on link nodes go to HandleNodeLeftClick. Search
' tab indices 0 to 3 map to the SSN, external reference, name and ID boxes in every handler that
' focuses them. _GridIndex follows the current grid row, and -1 marks a cleared grid that disables
' row navigation.
Option Explicit On
Option Infer Off
Imports TELTANORSystem.QSSNET
Imports TELTANORSystem.QSSNET.Data
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region "TreeView Events"

    ''' <summary>
    ''' Cancels the check unless the node is a LinkNode with a non-blank MasterFileID whose own Tag
    ''' and parent Tag both lack "M". Only a check that passes every test sets
    ''' _UserClickedOnCheckBox to True.
    ''' </summary>
    Private Sub treeMain_BeforeCheck(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) _
       Handles treeMain.BeforeCheck


        'Determine if the node being checked is a child of speedlinks
        If e.Node.Parent IsNot Nothing AndAlso e.Node.Parent.Tag IsNot Nothing Then
            ' Contains matches "M" anywhere in the tag, so any tag holding that letter blocks
            ' checking of the node's children, not just a tag equal to "M".
            If CStr(e.Node.Parent.Tag).Contains("M") Then
                e.Cancel = True
                Exit Sub
            End If
            If CStr(e.Node.Tag).Contains("M") Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If e.Node Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        'determine if a LinkNode simply because a macro node is checkable but not a LinkNode
        Dim RightNode As LinkNode = TryCast(e.Node, LinkNode)
        If RightNode Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ' Both a missing ID and an all-blank one cancel the check, e.g. "   " trims to "" and
        ' fails IsNullOrEmpty.
        If RightNode.MasterFileID Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        If String.IsNullOrEmpty(RightNode.MasterFileID.Trim) Then
            e.Cancel = True
            Exit Sub
        End If


        'Allowing the check
        _UserClickedOnCheckBox = True

    End Sub

    ''' <summary>
    ''' Clears the selection on every press, so the only selection made afterwards is the explicit
    ''' one in the right-click path of NodeMouseClick.
    ''' </summary>
    Private Sub treeMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseDown

        treeMain.SelectedNode = Nothing
        Dim theNode As TreeNode = Nothing
        Dim hti As TreeViewHitTestInfo = treeMain.HitTest(e.Location)
        ' A press on the expand/collapse glyph sets _UserExpandingSpeedLinks, and nothing in these
        ' handlers resets it.
        If hti.Location = TreeViewHitTestLocations.PlusMinus Then
            _UserExpandingSpeedLinks = True
        End If
    End Sub

    ''' <summary>
    ''' GridOutput runs between ShowHideHiddenColumns(False) and ShowHideHiddenColumns(True), so the
    ''' output is produced while the first state is in effect and the column state is put back
    ''' afterwards.
    ''' </summary>
    Private Sub tsbGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmGridOutput.Click, tsbGridOutput.Click
        ShowHideHiddenColumns(False)
        GridOutput()
        ShowHideHiddenColumns(True)
    End Sub

    Private Sub treeMain_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeMain.NodeMouseClick

        ' _MouseUpPending is a latch that is set here on the first click and cleared only in
        ' treeMain_MouseUp, so a second NodeMouseClick raised during the same press is ignored.
        If sender Is treeMain Then
            If _MouseUpPending Then
                Exit Sub
            Else
                _MouseUpPending = True
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            treeMain.SelectedNode = e.Node
            _UserRightClicked = True
            ' Root nodes get no menu, though they do become selected and set _UserRightClicked.
            If e.Node.Parent Is Nothing Then
                Exit Sub
            End If
            Dim TopOrSubNode As String
            ' Outside FAVORITES, an "S" node whose parent is not "M" gets the add-to-favourites
            ' menu with its macro entries filtered, and an "S" node under an "M" parent gets the
            ' macro menu; nodes with other codes get no menu.
            If Not e.Node.Parent.Name = "FAVORITES" Then
                If GetTopOrSub(e.Node) = "S" Then 'if a link
                    If Not GetTopOrSub(e.Node.Parent) = "M" Then
                        DisableInvalidSpeedLinkMenus(e.Node)
                        tsmAssignHotkey.Enabled = True
                        tsmRemoveHotkey.Enabled = False
                        ' An existing hotkey is detected only through non-blank tooltip text, so
                        ' Remove is enabled only when the tooltip shows something.
                        If e.Node.ToolTipText IsNot Nothing AndAlso Trim(e.Node.ToolTipText).Length > 0 Then
                            tsmRemoveHotkey.Enabled = True
                        End If
                        cmsAddToFav.Show(treeMain.PointToScreen(e.Location))
                        ' Both fields receive the same node, because the menu item the user picks
                        ' later decides whether it goes to favourites or to a macro.
                        _FavNodeToBeAdded = e.Node
                        _MacroNodeToBeAdded = e.Node
                    Else
                        ' The captions carry the parent's text, so a parent named "Daily" gives
                        ' "Remove from Daily" and "Clear Daily".
                        Dim MacroName As String = e.Node.Parent.Text
                        With Me
                            .tsmMacrosRemoveFromMacros.Text = "Remove from " & MacroName
                            .tsmMacrosClearMacros.Text = "Clear " & MacroName
                        End With
                        cmsMacros.Show(treeMain.PointToScreen(e.Location))
                        _SelectedMacroNode = e.Node
                    End If
                End If
            Else
                ' Within FAVORITES only "M" nodes stay as the hotkey target, and every other node
                ' clears _SpeedLinkNodeToBeAssignedHotkey.
                If GetTopOrSub(e.Node) = "M" Then
                    tsmAssignSLHotkey.Enabled = True
                    tsmRemoveSLHotkey.Enabled = False
                    If e.Node.ToolTipText IsNot Nothing AndAlso Trim(e.Node.ToolTipText).Length > 0 Then
                        tsmRemoveSLHotkey.Enabled = True
                    End If
                    _SpeedLinkNodeToBeAssignedHotkey = e.Node
                Else
                    tsmRemoveSLHotkey.Enabled = False
                    tsmAssignSLHotkey.Enabled = True
                    If Trim(e.Node.ToolTipText).Length > 0 Then
                        tsmRemoveSLHotkey.Enabled = True
                    End If
                    _SpeedLinkNodeToBeAssignedHotkey = Nothing
                End If
                TopOrSubNode = GetTopOrSub(e.Node)
                ' The favourites menu opens only for "S" or "M" codes, although the hotkey items
                ' were configured above for any code.
                If TopOrSubNode = "S" Or TopOrSubNode = "M" Then  'if a link
                    cmsFavourites.Show(treeMain.PointToScreen(e.Location))
                    _FavNodeToBeAdded = e.Node
                    _SelectedFavNode = e.Node
                End If
            End If
            ' Right clicks always stop here and never reach the left-click handling below.
            Exit Sub
        End If

        'Check if a link node was clicked
        Dim LeftNode As LinkNode = TryCast(e.Node, LinkNode)
        ' Left clicks are ignored for plain TreeNodes and for LinkNodes whose RecordType is "G",
        ' and LastNode is recorded before HandleNodeLeftClick runs.
        If LeftNode Is Nothing Then Exit Sub
        If LeftNode.RecordType = "G" Then Exit Sub

        LastNode = e.Node
        HandleNodeLeftClick(e.Node)

    End Sub

    ''' <summary>
    ''' Skips dropdown entries that are not ToolStripMenuItems, the named macro separator, and items
    ''' whose Tag is not a MacroNode. Each remaining macro entry is disabled when that macro already
    ''' contains the node, which blocks adding the same link twice.
    ''' </summary>
    Private Sub DisableInvalidSpeedLinkMenus(ByVal nodetoBeAdded As TreeNode)
        Dim theMacroNode As MacroNode = Nothing
        With tsmAddToMacro
            For Each obj As Object In .DropDownItems
                Dim tsmItem As ToolStripMenuItem = TryCast(obj, ToolStripMenuItem)
                If tsmItem Is Nothing Then Continue For
                If tsmItem.Name = tsmMacroSeperator.Name Then Continue For
                theMacroNode = TryCast(tsmItem.Tag, MacroNode)
                If theMacroNode Is Nothing Then Continue For
                tsmItem.Enabled = Not DoesNodeExistInMacronode(nodetoBeAdded, theMacroNode)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Matches by TreeNode.Name rather than by reference, so a different node object with the same
    ''' Name counts as present. The function returns False when Links is Nothing or when no name
    ''' matches, because reaching the end returns the Boolean default.
    ''' </summary>
    Private Function DoesNodeExistInMacronode(ByVal theNode As TreeNode, _
          ByVal theMacronode As MacroNode) As Boolean

        If theMacronode.Links Is Nothing Then Return False
        For Each theLinkNode As TreeNode In theMacronode.Links
            If theLinkNode.Name = theNode.Name Then Return True
        Next
    End Function

    ''' <summary>
    ''' Delegate.Invoke runs LaunchEmpSearchHelp synchronously on this thread, and any exception is
    ''' discarded.
    ''' </summary>
    Private Sub tsmEmpSearchHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmEmpSearchHelp.Click

        With Me
            Try
                Dim myDelegate As New LaunchEmpSearchHelpDelegate(AddressOf LaunchEmpSearchHelp)
                myDelegate.Invoke(Me, EventArgs.Empty)

            Catch ex As Exception

            End Try
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Selecting the first node and then clearing the selection leaves the tree with nothing
    ''' selected. Each step has its own Try, so a tree failure does not stop focus going to the SSN
    ''' box on tab 0.
    ''' </summary>
    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        With Me
            Try
                If treeMain.Nodes.Count > 0 Then
                    treeMain.SelectedNode = treeMain.Nodes(0)
                End If
                treeMain.SelectedNode = Nothing
            Catch
            End Try

            Try
                If .tabSearch.SelectedIndex = 0 Then
                    .txtSSN.Focus()
                End If
            Catch
            End Try
        End With
    End Sub


    Private Sub lnkEmpSearchHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmpSearchHelp.LinkClicked

        With Me
            Try
                ' Only left-button clicks continue, and they go through the menu handler so the
                ' link and the menu share one launch path.
                If Not e.Button = Windows.Forms.MouseButtons.Left Then
                    Exit Sub
                End If
                .tsmEmpSearchHelp_Click(sender, EventArgs.Empty)
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Keeps a single help form, creating a new one when none exists or the previous one was
    ''' disposed after closing. If showing fails, it retries by hiding and showing the form again,
    ''' and finally restores it from minimized and brings it to the front.
    ''' </summary>
    Private Sub LaunchEmpSearchHelp(ByVal sender As Object, ByVal e As System.EventArgs)

        With Me
            Try
                If .EmpSearchHelpForm Is Nothing Then
                    .EmpSearchHelpForm = New frmEmpSearchHelp
                End If
                If .EmpSearchHelpForm.IsDisposed Then
                    .EmpSearchHelpForm = New frmEmpSearchHelp
                End If
                If Not .EmpSearchHelpForm.Visible Then
                    .EmpSearchHelpForm.Show()
                End If
            Catch ex As Exception
                Try
                    .EmpSearchHelpForm.Visible = False
                    .EmpSearchHelpForm.Show()
                Catch ex2 As Exception

                End Try
            End Try
            Try
                With .EmpSearchHelpForm
                    If .WindowState = FormWindowState.Minimized Then
                        .WindowState = FormWindowState.Normal
                    End If
                    .BringToFront()
                    .Focus()
                End With
            Catch ex As Exception

            End Try
        End With
    End Sub

    Private Sub grdResults_KeyDown(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.KeyEventArgs) _
           Handles grdResults.KeyDown

    End Sub

    ''' <summary>
    ''' The flags are set around the call so HandleGridRowDoubleClick can tell a double-click from a
    ''' dropdown selection. They are reset afterwards, so the menu and toolbar Select paths run with
    ''' both flags False.
    ''' </summary>
    Private Sub grdResults_MouseDoubleClick(sender As Object, _
       e As System.Windows.Forms.MouseEventArgs) _
       Handles grdResults.MouseDoubleClick

        _invokedByGridDoubleClick = True
        _invokedByDropdownSelection = False
        HandleGridRowDoubleClick(sender, e)
        _invokedByGridDoubleClick = False

    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuShowStatus_Click(sender As Object, e As EventArgs) Handles mnuShowStatus.Click
        TELTANORGlobal.ShowStatus()
    End Sub

#Region "Assign and set search mode"

    ''' <summary>
    ''' Each search-mode item selects its tab and clears and focuses its box, using the same index
    ''' mapping as FocusToSearchPanel and tabSearch_SelectedIndexChanged.
    ''' </summary>
    Private Sub tsmSearchBySSN_Click(sender As Object, e As EventArgs) Handles tsmSearchBySSN.Click
        Try
            With Me
                .tabSearch.SelectTab(0)
                With .txtSSN
                    .Clear()
                    .Focus()
                    If Not String.IsNullOrEmpty(.Text) Then
                        .SelectAll()
                    End If
                End With
            End With
        Catch ex As Exception
            TELTANORExceptionManager.LogException(ex, True)
        End Try
    End Sub

    Private Sub tsmSearchByExternalRef_Click(sender As Object, e As EventArgs) Handles tsmSearchByExternalRef.Click
        Try
            With Me
                .tabSearch.SelectTab(1)
                .txtExtRef.Clear()
                .txtExtRef.Focus()
                .txtExtRef.SelectAll()
            End With
        Catch ex As Exception
            TELTANORExceptionManager.LogException(ex, True)
        End Try
    End Sub

    Private Sub tsmSearchByName_Click(sender As Object, e As EventArgs) Handles tsmSearchByName.Click
        Try
            With Me
                .tabSearch.SelectTab(2)
                .txtName.Clear()
                .txtName.Focus()
                .txtName.SelectAll()
            End With
        Catch ex As Exception
            TELTANORExceptionManager.LogException(ex, True)
        End Try
    End Sub

    Private Sub tsmSearchByID_Click(sender As Object, e As EventArgs) Handles tsmSearchByID.Click
        Try
            With Me
                .tabSearch.SelectTab(3)
                .txtIDType.Clear()
                .txtID.Clear()
                .txtID.Focus()
            End With
        Catch ex As Exception
            TELTANORExceptionManager.LogException(ex, True)
        End Try
    End Sub

    Private Sub tsmGoToCurrSearchField_Click(sender As Object, e As EventArgs) Handles tsmGoToCurrSearchField.Click
        With Me
            Try
                .FocusToSearchPanel(sender, e)
            Catch
            End Try
        End With
    End Sub


    ''' <summary>
    ''' The array order must match the tab order (0 SSN, 1 external reference, 2 name, 3 ID), and an
    ''' index beyond 3 throws and is discarded. Focus and select-all happen only when the box is not
    ''' already active, so an existing caret position is left alone.
    ''' </summary>
    Private Sub FocusToSearchPanel(sender As Object, e As EventArgs)
        With Me
            Try
                Dim txtBoxes() As System.Windows.Forms.TextBox = _
                   New System.Windows.Forms.TextBox() {.txtSSN, .txtExtRef, .txtName, _
                      .txtID}
                Dim txtBoxIdx As Integer = .tabSearch.SelectedIndex
                If txtBoxIdx < 0 Then Exit Sub
                Dim theBox As System.Windows.Forms.TextBox = txtBoxes(txtBoxIdx)
                Dim activeControl As Control = .ActiveControl
                If Not activeControl Is theBox Then
                    With theBox
                        .Focus()
                        If Not String.IsNullOrEmpty(.Text) Then
                            .SelectAll()
                        End If
                    End With
                End If
            Catch
            End Try
        End With
    End Sub

#End Region

    Private Sub tsmSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click
        doSearch()
    End Sub

    Private Sub tsmAbout_Click(sender As Object, e As EventArgs) Handles tsmAbout.Click
        EntryPoint.ShowAbout()
    End Sub

    Private Sub tabSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabSearch.SelectedIndexChanged
        Try
            With Me
                ' The cases mirror the search-mode menu items, and Case Else covers index 3 along
                ' with any other value. Switching tabs always empties that tab's field.
                Select Case .tabSearch.SelectedIndex
                    Case 0
                        With .txtSSN
                            .Clear()
                            .Focus()
                            If Not String.IsNullOrEmpty(.Text) Then
                                .SelectAll()
                            End If
                        End With
                    Case 2
                        .txtName.Clear()
                        .txtName.Focus()
                        .txtName.SelectAll()
                    Case 1
                        .txtExtRef.Clear()
                        .txtExtRef.Focus()
                        .txtExtRef.SelectAll()
                    Case Else
                        .txtIDType.Clear()
                        .txtID.Clear()
                        .txtID.Focus()
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The sort mode is re-applied whenever the check state changes, including the change made by
    ''' the Click handler below.
    ''' </summary>
    Private Sub tsmSortChronologically_CheckStateChanged(sender As Object, e As EventArgs) Handles tsmSortChronologically.CheckStateChanged
        With Me
            .EnforceChronologicalSortIfApplicable(sender, e)
        End With
    End Sub

    ''' <summary>
    ''' Click flips Checked itself and stores the result in SettingsSortChronologically, and that
    ''' change raises CheckStateChanged, which applies the sort mode.
    ''' </summary>
    Private Sub tsmSortChronologically_Click(sender As Object, e As EventArgs) Handles tsmSortChronologically.Click
        With Me
            Try
                Dim tsmItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
                tsmItem.Checked = Not tsmItem.Checked
                SettingsSortChronologically = tsmItem.Checked
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Columns become NotSortable only when both the chronological option and chkAddToGrid are
    ''' checked, and otherwise they sort automatically. For example, chronological on with
    ''' add-to-grid off still lets the user sort by column header.
    ''' </summary>
    Private Sub EnforceChronologicalSortIfApplicable(sender As Object, e As EventArgs)
        With Me
            With .grdResults
                For Each col As DataGridViewColumn In .Columns
                    If tsmSortChronologically.Checked AndAlso _
                       chkAddToGrid.Checked Then
                        col.SortMode = DataGridViewColumnSortMode.NotSortable
                    Else
                        col.SortMode = DataGridViewColumnSortMode.Automatic
                    End If
                Next
            End With
        End With
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share the double-click handler but do not set the
    ''' double-click flags.
    ''' </summary>
    Private Sub tsmSelectHighlighted_Click(sender As Object, e As EventArgs) Handles tsmSelectHighlighted.Click
        HandleGridRowDoubleClick(sender, e)
    End Sub

    Private Sub tsbSelect_Click(sender As Object, e As EventArgs) Handles tsbSelect.Click
        HandleGridRowDoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' A click only checks an item that is not already checked, and it saves the item's trailing
    ''' digit as the default search tab, e.g. tsmDefSearch2 saves 2.
    ''' </summary>
    Private Sub tsmDefSearch_Click(sender As Object, e As EventArgs) _
        Handles tsmDefSearch0.Click, tsmDefSearch1.Click, _
             tsmDefSearch2.Click, tsmDefSearch3.Click
        With Me
            Dim idx As Integer
            Try
                Dim tsm As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
                Dim tsmName As String = tsm.Name
                idx = 0
                Integer.TryParse(tsmName.Substring(tsmName.Length - 1), idx)

                If Not tsm.Checked Then
                    tsm.Checked = True
                    SettingsEmployeeSearchDefaultTabIndex = _
                       .GetIdxOfDefSearchToolStripMenu(tsm)
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Parses the last character of the item name, so "tsmDefSearch3" gives 3. A non-digit gives 0
    ''' because a failed TryParse sets its output to 0, and a Nothing item also returns 0.
    ''' </summary>
    Private Function GetIdxOfDefSearchToolStripMenu(ByVal tsm As ToolStripMenuItem) As Integer
        With Me
            Dim idx As Integer = 0
            Try
                If tsm Is Nothing Then Return 0
                Dim tsmName As String = tsm.Name
                Integer.TryParse(tsmName.Substring(tsmName.Length - 1), idx)
            Catch ex As Exception
            End Try
            Return idx
        End With
    End Function

    ''' <summary>
    ''' Acts only when the grid has rows. It sets _GridIndex to -1, which makes the navigation
    ''' buttons do nothing, then clears the status, empties the employee pool and disables both
    ''' Select commands.
    ''' </summary>
    Private Sub tsbClearGrid_Click(sender As Object, e As EventArgs) _
        Handles tsbClearGrid.Click, tsmClearGrid.Click

        With Me
            Try
                With .grdResults
                    If .RowCount > 0 Then
                        .ClearGrid()
                        _GridIndex = -1
                        EntryPoint._mainForm.DisplayStatus(Nothing)
                        _Employees = Nothing
                        UpdateEmployeePool(_Employees, False)
                        tsbSelect.Enabled = False
                        tsmSelectHighlighted.Enabled = False
                    End If
                End With
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub grdResults_RowEnter(sender As Object, _
        e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles grdResults.RowEnter
        ' Keeps _GridIndex equal to the row the user or GoToRow last entered.
        _GridIndex = e.RowIndex
    End Sub

    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click
        ' Navigation is inactive while _GridIndex is -1, i.e. after a clear and before any row has
        ' been entered.
        If _GridIndex < 0 Then Exit Sub
        _GridIndex = 0
        GoToRow(_GridIndex)
    End Sub

    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click
        If _GridIndex < 0 Then Exit Sub
        ' The last index is Count - 1, so with 5 rows it is 4.
        _GridIndex = grdResults.Rows.Count - 1
        GoToRow(_GridIndex)
    End Sub

    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsbPrevious.Click
        If _GridIndex < 0 Then Exit Sub
        ' Previous at row 0 and Next at the last row do nothing, so the index stays within 0 to
        ' Count - 1.
        If _GridIndex > 0 Then
            _GridIndex -= 1
            GoToRow(_GridIndex)
        End If
    End Sub

    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsbNext.Click
        If _GridIndex < 0 Then Exit Sub
        If _GridIndex < grdResults.Rows.Count - 1 Then
            _GridIndex += 1
            GoToRow(_GridIndex)
        End If
    End Sub

    Private Sub treeMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseUp
        ' Releases the latch set in NodeMouseClick so the next press can be handled.
        _MouseUpPending = False
    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click
        PrintForm()
    End Sub

    Private Sub tsmPrintScreen_Click(sender As Object, e As EventArgs) Handles tsmPrintScreen.Click
        PrintForm()
    End Sub

    ''' <summary>
    ''' Holds the node that was last under the pointer, so the tooltip is reset only when the
    ''' pointer moves onto a different node or off every node.
    ''' </summary>
    Private v As TreeNode

    Private Sub treeMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseMove
        Dim thisNode As TreeNode = treeMain.GetNodeAt(e.X, e.Y)
        If thisNode Is v Then Exit Sub
        v = thisNode
        If v Is Nothing Then
            ' An empty string clears the tooltip while the pointer is over blank tree area.
            ttNode.SetToolTip(treeMain, "")
        Else
            ttNode.SetToolTip(treeMain, v.ToolTipText)
        End If
    End Sub

    ''' <summary>
    ''' Windows and Basic colours are mutually exclusive, and each handler unchecks the other item.
    ''' </summary>
    Private Sub tsmWindowsColors_Click(sender As Object, e As EventArgs) Handles tsmWindowsColors.Click
        EmpColorMode = ColorMode.WindowsColors
        tsmBasicColors.Checked = False
        tsmWindowsColors.Checked = True
    End Sub

    Private Sub tsmBasicColors_Click(sender As Object, e As EventArgs) Handles tsmBasicColors.Click
        EmpColorMode = ColorMode.BasicColors
        tsmWindowsColors.Checked = False
        tsmBasicColors.Checked = True
    End Sub

    ''' <summary>
    ''' These per-employee handlers expect the sender to be a ToolStripMenuItem whose OwnerItem.Tag
    ''' holds an Employee. With no Try here, a bad cast propagates out of the handler.
    ''' </summary>
    Private Sub CloseAllThisHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
                DirectCast(DirectCast(sender, ToolStripMenuItem). _
                   OwnerItem.Tag, Employee)
            EmployeeLoader.CloseAllDataFormsForEmployee(theEmp)
        End With
    End Sub

    Private Sub MinimizeAllThisHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
               DirectCast(DirectCast(sender, ToolStripMenuItem). _
                  OwnerItem.Tag, Employee)
            EmployeeLoader.MinimizeAllDataFormsForEmployee(theEmp)
        End With
    End Sub

    Private Sub ShowAllThisHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
               DirectCast(DirectCast(sender, ToolStripMenuItem). _
                  OwnerItem.Tag, Employee)
            EmployeeLoader.ShowAllDataFormsForEmployee(theEmp)
        End With
    End Sub

    Private Sub CloseAllOthersHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
               DirectCast(DirectCast(sender, ToolStripMenuItem). _
                  OwnerItem.Tag, Employee)
            EmployeeLoader.CloseAllDataFormsForOtherEmployees(theEmp)
        End With
    End Sub

    Private Sub MinimizeAllOthersHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
               DirectCast(DirectCast(sender, ToolStripMenuItem). _
                  OwnerItem.Tag, Employee)
            EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(theEmp)
        End With
    End Sub

    Private Sub ShowAllOthersHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim theEmp As Employee = _
               DirectCast(DirectCast(sender, ToolStripMenuItem). _
                  OwnerItem.Tag, Employee)
            EmployeeLoader.ShowAllDataFormsForOtherEmployees(theEmp)
        End With
    End Sub

    ''' <summary>
    ''' The all-forms commands need no employee and delegate straight to EmployeeLoader.
    ''' </summary>
    Private Sub CloseAllHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            EmployeeLoader.CloseAllOpenDataForms()
        End With
    End Sub

    Private Sub MinimizeAllHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            EmployeeLoader.MinimizeAllOpenDataForms()
        End With
    End Sub

    Private Sub ShowAllHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            EmployeeLoader.ShowAllOpenDataForms()
        End With
    End Sub

    Private Sub RearrangeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            EmployeeLoader.RearrangeDataForms()
        End With
    End Sub

    ''' <summary>
    ''' The data form comes from the clicked item's own Tag, not from its OwnerItem.
    ''' </summary>
    Private Sub DataformActivateHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Dim d As TELTANORSystem.TELTANORNetBase.IDataForm = _
                 CType(CType(sender, ToolStripMenuItem).Tag, TELTANORSystem.TELTANORNetBase.IDataForm)
            EmployeeLoader.ActivateDataForm(d)
        End With
    End Sub

    ''' <summary>
    ''' _LinkNodes is cleared before LoadMe, so the reload does not start from the previous
    ''' collection.
    ''' </summary>
    Private Sub ResetMe()
        _LinkNodes = Nothing
        LoadMe()
    End Sub

    ''' <summary>
    ''' Any failure applying the saved location and size falls back to the top-left corner of the
    ''' screen.
    ''' </summary>
    Private Sub LoadFormDimensions()
        With Me
            Try
                SetupFormLocSize(Me, SettingsMainFormLocSize, False)
            Catch ex As Exception
                .Location = New System.Drawing.Point(0, 0)
            End Try
        End With
    End Sub

    Private Sub LoadTreeWidth()
        With Me
            Try
                Dim tempVal As Integer
                ' The setting is parsed from text, and only positive values are applied, so "250"
                ' sets the splitter to 250 while "0" or "abc" leaves it unchanged.
                If Integer.TryParse(SettingsMainFormTreeWidth, tempVal) Then
                    If tempVal > 0 Then
                        SplitContainer1.SplitterDistance = tempVal
                    End If
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub LoadGridColumnWidths()
        With Me
            With .grdResults
                Try
                    ' Columns 1 to 3 keep their designer widths, and because everything sits in
                    ' one Try, the first failing assignment skips all the ones after it.
                    .Columns(0).Width = SettingsMainFormGridColNameWidth
                    .Columns(4).Width = SettingsMainFormGridColIDWidth
                    .Columns(5).Width = SettingsMainFormGridColGWidth
                    .Columns(6).Width = SettingsMainFormGridColTYWidth
                    .Columns(7).Width = SettingsMainFormGridColSiteWidth
                    .Columns(8).Width = SettingsMainFormGridColBUWidth
                    .Columns(9).Width = SettingsMainFormGridColRCWidth
                    .Columns(10).Width = SettingsMainFormGridColLGWidth
                    .Columns(11).Width = SettingsMainFormGridColTerminatedWidth
                    .Columns(12).Width = SettingsMainFormGridColWorkPhoneWidth
                Catch ex As Exception
                End Try
            End With
        End With
    End Sub

End Class
