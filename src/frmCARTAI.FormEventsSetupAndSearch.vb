' Loads one employee's retirement master and appointment records from the server into this form
' and handles its lifecycle, required-field highlighting, access mode and progress display. Load
' builds the status strips, icons and gender list, then sets Mode and CurrentEmployee. Setting
' CurrentEmployee calls DisplayData, which runs GetRetMaster, LoadEmpFields and Search in that
' order. GetRetMaster must run first because LoadEmpFields reads the _RetMasters array it fills.
' GetRetMaster waits for its server reply by pumping messages until RetMasterDataRcvd clears the
' shared _IsSearching and _IsProcessing flags. _IsDirty is cleared after each search and is
' checked again on close.
Imports System.Linq.Enumerable
Imports System.Text
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.Databases.RETSYS
Imports TELNEZA.GlobalServerCalls

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

#Region "_Fields"
#End Region

#Region "_Event Handlers"
    ''' <summary>
    ''' The stored location is saved only in the Normal window state, so a minimized or maximized
    ''' window does not overwrite the saved bounds. The close is cancelled only when there are
    ''' unsaved changes and the user declines ConfirmClose.
    ''' </summary>
    Private Sub frmCARTAI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The progress timer is paused while the confirmation may be showing, and its previous
        ' state is put back if the close is cancelled.
        Dim timerWasOn As Boolean = tmrCloseProgress.Enabled
        tmrCloseProgress.Enabled = False

        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
        SaveColumnWidths()
        If _IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Description()) Then
                e.Cancel = True
                tmrCloseProgress.Enabled = timerWasOn
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mode is assigned before CurrentEmployee because the CurrentEmployee setter builds _MyID from
    ''' Mode and at once starts the full data load through DisplayData.
    ''' </summary>
    Private Sub frmCARTAI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()
        SetupIcons()
        SetupGender()
        GetRequiredFields()
        GetSettings()
        ' The setter turns the mode into view without write access.
        Mode = DATA_FORM_MODE.Change
        CurrentEmployee = _mainForm.SelectedEmployee
    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint from Description and the district string.
    ''' </summary>
    Private Sub frmCARTAI_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
            'do not stop for an error, ever
        End Try
    End Sub


    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
    End Sub

    ''' <summary>
    ''' Move can fire before the form is created or shown, so saving waits until the form is both
    ''' visible and created.
    ''' </summary>
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Me.WindowState = FormWindowState.Normal Then
            If Not Me.Visible OrElse Not Me.Created Then Exit Sub
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
    End Sub

    Private Sub frmCARTAI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

#End Region

