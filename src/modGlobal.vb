Imports System.IO
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI.Controls

''' <summary>
''' The program's global state and shared helpers: the settings read at start-up and written at
''' exit, the master-file dictionaries and server-call caches, the job-menu connection, report
''' presets, status and server-call logging, and the form, grid and combo helpers every screen
''' uses.
''' </summary>
Module modGlobal

#Region " Types "

    ''' <summary>
    ''' Palette used for the employee hatch colours. The numeric value is what the
    ''' EmployeeColorMode setting stores.
    ''' </summary>
    Friend Enum ColorMode
        WindowsColors = 0
        BasicColors = 1
    End Enum

    ''' <summary>
    ''' Salary schedule placement rules. GetAllSalarySchedules sends "2" for Enhanced and "1"
    ''' otherwise.
    ''' </summary>
    Friend Enum PlacementMode
        Standard = 1
        Enhanced = 2
    End Enum

    ''' <summary>
    ''' How the main form opens employee data forms.
    ''' </summary>
    Friend Enum Program_Modes
        Lookup
        Inspect
        Change
    End Enum

    ''' <summary>
    ''' One salary schedule of the 12/01 list reply (district 1-2, year 3-4, schedule 5-6, model
    ''' 7-8, name 9-38, type 39).
    ''' </summary>
    Friend Structure SalarySchedule
        Public District As String
        Public Year As String
        Public ScheduleNumber As String
        Public ModelNumber As String
        Public Name As String
        Public Type As String
    End Structure

    ''' <summary>
    ''' The full master-file tables of the advanced search, kept for the whole session so that a
    ''' second search window does not fetch them again.
    ''' </summary>
    Friend Class MasterFileTables
        Public Retsysdt As New DataTable("M_RET_SYSTEM")
        Public Leavegroupdt As New DataTable("M_ABT_LV_GROUP")
        Public Jobcatdt As New DataTable("M_JOB_CAT")
        Public Paylocdt As New DataTable("LOCATION")
        Public Controlgrpdt As New DataTable("M_CONTROL_GROUP")
        Public Termcodedt As New DataTable("M_TERM_CODE")
        Public Emptypedt As New DataTable("M_EMP_TYPE")
        Public Bargunitdt As New DataTable("M_BARG_UNIT")
        Public Ethnicdt As New DataTable("M_ETHNIC")
        Public Reportcodedt As New DataTable("M_REPORT_CODE")
    End Class

#End Region

#Region " Application state "

    Friend __MPE As Boolean
    Friend __GlobalSecurityFlag As String
    Friend __GlobalRetirementStateInfo As GlobalServerCalls.RetirementStateInfo
    ''' <summary>True while a window waits for master files from XDS.</summary>
    Friend __XDSBusy As Boolean
    Friend ClearSettingsOnExit As Boolean

    Friend _SoftwareDate As Date = Today
    Friend _PERSPresetDate As Date
    Friend _STRSPresetDate As Date

    Friend DTR As New MasterFileTables

#End Region

#Region " Master files and server-call caches "

    ' Keyed as the XDS proxy returns them (the district number exactly as UserDiNo reads).
    Friend _DistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _RetirementSystemDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LeaveGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _JobCategoriesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayLocationsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ControlGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _TerminationCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EmployeeTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BargainingUnitDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EthnicityDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ReportCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _GLDSYSDistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CommentTypesDictionary As New Dictionary(Of String, GlobalServerCalls.CommentType)

    ' GlobalServerCalls keeps the last list of each kind with the key it was read for, and asks
    ' the server again only when the key changes.
    Friend _Positions() As HREMP.D_PC_POSITION
    Friend _PositionDist As String
    Friend _PositionYear As String
    Friend _Experience() As HREMP.M_EXP_TYPE
    Friend _ExperienceDist As String
    Friend _PCBonusCode() As HREMP.M_PC_BONUS_CODE
    Friend _PCBonusCodeDist As String
    Friend _PCBonusCodeYear As String
    Friend _BonusCode() As HREMP.M_BONUS_CODE
    Friend _BonusCodeDist As String
    Friend _BonusCodeYear As String
    Friend _JobCodes() As PERPAY.M_JOB_CODE
    Friend _JobCodeDist As String
    Friend _JobCategories() As PERPAY.M_JOB_CAT
    Friend _JobCatDist As String
    Friend _Locations() As PERPAY.LOCATION
    Friend _LocationDist As String
    Friend _WorkCalendar() As PERPAY.D_CALENDAR
    Friend _WorkCalDist As String
    Friend _WorkCalYear As String
    Friend _SalSchedule() As SalarySchedule
    Friend _SalScheduleDist As String
    Friend _SalScheduleYear As String
    Friend _SalScheduleMode As PlacementMode
    Friend _SoftwareFYBeginDate As Date
    Friend _SoftwareFYEndDate As Date
    Friend _PayScheduleDataTable As New DataTable("PaySchedules")
    Friend _PayScheduleColumnsAdded As Boolean

#End Region

