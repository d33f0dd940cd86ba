Imports System.IO
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.BackEnd

''' <summary>
''' Start and sign on, a module opened from the command line and exit with the settings
''' saved or cleared, through EntryPoint.main and frmMain against the back-end stand-in, and
''' the rules they rest on.
''' </summary>
Public Class StartupTests

#Region " Helpers "

    ''' <summary>A store record: the user's (or "*") value of key in the 20/10-column layout of XDS.USERSEC and XDS.MODSEC.</summary>
    Private Shared Function Row(ByVal user As String, ByVal key As String, ByVal value As String) As String
        Return user.PadRight(20) & key.PadRight(10) & value
    End Function

    ''' <summary>A GENERAL setting of HRUSER as XDS.SETTINGS holds it.</summary>
    Private Shared Function SettingRow(ByVal key As String, ByVal value As String) As String
        Return "HRUSER".PadRight(20) & "HRE".PadRight(8) & "HRCART".PadRight(8) & "GENERAL".PadRight(30) & key.PadRight(50) & value
    End Function

    Private Shared Sub AppendRows(ByVal store As String, ByVal table As String, ByVal ParamArray rows() As String)
        File.AppendAllLines(Path.Combine(store, table & ".txt"), rows)
    End Sub

    Private Shared Function ReadRows(ByVal store As String, ByVal table As String) As String()
        Dim f As String = Path.Combine(store, table & ".txt")
        If Not File.Exists(f) Then Return New String() {}
        Return File.ReadAllLines(f)
    End Function

    ''' <summary>The link nodes shown in the menu tree.</summary>
    Private Shared Function TreeLinkNodes(ByVal nodes As TreeNodeCollection) As List(Of LinkNode)
        Dim result As New List(Of LinkNode)
        For Each n As TreeNode In nodes
            If TypeOf n Is LinkNode Then result.Add(CType(n, LinkNode))
            result.AddRange(TreeLinkNodes(n.Nodes))
        Next
        Return result
    End Function

    Private Shared Function ComboTags(ByVal combo As TELTANORSystem.GUI.Controls.TELTANORComboBox) As List(Of String)
        Dim result As New List(Of String)
        For i As Integer = 0 To combo.ListCount - 1
            result.Add(CStr(combo.ListItemTag(i)))
        Next
        Return result
    End Function

    Private Shared Function ComboTexts(ByVal combo As ComboBox) As List(Of String)
        Dim result As New List(Of String)
        For Each item As Object In combo.Items
            result.Add(item.ToString())
        Next
        Return result
    End Function

    ''' <summary>The form the command line opened: the one visible form.</summary>
    Private Shared Function OnlyForm() As Form
        Dim shown As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If f.Visible Then shown.Add(f)
        Next
        Assert.Equal(1, shown.Count)
        Return shown(0)
    End Function

#End Region

#Region " Start and sign on "

    <Fact>
    Public Sub Start_ShowsTheMainFormWithTheMenuTreeTitleAndCaption()
        Harness.Run(GetType(StartupTests), NameOf(StartScript))
    End Sub

    Private Shared Sub StartScript()
        Dim main As frmMain = Harness.OpenForm(Of frmMain)()
        Assert.True(main.Visible)
        ' Title from the retirement state; caption (set when the window paints) with the user's
        ' district number and name.
        Assert.True(Harness.WaitFor(Function() main.Text.Contains("01 - CENTRAL UNIFIED SCHOOL DIST")), main.Text)
        Assert.StartsWith("HR California Retirement Processing", main.Text)
        ' The four master files and the security read at start-up.
        Assert.Equal(4, _DistrictsDictionary.Count)
        Assert.NotEmpty(_PayCodesDictionary)
        Assert.NotEmpty(_RetirementSystemDictionary)
        Assert.NotEmpty(_PayTypeDictionary)
        Assert.Equal("W", __GlobalSecurityFlag)
        ' The menu tree is built from the link-node records (10/01).
        Dim shown As List(Of LinkNode) = TreeLinkNodes(main.treeMain.Nodes)
        Assert.Contains(shown, Function(n) Trim(n.MasterFileID) = "OP01" AndAlso n.Text.Contains("Retirement Master"))
        Assert.Contains(shown, Function(n) Trim(n.MasterFileID) = "OP41")
        ' The district list holds the districts HRUSER may see (CHGDIS "YYYY"), its own selected.
        Assert.Equal(New String() {"01", "02", "03", "04"}, ComboTags(main.cboDistricts).ToArray())
        Assert.Equal("01", CStr(main.cboDistricts.ListItemTag(main.cboDistricts.SelectedIndex)))
        ' The recently-viewed list offers the predefined employee lists (09/02) under an empty entry.
        Dim recent As List(Of String) = ComboTexts(main.cmbRecentlyViewed1)
        Assert.Equal("", recent(0))
        Assert.Contains("Active certificated employees", recent)
        Assert.Contains("Employees to review", recent)
        Assert.Empty(Harness.Messages)
    End Sub

    <Fact>
    Public Sub GetRetirementStateInfo_ReadsTheStateFromTheStore()
        ' A state the shipped data does not hold shows that the answer is read from the store.
        Dim store As String = Harness.NewStore()
        File.WriteAllLines(Path.Combine(store, StartupHandlers.RET_STATE_TABLE & ".txt"), New String() {"NV" & Space(20)})
        Harness.Run(store, GetType(StartupTests), NameOf(StateScript))
    End Sub

    Private Shared Sub StateScript()
        Assert.Equal("NV", __GlobalRetirementStateInfo.State)
        Assert.Equal("NV", GlobalServerCalls.GetRetirementStateInfo(_MySocketProxy).State)
        Assert.Equal("HR Nevada Retirement Processing", TELTANORGlobal.ApplicationFriendlyName)
    End Sub

    <Fact>
    Public Sub UserSecurity_AllowedDistrictsAreTheCHGDISPositionsPlusTheUsersOwn()
        ' CHGDIS0 holds districts 1-50, CHGDIS1 districts 51-100; HRUSER's own district 01 is
        ' allowed whatever the string says.
        Dim store As String = Harness.NewStore()
        Dim kept As New List(Of String)
        For Each r As String In ReadRows(store, "XDS.USERSEC")
            If Not r.StartsWith("HRUSER".PadRight(20) & "CHGDIS") Then kept.Add(r)
        Next
        kept.Add(Row("HRUSER", "CHGDIS0", "NNY"))
        kept.Add(Row("HRUSER", "CHGDIS1", "NY"))
        File.WriteAllLines(Path.Combine(store, "XDS.USERSEC.txt"), kept)
        Harness.Run(store, GetType(StartupTests), NameOf(DistrictsScript))
    End Sub

    Private Shared Sub DistrictsScript()
        Assert.Equal("YNY" & Space(47) & "NY" & Space(48), _SecuritySettings("CHGDIS"))
        Assert.True(IsDistrictAllowed("01"))
        Assert.False(IsDistrictAllowed("02"))
        Assert.True(IsDistrictAllowed("03"))
        Assert.False(IsDistrictAllowed("51"))
        Assert.True(IsDistrictAllowed("52"))
        Assert.Equal(New String() {"01", "03"}, ComboTags(Harness.OpenForm(Of frmMain)().cboDistricts).ToArray())
    End Sub

#End Region

#Region " Open one module from the command line "

    <Fact>
    Public Sub CommandLine_OpensTheModuleFormAsTheOnlyWindow()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(StartupTests), NameOf(RCA620Script), "modid=1 RCA620")
        Harness.Run(store, GetType(StartupTests), NameOf(RetMasterScript), "modid=1 CARTRM", "empid=123456789")
    End Sub

    Private Shared Sub RCA620Script()
        ' RCA620 opens with its own link node (OP19), so its title is its own.
        Dim f As frmEmployeeControlList_RCA620 = Assert.IsType(Of frmEmployeeControlList_RCA620)(OnlyForm())
        Assert.Equal("OP19", Trim(f.MyLinkNode.MasterFileID))
        Assert.Equal("W", f.MyLinkNode.SecurityFlag)
        Assert.StartsWith("Employee Control Data List", f.Text)
        Assert.False(_mainForm.Visible)
    End Sub

    Private Shared Sub RetMasterScript()
        ' An employee module finds the employee of empid (9 characters = SSN) in the user's district.
        Dim f As frmRetMaster = Assert.IsType(Of frmRetMaster)(OnlyForm())
        Assert.Equal("OP01", Trim(f.MyLinkNode.MasterFileID))
        Assert.Equal("123456789", _mainForm.SelectedEmployee.SSN)
        Assert.StartsWith("Retirement Master", f.Text)
    End Sub

    <Fact>
    Public Sub CommandLine_RefusedModuleShowsTheProgramsMessageAndEnds()
        Dim store As String = Harness.NewStore()
        AppendRows(store, "XDS.MODSEC", Row("HRUSER", "QPERSONNEL", "RCA630".PadRight(20) & "NY"))
        Dim title As String = "HR California Retirement Processing: "
        Assert.Equal(New String() {title & "Command line argument references an unknown Module CARTXYZ"}, Harness.RunToEnd(store, "modid=1 CARTXYZ").ToArray())
        Assert.Equal(New String() {title & "Unexpected Module ID format in command line"}, Harness.RunToEnd(store, "modid=CARTRM").ToArray())
        Assert.Equal(New String() {title & "Access to module RCA630 is not allowed"}, Harness.RunToEnd(store, "modid=1 RCA630").ToArray())
        Assert.Equal(New String() {title & "Employee not found"}, Harness.RunToEnd(store, "modid=1 CARTRM", "empid=999999999").ToArray())
    End Sub

    <Fact>
    Public Sub CommandLine_ModuleWriteAccessIsReadOnlyWithoutGlobalWrite()
        ' HRVIEW has W on CARTPCS but no global write access: the link node gets R.
        Harness.Run(GetType(StartupTests), NameOf(ReadOnlyScript), "modid=1 CARTPCS", "USER=HRVIEW")
    End Sub

    Private Shared Sub ReadOnlyScript()
        Dim f As frmTransCtl = Assert.IsType(Of frmTransCtl)(OnlyForm())
        Assert.Equal("R", __GlobalSecurityFlag)
        Assert.Equal("OP08", Trim(f.MyLinkNode.MasterFileID))
        Assert.Equal("R", f.MyLinkNode.SecurityFlag)
    End Sub

#End Region

#Region " Exit "

    <Fact>
    Public Sub Exit_SavesTheSettingsAndTheNextStartReadsThemBack()
        Dim store As String = Harness.NewStore()
        Harness.Run(store, GetType(StartupTests), NameOf(ChangeAndExitScript))
        Assert.Contains(SettingRow("SortChronologically", "True"), ReadRows(store, "XDS.SETTINGS"))
        Assert.Contains(ReadRows(store, SerializedObjectHandlers.OBJECT_TABLE), Function(r) r.Contains("RECENTLYVIEWED"))
        Harness.Run(store, GetType(StartupTests), NameOf(ReadBackScript))
    End Sub

    Private Shared Sub ChangeAndExitScript()
        Dim main As frmMain = Harness.OpenForm(Of frmMain)()
        Assert.False(main.tsmSortChronologically.Checked)
        main.tsmSortChronologically.PerformClick()
        ' An employee viewed, as the main window records it.
        main.RecentlyViewedEmployeesListMgr.EnqueueEmployee(Employee.GetEmployeeFromDiSSN("01", "123456789"))
        ' Favourites switched on with one link.
        main.tsmEnableFavourites.PerformClick()
        main.MyFavoritesManager.AddToFavorites(main.getLinkNodeFromMasterFileID("OP08"))
        ' A module window open (Enter on its menu node) is closed by the exit.
        main.treeMain.SelectedNode = main.getLinkNodeFromMasterFileID("OP20")
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.treeMain, New Object() {New KeyPressEventArgs(ChrW(13))})
        Assert.NotNull(Harness.OpenForm(Of frmRCA630)())
        main.mnuExit.PerformClick()
        Assert.False(main.Visible)
        Assert.Null(Harness.OpenForm(Of frmRCA630)())
    End Sub

    Private Shared Sub ReadBackScript()
        Dim main As frmMain = Harness.OpenForm(Of frmMain)()
        Assert.True(main.tsmSortChronologically.Checked)
        Assert.Contains(ComboTexts(main.cmbRecentlyViewed1), Function(t) t.Contains("SMITH"))
        Assert.True(main.tsmEnableFavourites.Checked)
        Assert.Contains(main.MyFavoritesManager.FavoriteNodes.Cast(Of LinkNode)(), Function(n) Trim(n.MasterFileID) = "OP08")
    End Sub

    <Fact>
    Public Sub Exit_WithClearSettingsOnExit_ClearsTheSettings()
        Dim store As String = Harness.NewStore()
        AppendRows(store, "XDS.SETTINGS", SettingRow("SortChronologically", "True"))
        Harness.Run(store, GetType(StartupTests), NameOf(ClearAndExitScript))
        Assert.DoesNotContain(ReadRows(store, "XDS.SETTINGS"), Function(r) r.StartsWith("HRUSER "))
        Harness.Run(store, GetType(StartupTests), NameOf(ClearedScript))
    End Sub

    Private Shared Sub ClearAndExitScript()
        Dim main As frmMain = Harness.OpenForm(Of frmMain)()
        Assert.True(main.tsmSortChronologically.Checked)
        main.tsmEnableFavourites.PerformClick()
        main.MyFavoritesManager.AddToFavorites(main.getLinkNodeFromMasterFileID("OP08"))
        Harness.Answers.Enqueue(DialogResult.Yes)
        main.mnuClearSettings.PerformClick()
        Assert.Contains("Confirm Settings Deletion", Harness.LastMessage())
        main.mnuExit.PerformClick()
    End Sub

    Private Shared Sub ClearedScript()
        Dim main As frmMain = Harness.OpenForm(Of frmMain)()
        Assert.False(main.tsmSortChronologically.Checked)
        Assert.False(main.tsmEnableFavourites.Checked)
        Assert.Empty(main.MyFavoritesManager.FavoriteNodes)
    End Sub

#End Region

End Class
