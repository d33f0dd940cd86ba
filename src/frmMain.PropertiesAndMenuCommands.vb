' Holds frmMain's exposed properties and the handlers behind its menus, toolbar buttons, search
' text boxes and favourites tree. The Window menu is rebuilt from a dictionary of displayed
' employees, each getting an item named "EMP." plus its key with a fixed submenu. RefreshSubMenus
' then hangs each open data form under the matching employee's "Switch to:" item, so
' RefreshWindowMenu has to run first. Hotkey handlers share the SelectedHotKey property, the HKM
' manager and node fields set elsewhere, and each hotkey add or removal is followed by re-applying
' hotkeys to the form through EnforceHotKeysOnForm.
Imports System.Collections.Generic
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase
Imports System.Linq
Imports TELTANORSystem.TELTANORNetBase.SessionManager.CurrentSession
Imports TELTANORSystem.TELTANORNetBase.SessionManager
Imports TELTANORSystem.TELTANORNetBase.Utils
Imports System.Text

Partial Public Class frmMain
    Inherits Form
    Implements ITerminator

    ''' <summary>
    ''' Rebuilds the Window menu from scratch on every call. The dictionary is stored first, even
    ''' when Nothing, so other members see the same set the menu shows. A Nothing or empty
    ''' dictionary only resets grid row colours and leaves no per-employee items.
    ''' </summary>
    Friend Sub RefreshWindowMenu(displayedEmployees As Dictionary(Of String, Employee))
        _DisplayedEmployees = displayedEmployees
        If displayedEmployees Is Nothing Then
            ResetGridRowColors()
            Exit Sub
        End If

        Dim curMnu As ToolStripMenuItem, curEmp As KeyValuePair(Of String, Employee), stItem As ToolStripMenuItem,
            vsItem As ToolStripMenuItem, tsi As ToolStripItem
        With mnuWindow
            ' Clearing before the empty check means an empty dictionary also removes every item,
            ' including the bulk commands.
            .DropDownItems.Clear()
            If displayedEmployees.Count = 0 Then
                ResetGridRowColors()
                Exit Sub
            End If
            For Each curEmp In displayedEmployees
                ' The item name is "EMP." plus the dictionary key, and the Employee sits in Tag.
                ' RefreshSubMenus finds these items again by building "EMP." plus the employee's
                ' SSN, so the keys must be SSNs for data forms to attach.
                curMnu = .DropDownItems.Add(Employee.getDisplayedName(curEmp.Value))
                curMnu.Name = "EMP." & curEmp.Key
                curMnu.Tag = curEmp.Value
                curMnu.Image = _EmployeeIcon
            Next
            ' A "-" passed to Add produces a ToolStripSeparator rather than a menu item, which is
            ' why the second loop below has to TryCast and skip non-menu items.
            If displayedEmployees.Count > 0 Then .DropDownItems.Add("-")
            curMnu = .DropDownItems.Add("Close all employee screens")
            curMnu.Name = "CLOSEALL"
            AddHandler curMnu.Click, AddressOf CloseAllHandler
            curMnu = .DropDownItems.Add("Minimize all employee screens")
            curMnu.Name = "MINIMIZEALL"
            AddHandler curMnu.Click, AddressOf MinimizeAllHandler
            curMnu = .DropDownItems.Add("Show all employee screens")
            curMnu.Name = "SHOWALL"
            AddHandler curMnu.Click, AddressOf ShowAllHandler
            .DropDownItems.Add("-")
            curMnu = .DropDownItems.Add("Rearrange all employee screens")
            curMnu.Name = "REARRANGE"
            AddHandler curMnu.Click, AddressOf RearrangeHandler
            Try
                For Each tsi In mnuWindow.DropDownItems
                    stItem = TryCast(tsi, ToolStripMenuItem)
                    If stItem Is Nothing Then Continue For
                    ' The substring test picks out only the per-employee items: none of the bulk
                    ' command names (CLOSEALL, MINIMIZEALL, SHOWALL, REARRANGE) contains "EMP".
                    ' For an item named "EMP.K" the children become "EMP.K.GOTO",
                    ' "EMP.K.SHOWALLTHIS" and so on.
                    If stItem.Name.IndexOf("EMP") >= 0 Then
                        ' "Switch to:" gets no click handler; it is only a parent that
                        ' RefreshSubMenus fills with one entry per open data form.
                        vsItem = stItem.DropDownItems.Add("Switch to:")
                        vsItem.Name = stItem.Name & ".GOTO"
                        vsItem = stItem.DropDownItems.Add("Show all screens for this employee")
                        vsItem.Name = stItem.Name & ".SHOWALLTHIS"
                        AddHandler vsItem.Click, AddressOf ShowAllThisHandler
                        vsItem = stItem.DropDownItems.Add("Minimize all screens for this employee")
                        vsItem.Name = stItem.Name & ".MINIMIZEALLTHIS"
                        AddHandler vsItem.Click, AddressOf MinimizeAllThisHandler
                        vsItem = stItem.DropDownItems.Add("Close all screens for this employee")
                        vsItem.Name = stItem.Name & ".CLOSEALLTHIS"
                        AddHandler vsItem.Click, AddressOf CloseAllThisHandler
                        vsItem = stItem.DropDownItems.Add("Show all other employee screens")
                        vsItem.Name = stItem.Name & ".SHOWALLOTHERS"
                        AddHandler vsItem.Click, AddressOf ShowAllOthersHandler
                        vsItem = stItem.DropDownItems.Add("Minimize all other employee screens")
                        vsItem.Name = stItem.Name & ".MINIMIZEALLOTHERS"
                        AddHandler vsItem.Click, AddressOf MinimizeAllOthersHandler
                        vsItem = stItem.DropDownItems.Add("Close all other employee screens")
                        vsItem.Name = stItem.Name & ".CLOSEALLOTHERS"
                        AddHandler vsItem.Click, AddressOf CloseAllOthersHandler
                    End If
                Next
                ' Grid rows are coloured only when at least one employee is displayed; the Nothing
                ' and empty paths above call ResetGridRowColors instead.
                ColorGridRows(displayedEmployees)
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Adds one "Switch to:" entry per open data form under its employee's Window menu item. It
    ''' relies on RefreshWindowMenu having already created the "EMP.&lt;SSN&gt;" items and their
    ''' ".GOTO" children. Data forms whose employee has no item are skipped.
    ''' </summary>
    Friend Sub RefreshSubMenus(displayedDataforms As Dictionary(Of String, IDataForm))
        If displayedDataforms Is Nothing Then Exit Sub
        If displayedDataforms.Count = 0 Then Exit Sub

        Dim firstDataformForEmp As Boolean = False, winMnu As ToolStripMenuItem, subMnuName As String, datafrm As ToolStripMenuItem, switchToItem As ToolStripMenuItem,
            curDataform As KeyValuePair(Of String, IDataForm)

        For Each curDataform In displayedDataforms
            ' DirectCast requires every data form's CurrentDataObject to be an Employee; any other
            ' object type raises an InvalidCastException here.
            subMnuName = "EMP." & DirectCast(curDataform.Value.CurrentDataObject, Employee).SSN
            winMnu = mnuWindow.DropDownItems.Item(subMnuName)
            If winMnu Is Nothing Then Continue For

            With winMnu
                switchToItem = .DropDownItems.Item(winMnu.Name & ".GOTO")
                ' The flag is shared across the whole loop, not kept per employee. As a result
                ' only the "Switch to:" list of the first data form's employee is cleared in a
                ' pass, and later forms are appended.
                If Not firstDataformForEmp Then switchToItem.DropDownItems.Clear()
                datafrm = switchToItem.DropDownItems.Add(curDataform.Value.Header)
                ' For employee item "EMP.K" and a form whose header is H, the entry is named
                ' "EMP.K.GOTO.H", and the form itself goes in Tag for DataformActivateHandler.
                datafrm.Name = switchToItem.Name & "." & curDataform.Value.Header
                datafrm.Tag = curDataform.Value

                AddHandler datafrm.Click, AddressOf DataformActivateHandler
                firstDataformForEmp = True
            End With
        Next
    End Sub


    ''' <summary>
    ''' The setter is private, and the hotkey handlers clear this property before opening the hotkey
    ''' dialog, then read it afterwards to see what was chosen.
    ''' </summary>
    Public Property SelectedHotKey() As KeyCombination
        Get
            Return _SelectedHotKey
        End Get
        Private Set(ByVal value As KeyCombination)
            _SelectedHotKey = value
        End Set
    End Property

    Friend ReadOnly Property CurrentDataFormMode As Program_Modes
        Get
            Return _CurrDataFormMode
        End Get
    End Property

    Friend ReadOnly Property ApplicationSettingsMgr() As ApplicationSettingsManager
        Get
            Return _myAppSettingsMgr
        End Get
    End Property

    Public Property HKM() As HotkeyManager
        Get
            Return _HKM
        End Get
        Private Set(ByVal value As HotkeyManager)
            _HKM = value
        End Set
    End Property

    Friend ReadOnly Property RecentlyViewedEmployeesListMgr() As RecentlyViewedEmployeesManager
        Get
            Return _myRecentlyViewedEmployeesMgr
        End Get
    End Property

    ''' <summary>
    ''' Setting the mode also pushes it into EmployeeLoader so both places hold the same colour
    ''' mode; assigning the backing field directly would skip that.
    ''' </summary>
    Friend Property EmpColorMode() As ColorMode
        Get
            Return _EmpColorMode
        End Get
        Set(ByVal value As ColorMode)
            _EmpColorMode = value
            EmployeeLoader.EmpColorMode = value
        End Set
    End Property

    Friend Property HasAdvancedSearchChanged As Boolean
        Get
            Return _HasAdvancedSearchChanged
        End Get
        Set(value As Boolean)
            _HasAdvancedSearchChanged = value
        End Set
    End Property

    Friend Property HasAdvancedSearchChangedX As Boolean
        Get
            Return _HasAdvancedSearchChangedX
        End Get
        Set(value As Boolean)
            _HasAdvancedSearchChangedX = value
        End Set
    End Property

    Public Property HasAppSettingsManagerChanged As Boolean
        Get
            Return _HasAppSettingsManagerChanged
        End Get
        Set(value As Boolean)
            _HasAppSettingsManagerChanged = value
        End Set
    End Property

    Public Property LinkNodes() As LinkNode()
        Get
            Return _LinkNodes
        End Get
        Set(value As LinkNode())
            _LinkNodes = value
        End Set
    End Property

    Public Property EmpSearchHelpForm As frmEmpSearchHelp
        Get
            Return _empSearchHelpForm
        End Get
        Private Set(value As frmEmpSearchHelp)
            _empSearchHelpForm = value
        End Set
    End Property

    ''' <summary>
    ''' Reflects the "add to grid" check box on every read; nothing is cached.
    ''' </summary>
    Public ReadOnly Property IsCumulativeSearchMode() As Boolean
        Get
            Return Me.chkAddToGrid.Checked
        End Get
    End Property

    ''' <summary>
    ''' Sets the forced-termination flag before Environment.Exit so code that runs during process
    ''' exit can tell this shutdown apart. Exit code is -1; the sender and reason are not used here.
    ''' </summary>
    Public Sub TerminateApplication(sender As Object, reason As String) Implements ITerminator.TerminateApplication
        _IsForcedTermination = True
        Environment.Exit(-1)
    End Sub

    Private Sub methodC()
        Dim myInt2 As Int32(), i2 As Integer
        myInt2 = New Int32(2) {1, 2, 3}
        i2 = 10
        TELTANORExceptionManager.AddProgrammerDefinedInfo("I", i2)
        MsgBox(myInt2(i2).ToString)
    End Sub

    Private Sub methodB()
        methodC()
    End Sub

    Private Sub methodA()
        methodB()

    End Sub

    ''' <summary>
    ''' Creates the advanced search form only once and keeps reusing it. DoEvents lets the status
    ''' text and wait message paint before the possibly slow first load. ShowForm runs only when the
    ''' form is hidden, but Activate at the end brings an already open form to the front.
    ''' </summary>
    Private Sub LaunchAdvancedSearch(ByVal clearFormBeforeLaunch As Boolean)
        DisplayStatus("Loading Advanced Search screen. Please wait...")
        frmWait.WaitMessage = "Synchronizing masterfiles for first time access. Please be patient.." 'default text
        Application.DoEvents()
        Try
            ' frmWait is VB's default form instance; a failure to show it is swallowed so the
            ' search form still opens.
            If frmWait.Visible = False Then frmWait.Show()
        Catch ex As Exception
        End Try
        If _frmAdvancedSearch Is Nothing Then
            _frmAdvancedSearch = New frmEmployeeAdvancedSearch
        End If
        If Not _frmAdvancedSearch.Visible Then _frmAdvancedSearch.ShowForm(Me, clearFormBeforeLaunch)
        DisplayStatus()
        Try
            frmWait.Close()
        Catch ex As Exception
        End Try
        _frmAdvancedSearch.Activate()
    End Sub


    ''' <summary>
    ''' Same sequence as LaunchAdvancedSearch, but for the extended search form, which is kept in
    ''' its own field so the two forms can exist side by side.
    ''' </summary>
    Private Sub LaunchAdvancedSearchEx(ByVal clearFormBeforeLaunch As Boolean)
        DisplayStatus("Loading Advanced Search screen. Please wait...")
        frmWait.WaitMessage = "Synchronizing masterfiles for first time access. Please be patient.." 'default text
        Application.DoEvents()
        Try
            If frmWait.Visible = False Then frmWait.Show()
        Catch ex As Exception
        End Try
        If _frmAdvancedSearchEx Is Nothing Then
            _frmAdvancedSearchEx = New frmEmployeeAdvancedSearchEx
        End If
        If Not _frmAdvancedSearchEx.Visible Then _frmAdvancedSearchEx.ShowForm(Me, clearFormBeforeLaunch)
        DisplayStatus()
        Try
            frmWait.Close()
        Catch ex As Exception
        End Try
        _frmAdvancedSearchEx.Activate()
    End Sub


    Private Sub TeltanorCommandButton1_Click(sender As Object, e As EventArgs) Handles btnTEST1.Click

    End Sub

    Private Sub TeltanorCommandButton2_Click(sender As Object, e As EventArgs) Handles btnTEST2.Click

    End Sub

    Private Sub tsbAutoHighlight_Click(sender As Object, e As EventArgs) Handles tsbAutoHighlight.Click
        ' The toolbar button reuses the menu item's click path, so both stay in the same checked
        ' state and run the same logic.
        Me.tsmAutoHighlightRequiredFields.PerformClick()
    End Sub


    Private Sub tsmAutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        ' Reads the menu item's Checked state after the click has toggled it, then applies it to
        ' every registered form.
        SettingsAutoHighlightRequiredFields = Me.tsmAutoHighlightRequiredFields.Checked
        Me.DisplayStatus("Auto-highlighting is " & IIf(SettingsAutoHighlightRequiredFields, "ON", "OFF").ToString)
        RequiredFieldsHighlighter.HighlightRegisteredForms(SettingsAutoHighlightRequiredFields)
    End Sub

    Private Sub txtSSN_Enter(sender As Object, e As EventArgs) Handles txtSSN.Enter
        Try
            With Me.txtSSN
                ' Selecting existing text on entry lets the user type over the previous SSN.
                If Not String.IsNullOrEmpty(.Text) Then .SelectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSN.KeyDown
        ' Any pending validation error icon is cleared on each keystroke before a possible new
        ' search.
        Me.ErrorProvider1.Clear()
        Select Case e.KeyCode
            Case Keys.Enter
                doSearch()
        End Select
    End Sub

    ''' <summary>
    ''' Filters SSN input to digits, control characters and "?". Enter is swallowed here because
    ''' KeyDown, which fires before KeyPress, has already started the search; marking it handled
    ''' stops the box from processing the carriage return.
    ''' </summary>
    Private Sub txtSSN_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSSN.KeyPress
        Dim c As Char
        c = e.KeyChar
        If c = ControlChars.Cr Then
            e.Handled = True
        ElseIf Char.IsControl(c) Then
        ElseIf Char.IsDigit(c) Then
        ElseIf c = "?"c Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtExtRef_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtRef.KeyDown
        Me.ErrorProvider1.Clear()
        If e.KeyCode = Keys.Enter Then
            ' KeyDown runs the search; the matching KeyPress handler swallows the carriage return
            ' character.
            e.Handled = True
            doSearch()
        End If
    End Sub

    Private Sub txtExtRef_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExtRef.GotFocus
        Try
            Me.txtExtRef.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtName_Enter(sender As Object, e As EventArgs) Handles txtName.Enter
        ' Tracks whether the name box has focus, set on Enter and cleared on Leave, so other code
        ' can check this flag.
        _FocusOnTxtName = True
    End Sub

    ''' <summary>
    ''' Shared by the name and ID boxes: Enter in either one runs the same search.
    ''' </summary>
    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown, txtID.KeyDown
        Me.ErrorProvider1.Clear()
        If e.KeyCode = Keys.Enter Then
            doSearch()
        End If
    End Sub

    Private Sub txtName_Leave(sender As Object, e As EventArgs) Handles txtName.Leave
        _FocusOnTxtName = False
    End Sub

    Friend Property SelectedEmployee As Employee.EMP_DATA
        Get
            Return _SelectedEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _SelectedEmployee = value
        End Set
    End Property

    ''' <summary>
    ''' Enter on a tree node behaves like a left click, except for nodes that are not LinkNodes or
    ''' whose RecordType is "G", which are ignored. Handled is set only once a node is selected.
    ''' </summary>
    Private Sub treeMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles treeMain.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            If Me.treeMain.SelectedNode Is Nothing Then Exit Sub
            e.Handled = True
            Dim x As LinkNode = TryCast(Me.treeMain.SelectedNode, LinkNode)
            If x Is Nothing Then Exit Sub
            If x.RecordType = "G" Then Exit Sub
            HandleNodeLeftClick(Me.treeMain.SelectedNode)
        End If
    End Sub

    Private Sub ShowJobScript_Click(sender As Object, e As EventArgs) Handles ShowJobScript.Click
        JobScriptForm.Show()
    End Sub

    ''' <summary>
    ''' The checked state is flipped by hand here, before the manager check. It therefore toggles
    ''' even when no favourites manager exists, but visibility changes only when one does.
    ''' </summary>
    Private Sub tsmEnableFavourites_Click(sender As Object, e As EventArgs) Handles tsmEnableFavourites.Click
        With Me
            .tsmEnableFavourites.Checked = Not .tsmEnableFavourites.Checked
            If Me.MyFavoritesManager Is Nothing Then Exit Sub
            With Me.MyFavoritesManager
                .FavoritesEnabled = Me.tsmEnableFavourites.Checked
                .ShowHideFavorites(.FavoritesEnabled)
            End With
        End With

    End Sub

    ''' <summary>
    ''' Adds the node stored by an earlier right-click to the favourites, then clears that field so
    ''' a second click cannot add it again. Resetting _UserRightClicked marks the right-click action
    ''' as handled.
    ''' </summary>
    Private Sub tsmAddToFavorites_Click(sender As Object, e As EventArgs) Handles tsmAddToFavorites.Click
        Dim x As LinkNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                If Me._FavNodeToBeAdded Is Nothing Then Exit Sub
                x = TryCast(._FavNodeToBeAdded, LinkNode)
                If x IsNot Nothing Then .MyFavoritesManager.AddToFavorites(x)
                ._FavNodeToBeAdded = Nothing
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Before a macro favourite is removed, its hotkey is unregistered and its tooltip cleared, and
    ''' hotkeys are re-applied to the form. The exact type test matches MacroNode only, not types
    ''' derived from it.
    ''' </summary>
    Private Sub tsmRemoveFromFavourites_Click(sender As Object, e As EventArgs) Handles tsmRemoveFromFavourites.Click
        Dim x As LinkNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                x = TryCast(._SelectedFavNode, LinkNode)
                If x IsNot Nothing Then
                    If x.GetType Is GetType(MacroNode) Then
                        If Not x.HotKey Is Nothing Then
                            .HKM.RemoveHotKey(x.HotKey)
                            x.HotKey = Nothing
                            x.ToolTipText = Nothing
                            .HKM.EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)
                        End If
                    End If
                    .MyFavoritesManager.RemoveFromFavorites(x)
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Strips hotkeys from every macro favourite first, then re-applies hotkeys once for the whole
    ''' batch, and only then clears the list, so no favourite's key stays registered after its node
    ''' is gone.
    ''' </summary>
    Private Sub tsmClearFavorites_Click(sender As Object, e As EventArgs) Handles tsmClearFavorites.Click
        Dim y As LinkNode, x As MacroNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                For Each y In .MyFavoritesManager.FavoriteNodes
                    If y.GetType Is GetType(MacroNode) Then
                        x = CType(y, MacroNode)
                        If x IsNot Nothing Then
                            With Me._HKM
                                If Not x.HotKey Is Nothing Then
                                    Me._HKM.RemoveHotKey(x.HotKey)
                                    x.HotKey = Nothing
                                    x.ToolTipText = Nothing
                                End If
                            End With
                        End If
                    End If
                Next
                .HKM.EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)
                .MyFavoritesManager.ClearFavorites()
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The four move handlers share one pattern: they need both a favourites manager and a selected
    ''' favourite node, and they pass that node to the manager's matching move call.
    ''' </summary>
    Private Sub tsmMoveFavouriteToTop_Click(sender As Object, e As EventArgs) Handles tsmMoveFavouriteToTop.Click
        Dim x As LinkNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                If ._SelectedFavNode Is Nothing Then Exit Sub
                x = TryCast(._SelectedFavNode, LinkNode)
                If x IsNot Nothing Then .MyFavoritesManager.MoveToTop(x)
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub tsmMoveUp_Click(sender As Object, e As EventArgs) Handles tsmMoveUp.Click
        Dim x As LinkNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                If ._SelectedFavNode Is Nothing Then Exit Sub
                x = TryCast(._SelectedFavNode, LinkNode)
                If x IsNot Nothing Then .MyFavoritesManager.MoveUp(x)
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Unlike its siblings, this handler has no Try block, so an exception from MoveDown reaches
    ''' the caller.
    ''' </summary>
    Private Sub tsmMoveDown_Click(sender As Object, e As EventArgs) Handles tsmMoveDown.Click
        Dim x As LinkNode
        With Me
            If .MyFavoritesManager Is Nothing Then Exit Sub
            ._UserRightClicked = False
            If ._SelectedFavNode Is Nothing Then Exit Sub
            x = TryCast(._SelectedFavNode, LinkNode)
            If x IsNot Nothing Then .MyFavoritesManager.MoveDown(x)
        End With
    End Sub

    Private Sub tsmMoveBottom_Click(sender As Object, e As EventArgs) Handles tsmMoveBottom.Click
        Dim x As LinkNode
        With Me
            Try
                If .MyFavoritesManager Is Nothing Then Exit Sub
                ._UserRightClicked = False
                If ._SelectedFavNode Is Nothing Then Exit Sub
                x = TryCast(._SelectedFavNode, LinkNode)
                If x IsNot Nothing Then .MyFavoritesManager.MoveToBottom(x)
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The grid is refreshed before the default instance is shown, so it lists the current jobs
    ''' even when the form is already open.
    ''' </summary>
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private Sub mnuFile_DropDownOpening(sender As Object, e As EventArgs) Handles mnuFile.DropDownOpening
        ' Sets the recent-jobs item's state each time the File menu opens, so it matches the job
        ' history at that moment.
        SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmAssignHotkey_Click(sender As Object, e As EventArgs) Handles tsmAssignHotkey.Click
        ' Cleared first so that, if the dialog sets no key, the check after it sees Nothing and
        ' assigns nothing rather than reusing an earlier key.
        Me.SelectedHotKey = Nothing

        Dim x As LinkNode = TryCast(Me._FavNodeToBeAdded, LinkNode), frmHotKSetting As frmHotKeySetting
        If x Is Nothing Then Exit Sub
        frmHotKSetting = New frmHotKeySetting(Me, Me.HKM, x.HotKey)
        Try
            frmHotKSetting.Text = "Hotkey for " & x.Text
        Catch ex As Exception
        End Try

        frmHotKSetting.ShowDialog(Me)
        Me.Activate()
        Dim favNode As LinkNode
        If Me.SelectedHotKey IsNot Nothing Then
            ' A key value of 0 counts as no choice, and the node's existing hotkey is kept.
            If Me.SelectedHotKey.KeyValue <> 0 Then
                With Me.HKM
                    ' The key's Tag points back to the node and the node points to the key,
                    ' linking both ways for HandleHotKeyAction and later removal.
                    Me.SelectedHotKey.Tag = x
                    x.HotKey = Me.SelectedHotKey
                    ' The favourites copy of the node is found by MasterFileID and given the same
                    ' tooltip, so both trees show the hotkey.
                    favNode = Me.MyFavoritesManager.GetFavoriteNodeFromMasterfileID(x.MasterFileID)
                    If x.HotKey IsNot Nothing Then
                        x.ToolTipText = "Hotkey: " & x.HotKey.ToString
                    Else
                        x.ToolTipText = Nothing
                    End If
                    If favNode IsNot Nothing Then favNode.ToolTipText = x.ToolTipText
                    Me.treeMain.Refresh()
                    ' The key is added to the manager's list before EnforceHotKeysOnForm
                    ' re-applies all keys, so the new one takes effect at once.
                    .AddHotKey(Me.SelectedHotKey) 'add hot key to list
                    .EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works on the speed-link node when one is pending. Otherwise it maps the right-clicked
    ''' favourite to its tree node through MasterFileID, assigns the key there, and copies the
    ''' tooltip to the selected favourite node.
    ''' </summary>
    Private Sub tsmAssignSLHotkey_Click(sender As Object, e As EventArgs) Handles tsmAssignSLHotkey.Click
        Me.SelectedHotKey = Nothing
        Dim x As LinkNode = TryCast(Me._SpeedLinkNodeToBeAssignedHotkey, LinkNode), frmHotKSetting As frmHotKeySetting, isFromFav As Boolean = False
        If x Is Nothing Then 'coming from favorites
            If Me._FavNodeToBeAdded Is Nothing Then Exit Sub
            x = Me.getLinkNodeFromMasterFileID(DirectCast(Me._FavNodeToBeAdded, LinkNode).MasterFileID)
            If x Is Nothing Then Exit Sub
            isFromFav = True
        End If
        frmHotKSetting = New frmHotKeySetting(Me, Me.HKM, x.HotKey)
        Try
            frmHotKSetting.Text = "Hotkey for " & x.Text
        Catch ex As Exception
        End Try
        frmHotKSetting.ShowDialog(Me)
        Me.Activate()
        If Me.SelectedHotKey IsNot Nothing Then
            If Me.SelectedHotKey.KeyValue <> 0 Then
                With Me.HKM
                    Me.SelectedHotKey.Tag = x
                    x.HotKey = Me.SelectedHotKey
                    If x.HotKey IsNot Nothing Then
                        x.ToolTipText = "Hotkey: " & x.HotKey.ToString
                    Else
                        x.ToolTipText = Nothing
                    End If
                    If isFromFav Then Me._SelectedFavNode.ToolTipText = x.ToolTipText
                    Me.treeMain.Refresh()
                    .AddHotKey(Me.SelectedHotKey)
                    .EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Items tagged with a Form bring that form forward. Among untagged items only the Close All
    ''' entry does anything. Forms that cannot take focus are left as they are.
    ''' </summary>
    Private Sub tsmNonEmployeeWindows_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnuNonEmployeeWindows.DropDownItemClicked
        Try
            Dim selItem As ToolStripItem = e.ClickedItem, f As Form
            If selItem Is Nothing Then Exit Sub
            If selItem.Tag Is Nothing Then
                'check if this is the close all windows option
                If selItem Is Me.tsmCloseAll Then
                    CloseOpenWindows()
                End If
                Exit Sub
            End If
            f = TryCast(selItem.Tag, Form)
            If f Is Nothing Then Exit Sub
            If f.CanFocus Then
                f.Focus()
                f.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes one tagged form per pass, then leaves the enumeration and starts over. This avoids
    ''' walking a menu collection that the close may have changed. The loop stops on the first pass
    ''' that finds no tagged form.
    ''' </summary>
    Private Sub CloseOpenWindows()
        Dim anyToClose As Boolean
        Try
TryOne:     'First, check if there are any forms opened in the list
            anyToClose = False
            For Each curItem As ToolStripItem In Me.mnuNonEmployeeWindows.DropDownItems
                If curItem Is Me.tsmCloseAll Then Continue For
                Dim f As Form = TryCast(curItem.Tag, Form)
                If f Is Nothing Then Continue For
                anyToClose = True
                f.Close()
                Exit For
            Next
            If anyToClose Then GoTo TryOne
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Swallows the carriage return in these boxes so Enter only triggers the KeyDown search and
    ''' inserts nothing; every other key passes through unchanged.
    ''' </summary>
    Private Sub txtExtRef_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtExtRef.KeyPress, txtName.KeyPress, txtID.KeyPress, txtIDType.KeyPress
        With Me
            Try
                Select Case e.KeyChar
                    Case ChrW(13)
                        e.Handled = True
                    Case Else
                End Select
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Mirrors tsmAssignSLHotkey's node lookup: the speed-link node is used if one is pending,
    ''' otherwise the favourite's tree node found by MasterFileID. Nothing changes when the node has
    ''' no hotkey.
    ''' </summary>
    Private Sub tsmRemoveSLHotkey_Click(sender As Object, e As EventArgs) Handles tsmRemoveSLHotkey.Click
        Dim x As LinkNode = CType(_SpeedLinkNodeToBeAssignedHotkey, LinkNode), isFromFav As Boolean = False
        If x Is Nothing Then
            If Me._FavNodeToBeAdded Is Nothing Then Exit Sub
            x = Me.getLinkNodeFromMasterFileID(DirectCast(Me._FavNodeToBeAdded, LinkNode).MasterFileID)
            If x Is Nothing Then Exit Sub
            isFromFav = True
        End If
        With Me.HKM
            If Not x.HotKey Is Nothing Then
                Me.HKM.RemoveHotKey(x.HotKey)
                x.HotKey = Nothing
                x.ToolTipText = Nothing
                If isFromFav Then Me._SelectedFavNode.ToolTipText = x.ToolTipText
                .EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the hotkey from the right-clicked node and from its favourites copy, found by
    ''' MasterFileID, then re-applies the remaining keys to the form.
    ''' </summary>
    Private Sub tsmRemoveHotkey_Click(sender As Object, e As EventArgs) Handles tsmRemoveHotkey.Click
        Dim x As LinkNode = TryCast(Me._FavNodeToBeAdded, LinkNode), y As LinkNode
        If x Is Nothing Then Exit Sub
        With Me.HKM
            If x.HotKey IsNot Nothing Then
                Me.HKM.RemoveHotKey(x.HotKey)
                x.HotKey = Nothing
                x.ToolTipText = Nothing
                y = Me.MyFavoritesManager.GetFavoriteNodeFromMasterfileID(x.MasterFileID)
                If y IsNot Nothing Then y.ToolTipText = x.ToolTipText
                .EnforceHotKeysOnForm(Me, AddressOf Me.HandleHotKeyAction)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Joins each user hotkey's compact form with a trailing "#". For keys whose compact strings
    ''' are A and B this gives "A#B#", and an empty dictionary gives an empty string. It returns
    ''' Nothing when either the manager or its dictionary is missing.
    ''' </summary>
    Private Function GenerateHotKeySaveString() As String
        Dim x As New StringBuilder
        If Me.HKM Is Nothing Then Return Nothing
        If Me.HKM.UserDefinedHotKeys Is Nothing Then Return Nothing

        For Each hotK As KeyValuePair(Of Object, KeyCombination) In Me.HKM.UserDefinedHotKeys
            x.Append(hotK.Value.ToCompactString)
            x.Append("#")
        Next
        Return x.ToString
    End Function


    Private Sub tsmHRCART_Manual_Click(sender As Object, e As EventArgs) Handles tsmHelp_Manual.Click
        Try
            ' A failed help request is shown to the user in an error message box, with the
            ' exception text, instead of propagating.
            TELTANORSystem.TELTANORNetBase.TELTANORClass.HelpAddRequest(1, 32, "")
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Me, "Unable to open the help manual." & vbCrLf & ex.Message, "Help", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub


End Class