#Region " Colours "

    Friend _DefaultHatchColors() As Color = {Color.LightSkyBlue, Color.LightGreen, Color.Khaki, Color.LightPink, Color.Plum, _
                                             Color.PeachPuff, Color.PaleTurquoise, Color.LightSalmon, Color.Thistle, Color.Wheat}
    Friend _DefaultHatch16Colors() As Color = {Color.Aqua, Color.Lime, Color.Yellow, Color.Fuchsia, Color.Silver, _
                                               Color.Teal, Color.Olive, Color.Blue, Color.Red, Color.Green}
    Friend _DefaultHatchForeColors() As Color = {Color.Black, Color.Black, Color.Black, Color.Black, Color.Black, _
                                                 Color.Black, Color.Black, Color.Black, Color.Black, Color.Black}
    Friend _DefaultHatch16ForeColors() As Color = {Color.Black, Color.Black, Color.Black, Color.Black, Color.Black, _
                                                   Color.White, Color.White, Color.White, Color.White, Color.White}
    Friend _DefaultEmployeeForeColor As Color = Color.Black
    Friend _DefaultSearchGridAlernatingColor As Color = Color.AliceBlue
    Friend _DefaultGridHighlightBackColor As Color = SystemColors.Highlight
    Friend _DefaultGridHighlightForeColor As Color = SystemColors.HighlightText

    ' The palettes in use: copies of the defaults, overwritten entry by entry from the settings.
    Friend _HatchColors() As Color = CType(_DefaultHatchColors.Clone, Color())
    Friend _Hatch16Colors() As Color = CType(_DefaultHatch16Colors.Clone, Color())
    Friend _HatchForeColors() As Color = CType(_DefaultHatchForeColors.Clone, Color())
    Friend _Hatch16ForeColors() As Color = CType(_DefaultHatch16ForeColors.Clone, Color())

#End Region

#Region " Settings "
    ' The live settings. EntryPoint reads the XDS ones at start-up and frmMain.SaveSettings writes
    ' them back at exit; ApplicationSettings.Load and Save copy the ones it keeps between these
    ' fields and a saved template of the same names.
    Friend SettingsMultiselect As Boolean
    Friend SettingsExpandedNodes As String
    Friend SettingsSelectedNodes As String
    Friend SettingsAddToGrid As Boolean
    Friend SettingsShowFavourites As Boolean
    Friend SettingsFavouriteNodes As String
    Friend SettingsMacroNodes As String
    Friend SettingsMacroMembers As String
    Friend SettingsMaxEmployeesLimit As String = "10"
    Friend SettingsMaxEmployees As String = "10"
    Friend SettingsHatchColors As String
    Friend SettingsHatch16Colors As String
    Friend SettingsHatchForeColors As String
    Friend SettingsHatch16ForeColors As String
    Friend SettingsSearchGridAlternatingColor As String
    Friend SettingsGridHighlightBackColor As String
    Friend SettingsGridHighlightForeColor As String
    Friend SettingsMainFormTreeHotKeys As String
    Friend SettingsPYHDATEStartDate As String
    Friend SettingsPYHDATEEndDate As String
    Friend SettingsQuikPeekColumnOrderDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekColumnWidthDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDimensionsDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDataFormMappingDictionary As New Dictionary(Of String, String)
    Friend SettingsEmployeeColorMode As String
    Friend SettingsAdvancedSearch1Name As String
    Friend SettingsAdvancedSearch1Value As String
    Friend SettingsAdvancedSearch2Name As String
    Friend SettingsAdvancedSearch2Value As String
    Friend SettingsAdvancedSearch3Name As String
    Friend SettingsAdvancedSearch3Value As String
    Friend SettingsAdvancedSearch4Name As String
    Friend SettingsAdvancedSearch4Value As String
    Friend SettingsAdvancedSearch5Name As String
    Friend SettingsAdvancedSearch5Value As String
    Friend SettingsAdvancedSearch6Name As String
    Friend SettingsAdvancedSearch6Value As String
    Friend SettingsAdvancedSearch7Name As String
    Friend SettingsAdvancedSearch7Value As String
    Friend SettingsAdvancedSearch8Name As String
    Friend SettingsAdvancedSearch8Value As String
    Friend SettingsAdvancedSearch9Name As String
    Friend SettingsAdvancedSearch9Value As String
    Friend SettingsAdvancedSearch10Name As String
    Friend SettingsAdvancedSearch10Value As String
    Friend SettingsAdvancedSearch1XName As String
    Friend SettingsAdvancedSearch1XValue As String
    Friend SettingsAdvancedSearch2XName As String
    Friend SettingsAdvancedSearch2XValue As String
    Friend SettingsAdvancedSearch3XName As String
    Friend SettingsAdvancedSearch3XValue As String
    Friend SettingsAdvancedSearch4XName As String
    Friend SettingsAdvancedSearch4XValue As String
    Friend SettingsAdvancedSearch5XName As String
    Friend SettingsAdvancedSearch5XValue As String
    Friend SettingsAdvancedSearch6XName As String
    Friend SettingsAdvancedSearch6XValue As String
    Friend SettingsAdvancedSearch7XName As String
    Friend SettingsAdvancedSearch7XValue As String
    Friend SettingsAdvancedSearch8XName As String
    Friend SettingsAdvancedSearch8XValue As String
    Friend SettingsAdvancedSearch9XName As String
    Friend SettingsAdvancedSearch9XValue As String
    Friend SettingsAdvancedSearch10XName As String
    Friend SettingsAdvancedSearch10XValue As String
    Friend SettingsMainFormLocSize As String
    Friend SettingsMainFormTreeWidth As String
    Friend SettingsMainFormGridColNameWidth As String
    Friend SettingsMainFormGridColIDWidth As String
    Friend SettingsMainFormGridColGWidth As String
    Friend SettingsMainFormGridColTYWidth As String
    Friend SettingsMainFormGridColSiteWidth As String
    Friend SettingsMainFormGridColBUWidth As String
    Friend SettingsMainFormGridColRCWidth As String
    Friend SettingsMainFormGridColLGWidth As String
    Friend SettingsMainFormGridColTerminatedWidth As String
    Friend SettingsMainFormGridColWorkPhoneWidth As String
    Friend SettingsAHFormLocationX As String
    Friend SettingsAHFormLocationY As String
    Friend SettingsAHFormWidth As String
    Friend SettingsAHFormHeight As String
    Friend SettingsAHFormGridColPAFWidth As String
    Friend SettingsAHFormGridColActionWidth As String
    Friend SettingsAHFormGridColEffectiveWidth As String
    Friend SettingsAHFormGridColBoardWidth As String
    Friend SettingsAHFormGridColPositionWidth As String
    Friend SettingsAHFormGridColBAWidth As String
    Friend SettingsAHFormGridColAFWidth As String
    Friend SettingsAHFormGridColEntryWidth As String
    Friend SettingsAHFormGridColOperIDWidth As String
    Friend SettingsAHFormGridColSRCWidth As String
    Friend SettingsAHFormGridColPAFIndex As String
    Friend SettingsAHFormGridColActionIndex As String
    Friend SettingsAHFormGridColEffectiveIndex As String
    Friend SettingsAHFormGridColBoardIndex As String
    Friend SettingsAHFormGridColPositionIndex As String
    Friend SettingsAHFormGridColBAIndex As String
    Friend SettingsAHFormGridColAFIndex As String
    Friend SettingsAHFormGridColEntryIndex As String
    Friend SettingsAHFormGridColOperIDIndex As String
    Friend SettingsAHFormGridColSRCIndex As String
    Friend SettingsActivateWindowOnMouseHover As Boolean
    Friend SettingsSortChronologically As Boolean
    Friend SettingsFocusOnSearchPanel As Boolean
    Friend SettingsEmployeeSearchDefaultTabIndex As Integer = 0

    ' Settings kept in XDS only.
    Friend SettingsAutoHighlightRequiredFields As Boolean
    Friend SettingsSaveEmployeeHistoryList As String
    Friend SettingsNumberOfRecentlyViewedEmployees As String
    Friend SettingsPERSorSTRSSORTMODE As String
    Friend SettingsAppSettingsManagerSavedBytesCountU As Integer
    Friend SettingsAppSettingsManagerSavedBytesCountD As Integer
    Friend SettingsAppSettingsManagerSavedBytesCountG As Integer
    Friend SettingsRecentlyViewedEmployeesManagerSavedBytesCount As Integer
    Friend SettingsRCA002FormLocSize As String
    Friend SettingsRCA002FormColCount As String
    Friend SettingsRCA002FormColWidths() As String
    Friend SettingsSTRSLocSize As String
    Friend SettingsSTRSFormColCount As String
    Friend SettingsSTRSFormColWidths() As String
    Friend SettingsPERSLocSize As String
    Friend SettingsPERSFormColCount As String
    Friend SettingsPERSFormColWidths() As String
    Friend SettingsCARTAIFormLocSize As String
    Friend SettingsCARTAIFormColCount As String
    Friend SettingsCARTAIFormColWidths() As String
    Friend SettingsCARTPIFormLocationX As String
    Friend SettingsCARTPIFormLocationY As String
    Friend SettingsCARTPIFormWidth As String
    Friend SettingsCARTPIFormHeight As String
    Friend SettingsXMLDownloadFormLocSize As String
    Friend SettingsXMLDownloadFormColCount As String
    Friend SettingsXMLDownloadFormColWidths() As String
    Friend SettingsXMLDownloadFileFormLocSize As String
    Friend SettingsRecentJobsFormLocSize As String
    Friend SettingsRecentJobsFormColWidths As String
    Friend SettingsRecentJobsFormColPositions As String
    Friend SettingsSTRSLOADFormLocSize As String
    Friend SettingsPERSLOADFormLocSize As String
    Friend SettingsTRANSCTLFormLocSize As String
    Friend SettingsTRANSCTLALLFormLocSize As String
    Friend SettingsTRANSCTLALLFormColWidths As String
    Friend SettingsRCA341DownloadFolder As String
    Friend SettingsRCA341DownloadFoldersCount As Integer
    Friend SettingsRCA341DownloadFolders() As String