#Region "Required Fields"
    ''' <summary>
    ''' Because this method is Shared and writes _PinkON, that flag is shared by every instance of
    ''' the form.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub


    'Required Fields
    Friend Sub GetRequiredFields()

        ' Only the form's direct Controls are scanned, not controls nested in containers. A
        ' control qualifies when it is visible, is not a TELTANORLabel, and has a String Tag that
        ' trims to "R". For example, a Tag of " R " qualifies. The array grows by one slot per
        ' match and stays Nothing when nothing matches.
        Const tag As String = "R"

        Dim ctl As Control
        Dim requiredFieldsArray() As Control = Nothing
        Dim fieldIndex As Integer = 0
        Dim tagString As String

        For Each ctl In Me.Controls
            If ctl.Tag IsNot Nothing Then
                If ctl.GetType Is GetType(TELTANORLabel) Then Continue For
                If ctl.Visible = False Then Continue For
                If ctl.Tag.GetType IsNot GetType(String) Then Continue For
                tagString = CStr(ctl.Tag)
                If Trim(tagString) = tag Then
                    ReDim Preserve requiredFieldsArray(fieldIndex)
                    requiredFieldsArray(fieldIndex) = ctl
                    fieldIndex += 1
                End If
            End If
        Next
        ' The highlighter receives the collected controls, and the auto-highlight setting then
        ' decides whether they are shown highlighted or plain.
        RequiredFieldsHighlighter.RegisterForm(Me, requiredFieldsArray)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub
#End Region

#Region "Settings"
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property


    ''' <summary>
    ''' This is Shared, so one count is kept across all instances of the form.
    ''' </summary>
    Public Shared Property InstanceCount() As Integer
        Get
            Return CInt(_InstanceCount)
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    ''' <summary>
    ''' Each assignment stores the employee, rebuilds _MyID from the SSN followed by the mode name,
    ''' and reloads everything through DisplayData. For example, SSN "123456789" in view mode gives
    ''' "123456789IS_VIEW_MODE".
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            _MyID = value.SSN & Mode.ToString
            DisplayData()
        End Set
    End Property

    ''' <summary>
    ''' The order matters: GetRetMaster fills _RetMasters, LoadEmpFields uses it to find the retiree
    ''' name, and Search then loads the appointment grid.
    ''' </summary>
    Public Sub DisplayData()
        qlRetSys.Text = "(RS: *)"
        GetRetMaster()
        LoadEmpFields()
        Search()
    End Sub

    ''' <summary>
    ''' Only the save commands are changed here: they are enabled in search and add modes and
    ''' disabled in view mode. A mode that matches none of the three cases leaves the commands as
    ''' they were.
    ''' </summary>
    Private Sub EnableSave()
        Select Case Mode
            Case DATA_FORM_MODE.SEARCH_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.ADD_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.IS_VIEW_MODE
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub


    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' A requested mode is kept only if it is view mode or the link node grants "W". Any
            ' other request is lowered to view mode. For example, the Change mode set in Load
            ' becomes IS_VIEW_MODE when SecurityFlag is "R". A non-view request reads _MyLinkNode,
            ' so MyLinkNode must already be assigned.
            If value = DATA_FORM_MODE.IS_VIEW_MODE OrElse _MyLinkNode.SecurityFlag = "W" Then
            Else
                value = DATA_FORM_MODE.IS_VIEW_MODE
            End If

            ' After the mode is stored, the mode display and save commands are refreshed so they
            ' match it.
            _MyMode = value
            DisplayMode()
            EnableSave()
        End Set
    End Property

    ''' <summary>
    ''' The getter works out the value from the current SSN and Mode instead of reading _MyID. If
    ''' that fails, it returns Nothing.
    ''' </summary>
    Public Property ID() As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' This resets only the single-row entry controls and marks the entry as not pending. Setting
    ''' SelectedIndex to 0 requires the rate type list to have at least one item.
    ''' </summary>
    Private Sub ClearField()
        With Me
            .qchkInactive1.Checked = False
            .qtbEffPeriodMMFrom1.Clear()
            .qtbEffPeriodYYFrom1.Clear()
            .qtbEffPeriodMMTo1.Clear()
            .qtbEffPeriodYYTo1.Clear()
            .qdpEffDate1.ClearDate()
            .qdpLastDate1.ClearDate()
            .qtbApptID1.Clear()
            .qtbCovCode1.Clear()
            .qmbRate1.Text = ""
            .qcbRateType1.SelectedIndex = 0
            .IsEntryUncommitted = False
        End With
    End Sub


    Private Sub GetRetMaster()

        ' ReSharper disable RedundantAssignment
        Dim Rop As New RetMaster
        ' ReSharper restore RedundantAssignment
        Dim Parms As RetMaster.RetMasterSearchParms

        ' The wait loop below pumps messages, so a second call can arrive while a request is still
        ' pending. Such a call returns at once instead of starting another request.
        If _IsSearching Or _IsProcessing Then Exit Sub

        ' The search parameters are read, changed and written back as a whole. The query is keyed
        ' on the employee's SSN and district with a status of two spaces.
        Parms = _RetMaster.SearchParms
        Parms.SSN = _CurrentEmployee.SSN
        Parms.District = _CurrentEmployee.District
        Parms.Status = Space(2)

        _RetMaster.SearchParms = Parms

        Try
            ' The completion handler is attached before the request is sent so the notification
            ' cannot be missed. RetMasterDataRcvd detaches the handler itself.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(_MySocketProxy)
            ' The UI stays responsive through DoEvents while this method spins until the
            ' completion handler clears both flags.
            Do While _IsSearching Or _IsProcessing
                Application.DoEvents()
            Loop

        Catch ex As Exception
            ' On failure the handler is detached, both flags are released and _RetMasters becomes
            ' a zero-length array, so LoadEmpFields finds no retiree name.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
            ReDim _RetMasters(-1)
            DisplayStatus(ex.Message)
        Finally
            ' The progress bar is closed whether or not the request succeeded.
            CloseProgress()
        End Try

    End Sub

    ''' <summary>
    ''' This runs on the completion notification. It detaches itself so each request gets one
    ''' callback. It sets _IsProcessing before clearing _IsSearching, so the wait loop's Or
    ''' condition stays true until parsing ends.
    ''' </summary>
    Private Sub RetMasterDataRcvd()

        Dim x As Integer = 0
        Dim Rom As D_RET_MASTER
        Dim recdata As String

        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False


        Try
            ' If this read throws, no master records are kept and the wait loop is released.
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch e As Exception
            ReDim _RetMasters(-1)
            DisplayStatus(e.Message)
            _IsProcessing = False
            Exit Sub
        End Try

        ' One slot is made per returned record string, so zero records give an empty array. Each
        ' string is parsed using the server's data type.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each recdata In _RetMasterRecs
            Rom = New D_RET_MASTER("")
            Rom = Rom.FromString(recdata, _MySocketProxy.ServerDataType)
            _RetMasters(x) = Rom
            x += 1
        Next
        ' Clearing this flag lets the wait loop in GetRetMaster finish.
        _IsProcessing = False

    End Sub

