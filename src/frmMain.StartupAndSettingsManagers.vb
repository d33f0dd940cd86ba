Imports TELNEZA.modGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORMiddleMan
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_TYPE
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports System.Text
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator


    'Handle Application Settings:


    Private Sub LoadMe()
        ' Display Wait form with appropriate message.
        Me.DisplayStatus(Nothing)
        frmWait.WaitMessage = "Loading main window. Please wait.."
        ' Make Sure Form is on top of all windows

        frmWait.Show(Me)


        Try
            If Not frmWait.Visible Then
                frmWait.Show(Me)
            End If
        Catch ex As Exception
        End Try
        Windows.Forms.Application.DoEvents()


        _IsSearching = True
        _LinkNodes = LinkNode.RetrieveAll(_MySocketProxy)

        _EmployeeList = Employee.GetEmployeeList(_MySocketProxy, UserDiNo, UserName)

        _IsSearching = False

        tsmSelectHighlighted.Enabled = False
        tsbSelect.Enabled = False
      
        Me.grdResults.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        Me.SetupMenuIcons()
        Me.SetupToolbar()
        Me.SetUpOtherIcons()
        Me.setUpStatusStrips()
        ClearDisplay()
        LoadDistrictDropdown(cboDistricts, False)
        Me.PreCheckTermFlag()
        Me.RegisterEventDelegates()
        If _myAppSettingsMgr Is Nothing Then
            LoadApplicationSettingsManager()
        End If
        If _myRecentlyViewedEmployeesMgr Is Nothing Then
            LoadRecentlyViewedEmployeesManager()
        End If

        EnforceGlobalSecurity()
        _GETEMXByte11 = Mid$(_SecuritySettings("GETEMX"), 11, 1)
        SetupTree(_LinkNodes, False)
        TagNodes()
        Me.MyFavoritesManager = FavoritesManager.Deserialize()
        If Me.MyFavoritesManager Is Nothing Then
            Me.MyFavoritesManager = New FavoritesManager()
        End If
        With Me.MyFavoritesManager
            tsmEnableFavourites.Checked = .FavoritesEnabled
            .ShowHideFavorites(.FavoritesEnabled)
        End With


        LoadSettings()
        SettingsExpandedNodes = GetExpandedNodesString()

        If _myAppSettingsMgr.CurrSettings Is Nothing Then
            _myAppSettingsMgr.CurrSettings = New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
        End If

        _myAppSettingsMgr.CurrSettings.Save()
        If _myAppSettingsMgr.LastSettings Is Nothing Then
            _myAppSettingsMgr.LastSettings = New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
            _myAppSettingsMgr.LastSettings = DirectCast(_myAppSettingsMgr.CurrSettings.Clone(), ApplicationSettings)
            _myAppSettingsMgr.LastSettings.Save()
        End If

        CloseProgress()
        Try
            frmWait.Close()
        Catch ex As Exception
        End Try


        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub EnforceGlobalSecurity()
        If _LinkNodes Is Nothing Then
            Return
        End If
        Dim G As String
        Dim T As String
        Dim I As Integer
        Dim NumNodes As Integer
        Dim DictNodes As Dictionary(Of String, LinkNode)
        Dim LN As LinkNode

        Dim Temp As String
        Dim masterfilenumber As String
        Dim blnEnabled As Boolean


        G = Trim$(__GlobalSecurityFlag)
        If String.IsNullOrEmpty(G) Then
            G = "R"
        End If
        NumNodes = _LinkNodes.Length
        blnEnabled = True
        Temp = ""
        T = ""


        'First prepare the security file:
        QSSXDSProxy.SecurityRequestForModule("QPERSONNEL", "HRCART")

        DictNodes = New Dictionary(Of String, LinkNode)
        For Each ln In _LinkNodes
            masterfilenumber = Trim(ln.MasterFileID)
            If masterfilenumber <> "" Then
                If Not DictNodes.ContainsKey(ln.MasterFileID) Then
                    DictNodes.Add(ln.MasterFileID, ln)
                End If
            End If

            I += 1
            T = Trim(ln.ModuleOrTaskFlag)
            If T <> "" Then
                Temp = "Getting Module Security via XDS for " & Trim(ln.ModuleOrTaskName)
            End If
            If blnEnabled Then
                setlinknodesecflag(ln)
            Else
                ln.SecurityFlag = "W"
            End If

            If ln.SecurityFlag Is Nothing Then
            ElseIf ln.SecurityFlag = "W" Then
                If G Is Nothing Then
                ElseIf G <> "W" Then
                    ln.SecurityFlag = "R"
                End If
            End If
        Next ln
        Temp = "Finished Module Security via XDS"
    End Sub

    Private Sub SetLinkNodeSecFlag(ByRef LN As LinkNode)
        Dim SecCode As String
        Dim EnabledFlag As String
        Dim AccessFlag As String
        Dim Temp As String

        SecCode = Trim(LN.ModuleOrTaskFlag)

        If SecCode = "" Then
            Exit Sub
        End If

        Temp = Trim(LN.ModuleOrTaskName)
        AccessFlag = ""
        EnabledFlag = ""

        If SecCode = "M" Then
            EnabledFlag = QSSXDSProxy.SecurityRetrieveEnabledFlag("QPERSONNEL", Temp, "", True)
            AccessFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", Temp, "", True)
        ElseIf SecCode = "T" Then
            EnabledFlag = QSSXDSProxy.SecurityRetrieveEnabledFlag("QPERSONNEL", "HRCART", Temp, False)
            AccessFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", "HRCART", Temp, False)
        End If

        With LN
            .Enabled = EnabledFlag = "Y"
            .Writable = AccessFlag = "W"
        End With

        If EnabledFlag = "Y" Then

            Select Case AccessFlag
                Case "R"
                    LN.SecurityFlag = "R"
                Case "W"
                    LN.SecurityFlag = "W"
                Case Else
                    LN.SecurityFlag = "X"
            End Select
        Else
            LN.SecurityFlag = "X"
        End If
    End Sub