#End Region

#Region " Job-menu connection and server calls "

    ''' <summary>
    ''' Opens the connection to the HRE job-menu server (task HRE/HRJOBMNU/GENERAL) that every
    ''' report form submits its job on. Its replies go to _SCBJobMenu; the main connection keeps
    ''' _SCB.
    ''' </summary>
    Friend Sub SetupJobMenuSocket()
        _TaskInformationJobMenu = New ServerTaskInfo("HRE", "HRJOBMNU", "GENERAL")

        TELTANORGlobal.RegisterSocketCallBack(_SCBJobMenu)
        TELTANORGlobal.RegisterServerTimerCallBack(_STCBJobMenu)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_SSCBJobMenu)
        _QStartup.SetupComms(_TaskInformationJobMenu, "QPERSONNEL", "HRCART")
        _SocketProxyJobMenu = TELTANORStartup.ClientSocket
        _SocketProxyJobMenu.TaskInfo = _TaskInformationJobMenu

        TELTANORGlobal.RegisterSocketCallBack(_SCB)
        TELTANORGlobal.RegisterServerTimerCallBack(_STCB)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_SSCB)
    End Sub

    ''' <summary>
    ''' Sends a command on the connection and, with server-call logging on, records the caller and
    ''' the command in the call log.
    ''' </summary>
    Friend Sub SendCommand(ByVal callerName As String, ByVal theSocket As TELTANORSocketProxy, ByVal theTask As ServerTaskInfo, ByVal theCommand As ServerCommandInfo)
        If CallLogging Then
            AppendToLog(CallLogPath(), callerName & " " & theTask.Task_App & "/" & theTask.Task_Module & "/" & theTask.Task_Task & _
                        " " & theCommand.Command & "/" & theCommand.CmdOption)
        End If
        theSocket.SendCommand(theTask, theCommand)
    End Sub

    ''' <summary>
    ''' Cuts each string of A into pieces of L characters, in order, and returns all pieces as one
    ''' array. The piece count per string is its length divided by L, rounded by VB's integer
    ''' conversion. With SkipBlankRecords, pieces that hold only spaces are left out. If no piece is
    ''' produced, the result is Nothing.
    ''' </summary>
    Friend Function SplitRecords(ByVal A() As String, ByVal L As Integer, Optional ByVal SkipBlankRecords As Boolean = False) As String()
        Dim result As New List(Of String)
        If A Is Nothing OrElse L <= 0 Then Return Nothing
        For Each s As String In A
            If s Is Nothing Then Continue For
            Dim count As Integer = CInt(s.Length / L)
            For j As Integer = 0 To count - 1
                Dim piece As String = Mid(s, j * L + 1, L)
                If SkipBlankRecords AndAlso Trim(piece) = "" Then Continue For
                result.Add(piece)
            Next
        Next
        If result.Count = 0 Then Return Nothing
        Return result.ToArray
    End Function

#End Region

#Region " Report presets "

    Private Const PRESET_SECTION As String = "PRESETS"

    ''' <summary>
    ''' Stores a report form's parameters under its link node (master-file ID) in the user's
    ''' settings.
    ''' </summary>
    Friend Sub SaveUserPreset(ByVal theMasterFileID As String, ByVal theValues() As String)
        If theValues Is Nothing Then theValues = New String() {}
        _MyLargeStringSaver.SaveLargeStringSetting(PRESET_SECTION, Trim(theMasterFileID), Join(theValues, vbTab), "Report preset " & Trim(theMasterFileID))
    End Sub

    ''' <summary>
    ''' Returns the parameters saved for the link node, or Nothing when none were saved.
    ''' </summary>
    Friend Function GetUserPreset(ByVal theMasterFileID As String) As String()
        Dim theValue As String = _MyLargeStringSaver.RetrieveLargeStringSetting(PRESET_SECTION, Trim(theMasterFileID), Nothing)
        If theValue Is Nothing Then Return Nothing
        Return Split(theValue, vbTab)
    End Function

