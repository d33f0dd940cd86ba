Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.BackEnd

''' <summary>
''' The main window's own jobs, run from the start as a user would: the menu tree,
''' favorites, hot keys, the window lists, the settings and option toggles,
''' recently submitted jobs and job scripts, status, help and About; and the rules they rest on
''' (the tree's security filter, favourites order and
''' duplicates, hot-key validation and the hot-key save string).
''' </summary>
Public Class MainWindowTests

#Region " Helpers "

    Private Shared Function MainForm() As frmMain
        Return EntryPoint._mainForm
    End Function

    Private Shared Function Node(ByVal mfid As String) As LinkNode
        Return MainForm().getLinkNodeFromMasterFileID(mfid)
    End Function

    ''' <summary>A mouse click on a tree node (left opens it, right shows its context menu).</summary>
    Private Shared Sub ClickNode(ByVal n As TreeNode, ByVal button As MouseButtons)
        Dim tree As TreeView = MainForm().treeMain
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, New Object() {New TreeNodeMouseClickEventArgs(n, button, 1, 5, 5)})
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, New Object() {New MouseEventArgs(button, 1, 5, 5, 0)})
    End Sub

    ''' <summary>A key combination pressed in the main window (its menu shortcuts and hot keys).</summary>
    Private Shared Function PressKeys(ByVal keys As Keys) As Boolean
        Dim f As frmMain = MainForm()
        Dim args As Object() = {Message.Create(f.Handle, &H100, IntPtr.Zero, IntPtr.Zero), keys}
        Return CBool(GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args))
    End Function

    ''' <summary>The texts of the Favorites branch of the tree, in order (Nothing when the branch is not shown).</summary>
    Private Shared Function FavoriteTexts() As String()
        Dim root As TreeNode = MainForm().treeMain.Nodes("FAVORITES")
        If root Is Nothing Then Return Nothing
        Return root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    Private Shared Function FavoriteNode(ByVal text As String) As TreeNode
        Return MainForm().treeMain.Nodes("FAVORITES").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = text)
    End Function

    ''' <summary>
    ''' Finds an employee of the user's district with the search panel (SSN tab) and selects the
    ''' result row's employee as frmMain does with a search result.
    ''' </summary>
    Private Shared Sub SearchEmployee(ByVal ssn As String)
        Dim f As frmMain = MainForm()
        f.tabSearch.SelectedIndex = 0
        f.txtSSN.Text = ssn
        f.tsbSearch.PerformClick()
        Assert.True(Harness.WaitFor(Function() f.grdResults.Rows.Count > 0), "no search result")
        Dim emp As Employee.EMP_DATA = CType(f.grdResults.Rows(0).Tag, Employee.EMP_DATA)
        f.SelectedEmployee = emp
        f.DisplayEmployee(emp)
        Assert.Equal(ssn, f.SelectedEmployee.SSN)
    End Sub

    ''' <summary>Answers the hot-key dialog: the modifiers and the key (index into the 36 valid keys), then OK.</summary>
    Private Shared Sub AnswerHotKeyDialog(ByVal ctrl As Boolean, ByVal shift As Boolean, ByVal alt As Boolean, ByVal keyIndex As Integer)
        Harness.ModalHandler = Sub(d As Form)
                                   Dim dialog As frmHotKeySetting = CType(d, frmHotKeySetting)
                                   dialog.chkCtrl.Checked = ctrl
                                   dialog.chkAlt.Checked = alt
                                   dialog.chkShift.Checked = shift
                                   dialog.cmbKeys.SelectedIndex = keyIndex
                                   dialog.btnOK.PerformClick()
                               End Sub
    End Sub

    ''' <summary>A module-security record of XDS.MODSEC for every user: access R/W/blank, enabled Y/N.</summary>
    Private Shared Function ModuleSecurity(ByVal moduleName As String, ByVal access As String, ByVal enabled As String) As String
        Return "*".PadRight(20) & "QPERSONNEL".PadRight(10) & moduleName.PadRight(10) & Space(10) & access & enabled
    End Function

    ''' <summary>Replaces the store's module-security record of a module.</summary>
    Private Shared Sub SetModuleSecurity(ByVal store As String, ByVal moduleName As String, ByVal access As String, ByVal enabled As String)
        Dim file As String = Path.Combine(store, BackEndXds.MODSEC & ".txt")
        Dim rows As List(Of String) = IO.File.ReadAllLines(file).Where(Function(r) r.Length < 40 OrElse r.Substring(30, 10).Trim <> moduleName).ToList()
        rows.Add(ModuleSecurity(moduleName, access, enabled))
        IO.File.WriteAllLines(file, rows)
    End Sub

    ''' <summary>A link-node record (160 characters) as the back end's 10/01 returns it.</summary>
    Private Shared Function LinkNodeRecord(ByVal recordType As String, ByVal mfid As String, ByVal description As String, ByVal cat1 As String, ByVal cat2 As String, ByVal cat3 As String, ByVal moduleName As String) As String
        Dim flag As String = If(moduleName = "", " ", "M")
        Return (recordType & mfid.PadRight(4) & " " & description.PadRight(50) & "01" & cat1.PadRight(4) & cat2.PadRight(4) & cat3.PadRight(4) & Space(8) & flag & moduleName.PadRight(10) & " " & description.PadRight(50)).PadRight(160)
    End Function

    ''' <summary>The value of one of the user's saved settings (XDS.SETTINGS), or Nothing.</summary>
    Private Shared Function SavedSetting(ByVal store As String, ByVal key As String) As String
        For Each r As String In IO.File.ReadAllLines(Path.Combine(store, BackEndXds.SETTINGS & ".txt"))
            If r.Length >= 116 AndAlso r.Substring(0, 20).Trim = "HRUSER" AndAlso r.Substring(66, 50).Trim = key Then
                Return If(r.Length > 116, r.Substring(116), "")
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region " the menu tree "

    <Fact>
    Public Sub MenuTree_OpensTheModuleOfANode()
        Harness.Run(GetType(MainWindowTests), NameOf(MenuTreeScript))
    End Sub

    Private Shared Sub MenuTreeScript()
        Dim f As frmMain = MainForm()

        ' An employee module needs a selected employee first.
        ClickNode(Node("OP01"), MouseButtons.Left)
        Assert.EndsWith("Please select an employee", Harness.LastMessage())
        Assert.Null(Harness.OpenForm(Of frmRetMaster)())

        ' The functions that do nothing yet say so, as does a node with no screen.
        For Each id As String In {"OP04", "OP05", "OP06", "OP07", "OP26", "OP42"}
            ClickNode(Node(id), MouseButtons.Left)
            Assert.EndsWith("This function is not implemented", Harness.LastMessage())
        Next
        For Each id As String In {"OP38", "OP39"}
            ClickNode(Node(id), MouseButtons.Left)
            Assert.EndsWith("This function is not yet implemented", Harness.LastMessage())
        Next
        Assert.True(f.treeMain.Enabled)

        ' With an employee selected the node opens its module in the user's (write) mode; the
        ' tree waits until the main window is active again.
        SearchEmployee("123456789")
        ClickNode(Node("OP01"), MouseButtons.Left)
        Dim master As frmRetMaster = Harness.OpenForm(Of frmRetMaster)()
        Assert.NotNull(master)
        Assert.Same(Node("OP01"), master.MyLinkNode)
        Assert.Equal(Program_Modes.Change, f.CurrentDataFormMode)
        Assert.False(f.treeMain.Enabled)
        master.Close()
        f.treeMain.Enabled = True

        ' The search offers only the user's districts, so an employee of another district is put
        ' in as the selection to show the security message.
        Dim other As Employee.EMP_DATA = f.SelectedEmployee
        other.District = "05"
        f.SelectedEmployee = other
        ClickNode(Node("OP02"), MouseButtons.Left)
        Assert.EndsWith("You are not allowed to view employees of district 05", Harness.LastMessage())
        Assert.Null(Harness.OpenForm(Of frmPERSData)())

        ' Enter on a selected node opens it as a click does.
        f.treeMain.SelectedNode = Node("OP20")
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.treeMain, New Object() {New KeyPressEventArgs(ChrW(13))})
        Dim report As frmRCA630 = Harness.OpenForm(Of frmRCA630)()
        Assert.NotNull(report)
        Assert.Equal("RCA630", report.ReportSelection)
    End Sub

    <Fact>
    Public Sub MenuTree_ThreeCategoryLevelsWithoutTheNodesTheUserMayNotUse()
        Dim store As String = Harness.NewStore()
        File.WriteAllLines(Path.Combine(store, StartupHandlers.LINK_NODE_TABLE & ".txt"), New String() {
            LinkNodeRecord("G", "", "Top", "TOPA", "", "", ""),
            LinkNodeRecord("G", "", "Middle", "TOPA", "MIDB", "", ""),
            LinkNodeRecord("G", "", "Bottom", "TOPA", "MIDB", "LOWC", ""),
            LinkNodeRecord("G", "", "Empty", "EMPT", "", "", ""),
            LinkNodeRecord("F", "OP01", "Retirement Master", "TOPA", "", "", "CARTRM"),
            LinkNodeRecord("F", "OP23", "STRS History Report", "TOPA", "", "", "RCA660"),
            LinkNodeRecord("F", "OP20", "Employees Missing", "TOPA", "MIDB", "", "RCA630"),
            LinkNodeRecord("F", "OP21", "Employee Accumulator List", "TOPA", "MIDB", "LOWC", "RCA640"),
            LinkNodeRecord("F", "OP22", "Employee Substitute Data List", "EMPT", "", "", "RCA650")})
        SetModuleSecurity(store, "RCA660", "R", "Y")
        SetModuleSecurity(store, "RCA650", "W", "N")
        Harness.Run(store, GetType(MainWindowTests), NameOf(SecurityFilterScript))
    End Sub

    Private Shared Sub SecurityFilterScript()
        Dim tree As TreeView = MainForm().treeMain
        ' The disabled module's node is left out, and with it its group, now empty.
        Assert.Equal({"Top"}, tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Dim top As TreeNode = tree.Nodes(0)
        Assert.Equal({"Retirement Master", "STRS History Report", "Middle"}, top.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Dim middle As TreeNode = top.Nodes(2)
        Assert.Equal({"Employees Missing", "Bottom"}, middle.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Assert.Equal("Employee Accumulator List", middle.Nodes(1).Nodes(0).Text)
        Assert.Equal("W", Node("OP01").SecurityFlag)
        Assert.Equal("R", Node("OP23").SecurityFlag)
        Assert.Equal("X", Node("OP22").SecurityFlag)
        Assert.Null(Node("OP22").TreeView)
    End Sub

#End Region

#Region " favorites "

    <Fact>
    Public Sub Favorites_KeepTheirOrderAndComeBackAtTheNextStart()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(MainWindowTests), NameOf(FavoritesScript))
        ' At the next start the favourites come back, without the one whose module the user may
        ' no longer use.
        SetModuleSecurity(store, "RCA640", "W", "N")
        Harness.Run(store, GetType(MainWindowTests), NameOf(FavoritesAgainScript))
    End Sub

    Private Shared Sub FavoritesScript()
        Dim f As frmMain = MainForm()
        Assert.Null(FavoriteTexts())
        f.tsmEnableFavourites.PerformClick()
        Assert.Empty(FavoriteTexts())
        Assert.Equal(0, f.treeMain.Nodes("FAVORITES").Index)

        For Each id As String In {"OP20", "OP21", "OP01"}
            ClickNode(Node(id), MouseButtons.Right)
            f.tsmAddToFavorites.PerformClick()
        Next
        Assert.Equal({"Employees Missing from Control File List", "Employee Accumulator List", "Retirement Master"}, FavoriteTexts())

        ' A link already under Favorites is refused.
        ClickNode(Node("OP21"), MouseButtons.Right)
        f.tsmAddToFavorites.PerformClick()
        Assert.EndsWith("This link is already included under Favorites.", Harness.LastMessage())
        Assert.Equal(3, FavoriteTexts().Length)

        ClickNode(FavoriteNode("Retirement Master"), MouseButtons.Right)
        f.tsmMoveFavouriteToTop.PerformClick()
        Assert.Equal({"Retirement Master", "Employees Missing from Control File List", "Employee Accumulator List"}, FavoriteTexts())
        ClickNode(FavoriteNode("Retirement Master"), MouseButtons.Right)
        f.tsmMoveDown.PerformClick()
        Assert.Equal({"Employees Missing from Control File List", "Retirement Master", "Employee Accumulator List"}, FavoriteTexts())
        ClickNode(FavoriteNode("Employees Missing from Control File List"), MouseButtons.Right)
        f.tsmMoveBottom.PerformClick()
        Assert.Equal({"Retirement Master", "Employee Accumulator List", "Employees Missing from Control File List"}, FavoriteTexts())
        ClickNode(FavoriteNode("Employees Missing from Control File List"), MouseButtons.Right)
        f.tsmMoveUp.PerformClick()
        Assert.Equal({"Retirement Master", "Employees Missing from Control File List", "Employee Accumulator List"}, FavoriteTexts())
        ' The first can go no higher, the last no lower.
        ClickNode(FavoriteNode("Retirement Master"), MouseButtons.Right)
        f.tsmMoveUp.PerformClick()
        ClickNode(FavoriteNode("Employee Accumulator List"), MouseButtons.Right)
        f.tsmMoveDown.PerformClick()
        Assert.Equal({"Retirement Master", "Employees Missing from Control File List", "Employee Accumulator List"}, FavoriteTexts())

        ClickNode(FavoriteNode("Retirement Master"), MouseButtons.Right)
        f.tsmRemoveFromFavourites.PerformClick()
        Assert.Equal({"Employees Missing from Control File List", "Employee Accumulator List"}, FavoriteTexts())

        ' A favourite opens its module as the tree's node does.
        ClickNode(FavoriteNode("Employees Missing from Control File List"), MouseButtons.Left)
        Assert.NotNull(Harness.OpenForm(Of frmRCA630)())

        f.mnuExit.PerformClick()
    End Sub

    Private Shared Sub FavoritesAgainScript()
        Dim f As frmMain = MainForm()
        Assert.True(f.tsmEnableFavourites.Checked)
        Assert.Equal({"Employees Missing from Control File List"}, FavoriteTexts())

        ClickNode(FavoriteNode("Employees Missing from Control File List"), MouseButtons.Right)
        f.tsmClearFavorites.PerformClick()
        Assert.Empty(FavoriteTexts())
        f.tsmEnableFavourites.PerformClick()
        Assert.Null(FavoriteTexts())
    End Sub

#End Region

#Region " hot keys "

    <Fact>
    Public Sub HotKeys_OpenTheirModuleAndAreSavedAtExit()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(MainWindowTests), NameOf(HotKeysScript))
        ' Index 17 of the valid keys is R: Ctrl (Y), Alt (N), Shift (Y), R, node OP20.
        Assert.Equal("YNY|17|OP20#", SavedSetting(store, "MAINFORMTREEHOTKEYS"))
        Harness.Run(store, GetType(MainWindowTests), NameOf(HotKeysAgainScript))
        Assert.Equal("", SavedSetting(store, "MAINFORMTREEHOTKEYS"))
    End Sub

    Private Shared Sub HotKeysScript()
        Dim f As frmMain = MainForm()
        f.tsmEnableFavourites.PerformClick()
        ClickNode(Node("OP20"), MouseButtons.Right)
        f.tsmAddToFavorites.PerformClick()

        AnswerHotKeyDialog(True, True, False, 17)
        ClickNode(Node("OP20"), MouseButtons.Right)
        f.tsmAssignHotkey.PerformClick()
        Assert.Equal("Hotkey: Ctrl+Shift+R", Node("OP20").ToolTipText)
        Assert.Equal("Hotkey: Ctrl+Shift+R", FavoriteNode("Employees Missing from Control File List").ToolTipText)

        ' Hovering over the node shows its hot key.
        Dim bounds As Drawing.Rectangle = Node("OP20").Bounds
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.treeMain, New Object() {New MouseEventArgs(MouseButtons.None, 0, bounds.X + 2, bounds.Y + 2, 0)})
        Assert.Equal("Hotkey: Ctrl+Shift+R", f.ttNode.GetToolTip(f.treeMain))

        Assert.True(PressKeys(Keys.Control Or Keys.Shift Or Keys.R))
        Assert.NotNull(Harness.OpenForm(Of frmRCA630)())

        f.mnuExit.PerformClick()
    End Sub

    Private Shared Sub HotKeysAgainScript()
        Dim f As frmMain = MainForm()
        Assert.Equal("Hotkey: Ctrl+Shift+R", Node("OP20").ToolTipText)
        Assert.Equal("Hotkey: Ctrl+Shift+R", FavoriteNode("Employees Missing from Control File List").ToolTipText)
        Assert.True(PressKeys(Keys.Control Or Keys.Shift Or Keys.R))
        Dim report As frmRCA630 = Harness.OpenForm(Of frmRCA630)()
        Assert.NotNull(report)
        report.Close()

        ' Removed from its favourite copy: the key no longer opens anything.
        ClickNode(FavoriteNode("Employees Missing from Control File List"), MouseButtons.Right)
        f.tsmRemoveSLHotkey.PerformClick()
        Assert.Null(Node("OP20").ToolTipText)
        Assert.Null(FavoriteNode("Employees Missing from Control File List").ToolTipText)
        Assert.False(PressKeys(Keys.Control Or Keys.Shift Or Keys.R))
        Assert.Null(Harness.OpenForm(Of frmRCA630)())

        f.mnuExit.PerformClick()
    End Sub

    <Fact>
    Public Sub HotKeySetting_RefusesInvalidAndTakenKeys()
        Harness.Run(GetType(MainWindowTests), NameOf(HotKeyValidationScript))
    End Sub

    Private Shared Sub HotKeyValidationScript()
        Dim f As frmMain = MainForm()
        AnswerHotKeyDialog(True, False, True, 17)
        ClickNode(Node("OP20"), MouseButtons.Right)
        f.tsmAssignHotkey.PerformClick()
        Assert.Equal("Hotkey: Ctrl+Alt+R", Node("OP20").ToolTipText)

        ' Each refused choice leaves the dialog open with a message; the dialog is then cancelled.
        Dim attempts As New List(Of Action(Of frmHotKeySetting)) From {
            Sub(d) d.cmbKeys.SelectedIndex = 0,
            Sub(d)
                d.chkCtrl.Checked = True
                d.cmbKeys.SelectedIndex = -1
            End Sub,
            Sub(d) d.cmbKeys.SelectedIndex = 2,
            Sub(d) d.cmbKeys.SelectedIndex = 9,
            Sub(d)
                d.chkAlt.Checked = True
                d.cmbKeys.SelectedIndex = 17
            End Sub}
        Harness.ModalHandler = Sub(d As Form)
                                   d.BeginInvoke(Sub()
                                                     Dim dialog As frmHotKeySetting = CType(d, frmHotKeySetting)
                                                     For Each attempt As Action(Of frmHotKeySetting) In attempts
                                                         attempt(dialog)
                                                         dialog.btnOK.PerformClick()
                                                     Next
                                                     dialog.btnCancel.PerformClick()
                                                 End Sub)
                               End Sub
        ClickNode(Node("OP21"), MouseButtons.Right)
        f.tsmAssignHotkey.PerformClick()
        Assert.Equal({
            "Invalid Hotkey Selection: At least one modifier key must be selected.",
            "Invalid Hotkey Selection: At least one key other than the modifier keys must be selected.",
            "Invalid Hotkey Selection: This is a commonly used windows hotkey. Please select a different combination.",
            "Invalid Hotkey Selection: This Hotkey has already been assigned elsewhere. Please select a different combination.",
            "Invalid Hotkey Selection: This Hotkey has already been assigned to " & vbCrLf & "Employees Missing from Control File List." & vbCrLf & "Please select a different combination."},
            Harness.Messages.ToArray())
        Assert.Null(Node("OP21").HotKey)

        ' A hot key with Shift and Alt but no Ctrl opens with both checked, so OK keeps it.
        AnswerHotKeyDialog(False, True, True, 17)
        ClickNode(Node("OP21"), MouseButtons.Right)
        f.tsmAssignHotkey.PerformClick()
        Assert.Equal("Hotkey: Alt+Shift+R", Node("OP21").ToolTipText)
        Harness.ModalHandler = Sub(d As Form) CType(d, frmHotKeySetting).btnOK.PerformClick()
        ClickNode(Node("OP21"), MouseButtons.Right)
        f.tsmAssignHotkey.PerformClick()
        Assert.Equal("Hotkey: Alt+Shift+R", Node("OP21").ToolTipText)
    End Sub

#End Region

#Region " window lists "

    <Fact>
    Public Sub WindowList_HoldsTheOpenNonEmployeeWindows()
        Harness.Run(GetType(MainWindowTests), NameOf(WindowListScript))
    End Sub

    Private Shared Sub WindowListScript()
        Dim f As frmMain = MainForm()
        ClickNode(Node("OP20"), MouseButtons.Left)
        ClickNode(Node("OP21"), MouseButtons.Left)
        Dim listed As Func(Of Form()) = Function() f.mnuNonEmployeeWindows.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.Tag IsNot Nothing).Select(Function(i) CType(i.Tag, Form)).ToArray()
        Dim rca630 As frmRCA630 = Harness.OpenForm(Of frmRCA630)()
        Dim rca640 As frmRCA640 = Harness.OpenForm(Of frmRCA640)()
        Assert.Equal(New Form() {rca630, rca640}, listed())
        Assert.False(f.mnuNonEmployeeWindows.Visible)
        Assert.False(f.mnuWindow.Visible)

        ' Close All of the (hidden) menu closes every listed window.
        f.tsmCloseAll.PerformClick()
        Assert.Empty(listed())
        Assert.True(rca630.IsDisposed AndAlso rca640.IsDisposed)

        ' Leaving the program closes the windows still listed.
        ClickNode(Node("OP20"), MouseButtons.Left)
        rca630 = Harness.OpenForm(Of frmRCA630)()
        f.mnuExit.PerformClick()
        Assert.True(rca630.IsDisposed)
    End Sub

#End Region

#Region " settings and option toggles "

    <Fact>
    Public Sub Settings_AreKeptForTheNextStart()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(MainWindowTests), NameOf(SettingsScript))
        Harness.Run(store, GetType(MainWindowTests), NameOf(SettingsAgainScript))
    End Sub

    Private Shared Sub SettingsScript()
        Dim f As frmMain = MainForm()
        Dim entries As String = "abc"
        Harness.ModalHandler = Sub(d As Form)
                                   d.BeginInvoke(Sub()
                                                     Dim dialog As frmRecentlyUsedSetting = CType(d, frmRecentlyUsedSetting)
                                                     dialog.txtNoOfEntries.Text = entries
                                                     dialog.btnOK.PerformClick()
                                                     If dialog.Visible Then dialog.btnCancel.PerformClick()
                                                 End Sub)
                               End Sub
        f.tsmPreviouslyViewedList.PerformClick()
        Assert.EndsWith("Please enter a valid number", Harness.LastMessage())
        Assert.Equal("10", modGlobal.SettingsNumberOfRecentlyViewedEmployees)
        entries = "3"
        f.tsmPreviouslyViewedList.PerformClick()
        Assert.Equal(3, f.RecentlyViewedEmployeesListMgr.SubQueueSize)

        Assert.True(PressKeys(Keys.Control Or Keys.H))
        Assert.True(f.tsmAutoHighlightRequiredFields.Checked)
        Assert.True(modGlobal.SettingsAutoHighlightRequiredFields)

        f.tsmDefSearch2.PerformClick()
        Assert.True(f.tsmDefSearch2.Checked)
        Assert.False(f.tsmDefSearch0.Checked)
        f.tsmSortChronologically.PerformClick()
        Assert.True(f.tsmSortChronologically.Checked)
        ' The user moves and resizes the main window.
        f.Bounds = New Drawing.Rectangle(100, 50, 900, 700)
        f.mnuExit.PerformClick()
    End Sub

    Private Shared Sub SettingsAgainScript()
        Dim f As frmMain = MainForm()
        Assert.Equal("3", modGlobal.SettingsNumberOfRecentlyViewedEmployees)
        Assert.True(f.tsmAutoHighlightRequiredFields.Checked)
        Assert.True(f.tsmDefSearch2.Checked)
        Assert.Equal(2, f.tabSearch.SelectedIndex)
        Assert.True(f.tsmSortChronologically.Checked)
        Assert.Equal(New Drawing.Rectangle(100, 50, 900, 700), f.Bounds)
    End Sub

#End Region

#Region " recent jobs, job script, status "

    <Fact>
    Public Sub RecentJobs_ListTheJobsSubmittedFromTheJobForms()
        Harness.Run(GetType(MainWindowTests), NameOf(RecentJobsScript))
    End Sub

    Private Shared Sub RecentJobsScript()
        Dim f As frmMain = MainForm()
        f.mnuFile.ShowDropDown()
        Assert.Equal("Recently Submitted Jobs [Empty]", f.tsmRecentJobs.Text)
        Assert.False(f.tsmRecentJobs.Enabled)
        f.mnuFile.HideDropDown()

        ClickNode(Node("OP20"), MouseButtons.Left)
        Dim report As frmRCA630 = Harness.OpenForm(Of frmRCA630)()
        report.tlStrpBttnSubmit.PerformClick()
        Assert.StartsWith("Launch Job: Job launched: ", Harness.LastMessage())
        Dim jobNumber As String = Harness.LastMessage().Substring("Launch Job: Job launched: ".Length)

        f.mnuFile.ShowDropDown()
        Assert.Equal("Recently Submitted Jobs [1 item]", f.tsmRecentJobs.Text)
        f.tsmRecentJobs.PerformClick()
        f.mnuFile.HideDropDown()
        Dim jobs As frmRecentJobs = Harness.OpenForm(Of frmRecentJobs)()
        Assert.NotNull(jobs)
        Assert.Equal(1, jobs.TeltanorGridNET1.RowCount)
        Dim row As DataGridViewRow = jobs.TeltanorGridNET1.Rows(0)
        Assert.Equal(jobNumber, CStr(row.Cells(0).Value))
        Assert.Equal("Employees Missing from Control File List", CStr(row.Cells(1).Value))
        Assert.Equal("RCA630ST", CStr(row.Cells(2).Value))

        ' The job form's script, shown again from the main window by Ctrl+J.
        report.ViewJobScriptToolStripMenuItem.PerformClick()
        Dim script As frmJobScript = EntryPoint.JobScriptForm
        Assert.True(script.Visible)
        Assert.Contains("#J" & jobNumber, script.RichText)
        Assert.Contains("RCA630ST", script.RichText)
        script.tsbClose.PerformClick()
        Assert.False(script.Visible)
        Assert.True(PressKeys(Keys.Control Or Keys.J))
        Assert.True(script.Visible)
        Assert.Contains("#J" & jobNumber, script.RichText)

        ' Ctrl+F12 shows the status lines, the job's among them.
        Assert.True(PressKeys(Keys.Control Or Keys.F12))
        Dim status As Form = Application.OpenForms.Cast(Of Form).First(Function(x) x.Text.EndsWith(" - Status"))
        Assert.Contains(CType(status.Controls("lstStatus"), ListBox).Items.Cast(Of String), Function(line) line.EndsWith("Last Job " & jobNumber))

        jobs.tsbClear.PerformClick()
        Assert.Equal(0, jobs.TeltanorGridNET1.RowCount)
        f.mnuFile.ShowDropDown()
        Assert.Equal("Recently Submitted Jobs [Empty]", f.tsmRecentJobs.Text)
        Assert.False(f.tsmRecentJobs.Enabled)
        f.mnuFile.HideDropDown()
    End Sub

#End Region

#Region " help and About "

    <Fact>
    Public Sub HelpAndAbout_ShowTheFrameworkDialogs()
        Harness.Run(GetType(MainWindowTests), NameOf(HelpAndAboutScript))
    End Sub

    Private Shared Sub HelpAndAboutScript()
        Assert.True(PressKeys(Keys.F1))
        Assert.Contains("manual 32, topic """"", Harness.LastMessage())
        Assert.True(PressKeys(Keys.Alt Or Keys.F1))
        Assert.Contains("manual MTUSManual, topic ""hrcart""", Harness.LastMessage())
        Assert.True(PressKeys(Keys.Shift Or Keys.F12))
        Assert.StartsWith("About HR California Retirement Processing", Harness.LastMessage())
        Assert.Contains("User: HRUSER", Harness.LastMessage())
    End Sub

#End Region

End Class