#Region "Application Settings Manager Implementation"
    Private Sub UpdateRecentlyViewedEmployeesManager()

        If _myRecentlyViewedEmployeesMgr Is Nothing Then
            _myRecentlyViewedEmployeesMgr = New RecentlyViewedEmployeesManager()
        End If

        'Display Number of Recently Viewed Defined in Settings.
        _myRecentlyViewedEmployeesMgr.SubQueueSize = SettingsNumberOfRecentlyViewedEmployees

        'Remove items from subqueue according to the security:
        Dim subqueue As Dictionary(Of String, Employee) = _myRecentlyViewedEmployeesMgr.GetSubQueueAsDictionary

        Dim isRemovalNeeded As Boolean
        Do
            isRemovalNeeded = False
            For Each pair As KeyValuePair(Of String, Employee) In subqueue
                Dim e As Employee = pair.Value
                If Not IsDistrictAllowed(e.District) Then
                    subqueue.Remove(pair.Key)
                    isRemovalNeeded = True
                    Exit For
                End If
            Next
        Loop While isRemovalNeeded

        'Prevent the ComboBox selection event from firing when modifying the ComboBox.
        _ignoreRecentlyViewedEmployeeComboSelection = True
        cmbRecentlyViewed1.Clear()
        cmbRecentlyViewed1.AddItem("", "")

        'add last selection:
        For Each kvp As KeyValuePair(Of String, Employee) In subqueue
            cmbRecentlyViewed1.AddItem(getListName(kvp.Value), kvp.Value)
        Next

        If _EmployeeList Is Nothing Then
        Else
            cmbRecentlyViewed1.AddItem(New String("-"c, 60), "")
            For Each Temp As Employee.EMPLOYEE_LIST In _EmployeeList
                If Not String.IsNullOrEmpty(Trim(Temp.Description)) Then
                    cmbRecentlyViewed1.AddItem(Temp.Description, Temp)
                End If
            Next
        End If

        'If ComboBox selection is invoked by grid double click, remove worry of current employee and just show last recently viewed:
        If _invokedByGridDoubleClick Then
            _ignoreRecentlyViewedEmployeeComboSelection = False
        End If

        'Selection:
        If cmbRecentlyViewed1.ListCount > 1 Then
            If _Employees IsNot Nothing Then
                If cmbRecentlyViewed1.SelectedIndex <> 1 Then
                    cmbRecentlyViewed1.SelectedIndex = 1
                End If
            ElseIf SelectedEmployee.SSN IsNot Nothing Then
                If cmbRecentlyViewed1.SelectedIndex <> 1 Then
                    cmbRecentlyViewed1.SelectedIndex = 1
                End If
            Else
                cmbRecentlyViewed1.SelectedIndex = 0
            End If
        Else
            cmbRecentlyViewed1.SelectedIndex = 0
        End If
        _ignoreRecentlyViewedEmployeeComboSelection = False

    End Sub

    Private Sub UpdateApplicationSettingsManager()
        If _myAppSettingsMgr Is Nothing Then
            _myAppSettingsMgr = New ApplicationSettingsManager()
        End If

        Dim subCategoryMenuItem As ToolStripMenuItem = Nothing
        Dim currSetting As ApplicationSettings = Nothing
        Dim category As ApplicationSettings.ApplicationSettingsCategory = ApplicationSettings.ApplicationSettingsCategory.GlobalSettings

        With Me
            For Each keyValPair As KeyValuePair(Of String, ApplicationSettings) In _myAppSettingsMgr.SettingsDictionary
                currSetting = keyValPair.Value
            Next
        End With

       
    End Sub

    Private Sub LoadLastSavedSettings()
        If _myAppSettingsMgr.LastSettings IsNot Nothing Then
            _myAppSettingsMgr.LoadSettings(_myAppSettingsMgr.LastSettings)
        End If
    End Sub


    ''' <summary>
    ''' 1. Get From Database
    ''' 2. Store in a Temp file on Disk
    ''' 3. Copy content to Memory.
    ''' </summary>
    ''' <remarks>NOTE: TEMP STORAGE ON DISK IN NOT ENCRYPTED AS PER NEW DATABASE POLICY.
    ''' THIS APPLICATION SETTINGS MANAGER USE TELTANOR NET DATABASE SERIALIZED OBJECT SAVER
    ''' AND PUTS THE SERIALIZED OBJECT TEMPORARILY ON THE DISK BEFORE DOING MEMORY
    ''' DESERIALIZATION.</remarks>
    Private Sub LoadApplicationSettingsManager()
        'Step 1:
        ' Get Application Settings Manager Serialized Object from Database.
        Dim k As String = "$GLOBALHRCART@" & UserName.Trim
        Dim serializationString As String
        _mySLO = New SerializedObjectSaver(_MySocketProxy)
        _mySLO.__id = "LoadApplicationSettingsManager_mySLO.ALLSETTINGS"
        serializationString = _mySLO.RetrieveSerializedObject(k, "ALLSETTINGS", SettingsAppSettingsManagerSavedBytesCountU)
        If String.IsNullOrEmpty(serializationString) Then
            'Create empty Subqueue upon failure.
            UpdateApplicationSettingsManager()
            Return
        End If

        'Step 2:
        'Put the Application Settings Manager Serialized Temp File on Disk:
        Dim fs As FileStream
        Try
            fs = New FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerU.asm", FileMode.Create)
        Catch ex1 As Exception
            UpdateApplicationSettingsManager()
            Return
        End Try

        Dim byteData() As Byte = Nothing
        Try
            byteData = System.Text.Encoding.Default.GetBytes(serializationString)
        Catch ex As Exception
        End Try

        Try
            fs.Write(byteData, 0, byteData.Length)
        Catch ex3 As Exception
        Finally
            fs.Close()
        End Try

        ' Get Application Settings Manager Serialized Object from Database For District Settings.
        k = "$GLOBALHRCARTDI" & UserDiNo
        serializationString = _mySLO.RetrieveSerializedObject(k, "ALLSETTINGS", SettingsAppSettingsManagerSavedBytesCountD)

        'Step 2:
        'Put the Application Settings Manager Serialized Temp File on Disk:
        Try
            fs = New FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerD.asm", FileMode.Create)
        Catch ex1 As Exception
            UpdateApplicationSettingsManager()
            Return
        End Try

        Try
            byteData = System.Text.Encoding.Default.GetBytes(serializationString)
        Catch ex As Exception
            byteData = New Byte() {}
        End Try

        Try
            fs.Write(byteData, 0, byteData.Length)
        Catch ex3 As Exception
        End Try

        Try
            fs.Close()
        Catch
        End Try

        ' Get Application Settings Manager Serialized Object from Database For Global Settings.
        k = "$GLOBALHRCART$"
        serializationString = _mySLO.RetrieveSerializedObject(k, "ALLSETTINGS", SettingsAppSettingsManagerSavedBytesCountG)

        'Step 2:
        'Put the Application Settings Manager Serialized Temp File on Disk:
        Try
            fs = New FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerG.asm", FileMode.Create)
        Catch ex1 As Exception
            UpdateApplicationSettingsManager()
            Return
        End Try

        Try
            byteData = System.Text.Encoding.Default.GetBytes(serializationString)
        Catch ex As Exception
            byteData = New Byte() {}
        End Try

        Try
            fs.Write(byteData, 0, byteData.Length)
        Catch ex3 As Exception
        End Try

        Try
            fs.Close()
        Catch
        End Try

        'Step 3:
        'Read the Application Settings From Disk:
        _myAppSettingsMgr = ApplicationSettingsManager.Deserialize()

        UpdateApplicationSettingsManager()
    End Sub

    ''' <summary>
    ''' 1. Get From Database
    ''' 2. Store in a Temp file on Disk
    ''' 3. Copy content to Memory.
    ''' </summary>
    ''' <remarks>NOTE: TEMP STORAGE ON DISK IN NOT ENCRYPTED AS PER NEW DATABASE POLICY.
    ''' THIS APPLICATION SETTINGS MANAGER USE TELTANOR NET DATABASE SERIALIZED OBJECT SAVER
    ''' AND PUTS THE SERIALIZED OBJECT TEMPORARILY ON THE DISK BEFORE DOING MEMORY
    ''' DESERIALIZATION.</remarks>
    Private Sub LoadRecentlyViewedEmployeesManager()
        Try
            _LoadingRecentlyViewedEmployeesManager = True

            'Step 1: Get Recently Viewed Employees Manager Serialized Object from Database.
            _mySLO = New SerializedObjectSaver(_MySocketProxy)

            Dim serializationString As String = _mySLO.RetrieveSerializedObject("RECENTLYVIEWED", SettingsRecentlyViewedEmployeesManagerSavedBytesCount)

            If String.IsNullOrEmpty(serializationString) Then
                'Create empty Subqueue upon failue.
                UpdateRecentlyViewedEmployeesManager()
                Return
            End If

            Dim tempFile As String = RecentlyViewedEmployeesManager.SerializationFolder & "RecentlyViewedEmployeesManager.rve"

            'Step 2: Put the Recently Viewed Employees Manager Serialized Temp File on Disk:
            Dim fs As FileStream
            Try
                fs = New FileStream(tempFile, FileMode.Create)
            Catch ex1 As Exception
                Return
            End Try

            Dim byteData() As Byte = Array.ConvertAll(serializationString.ToCharArray(), Function(c) CByte(Asc(c)))
            Try
                fs.Write(byteData, 0, byteData.Length)
            Catch ex3 As Exception
            Finally
                fs.Close()
                Try
                    File.Decrypt(tempFile)
                Catch ex As Exception
                End Try
            End Try

            'Step 3:
            'Read the Recently Viewed File:
            _myRecentlyViewedEmployeesMgr = RecentlyViewedEmployeesManager.Deserialize()

            Try
                File.Delete(tempFile)
            Catch ex As Exception
            End Try

            If _myRecentlyViewedEmployeesMgr Is Nothing Then
                UpdateRecentlyViewedEmployeesManager()
                Return
            End If

            UpdateRecentlyViewedEmployeesManager()
        Catch
        Finally
            _LoadingRecentlyViewedEmployeesManager = False
        End Try
    End Sub


    Private Sub HandleSaveSettingsMenu(ByVal sender As Object, ByVal e As EventArgs)
        Dim mtoolItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If mtoolItem Is Nothing Then
            Return
        End If

        If mtoolItem.Tag Is Nothing Then
            Return
        End If

        'Save Hot Keys.
        SettingsMainFormTreeHotKeys = GenerateHotKeySaveString()

        SettingsHatchColors = GetHatchColorsString(_HatchColors)
        SettingsHatchForeColors = GetHatchForeColorsString(_HatchForeColors)

        SettingsHatch16Colors = GetHatch16ColorsString(_Hatch16Colors)
        SettingsHatch16ForeColors = GetHatchForeColorsString(_Hatch16ForeColors)

        SettingsEmployeeColorMode = GetEmpColorModeString()

        'Save Control Location:
        SaveFormLocSize(Me, SettingsMainFormLocSize)
        SettingsMainFormTreeWidth = SplitContainer1.SplitterDistance.ToString
        SettingsMainFormGridColNameWidth = grdResults.Columns(0).Width.ToString
        SettingsMainFormGridColIDWidth = grdResults.Columns(4).Width.ToString
        SettingsMainFormGridColGWidth = grdResults.Columns(5).Width.ToString
        SettingsMainFormGridColTYWidth = grdResults.Columns(6).Width.ToString
        SettingsMainFormGridColSiteWidth = grdResults.Columns(7).Width.ToString
        SettingsMainFormGridColBUWidth = grdResults.Columns(8).Width.ToString
        SettingsMainFormGridColRCWidth = grdResults.Columns(9).Width.ToString
        SettingsMainFormGridColLGWidth = grdResults.Columns(10).Width.ToString
        SettingsMainFormGridColTerminatedWidth = grdResults.Columns(11).Width.ToString
        SettingsMainFormGridColWorkPhoneWidth = grdResults.Columns(12).Width.ToString

        If mtoolItem.Tag.GetType() Is GetType(ApplicationSettings.ApplicationSettingsCategory) Then
            ' The Save Setting Tool Item is either PersonalSettings or Save Settings Item:
            Dim k As ApplicationSettings.ApplicationSettingsCategory = DirectCast(mtoolItem.Tag, ApplicationSettings.ApplicationSettingsCategory)
            Dim roleName As String = InputBox("Please enter the role name for this setting:", "New Settings role", "")

            If String.IsNullOrEmpty(roleName) Then
                Return
            End If

            SettingsExpandedNodes = GetExpandedNodesString()
            Dim currSetting As ApplicationSettings = _myAppSettingsMgr.SaveCurrentAs(k, roleName)
            _myAppSettingsMgr.CurrSettings = currSetting
            UpdateApplicationSettingsManager()
            _HasAppSettingsManagerChanged = True
        ElseIf mtoolItem.Tag.GetType() Is GetType(ApplicationSettings) Then
            ' The Save Setting Tool Item is either GlobalSettings or RoleSettings under Save Settings Item:
            SettingsExpandedNodes = GetExpandedNodesString()
            Dim mySetting As ApplicationSettings = DirectCast(mtoolItem.Tag, ApplicationSettings)

            Dim currSetting As ApplicationSettings = _myAppSettingsMgr.SaveCurrentAs(mySetting.Category, mySetting.SubCategory)

            _myAppSettingsMgr.CurrSettings = currSetting
            UpdateApplicationSettingsManager()
            _HasAppSettingsManagerChanged = True
        End If
    End Sub

    Private Function ByteArrayToString(byteArray() As Byte) As String
        Try
            Dim byteArraySize As Integer = byteArray.Length

            If byteArray Is Nothing Then
                Return New String(Space(1), byteArraySize)
            End If

            Dim stringBuilder As StringBuilder = New StringBuilder()

            For Each b As Byte In byteArray
                stringBuilder.Append(Chr(b))
            Next

            Return stringBuilder.ToString
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function StringToByteArray(str As String) As Byte()
        Dim encoding As ASCIIEncoding = New ASCIIEncoding()
        Return encoding.GetBytes(str)
    End Function

    ''' <summary>
    ''' 1. Get Serialized Object from Memory in Form of Byte Array.
    ''' 2. Write down Serailized Object Temporarily on Disk.
    ''' 3. Save Serailized Object to Database.
    ''' </summary>
    ''' <remarks>NOTE: TEMP STORAGE ON DISK IN NOT ENCRYPTED AS PER NEW DATABASE POLICY.</remarks>
    Private Sub SaveAppSettingsManager()
        ' 1. Save Application Settings Manager Object to Disk.
        ApplicationSettingsManager.Serialize(_myAppSettingsMgr)
        Dim savedBytes() As Byte
        ' 2. Read Application Settings Manager Object from Disk.
        Dim strm As SerializedObjectSaver = New SerializedObjectSaver(_MySocketProxy)
        strm.__id = "SaveAppSettingsManager_SOBS"
        Dim serializationString As String = Nothing
        Dim filename As String = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerG.asm"

        Dim fs As FileStream
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Return
        End Try

        savedBytes = New Byte((fs.Length - 1)) {}
        fs.Read(savedBytes, 0, fs.Length)
        _SaveBytesG = savedBytes
        serializationString = ByteArrayToString(savedBytes)
        Try
            fs.Close()
        Catch
        End Try


        strm.SaveSerializedObject("$GLOBALHRCART$", "ALLSETTINGS", serializationString)
        serializationString = Nothing

        filename = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerD.asm"

        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Return
        End Try

        savedBytes = New Byte((fs.Length - 1)) {}
        fs.Read(savedBytes, 0, fs.Length)
        _SaveBytesD = savedBytes
        serializationString = ByteArrayToString(savedBytes)
        Try
            fs.Close()
        Catch
        End Try

        strm.SaveSerializedObject("$GLOBALHRCARTDI" & UserDiNo, "ALLSETTINGS", serializationString)

        serializationString = Nothing


        filename = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerU.asm"

        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Return
        End Try

        savedBytes = New Byte((fs.Length - 1)) {}
        fs.Read(savedBytes, 0, fs.Length)
        _SaveBytesU = savedBytes
        serializationString = ByteArrayToString(savedBytes)
        Try
            fs.Close()
        Catch
        End Try

        strm.SaveSerializedObject("$GLOBALHRCART@" & UserName.Trim, "ALLSETTINGS", serializationString)
    End Sub

    ''' <summary>
    ''' 1. Get Serialized Object from Memory in Form of Byte Array.
    ''' 2. Write down Serailized Object Temporarily on Disk.
    ''' 3. Save Serailized Object to Database.
    ''' 4. Delete Temporary file from Disk.
    ''' </summary>
    ''' <remarks>NOTE: TEMP STORAGE ON DISK IN NOT ENCRYPTED AS PER NEW DATABASE POLICY.</remarks>
    Private Sub SaveRecentlyViewedEmployeesManager()
        Dim savedBytes() As Byte

        'Remove Update Event Handler to Save Serialization Faster.
        Try
            RemoveHandler _myRecentlyViewedEmployeesMgr.StackUpdated, AddressOf _myRecentlyViewedEmployeesMgr_StackUpdated
        Catch
        End Try

        ' 1. Save Recently Viewed Employees Manager Object to Disk.
        RecentlyViewedEmployeesManager.Serialize(_myRecentlyViewedEmployeesMgr)

        ' 2. Read Recently Viewed Employees Manager Object from Disk.
        Dim serializationString As String = Nothing
        Dim filename As String = RecentlyViewedEmployeesManager.SerializationFolder & "RecentlyViewedEmployeesManager.rve"

        Dim fs As FileStream
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Return
        End Try

        savedBytes = New Byte((fs.Length - 1)) {}
        fs.Read(savedBytes, 0, fs.Length)
        _SaveBytes = savedBytes
        serializationString = ByteArrayToString(savedBytes)
        Try
            fs.Close()
            File.Delete(filename)
        Catch
        End Try

        Dim strm As SerializedObjectSaver = _
        New SerializedObjectSaver(_MySocketProxy)

        strm.SaveSerializedObject("RECENTLYVIEWED", serializationString)
    End Sub
#End Region


    Private Sub setUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Detailed, TELTANOREnumerations.DATA_FORM_MODE.None)
        'Enables Progressbar in the form.

        tspProgress = _SSManager.ProgressbarPanel
    End Sub


End Class