#End Region

#Region " Status and call logging "

    Friend STATUSLogging As Boolean
    Friend CallLogging As Boolean

    Friend Function STATUSLogPath() As String
        Return Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "HRCART_Status.log")
    End Function

    Friend Function CallLogPath() As String
        Return Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "HRCART_ServerCalls.log")
    End Function

    ''' <summary>
    ''' Adds one time-stamped line, naming the form that showed the message, to the status log.
    ''' </summary>
    Friend Sub AppendToSTATUSLog(ByVal message As String, ByVal formName As String)
        AppendToLog(STATUSLogPath(), formName & ": " & message)
        Try
            _mainForm.UpdateStatusLogMenu()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AppendToLog(ByVal logPath As String, ByVal line As String)
        Try
            File.AppendAllText(logPath, Format(Now, "MM/dd/yyyy HH:mm:ss") & " " & line & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ViewSTATUSLogInNotepad()
        ViewInNotepad(STATUSLogPath())
    End Sub

    Friend Sub ViewCallLogInNotepad()
        ViewInNotepad(CallLogPath())
    End Sub

    Private Sub ViewInNotepad(ByVal logPath As String)
        If Not File.Exists(logPath) Then
            MsgBox("The log " & logPath & " does not exist.", MsgBoxStyle.Information, TELTANORGlobal.ApplicationFriendlyName)
            Exit Sub
        End If
        Try
            Process.Start("notepad.exe", """" & logPath & """")
        Catch ex As Exception
            MsgBox("The log " & logPath & " could not be opened: " & ex.Message, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
        End Try
    End Sub

    Friend Sub DeleteSTATUSLog()
        Try
            If File.Exists(STATUSLogPath()) Then File.Delete(STATUSLogPath())
        Catch ex As Exception
        End Try
        _mainForm.UpdateStatusLogMenu()
    End Sub

    Friend Sub DeleteCallLog()
        Try
            If File.Exists(CallLogPath()) Then File.Delete(CallLogPath())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows a status message on a data form that has a DisplayStatus method.
    ''' </summary>
    Friend Sub SetFormDisplayStatus(ByVal theForm As IDataForm, ByVal message As String)
        If theForm Is Nothing Then Exit Sub
        Try
            CObj(theForm).DisplayStatus(message)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Districts "

    ''' <summary>
    ''' True when the user's CHGDIS security string has "Y" for the district; character n stands
    ''' for district n.
    ''' </summary>
    Friend Function IsDistrictAllowed(ByVal theDistrict As Object) As Boolean
        Dim allowed As String = Nothing
        If Not IsNumeric(theDistrict) Then Return False
        If Not _SecuritySettings.TryGetValue(CHGDIS, allowed) OrElse allowed Is Nothing Then Return False
        Dim n As Integer = CInt(theDistrict)
        If n < 1 OrElse n > allowed.Length Then Return False
        Return allowed.Chars(n - 1) = "Y"c
    End Function

    ''' <summary>
    ''' Fills a district combo with the districts the user may see, each shown and tagged by its
    ''' number. With IncludeAllDistricts a blank first entry stands for all districts; otherwise
    ''' the user's own district is selected.
    ''' </summary>
    Friend Sub LoadDistrictDropdown(ByVal theCombo As TELTANORComboBox, ByVal IncludeAllDistricts As Boolean)
        theCombo.Clear()
        If IncludeAllDistricts Then theCombo.AddItem(Space(2), Space(2))
        Dim keys As New List(Of String)(_DistrictsDictionary.Keys)
        keys.Sort()
        For Each key As String In keys
            If IsDistrictAllowed(key) Then theCombo.AddItem(key, key)
        Next
        If theCombo.ListCount = 0 Then Exit Sub
        theCombo.SelectedIndex = 0
        If Not IncludeAllDistricts Then
            For i As Integer = 0 To theCombo.ListCount - 1
                If CStr(theCombo.ListItemTag(i)) = TELTANORClass.UserDiNo Then theCombo.SelectedIndex = i
            Next
        End If
    End Sub

    Friend Function GetDistrictName(ByVal theDistrict As String) As String
        If theDistrict Is Nothing Then Return ""
        Dim theRecord As IMasterfileRetriever = Nothing
        If Not _DistrictsDictionary.TryGetValue(theDistrict, theRecord) Then
            If Not _DistrictsDictionary.TryGetValue(Trim(theDistrict).PadLeft(2, "0"c), theRecord) Then Return ""
        End If
        Return Trim(CType(theRecord, PERPAY.DISTRICT).Name)
    End Function

    ''' <summary>
    ''' The district part of a form caption: the user's district number and name.
    ''' </summary>
    Friend Function GetDistrictString() As String
        Return TELTANORClass.UserDiNo & " - " & GetDistrictName(TELTANORClass.UserDiNo)
    End Function

    Private Const STATE_NAMES As String = "AL=ALABAMA|AK=ALASKA|AZ=ARIZONA|AR=ARKANSAS|CA=CALIFORNIA|CO=COLORADO|CT=CONNECTICUT|" & _
        "DE=DELAWARE|DC=DISTRICT OF COLUMBIA|FL=FLORIDA|GA=GEORGIA|HI=HAWAII|ID=IDAHO|IL=ILLINOIS|IN=INDIANA|IA=IOWA|" & _
        "KS=KANSAS|KY=KENTUCKY|LA=LOUISIANA|ME=MAINE|MD=MARYLAND|MA=MASSACHUSETTS|MI=MICHIGAN|MN=MINNESOTA|" & _
        "MS=MISSISSIPPI|MO=MISSOURI|MT=MONTANA|NE=NEBRASKA|NV=NEVADA|NH=NEW HAMPSHIRE|NJ=NEW JERSEY|NM=NEW MEXICO|" & _
        "NY=NEW YORK|NC=NORTH CAROLINA|ND=NORTH DAKOTA|OH=OHIO|OK=OKLAHOMA|OR=OREGON|PA=PENNSYLVANIA|RI=RHODE ISLAND|" & _
        "SC=SOUTH CAROLINA|SD=SOUTH DAKOTA|TN=TENNESSEE|TX=TEXAS|UT=UTAH|VT=VERMONT|VA=VIRGINIA|WA=WASHINGTON|" & _
        "WV=WEST VIRGINIA|WI=WISCONSIN|WY=WYOMING"

    ''' <summary>
    ''' The name of the state whose two-letter code the retirement state info carries, or the code
    ''' itself when it is not a state code.
    ''' </summary>
    Friend Function GetStateTitle(ByVal theStateCode As Object) As String
        Dim code As String = UCase(Trim(CStr(theStateCode)))
        If code = "" Then Return ""
        For Each entry As String In Split(STATE_NAMES, "|")
            If entry.StartsWith(code & "=") Then Return entry.Substring(3)
        Next
        Return code
    End Function

    ''' <summary>
    ''' Capitalises the first letter of each word and lowers the rest: "NEW YORK" gives "New York".
    ''' </summary>
    Friend Function NameCaps(ByVal theName As Object) As String
        Return StrConv(CStr(theName), VbStrConv.ProperCase)
    End Function

#End Region

#Region " Formatting "

    ''' <summary>
    ''' "123456789" gives "123-45-6789". A value that is not nine characters is returned as it is.
    ''' </summary>
    Friend Function FormatSSN(ByVal theSSN As String) As String
        If theSSN Is Nothing OrElse theSSN.Length <> 9 Then Return theSSN
        Return theSSN.Substring(0, 3) & "-" & theSSN.Substring(3, 2) & "-" & theSSN.Substring(5, 4)
    End Function

    ''' <summary>
    ''' Right-aligns a number in a field of the given width with leading zeros: ZeroPad(7, 2) gives
    ''' "07".
    ''' </summary>
    Friend Function ZeroPad(ByVal theValue As Object, ByVal theWidth As Integer) As String
        Return Trim(CStr(theValue)).PadLeft(theWidth, "0"c)
    End Function

    ''' <summary>
    ''' A numeric year of fewer than four digits widened by the framework's CoreRoutines.getFullYear
    ''' ("24" gives "2024", "98" gives "1998", "7" gives "2007"); other values are returned as given.
    ''' </summary>
    Friend Function getFullYear(ByVal theYear As Object) As String
        Dim yy As String = Trim(CStr(theYear))
        If yy.Length >= 4 OrElse Not IsNumeric(yy) Then Return yy
        Return CoreRoutines.getFullYear(yy)
    End Function

    ''' <summary>
    ''' The numeric text of the box zero-filled to the box's length (the text is updated too); a
    ''' blank box gives that many spaces.
    ''' </summary>
    Friend Function FormatNumericTextBox(ByVal theTextBox As TELTANORTextBox) As String
        Dim value As String = Trim(theTextBox.Text)
        Dim width As Integer = theTextBox.MaxLength
        ' A box without a length of its own keeps the width of its text.
        If width >= Short.MaxValue Then width = value.Length
        If value = "" Then Return Space(width)
        theTextBox.Text = value.PadLeft(width, "0"c)
        Return theTextBox.Text
    End Function

    ''' <summary>
    ''' A number with the given decimals, zero-filled on the left to the given width; text that is
    ''' not a number is returned as it is.
    ''' </summary>
    Friend Function GetFormattedNumericValue(ByVal theValue As String, ByVal theDecimals As Integer, ByVal theWidth As Integer) As String
        If Not IsNumeric(theValue) Then Return theValue
        Dim theFormat As String = "0"
        If theDecimals > 0 Then theFormat &= "." & New String("0"c, theDecimals)
        Return Format(CDec(theValue), theFormat).PadLeft(theWidth, "0"c)
    End Function

    ''' <summary>
    ''' True for Nothing, blank or zero text, a date before 1900 (the empty dates: Date.MinValue and
    ''' the date pickers' 12/30/1899) or text that is not a date.
    ''' </summary>
    Friend Function isZeroDate(ByVal theDate As Object) As Boolean
        If theDate Is Nothing Then Return True
        If TypeOf theDate Is Date Then Return CDate(theDate).Year < 1900
        Dim s As String = Trim(CStr(theDate))
        If s = "" OrElse s.Trim("0"c) = "" Then Return True
        If s.Length = 8 AndAlso IsNumeric(s) Then Return isZeroDate(CoreRoutines.getDateFromCCYYMMDDString(s))
        If Not IsDate(s) Then Return True
        Return CDate(s).Year < 1900
    End Function

    ''' <summary>
    ''' "MM/DD/YYYY", or an empty string for an empty date.
    ''' </summary>
    Friend Function getMMDDYYYYDateFromDate(ByVal theDate As Object) As String
        If isZeroDate(theDate) Then Return ""
        If TypeOf theDate Is Date Then Return Format(CDate(theDate), "MM/dd/yyyy")
        Dim s As String = Trim(CStr(theDate))
        If s.Length = 8 AndAlso IsNumeric(s) Then Return Format(CoreRoutines.getDateFromCCYYMMDDString(s), "MM/dd/yyyy")
        Return Format(CDate(s), "MM/dd/yyyy")
    End Function

    ''' <summary>
    ''' The date as MM/DD/YYYY, followed by the 24-hour time (HH:MM) with IncludeTime; empty for an
    ''' empty date.
    ''' </summary>
    Friend Function FormatTELTANORDateString(ByVal theDate As Object, Optional ByVal IncludeTime As Boolean = False) As String
        If isZeroDate(theDate) Then Return ""
        Dim d As Date
        If TypeOf theDate Is Date Then
            d = CDate(theDate)
        ElseIf Trim(CStr(theDate)).Length = 8 AndAlso IsNumeric(Trim(CStr(theDate))) Then
            d = CoreRoutines.getDateFromCCYYMMDDString(Trim(CStr(theDate)))
        Else
            d = CDate(theDate)
        End If
        If IncludeTime Then Return Format(d, "MM/dd/yyyy HH:mm")
        Return Format(d, "MM/dd/yyyy")
    End Function

    ''' <summary>
    ''' An HP (MPE) clock value (one byte each for hours, minutes, seconds, tenths) as "h:mm" with
    ''' optional seconds and AM/PM; a zero time gives ZeroTimeText.
    ''' </summary>
    Friend Function HPTimeToStr(ByVal theHPTime As Object, Optional ByVal IncludeSeconds As Boolean = False, _
                                Optional ByVal IncludeAMPM As Boolean = False, Optional ByVal ZeroTimeText As String = "") As String
        If Not IsNumeric(theHPTime) OrElse CLng(theHPTime) = 0 Then Return ZeroTimeText
        Dim theFormat As String = CStr(IIf(IncludeAMPM, "h:mm", "HH:mm"))
        If IncludeSeconds Then theFormat &= ":ss"
        If IncludeAMPM Then theFormat &= " tt"
        Return CoreRoutines.HPTimetoStrMulti(CInt(theHPTime), theFormat)
    End Function

    ''' <summary>
    ''' The status-bar name of a data form mode.
    ''' </summary>
    Friend Function ModeString(ByVal theMode As DATA_FORM_MODE) As String
        Select Case theMode
            Case DATA_FORM_MODE.Add
                Return "Add"
            Case DATA_FORM_MODE.Edit
                Return "Change"
            Case DATA_FORM_MODE.View
                Return "Inquiry"
            Case DATA_FORM_MODE.SearchMode
                Return "Search"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The combo tag of a gender: "F", "M" or a space.
    ''' </summary>
    Friend Function GenderInfoToString(ByVal theGender As GENDERINFO) As String
        Select Case theGender
            Case GENDERINFO.FEMALE
                Return "F"
            Case GENDERINFO.MALE
                Return "M"
            Case Else
                Return Space(1)
        End Select
    End Function

    Friend Function StringToGenderInfo(ByVal theGender As String) As GENDERINFO
        Select Case UCase(Trim(theGender))
            Case "F"
                Return GENDERINFO.FEMALE
            Case "M"
                Return GENDERINFO.MALE
            Case Else
                Return GENDERINFO.UNKNOWN
        End Select
    End Function

    ''' <summary>
    ''' The first day of a fiscal year, which runs from July 1 to June 30 and is named by the year
    ''' it ends in.
    ''' </summary>
    Friend Function FiscalYearBegDate(ByVal theFY As String) As Date
        Return New Date(CInt(getFullYear(theFY)) - 1, 7, 1)
    End Function

    Friend Function FiscalYearEndDate(ByVal theFY As String) As Date
        Return New Date(CInt(getFullYear(theFY)), 6, 30)
    End Function

#End Region

#Region " Forms "

    ''' <summary>
    ''' Asks whether to close a window whose changes have not been saved; True closes it.
    ''' </summary>
    Friend Function ConfirmClose(ByVal theDescription As String) As Boolean
        Return MsgBox("Changes made in " & Trim(theDescription) & " have not been saved." & vbCrLf & _
                      "Close and discard the changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                      TELTANORGlobal.ApplicationFriendlyName) = MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' Lists a non-employee window in the main form's Non-Employee Windows menu, or takes it off
    ''' the menu with RemoveFromMenu.
    ''' </summary>
    Friend Sub WindowMenu_Add(ByVal theForm As Form, ByVal theText As String, Optional ByVal RemoveFromMenu As Boolean = False)
        Dim items As ToolStripItemCollection = _mainForm.mnuNonEmployeeWindows.DropDownItems
        For i As Integer = items.Count - 1 To 0 Step -1
            If items(i).Tag Is theForm Then items.RemoveAt(i)
        Next
        If RemoveFromMenu Then Exit Sub
        Dim item As New ToolStripMenuItem(theText)
        item.Tag = theForm
        items.Add(item)
    End Sub

    ''' <summary>
    ''' Gives a menu item, its toolbar button and its context-menu item the framework icon, and the
    ''' button the menu item's text as its tool tip.
    ''' </summary>
    Friend Sub SetupMenuAndButton(ByVal theMenuItem As ToolStripMenuItem, ByVal theButton As ToolStripButton, ByVal theIconName As String, _
                                  Optional ByVal theContextMenuItem As ToolStripMenuItem = Nothing)
        Dim theImage As Image = TELTANORGlobal.GetTELTANORIcon(theIconName).ToBitmap()
        If theMenuItem IsNot Nothing Then theMenuItem.Image = theImage
        If theContextMenuItem IsNot Nothing Then theContextMenuItem.Image = theImage
        If theButton IsNot Nothing Then
            theButton.Image = theImage
            If theMenuItem IsNot Nothing Then theButton.ToolTipText = Replace(theMenuItem.Text, "&", "")
        End If
    End Sub

    ''' <summary>
    ''' Every control on the form, its containers' controls included, in depth-first order.
    ''' </summary>
    Friend Function getAllControlsOnForm(ByVal theForm As Control) As ArrayList
        Dim result As New ArrayList
        AddControls(theForm, result)
        Return result
    End Function

    Private Sub AddControls(ByVal theParent As Control, ByVal theList As ArrayList)
        For Each c As Control In theParent.Controls
            theList.Add(c)
            AddControls(c, theList)
        Next
    End Sub

    Friend Sub ChangeDatePickerStyle(ByVal theForm As Form, ByVal theStyle As TELTANORDatePickerStyle)
        For Each c As Control In getAllControlsOnForm(theForm)
            If TypeOf c Is TELTANORDateTimePicker Then CType(c, TELTANORDateTimePicker).Style = theStyle
        Next
    End Sub

    ''' <summary>
    ''' "x,y,width,height" of a window of the size given in theLocSize, centred on the screen.
    ''' </summary>
    Friend Function CenterLocSize(ByVal theLocSize As String) As String
        Dim parts() As String = Split(theLocSize, ",")
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim w As Integer = CInt(parts(2)), h As Integer = CInt(parts(3))
        Return Math.Max(area.Left, area.Left + (area.Width - w) \ 2).ToString & "," & _
               Math.Max(area.Top, area.Top + (area.Height - h) \ 2).ToString & "," & w.ToString & "," & h.ToString
    End Function

    ''' <summary>
    ''' Reads a window's "x,y,width,height" setting, or the default when none is stored.
    ''' </summary>
    Friend Sub ApplySettingFormLocSize(ByRef theSetting As String, ByVal theKey As String, ByVal theDefault As String)
        theSetting = QSSXDSProxy.SettingValue("GENERAL", theKey, theDefault)
    End Sub

    ''' <summary>
    ''' Reads a grid's comma-separated column widths setting.
    ''' </summary>
    Friend Sub ApplySettingFormColumnWidths(ByRef theSetting As String, ByVal theKey As String)
        theSetting = QSSXDSProxy.SettingValue("GENERAL", theKey, "")
    End Sub

    Friend Function SaveSettingFormLocSize(ByVal theSetting As String, ByVal theKey As String) As Integer
        Return QSSXDSProxy.AddSettingsUpdate("GENERAL", theKey, theSetting, theKey, False)
    End Function

    Friend Function SaveSettingFormColumnWidths(ByVal theSetting As String, ByVal theKey As String) As Integer
        Return QSSXDSProxy.AddSettingsUpdate("GENERAL", theKey, theSetting, theKey, False)
    End Function

    ''' <summary>
    ''' Places and sizes the form from an "x,y,width,height" setting (only sizes it with SizeOnly).
    ''' </summary>
    Friend Sub SetupFormLocSize(ByVal theForm As Form, ByVal theLocSize As String, ByVal SizeOnly As Boolean)
        Dim parts() As String = Split(theLocSize, ",")
        theForm.Size = New Size(CInt(parts(2)), CInt(parts(3)))
        If SizeOnly Then Exit Sub
        theForm.StartPosition = FormStartPosition.Manual
        theForm.Location = New Point(CInt(parts(0)), CInt(parts(1)))
    End Sub

    Friend Sub SaveFormLocSize(ByVal theForm As Form, ByRef theLocSize As String)
        theLocSize = theForm.Left.ToString & "," & theForm.Top.ToString & "," & theForm.Width.ToString & "," & theForm.Height.ToString
    End Sub

    ''' <summary>
    ''' Places the form and sets the grid's column widths from their settings; a second grid and
    ''' its widths may be given.
    ''' </summary>
    Friend Sub SetupColumnsLocSize(ByVal theForm As Form, ByVal theGrid As DataGridView, ByRef theColWidths As String, ByRef theLocSize As String, _
                                   Optional ByVal theGrid2 As DataGridView = Nothing, Optional ByRef theColWidths2 As String = Nothing)
        Try
            SetupFormLocSize(theForm, theLocSize, False)
        Catch ex As Exception
        End Try
        SetColumnWidths(theGrid, theColWidths)
        SetColumnWidths(theGrid2, theColWidths2)
    End Sub

    Friend Sub SaveColumnWidthsLocSize(ByVal theForm As Form, ByVal theGrid As DataGridView, ByRef theColWidths As String, ByRef theLocSize As String, _
                                       Optional ByVal theGrid2 As DataGridView = Nothing, Optional ByRef theColWidths2 As String = Nothing)
        SaveFormLocSize(theForm, theLocSize)
        theColWidths = GetColumnWidths(theGrid)
        If theGrid2 IsNot Nothing Then theColWidths2 = GetColumnWidths(theGrid2)
    End Sub

    Private Sub SetColumnWidths(ByVal theGrid As DataGridView, ByVal theColWidths As String)
        If theGrid Is Nothing OrElse String.IsNullOrEmpty(theColWidths) Then Exit Sub
        Dim widths() As String = Split(theColWidths, ",")
        For i As Integer = 0 To Math.Min(widths.Length, theGrid.Columns.Count) - 1
            If IsNumeric(widths(i)) AndAlso CInt(widths(i)) > 0 Then theGrid.Columns(i).Width = CInt(widths(i))
        Next
    End Sub

    Private Function GetColumnWidths(ByVal theGrid As DataGridView) As String
        Dim widths As New List(Of String)
        For Each col As DataGridViewColumn In theGrid.Columns
            widths.Add(col.Width.ToString)
        Next
        Return Join(widths.ToArray, ",")
    End Function

    ''' <summary>
    ''' Centres the grid's column headers and lets them wrap; the columns are not sortable.
    ''' </summary>
    Friend Sub SetupGridColumnHeaders(ByVal theGrid As DataGridView)
        theGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        theGrid.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
        For Each col As DataGridViewColumn In theGrid.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Compares two grid cells holding dates; an empty cell sorts before any date.
    ''' </summary>
    Friend Function GridSortDates(ByVal theValue1 As Object, ByVal theValue2 As Object) As Integer
        Dim d1 As Date = Date.MinValue, d2 As Date = Date.MinValue
        If theValue1 IsNot Nothing AndAlso IsDate(theValue1) Then d1 = CDate(theValue1)
        If theValue2 IsNot Nothing AndAlso IsDate(theValue2) Then d2 = CDate(theValue2)
        Return Date.Compare(d1, d2)
    End Function

#End Region

#Region " Combo boxes "

    Friend Sub SelectItemByString(ByVal theCombo As TELTANORComboBox, ByVal theString As Object, ByVal AllowPartialMatch As Boolean, _
                                  ByVal IgnoreCase As Boolean, ByVal StartIndex As Integer)
        theCombo.SelectItemByString(CStr(theString), AllowPartialMatch, IgnoreCase, StartIndex)
    End Sub

    Friend Function GetSelectedListItemTag(ByVal theCombo As TELTANORComboBox) As Object
        If theCombo.SelectedIndex < 0 Then Return Nothing
        Return theCombo.ListItemTag(theCombo.SelectedIndex)
    End Function

    ''' <summary>
    ''' Widens the drop-down list to its longest item (plus the scroll bar with AllowForScrollBar).
    ''' </summary>
    Friend Sub SetDroppedWidth(ByVal theCombo As ComboBox, ByVal AllowForScrollBar As Boolean)
        Dim widest As Integer = theCombo.Width
        For Each item As Object In theCombo.Items
            widest = Math.Max(widest, TextRenderer.MeasureText(theCombo.GetItemText(item), theCombo.Font).Width)
        Next
        If AllowForScrollBar Then widest += SystemInformation.VerticalScrollBarWidth
        theCombo.DropDownWidth = widest
    End Sub

    ''' <summary>
    ''' Sets the account control to the district's account structure: one field per account field
    ''' the district uses.
    ''' </summary>
    Friend Sub SetUpAccountClass(ByVal theAccount As QSSSystem.GUI.Controls.QSSAccountClass, ByVal theDistrict As GLDSYS.DISTRICT)
        Dim count As Integer = 0
        If theDistrict.AcFieldId IsNot Nothing Then
            For Each id As String In theDistrict.AcFieldId
                If Trim(id) <> "" Then count += 1
            Next
        End If
        theAccount.FldCount = count
    End Sub

#End Region

End Module