#End Region

#Region "Setup"
    ''' <summary>
    ''' Each menu item and its toolbar button get the same icon key. The row commands also pass
    ''' their context-menu item.
    ''' </summary>
    Private Sub SetupIcons()
        With Me
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24")
            SetupMenuAndButton(.tsmSaveAndStay, .tsbSaveAndStay, "icoDISJ24")
            SetupMenuAndButton(.tsmSaveAndReturn, .tsbSaveAndReturn, "icoFLOPPY_RETURN24")
            SetupMenuAndButton(.tsmRefresh, .tsbRefresh, "icoREFRESH24")
            SetupMenuAndButton(.tsmEditRow, .tsbEditRow, "icoPENCILSMALL24", .tscmEditRow)
            SetupMenuAndButton(.tsmAddRow, .tsbAddRow, "icoCREATE24", .tscmAddRow)
            SetupMenuAndButton(.tsmDeleteRow, .tsbDeleteRow, "icoDELETE24", .tscmDeleteRow)
            SetupMenuAndButton(.tsmDeleteAll, .tsbDeleteAll, "icoDELETEALL24", .tscmDeleteAll)
            SetupMenuAndButton(.tsmUpdateRow, .tsbUpdateRow, "icoCHECKSINGLE24", .tscmUpdateRow)
            SetupMenuAndButton(.tsmClearScreen, .tsbClearScreen, "icoERASE24")
            SetupMenuAndButton(.tsmFirst, .tsbFirst, "icoSTART24")
            SetupMenuAndButton(.tsmNext, .tsbNext, "icoNEXT24")
            SetupMenuAndButton(.tsmPrevious, .tsbPrevious, "icoPREVIOUS24")
            SetupMenuAndButton(.tsmLast, .tsbLast, "icoLAST24")
            SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24")
            SetupMenuAndButton(.tsmGridOutput, .tsbGridOutput, "icoGRIDOUTPUT24")
        End With
    End Sub


    ''' <summary>
    ''' The item order sets the indices that LoadEmpFields selects: 0 is unknown, 1 is female and 2
    ''' is male.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()
        Dim Item As New TELTANORListItem(" ", GENDERINFO.UNKNOWN_GENDER)
        qcboGender.Items.Add(Item)
        Item = New TELTANORListItem("Female", GENDERINFO.FEMALE)
        qcboGender.Items.Add(Item)
        Item = New TELTANORListItem("Male", GENDERINFO.MALE)
        qcboGender.Items.Add(Item)
    End Sub

    Private Sub SetUpStatusStrips()
        Dim EmpListPanel As ToolStripItem
        Dim MsgPanel As ToolStripItem
        Dim ProgressPanel As ToolStripItem
        Dim ModePanel As ToolStripItem
        Dim TSSL As ToolStripStatusLabel

        _SSManager = New TELTANORStatusStripManager(Me)
        With _SSManager

            .SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.NOT_GENERAL_PURPOSE,
                               DATA_FORM_MODE.ADD_MODE)
        End With

        Try
            MsgPanel = _SSManager.MessagePanel
            ProgressPanel = _SSManager.ProgressbarPanel
            ModePanel = _SSManager.DataAccessModePanel

            ' Adding a string to a StatusStrip creates a ToolStripStatusLabel, which is what the
            ' TryCast expects. Any failure in this block is ignored and can leave the upper strip
            ' partly built.
            EmpListPanel = _SSManager.UpperStatusStrip.Items.Add("")
            TSSL = TryCast(EmpListPanel, ToolStripStatusLabel)
            With TSSL
                .BorderSides = ToolStripStatusLabelBorderSides.All
                .BorderStyle = Border3DStyle.SunkenInner
            End With
            EmpListPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds the label by this name.
            EmpListPanel.Name = "EmployeePanel"
            EmpListPanel.AutoSize = True
            EmpListPanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            EmpListPanel.Text = "Employee Name"

            ' The strip is emptied and refilled so the panels appear in a fixed order: employee,
            ' message, progress, then mode.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmpListPanel)

            _SSManager.UpperStatusStrip.Items.Add(MsgPanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(ModePanel)
        Catch ex As Exception

        End Try


        _SSManager.DataAccessModePanel.Text = "Change"

        ' tspProgress keeps the upper strip's progress bar for StartProgress, CloseProgress and
        ' the timer.
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress          'prog bar in upper SS
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        ' Both strips are given the same background color.
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))

    End Sub

    ''' <summary>
    ''' CloseProgress leaves the bar in Blocks style at 100. This resets the value and restores the
    ''' marquee before showing the bar.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' The bar is switched to Blocks and set to 100 unless Peg is False, and hiding is left to the
    ''' timer tick. If this fails, the bar is hidden at once.
    ''' </summary>
    Private Sub CloseProgress(Optional Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' The timer works one time only: each tick hides the bar and stops the timer.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

    Private Sub EnableSaveAndDelete()
        GetUsersec()

    End Sub

    Private Sub GetUsersec()

    End Sub
#End Region

#Region "Load Employee Information"
    ''' <summary>
    ''' The status name is the displayed name, five spaces, then the two trimmed external references
    ''' joined by a space. For example, a name "DOE, JANE" with refs "A1" and "B2" gives "DOE, JANE
    ''' A1 B2".
    ''' </summary>
    Private Sub LoadEmpFields()
        StartProgress()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        Dim RetName As String
        Dim EmpName As String
        Dim sb As StringBuilder
        Dim opRetName As D_RET_MASTER

        Dim RsList() As String

        ReDim RsList(1)

        sb = New StringBuilder
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))

        ' Both slots start empty, so a reference that is not filled adds only its separating
        ' spaces.
        RsList(0) = ""
        RsList(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, RsList)

        sb.Append(Trim(RsList(0)))
        sb.Append(Space(1))
        sb.Append(Trim(RsList(1)))

        EmpName = sb.ToString

        DisplayEmployeeName(EmpName)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' The gender values map to the indices built by SetupGender. Any other value leaves the
        ' selection unchanged.
        Select Case _CurrentEmployee.Gender
            Case GENDERINFO.FEMALE
                qcboGender.SelectedIndex = 1
            Case GENDERINFO.MALE
                qcboGender.SelectedIndex = 2
            Case TELTANOREnumerations.GENDERINFO.UNKNOWN_GENDER
                qcboGender.SelectedIndex = 0
        End Select


        RetName = ""
        ' The retiree name comes from the first master record whose status is "A". If none
        ' matches, the box is left empty.
        For Each opRetName In _RetMasters
            If opRetName.DrmStatus = "A" Then
                RetName = opRetName.DrmFirstName & " " & opRetName.DrmMidInit & " " & _
                    opRetName.DrmLastName
                Exit For
            End If
        Next

        qtxtRetireName.Text = RetName

        CloseProgress()

    End Sub

    ''' <summary>
    ''' The name label is looked up by the name given in SetUpStatusStrips. A failure is ignored so
    ''' loading goes on.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items.Item("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Validation"
    ''' <summary>
    ''' The check fails when there is no SSN. When there is a pending entry, only a No answer stops
    ''' it; any other answer lets validation pass.
    ''' </summary>
    Private Function ValidateData() As Boolean
        'possible cancel
        DisplayStatus("Validating Data ...")
        If CurrentEmployee.SSN Is Nothing Then
            DisplayStatus("no employee")
            Return False
        End If

        'full validations are done on each record as it is retrieved or added
        'from current list

        If IsEntryUncommitted Then
            If MessageBox.Show("Entered values have not been committed to the grid." & vbCrLf &
                       "Do you want to save the existing data without committing the change?",
                       "Validating ...",
                       MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                       MessageBoxDefaultButton.Button1, "OK", "&Yes - save anyway",
                       "&No - don't save", "Cancel", "Abort", "Retry", "Ignore") = DialogResult.No Then
                DisplayStatus("")
                Return False
            End If
        End If

        DisplayStatus("")
        Return True
    End Function

#End Region

#Region "Search"
    ''' <summary>
    ''' The entry row is cleared first. Without an SSN the method returns before fetching, and the
    ''' grid keeps its rows. After the grid loads, _IsDirty is cleared, so the loaded data counts as
    ''' unchanged on close.
    ''' </summary>
    Private Sub Search()
        ClearField()
        DisplayUsersec("")

        If CurrentEmployee.SSN Is Nothing Then
            Exit Sub

        End If

        StartProgress()
        _CurrentPAs = GetDPERSAPPT(_MySocketProxy, _CurrentEmployee.District, CurrentEmployee.SSN)

        'index grid by effective dates
        SortDetails()

        LoadGrid()

        CheckEnabled(False)

        CloseProgress()
        _IsDirty = False
    End Sub


    ''' <summary>
    ''' Each record's key is its effective date as CCYYMMDD. A repeated key gets "." appended until
    ''' it is unique, so key K becomes K then K. for the next record. The sorted list is read in
    ''' ascending order and written from the array's end backward, so the newest record ends up
    ''' first. Skipped entries leave Nothing slots at the front. For example, five entries with one
    ''' skipped give tmp(0) as Nothing and tmp(1) to tmp(4) from newest to oldest. Any exception
    ''' leaves _CurrentPAs as it was.
    ''' </summary>
    Private Sub SortDetails()

        Dim cnt As Integer
        Dim item As DPERSAPPT
        Dim sKey As String
        Dim de As IEnumerator
        Dim kvp As KeyValuePair(Of String, DPERSAPPT)
        Dim ctr As Integer
        Dim tmp() As DPERSAPPT
        Dim SortedDetails As SortedList(Of String, DPERSAPPT)

        Try
            SortedDetails = New SortedList(Of String, DPERSAPPT)
            'load sorted array with date to keep seq in date order
            If _CurrentPAs Is Nothing Then Exit Sub
            If _CurrentPAs.Length = 0 Then Exit Sub

            For Each item In _CurrentPAs
                If item IsNot Nothing Then
                    If item.Value.RpaSsn Is Nothing Then Continue For
                    sKey = getCCYYMMDDStringFromDate(item.Value.RpaApptEffDate)
                    Do While SortedDetails.ContainsKey(sKey)
                        sKey &= "."
                    Loop
                    If Not SortedDetails.ContainsKey(sKey) Then
                        SortedDetails.Add(sKey, item)
                    End If
                    cnt += 1
                End If
            Next

            ' When no usable record exists, the array is left in its original order.
            If cnt = 0 Then Exit Sub

            ReDim tmp(_CurrentPAs.Length - 1)
            de = SortedDetails.GetEnumerator
            ctr = _CurrentPAs.Length - 1
            While de.MoveNext

                kvp = CType(de.Current, KeyValuePair(Of String, DPERSAPPT))
                tmp(ctr) = kvp.Value
                ctr -= 1
            End While

            _CurrentPAs = tmp
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A row is added only for records that are not Nothing and have an SSN, which skips the empty
    ''' slots left by SortDetails. Each record fills the row just added.
    ''' </summary>
    Private Sub LoadGrid()
        qgDetails.Rows.Clear()
        If _CurrentPAs Is Nothing Then
            Exit Sub
        End If
        If _CurrentPAs.Length = 0 Then
            Exit Sub
        End If

        For I As Integer = 0 To _CurrentPAs.Length - 1
            If _CurrentPAs(I) IsNot Nothing Then
                If _CurrentPAs(I).Value.RpaSsn Is Nothing Then Continue For
                qgDetails.AddRow()
                LoadGridRow(_CurrentPAs(I), qgDetails.Rows.Count - 1)
            End If

        Next

        RenumberRows()
    End Sub

    Private Sub LoadGridRow(ByVal pa As DPERSAPPT, ByVal rowindex As Integer)

        ' These constants are the grid column positions 0 to 7.
        Const INACTIVE As Integer = 0
        Const EFF_PERIOD As Integer = 1
        Const APPT_EFF_DATE As Integer = 2
        Const LAST_DATE As Integer = 3
        Const APPT_ID As Integer = 4
        Const COV_CODE As Integer = 5
        Const RATE As Integer = 6
        Const RATE_TYPE As Integer = 7

        Dim MMB As String
        Dim YYB As String
        Dim MME As String
        Dim YYE As String
        Dim pr As D_PERS_APPT = pa.Value

        YYB = Trim(pr.RpaEffYyB)
        YYE = Trim(pr.RpaEffYyE)
        MMB = Trim(pr.RpaEffMmB)
        MME = Trim(pr.RpaEffMmE)

        ' A period part that is not numeric becomes two spaces, so the column keeps its shape. For
        ' example, a start of 03 and 21 with an empty end gives "03/21 -   /  ".
        If IsNumeric(YYB) = False Then
            YYB = Space(2)
        End If

        If IsNumeric(YYE) = False Then
            YYE = Space(2)
        End If

        If IsNumeric(MMB) = False Then
            MMB = Space(2)
        End If

        If IsNumeric(MME) = False Then
            MME = Space(2)
        End If

        ' Misc flag position 1 holds the inactive marker and position 0 holds the rate type.
        ' GetItemData writes both back to the same positions.
        qgDetails.SetCellValue(INACTIVE, rowindex, pr.RpaMiscFlag(1))

        qgDetails.SetCellValue(EFF_PERIOD, rowindex, MMB & "/" & YYB & " - " & MME & "/" & YYE)
        qgDetails.SetCellValue(APPT_EFF_DATE, rowindex, FormatTELTANORDateString(pr.RpaApptEffDate, False))
        qgDetails.SetCellValue(LAST_DATE, rowindex, FormatTELTANORDateString(pr.RpaLastDateOfService, False))
        ' The appointment ID is cut to 10 characters and the coverage code to 5 before trimming.
        qgDetails.SetCellValue(APPT_ID, rowindex, Mid(pr.RpaApptId, 1, 10).Trim)

        qgDetails.SetCellValue(COV_CODE, rowindex, Mid(pr.RpaCoverageCode, 1, 5).Trim)
        qgDetails.SetCellValue(RATE, rowindex, GetFormattedNumericValue(pr.RpaRetBase.ToString, 2, 13))

        qgDetails.SetCellValue(RATE_TYPE, rowindex, pr.RpaMiscFlag(0))
    End Sub


    ''' <summary>
    ''' The entry boxes' validating handlers run with new event args whose Cancel result is not
    ''' read. Nothing is returned when ValidateRow fails or the effective date is zero. An exception
    ''' while filling the fields leaves the record partly filled, and it is still returned.
    ''' </summary>
    Private Function GetItemData() As DPERSAPPT
        DisplayStatus("")

        Dim DataBlock As D_PERS_APPT
        Dim retval As New DPERSAPPT


        DataBlock = New D_PERS_APPT("")

        Try

            'check for enabled entry? if we can edit one, we can edit them all
            NumericTextBox_Validating(qtbEffPeriodMMFrom1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodYYFrom1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodMMTo1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodYYTo1, New System.ComponentModel.CancelEventArgs)
            TextBox_Validating(qtbApptID1, New System.ComponentModel.CancelEventArgs)
            TextBox_Validating(qtbCovCode1, New System.ComponentModel.CancelEventArgs)


            If Not ValidateRow(Me.qchkInactive1, Me.qtbEffPeriodMMFrom1, Me.qtbEffPeriodYYFrom1,
                               Me.qtbEffPeriodMMTo1, Me.qtbEffPeriodYYTo1, Me.qdpEffDate1, Me.qdpLastDate1,
                               Me.qtbApptID1, Me.qtbCovCode1, Me.qmbRate1, Me.qcbRateType1) Then Return Nothing

            If isZeroDate(qdpEffDate1.DateOnScreen) Then Return Nothing

            DataBlock.RpaSsn0 = "0"
            DataBlock.RpaSsn = CurrentEmployee.SSN
            DataBlock.RpaDiNo = CurrentEmployee.District

            ' A checked Inactive box stores "Y"; otherwise a space is stored.
            DataBlock.RpaMiscFlag(1) = IIf(Me.qchkInactive1.Checked, "Y", " ").ToString

            DataBlock.RpaEffMmB = Me.qtbEffPeriodMMFrom1.Text
            DataBlock.RpaEffYyB = Me.qtbEffPeriodYYFrom1.Text
            DataBlock.RpaEffMmE = Me.qtbEffPeriodMMTo1.Text
            DataBlock.RpaEffYyE = Me.qtbEffPeriodYYTo1.Text

            DataBlock.RpaApptEffDate = qdpEffDate1.DateOnScreen
            DataBlock.RpaLastDateOfService = qdpLastDate1.DateOnScreen

            DataBlock.RpaApptId = Me.qtbApptID1.Text
            DataBlock.RpaCoverageCode = Me.qtbCovCode1.Text

            ' If parsing fails, TryParse sets the rate to 0.
            Double.TryParse(qmbRate1.FormattedValue, DataBlock.RpaRetBase)
            DataBlock.RpaMiscFlag(0) = Me.qcbRateType1.Text

        Catch ex As Exception
        End Try

        retval.Value = DataBlock
        Return retval

    End Function
#End Region

End Class
