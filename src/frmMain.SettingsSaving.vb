' Handles tree-node clicks on the main form, whether they come from the mouse or from hotkey menu
' items, and saves the user's settings when the form closes. Two flags, _UserRightClicked and
' _UserClickedOnCheckBox, are set elsewhere and consumed once by HandleNodeLeftClick, so a
' right-click or a checkbox toggle does not also count as a normal selection. SaveSettings either
' wipes the stored settings or passes each setting to QSSXDSProxy.AddSettingsUpdate as a GENERAL
' key and text value, then calls UpdateSettings once at the end. SaveAdvancedSearches stores the
' search bodies separately and raises HasAdvancedSearchChanged, so the next SaveSettings also
' writes the matching search names.
Option Strict On
Option Explicit On

Imports TELTANORSystem.GUI.Controls
Imports Microsoft.VisualBasic.FileIO
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

    ''' <summary>
    ''' Runs a hotkey menu item as if its node had been left-clicked. The right-click flag is
    ''' cleared first; otherwise a stale right-click would make HandleNodeLeftClick drop this call.
    ''' The sender must be a ToolStripMenuItem whose Tag holds the target TreeNode.
    ''' </summary>
    Private Sub HandleHotKeyAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _UserRightClicked = False
        HandleNodeLeftClick(CType(CType(sender, ToolStripMenuItem).Tag, TreeNode))
    End Sub

    ''' <summary>
    ''' Finds the LinkNode whose MasterFileID matches mfID after both are trimmed, so " 42 " matches
    ''' "42". The list is searched in order and the first match wins. The result is Nothing when the
    ''' list or the ID is Nothing, or when nothing matches.
    ''' </summary>
    Friend Function getLinkNodeFromMasterFileID(ByVal mfID As String) As LinkNode
        If _LinkNodes Is Nothing Then Return Nothing
        If mfID Is Nothing Then Return Nothing
        Dim toReturn As LinkNode = Nothing
        For Each n As LinkNode In Me._LinkNodes
            If Trim(n.MasterFileID) = Trim(mfID) Then
                toReturn = n
                Exit For
            End If
        Next
        Return toReturn
    End Function

    ''' <summary>
    ''' Decides whether a clicked node should load a data form. Top-level nodes and children of a
    ''' node whose Tag contains "M" are ignored. A node whose own Tag contains "M" only records its
    ''' text in _CurrNodeText. Any other node becomes LastNode and is passed to
    ''' LoadDataFormForNodes.
    ''' </summary>
    Private Sub HandleNodeLeftClick(ByVal e As TreeNode)

        ' A right-click is reported as a click too, so the flag swallows exactly one call and is
        ' then reset.
        If _UserRightClicked Then
            _UserRightClicked = False
            Exit Sub
        End If

        If e Is Nothing Then Exit Sub
        ' The checkbox branch does nothing but reset the flag, so ticking a box never selects or
        ' loads the node.
        If _UserClickedOnCheckBox = False Then
            If e.Parent Is Nothing Then Exit Sub

            Dim NodeTag As String = CStr(e.Parent.Tag)
            ' Example: a node under a parent tagged "M1" stops here, whatever its own tag is.
            If NodeTag.Contains("M") Then Exit Sub

            Dim ChildTag As String = CStr(e.Tag)
            ' The branch below only stores _CurrNodeText; every later test in it just ends the
            ' method, so no data form is loaded for "M"-tagged nodes.
            If ChildTag.Contains("M") Then

                If e Is Nothing Then
                    Exit Sub
                End If
                If e.Parent Is Nothing Then
                    'this should never occur right?
                    _CurrNodeText = Nothing
                    Exit Sub
                End If
                _CurrNodeText = e.Text
                If SelectedEmployee.SSN = Nothing Then
                    Exit Sub
                End If
                If e.Nodes.Count = 0 Then
                    Exit Sub
                End If

            Else
                ' LastNode is set before loading so it already points at this node while
                ' LoadDataFormForNodes runs.
                LastNode = e
                LoadDataFormForNodes(e)
            End If
        Else
            _UserClickedOnCheckBox = False
        End If
    End Sub

    Private Sub PrintForm()
        ' Hands the whole main form to TELTANORFormPrinter, with both Boolean options passed as
        ' True.
        TELTANORFormPrinter.PrintForm(CType(Me, Form), True, True)
    End Sub

    ''' <summary>
    ''' Counts the IDs in a settings string of the form "name&gt;id#id|name&gt;id". Items are split
    ''' on "|", and for each item only the text after the first "&gt;" is split on "#". Example:
    ''' "A&gt;1#2|B&gt;3" gives 2 + 1 = 3. An item such as "A&gt;" still counts 1, because Split of
    ''' an empty string returns one empty element. Null or empty input returns 0.
    ''' </summary>
    Private Function GetNumberOfMacroMembersFromSettingsString(ByVal settingsString As String) As Integer
        If String.IsNullOrEmpty(settingsString) Then Return 0
        Dim splitPipe() As String = Split(settingsString, "|")
        Dim returnVal As Integer = 0
        For Each itm As String In splitPipe
            Dim splitGt() As String = Split(itm, ">")
            Dim IDs() As String = Split(splitGt(1), "#")
            returnVal += IDs.Length
        Next
        Return returnVal
    End Function

    ''' <summary>
    ''' Writes every user setting through QSSXDSProxy. Each AddSettingsUpdate call gets a section, a
    ''' key, a text value, a description and a final False. In both branches UpdateSettings is
    ''' called only after all updates have been added, so any new setting must be added above that
    ''' call.
    ''' </summary>
    Private Sub SaveSettings()
        Dim ErrVal As Integer
        Dim settingval As String

        ' The clear-on-exit path sends a single update with empty section, key and value and
        ' "True" as the fourth argument. It then commits, and clears and disables favorites
        ' instead of saving them.
        If ClearSettingsOnExit = True Then
            ErrVal = QSSXDSProxy.AddSettingsUpdate("", "", "", True.ToString, False)
            Call QSSXDSProxy.UpdateSettings()
            With Me
                If .MyFavoritesManager IsNot Nothing Then
                    With .MyFavoritesManager
                        .FavoritesEnabled = False
                        ' Favorites are emptied and disabled before Serialize runs, so the
                        ' serialized state holds no favorites.
                        .ClearFavorites()
                        .SettingsChanged = False ' setting this to false will insure it does not get saved
                        FavoritesManager.Serialize(MyFavoritesManager)
                    End With
                End If
            End With

        Else

            settingval = ""
            ErrVal = 0

            ' The PYHDATE start and end dates are saved on every exit, whatever has changed.
            settingval = SettingsPYHDATEStartDate
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "PYHDATESTART", settingval, "PYHDATE settings form - start date", False)
            settingval = SettingsPYHDATEEndDate
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "PYHDATEEND", settingval, "PYHDATE settings form - end date", False)

            ' The ten advanced-search names are written only after something raised
            ' HasAdvancedSearchChanged, for example SaveAdvancedSearches. When the flag is clear,
            ' the stored names are left alone.
            If HasAdvancedSearchChanged Then
                settingval = SettingsAdvancedSearch1Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME1", settingval, "AdvancedSearchName1", False)
                settingval = SettingsAdvancedSearch2Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME2", settingval, "AdvancedSearchName2", False)
                settingval = SettingsAdvancedSearch3Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME3", settingval, "AdvancedSearchName3", False)
                settingval = SettingsAdvancedSearch4Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME4", settingval, "AdvancedSearchName4", False)
                settingval = SettingsAdvancedSearch5Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME5", settingval, "AdvancedSearchName5", False)
                settingval = SettingsAdvancedSearch6Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME6", settingval, "AdvancedSearchName6", False)
                settingval = SettingsAdvancedSearch7Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME7", settingval, "AdvancedSearchName7", False)
                settingval = SettingsAdvancedSearch8Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME8", settingval, "AdvancedSearchName8", False)
                settingval = SettingsAdvancedSearch9Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME9", settingval, "AdvancedSearchName9", False)
                settingval = SettingsAdvancedSearch10Name
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAME10", settingval, "AdvancedSearchName10", False)
            End If

            ' This second set uses its own flag and keys of the form "ADVSEARCHNAMx1" to
            ' "ADVSEARCHNAMx10", separate from the set above.
            If HasAdvancedSearchChangedX Then
                settingval = SettingsAdvancedSearch1XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx1", settingval, "AdvancedSearchNamex1", False)
                settingval = SettingsAdvancedSearch2XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx2", settingval, "AdvancedSearchNamex2", False)
                settingval = SettingsAdvancedSearch3XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx3", settingval, "AdvancedSearchNamex3", False)
                settingval = SettingsAdvancedSearch4XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx4", settingval, "AdvancedSearchNamex4", False)
                settingval = SettingsAdvancedSearch5XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx5", settingval, "AdvancedSearchNamex5", False)
                settingval = SettingsAdvancedSearch6XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx6", settingval, "AdvancedSearchNamex6", False)
                settingval = SettingsAdvancedSearch7XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx7", settingval, "AdvancedSearchNamex7", False)
                settingval = SettingsAdvancedSearch8XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx8", settingval, "AdvancedSearchNamex8", False)
                settingval = SettingsAdvancedSearch9XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx9", settingval, "AdvancedSearchNamex9", False)
                settingval = SettingsAdvancedSearch10XName
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "ADVSEARCHNAMx10", settingval, "AdvancedSearchNamex10", False)
            End If

            settingval = SettingsMainFormTreeHotKeys
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MAINFORMTREEHOTKEYS", settingval, "main form - tree hotkeys", False)
            ' The checkbox state is stored as "True" or "False".
            settingval = (chkAddToGrid.Checked).ToString
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "ADDTOGRID", settingval, "main form - whether to check add to grid option", False)

            settingval = CStr(SettingsEmployeeSearchDefaultTabIndex)
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "EmpSearchDefIdx", settingval, "EmpSearchDefIdx", False)
            settingval = (SettingsSortChronologically).ToString
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "SortChronologically", settingval, "SortChronologically", False)

            settingval = (SettingsFocusOnSearchPanel).ToString
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "FocusOnSearchPanel", settingval, "FocusOnSearchPanel", False)

            ' Form position and size go through SaveSettingFormLocSize, which takes the stored
            ' value and the key, e.g. "MAINFORMLOCSIZE".
            ErrVal = SaveSettingFormLocSize(SettingsMainFormLocSize, "MAINFORMLOCSIZE")

            ' The live splitter position is copied into SettingsMainFormTreeWidth before saving,
            ' so the in-memory setting matches what is written.
            settingval = (Me.SplitContainer1.SplitterDistance).ToString
            SettingsMainFormTreeWidth = settingval
            settingval = SettingsMainFormTreeWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormTreeWidth", settingval, "MainFormTreeWidth", False)

            ' Grid widths are read from columns 0 and 4 through 12 only; columns 1 to 3 are not
            ' saved. The grid must have at least 13 columns or indexing fails. Each width is also
            ' copied back into its Settings property, as with the tree width.
            settingval = (CType(Me.grdResults, DataGridView).Columns(0).Width).ToString
            SettingsMainFormGridColNameWidth = settingval
            settingval = SettingsMainFormGridColNameWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColNameWidth", settingval, "MainFormGridColNameWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(4).Width).ToString
            SettingsMainFormGridColIDWidth = settingval
            settingval = SettingsMainFormGridColIDWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColIDWidth", settingval, "MainFormGridColIDWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(5).Width).ToString
            SettingsMainFormGridColGWidth = settingval
            settingval = SettingsMainFormGridColGWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColGWidth", settingval, "MainFormGridColGWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(6).Width).ToString
            SettingsMainFormGridColTYWidth = settingval
            settingval = SettingsMainFormGridColTYWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColTYWidth", settingval, "MainFormGridColTYWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(7).Width).ToString
            SettingsMainFormGridColSiteWidth = settingval
            settingval = SettingsMainFormGridColSiteWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColSiteWidth", settingval, "MainFormGridColSiteWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(8).Width).ToString
            SettingsMainFormGridColBUWidth = settingval
            settingval = SettingsMainFormGridColBUWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColBUWidth", settingval, "MainFormGridColBUWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(9).Width).ToString
            SettingsMainFormGridColRCWidth = settingval
            settingval = SettingsMainFormGridColRCWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColRCWidth", settingval, "MainFormGridColRCWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(10).Width).ToString
            SettingsMainFormGridColLGWidth = settingval
            settingval = SettingsMainFormGridColLGWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColLGWidth", settingval, "MainFormGridColLGWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(11).Width).ToString
            SettingsMainFormGridColTerminatedWidth = settingval
            settingval = SettingsMainFormGridColTerminatedWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColTerminatedWidth", settingval, "MainFormGridColTerminatedWidth", False)

            settingval = (CType(Me.grdResults, DataGridView).Columns(12).Width).ToString
            SettingsMainFormGridColWorkPhoneWidth = settingval
            settingval = SettingsMainFormGridColWorkPhoneWidth
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "MainFormGridColWorkPhoneWidth", settingval, "MainFormGridColWorkPhoneWidth", False)

            ' The next two settings are already strings and are passed through unchanged.
            settingval = SettingsNumberOfRecentlyViewedEmployees
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "NoOfRecentlyViewedEmployees", settingval, "NumberOfRecentlyViewedEmployees", False)

            settingval = SettingsSaveEmployeeHistoryList
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "SaveEmployeeHistoryList", settingval, "SaveEmployeeHistoryList", False)

            settingval = (SettingsActivateWindowOnMouseHover).ToString
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                 "GENERAL", "ActivateOnMouseHover", settingval, "ActivateWindowOnMouseHover", False)

            settingval = (SettingsAutoHighlightRequiredFields).ToString
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                     "GENERAL", "HighlightRequiredFields", settingval, "AutoHighlightRequiredFields", False)


            ' Several dialogs follow the same pattern: save location and size, then, only when the
            ' count string is numeric and the widths array exists, save the count plus one key per
            ' width. Keys get the index appended via Format(idx, ""), so widths {120, 80} become
            ' RCA002FormColWidths0 = "120" and RCA002FormColWidths1 = "80". The count written is
            ' the stored count string, not the array length.
            ErrVal = SaveSettingFormLocSize(SettingsRCA002FormLocSize, "RCA002FORMLOCSIZE")

            If IsNumeric(SettingsRCA002FormColCount) Then
                If (Not SettingsRCA002FormColWidths Is Nothing) Then
                    settingval = SettingsRCA002FormColCount
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "RCA002FormColCount", settingval, "RCA002FormColCount", False)
                    For idx As Integer = 0 To SettingsRCA002FormColWidths.Length - 1
                        settingval = CStr(SettingsRCA002FormColWidths(idx))
                        ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                            "GENERAL", "RCA002FormColWidths" & Format(idx, ""), settingval, "RCA002FormColWidths" & Format(idx, ""), False)
                    Next
                End If
            End If

            ErrVal = SaveSettingFormLocSize(SettingsCARTAIFormLocSize, "CARTAIFORMLOCSIZE")

            If IsNumeric(SettingsCARTAIFormColCount) Then
                If (Not SettingsCARTAIFormColWidths Is Nothing) Then
                    settingval = SettingsCARTAIFormColCount
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "CARTAIFormColCount", settingval, "CARTAIFormColCount", False)
                    For idx As Integer = 0 To SettingsCARTAIFormColWidths.Length - 1
                        settingval = CStr(SettingsCARTAIFormColWidths(idx))
                        ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                            "GENERAL", "CARTAIFormColWidths" & Format(idx, ""), settingval, "CARTAIFormColWidths" & Format(idx, ""), False)
                    Next
                End If
            End If

            ' These forms store only location and size; TRANSCTLALL also stores column widths
            ' through SaveSettingFormColumnWidths.
            ErrVal = SaveSettingFormLocSize(SettingsSTRSLOADFormLocSize, "STRSLOADFORMLOCSIZE")
            ErrVal = SaveSettingFormLocSize(SettingsPERSLOADFormLocSize, "PERSLOADFORMLOCSIZE")

            ErrVal = SaveSettingFormLocSize(SettingsTRANSCTLFormLocSize, "TRANSCTLFORMLOCSIZE")

            ErrVal = SaveSettingFormLocSize(SettingsTRANSCTLALLFormLocSize, "TRANSCTLALLFORMLOCSIZE")

            ErrVal = SaveSettingFormColumnWidths(SettingsTRANSCTLALLFormColWidths, "TRANSCTLALLFORMCOLWIDTHS")

            ErrVal = SaveSettingFormLocSize(SettingsXMLDownloadFormLocSize, "XMLDownloadFORMLOCSIZE")

            If IsNumeric(SettingsXMLDownloadFormColCount) Then
                If (Not SettingsXMLDownloadFormColWidths Is Nothing) Then
                    settingval = SettingsXMLDownloadFormColCount
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "XMLDownloadFormColCount", settingval, "XMLDownloadFormColCount", False)
                    For idx As Integer = 0 To SettingsXMLDownloadFormColWidths.Length - 1
                        settingval = CStr(SettingsXMLDownloadFormColWidths(idx))
                        ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                            "GENERAL", "XMLDownloadFormColWidths" & Format(idx, ""), settingval, "XMLDownloadFormColWidths" & Format(idx, ""), False)
                    Next
                End If
            End If

            ErrVal = SaveSettingFormLocSize(SettingsXMLDownloadFileFormLocSize, "XMLDownloadFileFORMLOCSIZE")

            ' The single download folder is always saved. The folder list is saved only when it
            ' has at least one entry: its length goes under RCA341DownloadFoldersCount, then each
            ' path goes under RCA341DownloadFolders0, 1 and so on.
            settingval = SettingsRCA341DownloadFolder
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "RCA341DownloadFolder", settingval, "RCA341DownloadFolder", False)
            If Not SettingsRCA341DownloadFolders Is Nothing AndAlso SettingsRCA341DownloadFolders.Length > 0 Then
                settingval = (SettingsRCA341DownloadFolders.Length).ToString
                ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                    "GENERAL", "RCA341DownloadFoldersCount", settingval, "RCA341DownloadFoldersCount", False)
                For idx As Integer = 0 To SettingsRCA341DownloadFolders.Length - 1
                    settingval = SettingsRCA341DownloadFolders(idx)
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "RCA341DownloadFolders" & Format(idx, ""), settingval, "RCA341DownloadFolders" & Format(idx, ""), False)
                Next
            End If

            ErrVal = SaveSettingFormLocSize(SettingsSTRSLocSize, "STRSFORMLOCSIZE")

            If IsNumeric(SettingsSTRSFormColCount) Then
                If (Not SettingsSTRSFormColWidths Is Nothing) Then
                    settingval = SettingsSTRSFormColCount
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "STRSFormColCount", settingval, "STRSFormColCount", False)
                    For idx As Integer = 0 To SettingsSTRSFormColWidths.Length - 1
                        settingval = CStr(SettingsSTRSFormColWidths(idx))
                        ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                            "GENERAL", "STRSFormColWidths" & Format(idx, ""), settingval, "STRSFormColWidths" & Format(idx, ""), False)
                    Next
                End If
            End If

            ErrVal = SaveSettingFormLocSize(SettingsPERSLocSize, "PERSFORMLOCSIZE")


            If IsNumeric(SettingsPERSFormColCount) Then
                If (Not SettingsPERSFormColWidths Is Nothing) Then
                    settingval = SettingsPERSFormColCount
                    ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                        "GENERAL", "PERSFormColCount", settingval, "PERSFormColCount", False)
                    For idx As Integer = 0 To SettingsPERSFormColWidths.Length - 1
                        settingval = CStr(SettingsPERSFormColWidths(idx))
                        ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                            "GENERAL", "PERSFormColWidths" & Format(idx, ""), settingval, "PERSFormColWidths" & Format(idx, ""), False)
                    Next
                End If
            End If

            ErrVal = SaveSettingFormLocSize(SettingsRecentJobsFormLocSize, "RecentJobsFORMLOCSIZE")

            ' Recent-jobs column widths and positions are already held as single strings, so each
            ' is written as one key.
            settingval = SettingsRecentJobsFormColWidths
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "RecentJobsFormColWidths", settingval, "RecentJobsFormColWidths", False)

            settingval = SettingsRecentJobsFormColPositions
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "RecentJobsFormColPositions", settingval, "RecentJobsFormColPositions", False)

            ' The flag is reset before saving, so this block runs at most once per change.
            ' LastSettings becomes a clone of CurrSettings, or a new "Default" PersonalSettings
            ' object when LastSettings is Nothing. It is saved and then SaveAppSettingsManager
            ' runs.
            If Me._HasAppSettingsManagerChanged Then
                Me._HasAppSettingsManagerChanged = False
                If Me._myAppSettingsMgr.LastSettings Is Nothing Then
                    Me._myAppSettingsMgr.LastSettings = _
                        New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
                Else
                    Me._myAppSettingsMgr.LastSettings = DirectCast( _
                        Me._myAppSettingsMgr.CurrSettings.Clone, ApplicationSettings)
                End If
                Me._myAppSettingsMgr.LastSettings.Save()
                SaveAppSettingsManager()

                ' The byte lengths are read after SaveAppSettingsManager, so _SaveBytesG,
                ' _SaveBytesD and _SaveBytesU must hold data by then. They are stored as text
                ' under the ALLSETTINGSLENGTH keys.
                settingval = Me._SaveBytesG.Length.ToString
                ErrVal = QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_G", settingval, "No of bytes in the serialized file", False)

                settingval = Me._SaveBytesD.Length.ToString
                ErrVal = QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_D", settingval, "No of bytes in the serialized file", False)

                settingval = Me._SaveBytesU.Length.ToString
                ErrVal = QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_U", settingval, "No of bytes in the serialized file", False)

            End If

            With Me
                If .MyFavoritesManager IsNot Nothing Then
                    With .MyFavoritesManager
                        ' Favorites are serialized only when changed; SettingsChanged is cleared
                        ' first so an unchanged manager is not written again.
                        If .SettingsChanged Then
                            .SettingsChanged = False
                            FavoritesManager.Serialize(MyFavoritesManager)
                        End If
                    End With
                End If
            End With

            ' A missing history setting defaults to "True", and that default is kept in the
            ' property. Boolean.Parse accepts only "True" or "False" text (any case) and throws on
            ' anything else.
            If SettingsSaveEmployeeHistoryList Is Nothing Then SettingsSaveEmployeeHistoryList = Boolean.TrueString
            If Boolean.Parse(SettingsSaveEmployeeHistoryList) Then
                ' With history enabled, SaveRecentlyViewedEmployeesManager runs and the length of
                ' _SaveBytes is recorded when it is set. With history disabled, the length is
                ' recorded as "0".
                SaveRecentlyViewedEmployeesManager()

                If Not Me._SaveBytes Is Nothing Then

                    settingval = Me._SaveBytes.Length.ToString
                    ErrVal = QSSXDSProxy.AddSettingsUpdate("GENERAL", "RECENTLYVIEWEDLENGTH", settingval, "No of bytes in the serialized file", False)

                End If
            Else
                ErrVal = QSSXDSProxy.AddSettingsUpdate("GENERAL", "RECENTLYVIEWEDLENGTH", "0", "No of bytes in the serialized file", False)

            End If

            settingval = SettingsPERSorSTRSSORTMODE
            ErrVal = QSSXDSProxy.AddSettingsUpdate( _
                "GENERAL", "PERSorSTRSSORTMODE", settingval, "PERSorSTRSSORTMODE", False)
            ' The single commit of the else branch; every AddSettingsUpdate call above is issued
            ' before it.
            Call QSSXDSProxy.UpdateSettings()


        End If
    End Sub

    ''' <summary>
    ''' Saves the ten advanced-search bodies through _MyLargeStringSaver under keys "ADVSEARCHVAL1"
    ''' to "ADVSEARCHVAL10". It then sets HasAdvancedSearchChanged, so the next SaveSettings writes
    ''' the ten matching names. HasAdvancedSearchChangedX is not touched here.
    ''' </summary>
    Friend Sub SaveAdvancedSearches()
        Dim LastResult As Boolean
        Dim settingval As String = Nothing


        settingval = SettingsAdvancedSearch1Value
        ' Unlike SaveSettings, these values go through SaveLargeStringSetting with four arguments
        ' rather than through AddSettingsUpdate.
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL1", settingval, "AdvancedSearchVal1")
        settingval = SettingsAdvancedSearch2Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL2", settingval, "AdvancedSearchVal2")
        settingval = SettingsAdvancedSearch3Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL3", settingval, "AdvancedSearchVal3")
        settingval = SettingsAdvancedSearch4Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL4", settingval, "AdvancedSearchVal4")
        settingval = SettingsAdvancedSearch5Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL5", settingval, "AdvancedSearchVal5")
        settingval = SettingsAdvancedSearch6Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL6", settingval, "AdvancedSearchVal6")
        settingval = SettingsAdvancedSearch7Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL7", settingval, "AdvancedSearchVal7")
        settingval = SettingsAdvancedSearch8Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL8", settingval, "AdvancedSearchVal8")
        settingval = SettingsAdvancedSearch9Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL9", settingval, "AdvancedSearchVal9")
        settingval = SettingsAdvancedSearch10Value
        LastResult = _MyLargeStringSaver.SaveLargeStringSetting( _
         "GENERAL", "ADVSEARCHVAL10", settingval, "AdvancedSearchVal10")
        ' This flag is the only link to SaveSettings; without it the names written there could get
        ' out of step with these values.
        Me.HasAdvancedSearchChanged = True
    End Sub

End Class
