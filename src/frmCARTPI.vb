Imports QSSSystem.Databases.RETSYS
Imports QSSSystem.GUI.Controls.SharedClasses
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.GUI.Controls
Imports TELNEZA.GlobalServerCalls

''' <summary>
''' Employee PERS ID (my|CalPERS)
''' </summary>
Public Partial Class frmCARTPI

#Region "structures"


#End Region

#Region " Class variables and properties "
    Friend errorMsg As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared by every open instance of this form. The shared PinkChanged handler,
    ''' GetRequiredFields and the highlight menu item all overwrite it, so the last writer wins for
    ''' all instances.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Caption text that Description returns when no link node has been assigned.
    ''' </summary>
    Private Const _DEFAULTDESC As String = "Employee PERS ID (my|CalPERS) (CARTPI)"

    ''' <summary>
    ''' Used only by LoadEmpFields to fetch the two external-reference strings shown after the
    ''' employee name.
    ''' </summary>
    Private _SSNClass As New SSNClass
    ''' <summary>
    ''' Written only through the CurrentEmployee property, whose setter also rebuilds the ID and
    ''' reloads every panel. Assign the property rather than this field when the employee must
    ''' change on screen.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA

    ''' <summary>
    ''' The cross-reference record loaded by Search for the current SSN. Nothing means no record is
    ''' loaded, which EnableSaveAndDelete treats like a blank ID, and which makes qtbId_TextChanged
    ''' and SaveData skip their "unchanged" comparison.
    ''' </summary>
    Private _CurrentPXRF As DPERSIDXREF
    ''' <summary>
    ''' Written by the CurrentEmployee setter and the ID setter. The ID getter recomputes its value
    ''' from the employee and mode and does not read this field.
    ''' </summary>
    Private _MyID As String
    Private _CallingNode As LinkNode
    ''' <summary>
    ''' Shared across instances and exposed through InstanceCount; nothing in this class changes it
    ''' except that property's setter.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0
    ''' <summary>
    ''' Backing field for Mode. Assign Mode instead, so the security check, the mode panel and the
    ''' save buttons stay in step.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    Private _IsSaved As Boolean
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so the For Each in LoadEmpFields runs zero
    ''' times before any retirement records arrive.
    ''' </summary>
    Private _RetMasters() As D_RET_MASTER = New D_RET_MASTER() {}
    ''' <summary>
    ''' Raw record strings returned by the RetMaster fetch; RetMasterDataRcvd parses them into
    ''' _RetMasters.
    ''' </summary>
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' True from the moment the request is sent until the completion callback starts. Together with
    ''' _IsProcessing it keeps GetRetMaster's wait loop spinning and blocks re-entry into
    ''' GetRetMaster.
    ''' </summary>
    Private _IsSearching As Boolean
    ''' <summary>
    ''' True while RetMasterDataRcvd is parsing results; it is raised before _IsSearching drops, so
    ''' the wait loop never sees both flags false mid-parse.
    ''' </summary>
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Permission flags filled once per instance by GetUsersec from the security string. Search
    ''' uses them to choose the mode, and EnableSaveAndDelete uses them to gate the save buttons,
    ''' the delete buttons and the ID box.
    ''' </summary>
    Private _AddAllowed As Boolean
    Private _ChangeAllowed As Boolean
    Private _DeleteAllowed As Boolean

#End Region

    ''' <summary>
    ''' Runs once for the type, so a single subscription to the shared PinkChanged event serves
    ''' every instance through the shared field it updates.
    ''' </summary>
    Shared Sub New()
        ' Hookup color change event.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ''' <summary>
    ''' Only records the new state. It does not repaint this form's controls; highlighting is
    ''' applied in GetRequiredFields and the menu click.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub


    ''' <summary>
    ''' Designer setup must run first so that every control referenced by the Load handler exists.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Properties and Methods"
    ''' <summary>
    ''' Link node for this form; contains security info, etc.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Required by QSS Framework</remarks>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property


#End Region

    Private Sub frmCARTPI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' The close timer is paused so its tick cannot hide the progress bar while the unsaved-changes
    ''' prompt is open. If the close is cancelled, the timer is put back to its earlier state.
    ''' </summary>
    Private Sub frmCARTPI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim timerWasOn As Boolean = tmrCloseProgress.Enabled
        tmrCloseProgress.Enabled = False

        'Saves the screen position and size for next time
        If WindowState = FormWindowState.Normal Then
            ' Saved only in the Normal state, so the minimized or maximized bounds never overwrite
            ' the restored position and size that GetSettings reads back.
            modGlobal.SettingsCARTPIFormLocationX = Me.Left.ToString
            modGlobal.SettingsCARTPIFormLocationY = Me.Top.ToString
            modGlobal.SettingsCARTPIFormWidth = Me.Width.ToString
            modGlobal.SettingsCARTPIFormHeight = Me.Height.ToString
        End If

        ' The form is brought forward and focused before asking, so the user sees which form the
        ' prompt belongs to. Cancelling the close keeps the unsaved ID.
        If _IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Me.Description) Then
                e.Cancel = True
                tmrCloseProgress.Enabled = timerWasOn
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters. Status strips must exist before StartProgress or DisplayStatus touch
    ''' _SSManager and tspProgress. Permissions must be read before Search picks a mode. Gender
    ''' items must exist before LoadEmpFields selects index 1 or 2.
    ''' </summary>
    Private Sub frmCARTPI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        GetUsersec(True)

        SetupIcons()
        SetupGender()
        GetRequiredFields()
        GetSettings()

        ' The property setter already runs DisplayData: it fetches retirement records, loads the
        ' fields and searches. The next call then reloads the employee fields a second time with
        ' the records in place.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        LoadEmpFields() 'Load Employee Fields fist


    End Sub

    Private Sub frmCARTPI_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Rebuilds the caption on every repaint; any failure is swallowed so painting never
            ' throws.
            SetupFormCaption(Me, Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmCARTPI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub
#Region "Field control"

    ''' <summary>
    ''' Scans only the form's direct child controls, not controls nested in containers. A control
    ''' counts when it is visible, is not a QSSLabel, and has a string Tag equal to "R" after
    ''' trimming. When nothing matches, the array stays Nothing and is registered as such.
    ''' </summary>
    Friend Sub GetRequiredFields()
        Dim ReqFieldArray() As Control = Nothing
        Dim ReqFieldCount As Integer = 0

        Dim myControl As Control
        For Each myControl In Me.Controls
            If Not (myControl.Tag Is Nothing) Then
                If (myControl.GetType Is GetType(QSSLabel)) Then Continue For
                If Not myControl.Visible Then Continue For
                If Not (myControl.Tag.GetType Is GetType(String)) Then Continue For
                Dim controlTag As String = CStr(myControl.Tag)
                If Trim(controlTag) = "R" Then
                    ' Grows the array by one slot per match. For example, on the third match ReDim
                    ' Preserve resizes it to indices 0 through 2 and the control lands at index 2.
                    ReDim Preserve ReqFieldArray(ReqFieldCount)
                    ReqFieldArray(ReqFieldCount) = myControl
                    ReqFieldCount = ReqFieldCount + 1
                End If
            End If

        Next

        ' Register with RequiredFieldsHighlighter.
        RequiredFieldsHighlighter.RegisterForm(Me, ReqFieldArray)

        ' Resets the shared flag from the global setting, which also affects other open instances,
        ' then applies or removes highlighting on this form to match.
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields ' get global setting 1st time only (form_load)
        If _PinkON Then    'Set by global setting and the next routine
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' The menu item's checked state becomes the shared highlight flag and decides whether this
    ''' form's required fields are highlighted or cleared.
    ''' </summary>
    Private Sub tsmAutoHighlightRequiredFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus("")
        _PinkON = tsmAutoHighlightRequiredFields.Checked
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
        ' Toggle required fields pinkening.
        If tsmAutoHighlightRequiredFields.Checked Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region

#Region " Instance management "

    ''' <summary>
    ''' Link node of whichever node opened this form; stored here and read by callers outside this
    ''' class.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal Value As Integer)
            _InstanceCount = Value
        End Set
    End Property

#End Region

#Region "Userss defined data variables"

#Region "Data properties, pass through and refresh"

    ''' <summary>
    ''' Setting an employee has side effects: it rebuilds _MyID and runs DisplayData, which fetches
    ''' data and may change Mode.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            ' Uses the mode in force before the reload. For example, a form in Change mode gives
            ' the SSN followed by "Change", even if Search then switches it to Add.
            _MyID = value.SSN & Me.Mode.ToString
            DisplayData()

        End Set
    End Property

    ''' <summary>
    ''' The order matters. GetRetMaster waits until the records are parsed, so LoadEmpFields can
    ''' pick the active retirement name. Search then loads the ID record and picks the data-access
    ''' mode.
    ''' </summary>
    Public Sub DisplayData()
        qlRetSys.Text = "(RS: *)"
        GetRetMaster()
        LoadEmpFields()
        Search()
    End Sub
#End Region

#Region "Form mode and id linked to node"

    ''' <summary>
    ''' Enables the four save controls for Add and Change and disables them for Inquire. Search and
    ''' qtbId_TextChanged later refine them through EnableSaveAndDelete.
    ''' </summary>
    Private Sub EnableSave()
        Select Case Mode
            Case DATA_FORM_MODE.Add
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.Change
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.Inquire
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Current data access mode of this form.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Required by QSS Framework</remarks>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)

            ' Verify that we can go to requested mode. If not, take some other snally action *******
            If Value <> DATA_FORM_MODE.Inquire Then
                ' Any request for Add or Change is downgraded to Inquire unless the link node's
                ' security flag is "W". _MyLinkNode must therefore be assigned before Mode is set
                ' to a non-Inquire value.
                If Me._MyLinkNode.SecurityFlag <> "W" Then
                    Value = DATA_FORM_MODE.Inquire
                End If
            End If
            ' Set data access mode on this form and on the screen.
            _MyMode = Value
            ' The mode panel is updated first, then the save buttons are set to match the stored
            ' mode.
            DisplayMode()
            ' Allow or disallow saving, according to the security for this node and 
            ' whether activity has taken place on the form.
            EnableSave()
        End Set
    End Property

    ''' <summary>
    ''' Client - assigned identifier which enables the framework to 
    ''' determine of an instance of this form is unique.
    ''' </summary>
    ''' <remarks>
    ''' Required by QSS Framework.
    ''' When the client determines that a new instance of this form 
    ''' is unique, a new instance in the shared collection of form IDs is created.
    ''' Connects to form instance if one already exists.
    ''' </remarks>
    Public Property ID() As String
        Get
            ' Recomputed on every read from the current employee's SSN and mode; any failure, such
            ' as a missing employee, yields Nothing.
            Try
                Return CurrentEmployee.SSN & Me.Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            ' Stores the value only; the getter above ignores this field.
            _MyID = Value
        End Set
    End Property

#End Region


#End Region


#Region "Retrieve data"

    ''' <summary>
    ''' One RetMaster instance serves every fetch. Its search parameters are read, edited and
    ''' written back before each request.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    Private Sub GetRetMaster()
        Dim Ret As New RetMaster
        ' Re-entry guard. While a fetch is outstanding, which DoEvents in the wait loop makes
        ' possible, a second call returns at once and leaves the previous _RetMasters in place.
        If _IsSearching Or _IsProcessing Then Exit Sub
        Dim searchParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With searchParms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            .Status = "  "
        End With
        _RetMaster.SearchParms = searchParms
        Try
            ' Subscribed per fetch and unsubscribed either in the callback or in the Catch block,
            ' so handlers do not pile up across fetches.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            ' Pumps window messages until RetMasterDataRcvd clears both flags. The UI stays live
            ' during the wait, so other handlers, such as navigation clicks, can run before this
            ' method returns.
            While _IsSearching Or _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While
        Catch ex As Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
            ' On failure, the retirement records are emptied so the retirement-name lookup shows a
            ' blank name instead of stale data.
            ReDim _RetMasters(-1)
            DisplayStatus(ex.Message)
        Finally
            ' Runs on success and failure alike; it pegs the bar and starts the timer that hides
            ' it.
            CloseProgress()
        End Try
    End Sub
    Private Sub RetMasterDataRcvd()

        ' Unsubscribes first, so a later notification cannot re-enter this parser.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' Setting processing before clearing searching keeps the wait loop in GetRetMaster from
        ' exiting before the array is filled.
        _IsProcessing = True
        _IsSearching = False
        'Display the records
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster()
        Catch
            ' Any failure to read the results is treated as zero records.
            _RetMasterRecs = New Collection
        End Try
        Dim i As Integer = 0
        ' Sized to the record count. For example, 3 strings give indices 0 to 2, and 0 strings
        ' give ReDim(-1), an empty array.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each Stng As String In _RetMasterRecs
            Dim PI As New D_RET_MASTER("")
            ' Each raw string is parsed into a D_RET_MASTER by FromString, keeping the order
            ' returned by the fetch.
            PI = PI.FromString(Stng)
            _RetMasters(i) = PI
            i = i + 1
        Next

        ' Clearing the last flag is what releases the wait loop in GetRetMaster.
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Each menu item and its toolbar button get the same icon, so paired commands look alike.
    ''' </summary>
    Private Sub SetupIcons()
        With Me
            SetupMenuAndButton(.tsmSaveAndStay, .tsbSaveAndStay, "icoDISJ24", Nothing)
            SetupMenuAndButton(.tsmSaveAndReturn, .tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)

            SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmClose, tsbClose, "icoEXITS24", Nothing)

            SetupMenuAndButton(.tsmRefresh, .tsbRefresh, "icoREFRESH24", Nothing)

            SetupMenuAndButton(.tsmFirst, .tsbFirst, "icoSTART24", Nothing)
            SetupMenuAndButton(.tsmNext, .tsbNext, "icoNEXT24", Nothing)
            SetupMenuAndButton(.tsmPrevious, .tsbPrevious, "icoPREVIOUS24", Nothing)
            SetupMenuAndButton(.tsmLast, .tsbLast, "icoLAST24", Nothing)
            SetupMenuAndButton(.tsmDelete, tsbDelete, "icoDELETE24", Nothing)


        End With
    End Sub


#End Region

#Region " Get valid input "
    ''' <summary>
    ''' The insertion order fixes the indices that LoadEmpFields selects: 0 is None (a blank), 1 is
    ''' Female, 2 is Male. Reordering these items would select the wrong gender.
    ''' </summary>
    Private Sub SetupGender()
        Dim listItem As QSSListItem

        qcboGender.Items.Clear()
        listItem = New QSSListItem(" ", GENDERINFO.None)
        qcboGender.Items.Add(listItem)

        listItem = New QSSListItem("Female", GENDERINFO.Female)
        qcboGender.Items.Add(listItem)


        listItem = New QSSListItem("Male", GENDERINFO.Male)
        qcboGender.Items.Add(listItem)

    End Sub


#End Region

#Region "Form splash screen and progress bar"
    ' Page 47
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load. DisplayMode, DisplayStatus and DisplayUsersec
    ''' check it for Nothing because they can be called before that.
    ''' </summary>
    Private _SSManager As QSSStatusStripManager

#Region "Special progress bar style functions"

    ''' <summary>
    ''' Switches to Blocks to reset the value to 0, then back to Marquee for an indeterminate
    ''' animation.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Shows a full bar (value 100) unless Peg is False, then lets tmrCloseProgress hide it on its
    ''' next tick. If configuring the bar fails, it is hidden straight away and the timer is
    ''' stopped.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True
        Catch ex As System.Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' One-shot: the first tick hides the bar and disables the timer until CloseProgress enables it
    ''' again.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

#End Region

#Region "Setup Status Strip"

    ''' <summary>
    ''' Creates the strip manager, then rebuilds the upper strip in a fixed order: employee name,
    ''' message, progress, mode.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New QSSStatusStripManager(Me)
        ' display upper and lower status strips
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True,
                                        True, True, True,
                                        QSSStatusStripMode.tripleModeLowerStrip, DATA_FORM_MODE.Change)


        Try

            Dim MsgPnl As ToolStripItem = _SSManager.MessagePanel
            Dim ProgPnl As ToolStripItem = _SSManager.ProgressbarPanel
            Dim ModePnl As ToolStripItem = _SSManager.DataAccessModePanel

            ' A throwaway item is added to obtain a ToolStripItem that is then styled. If the cast
            ' to a status label fails, the styling throws and the Catch leaves the strip as the
            ' manager built it.
            Dim tsslTest As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            Dim EmployeePanel As ToolStripStatusLabel = TryCast(tsslTest, ToolStripStatusLabel)
            EmployeePanel.BorderSides = ToolStripStatusLabelBorderSides.All
            EmployeePanel.BorderStyle = Border3DStyle.SunkenInner
            tsslTest.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds this panel by this exact name.
            tsslTest.Name = "EmployeePanel"
            tsslTest.AutoSize = True
            tsslTest.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            tsslTest.Text = "Employee Name"
            ' The manager's panels were captured above before the strip is cleared, then re-added
            ' after the employee panel.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tsslTest)
            _SSManager.UpperStatusStrip.Items.Add(MsgPnl)
            _SSManager.UpperStatusStrip.Items.Add(ProgPnl)
            _SSManager.UpperStatusStrip.Items.Add(ModePnl)

        Catch ex As Exception

        End Try


        '' Put mode in status bar on lower status strip.
        _SSManager.DataAccessModePanel.Text = "Change"

        ' get reference to progress bar panel
        tspProgress = _SSManager.ProgressbarPanel
        ' Starts hidden; StartProgress shows it, and the close timer hides it again.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)

    End Sub

#End Region

#End Region

#Region "Navigate from employee to employee"


    ''' <summary>
    ''' Each navigation handler is bound to both the menu item and the toolbar button, and delegates
    ''' to the matching Show routine.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsmLast.Click
        ShowLastEmployee()

    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNext.Click, tsmNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        ShowPreviousEmployee()
    End Sub

#End Region

#Region "Open Form Printing routines"
#Region "Print Screen options"

    ''' <summary>
    ''' Prints this form through QSSFormPrinter after clearing the status message.
    ''' </summary>
    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        DisplayStatus("")
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region
#End Region

#Region "Clear Form fields"
    ''' <summary>
    ''' Clearing qtbId raises TextChanged, which recomputes the dirty flag and the button states
    ''' against whatever record is loaded at that moment.
    ''' </summary>
    Private Sub ClearField()
        qtbId.Clear()
        qtbAuditID.Clear()
        qtbAuditDate.Clear()
        qtbAuditTime.Clear()

    End Sub

    Private Sub tsmClearScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DisplayStatus("")
        ClearField()
    End Sub
#End Region

#Region "Save Form"

    ''' <summary>
    ''' After a successful save, Search reloads the record, so the mode can move from Add to Change
    ''' and the audit fields refresh.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        If SaveData() Then
            _IsDirty = False
            Search()
            DisplayStatus("Save succeeded")
        End If
    End Sub

    ''' <summary>
    ''' The dirty flag is cleared before Close, so FormClosing does not ask about unsaved changes.
    ''' </summary>
    Private Sub tsmSaveAndReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        If SaveData() Then
            _IsDirty = False
            MessageBox.Show("Save succeeded")
            Me.Close()
        End If
    End Sub

#End Region


#Region "  Validate data "

    ''' <summary>
    ''' Requires a loaded employee SSN and an ID of exactly ten ASCII digits. Each failure puts a
    ''' message in the status panel and returns False; success clears the status panel.
    ''' </summary>
    Private Function ValidateData() As Boolean

        DisplayStatus("Validating Data ...")
        If (_CurrentEmployee.SSN Is Nothing) Then
            DisplayStatus("no employee")
            Return False
        End If

        Dim entString As String
        entString = qtbId.Text.Trim

        'test for 10 numeric characters.
        If Not (System.Text.RegularExpressions.Regex.IsMatch(qtbId.Text, "\A[0-9]{10}\z")) Then

            DisplayStatus("You must enter all 10 digits of the PERS ID")
            Return False
        End If

        DisplayStatus("")
        Return True

    End Function

#End Region

#Region "Close Form"
    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click, tsmRefresh.Click
        DisplayStatus("")
        Search()
    End Sub
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Reloads the ID record for the current SSN, fills the ID and audit boxes, chooses the mode
    ''' from whether an ID exists, then recomputes the buttons and marks the form clean.
    ''' </summary>
    Private Sub Search()
        'Fill Control with data
        ClearField()
        ' Cleared after ClearField, so the first EnableSaveAndDelete call treats the form as
        ' having no record until the fetch completes.
        _CurrentPXRF = Nothing
        EnableSaveAndDelete()

        'Validate
        If CurrentEmployee.SSN Is Nothing Then Exit Sub

        ' Assigned before qtbId is filled, so the TextChanged raised by setting the text compares
        ' against this record and leaves the form clean.
        _CurrentPXRF = GetDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN)
        With _CurrentPXRF.Value
            qtbId.Text = .PxrfPersId
            qtbAuditID.Text = .PxrfAuditId
        End With
        ' Audit date and time come pre-formatted from the record wrapper rather than from raw
        ' .Value fields.
        qtbAuditDate.Text = _CurrentPXRF.PXRF_AUDIT_DATE_AS_QSSDATESTRING
        qtbAuditTime.Text = _CurrentPXRF.PXRF_AUDIT_TIME_AS_TIMESTRING

        ' A blank ID means no cross-reference exists, so Add is chosen if allowed; otherwise
        ' Change is chosen if allowed. Inquire is the fallback either way, and the Mode setter can
        ' still force Inquire from the security flag.
        If BlankStringValue(_CurrentPXRF.Value.PxrfPersId) Then
            Mode = If(_AddAllowed, DATA_FORM_MODE.Add, DATA_FORM_MODE.Inquire)
        Else
            Mode = If(_ChangeAllowed, DATA_FORM_MODE.Change, DATA_FORM_MODE.Inquire)
        End If
        ' Runs after Mode is set because EnableSave, called by the Mode setter, has just
        ' overwritten the save buttons by mode alone.
        EnableSaveAndDelete()
        _IsDirty = False
    End Sub
    ''' <summary>
    ''' Looks the ID up directly. Returns True only when a record is found with a non-null ID whose
    ''' SSN differs from the current employee, so re-entering the employee's own ID is not a
    ''' conflict.
    ''' </summary>
    Private Function XRefExistsForOtherEmp(ByVal id As String) As Boolean
        If Me.CurrentEmployee.SSN Is Nothing Then Return False

        Dim xRef As DPERSIDXREF = GetDPERSIDXREF_BY_XREF(EntryPoint._MySocketProxy, id)
        If (xRef Is Nothing) Then Return False

        With xRef.Value
            If (.PxrfPersId Is Nothing) Then Return False
            If (CurrentEmployee.SSN = .PxrfSsn) Then Return False
        End With

        Return True
    End Function
    ''' <summary>
    ''' Two cases: no record (Nothing, or an ID that trims to blank) and an existing record. Save
    ''' needs the matching permission and exactly 10 characters in qtbId; delete needs an existing
    ''' record and delete permission. For example, with no record, add allowed and 9 characters
    ''' typed, save stays disabled.
    ''' </summary>
    Private Sub EnableSaveAndDelete()
        If _CurrentPXRF Is Nothing OrElse Trim(_CurrentPXRF.Value.PxrfPersId) = "" Then
            'disallow delete
            tsmDelete.Enabled = False
            tsbDelete.Enabled = False

            'allow save only if they can also add
            If _AddAllowed Then
                ' Only the length is checked here; whether all ten characters are digits is
                ' enforced by ValidateData at save time.
                tsmSaveAndStay.Enabled = (qtbId.Text.Length = 10)
                tsbSaveAndStay.Enabled = tsmSaveAndStay.Enabled
                tsmSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                tsbSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                qtbId.Enabled = True
            Else
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                qtbId.Enabled = False
            End If
        Else
            'Allow  save and delete
            If _ChangeAllowed Then
                tsmSaveAndStay.Enabled = (qtbId.Text.Length = 10)
                tsbSaveAndStay.Enabled = tsmSaveAndStay.Enabled
                tsmSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                tsbSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                qtbId.Enabled = True
            Else
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                qtbId.Enabled = False
            End If
            ' Delete stays enabled regardless of what is typed, because it acts on the stored
            ' record rather than the text box.
            tsmDelete.Enabled = _DeleteAllowed
            tsbDelete.Enabled = _DeleteAllowed
        End If


    End Sub


#Region "Getting/Setting User Security"

    ''' <summary>
    ''' Sets User Security variables based on database setting
    ''' </summary>
    ''' <param name="redisplay">
    ''' redisplay (bool) - if true, does not retrieve the database setting,
    ''' just re-displays
    ''' </param>
    ''' <remarks>
    ''' Called from other forms to resubmit security if modified
    ''' </remarks>
    Private Sub GetUsersec(Optional ByVal redisplay As Boolean = False)
        ' Static locals persist for the life of this instance. The security string is read once;
        ' later calls only redisplay it, and only when redisplay is True.
        Static OneTime As Boolean
        Static UserSec As String

        If OneTime = True Then
            If redisplay Then
                DisplayUsersec(UserSec)
            End If
            Exit Sub
        End If
        OneTime = True

        _AddAllowed = False
        _ChangeAllowed = False
        _DeleteAllowed = False

        ' Positions 1, 2 and 3 of the security string grant add, change and delete. An empty,
        ' space or "Y" character grants the right. Mid returns "" past the end, so "YN" allows
        ' add, denies change, and allows delete.
        UserSec = EntryPoint._SecuritySettings("RCA2PI")
        DisplayUsersec(UserSec)
        If Mid(UserSec, 1, 1) = "" OrElse Mid(UserSec, 1, 1) = " " OrElse (Mid(UserSec, 1, 1) = "Y") Then _AddAllowed = True
        If Mid(UserSec, 2, 1) = "" OrElse Mid(UserSec, 2, 1) = " " OrElse (Mid(UserSec, 2, 1) = "Y") Then _ChangeAllowed = True
        If Mid(UserSec, 3, 1) = "" OrElse Mid(UserSec, 3, 1) = " " OrElse (Mid(UserSec, 3, 1) = "Y") Then _DeleteAllowed = True

    End Sub

#End Region

    ''' <summary>
    ''' Shows the formatted SSN, the name with its external references, district, type and gender.
    ''' It then fills the retirement name from the first record with status "A", or blank if none,
    ''' and wraps the work in the progress bar.
    ''' </summary>
    Private Sub LoadEmpFields()
        'Employee view
        'Group box
        StartProgress()


        lblSSNCaption.Text = modGlobal.FormatSSN(Me._CurrentEmployee.SSN)

        ' show name in upper status strip
        ' Use the status strip to show the user the name of the employee
        Dim strNames(0 To 1) As String
        Dim bufferNAME As Text.StringBuilder = New Text.StringBuilder

        bufferNAME.Append(Employee.getDisplayedName(_CurrentEmployee))

        bufferNAME.Append(Space(5))
        strNames(0) = ""
        strNames(1) = ""
        ' Both slots are preset to "", so any slot the call leaves untouched appends as blank. The
        ' result is the name, five spaces, reference 1, one space, reference 2.
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, strNames)
        ' Only display the external reference for a reciprocal SSN
        bufferNAME.Append(Trim(strNames(0)))
        bufferNAME.Append(Space(1))
        bufferNAME.Append(Trim(strNames(1)))

        DisplayEmployeeName(bufferNAME.ToString)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' Indices follow the order set up in SetupGender; a gender value outside the three cases
        ' leaves the previous selection in place.
        Select Case _CurrentEmployee.Gender
            Case QSSSystem.ConstantsAndStructures.QSSEnumerations.GENDERINFO.Female
                qcboGender.SelectedIndex = 1
            Case QSSSystem.ConstantsAndStructures.QSSEnumerations.GENDERINFO.Male
                qcboGender.SelectedIndex = 2
            Case QSSSystem.ConstantsAndStructures.QSSEnumerations.GENDERINFO.None
                qcboGender.SelectedIndex = 0
        End Select
        Dim retirementName As String = ""
        For Each Ret As D_RET_MASTER In _RetMasters
            If Ret.DrmStatus = "A" Then
                ' Pieces are joined with single spaces. For example, first "ANN", middle "B" and
                ' last "LEE" give "ANN B LEE"; a blank middle initial leaves two spaces.
                retirementName = Ret.DrmFirstName & " " & Ret.DrmMidInit & " " & Ret.DrmLastName
                Exit For
            End If
        Next
        qtxtRetireName.Text = retirementName
        CloseProgress()
    End Sub
#Region "Display Employee in status strip"

    ''' <summary>
    ''' Displays employee name on status bar
    ''' </summary>
    ''' <param name="EmpName">employee name, formatted appropriately</param>
    ''' <remarks>
    ''' Not all forms update the employee name on the upper toolstrip,
    ''' but at least they should add the element to the items collection.
    ''' </remarks>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        ' Looks the panel up by the name set in SetUpStatusStrips. If it was not added, the lookup
        ' finds no item and the resulting error is swallowed.
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName

        Catch ex As System.Exception
        End Try
    End Sub

#End Region

#Region "Subroutines to navigate from employee to employee"


    'First employee in employee pool
    Private Sub ShowFirstEmployee()
        ' Menus and toolbar are disabled during the move. The current employee is located in the
        ' shared pool; if found and not already first, the form moves to index 0. When the form
        ' holds unsaved edits outside Inquire, the user is asked first.
        Dim EmpLocation As Integer
        Dim NewLocation As Integer

        'disable menu and tool bar
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False

        'find where current employee is in the pool
        EmpLocation = -1
        NewLocation = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                ' IndexOf compares a fresh Employee built from the structure, so a match depends
                ' on Employee's equality. A miss or an error leaves -1, and nothing moves.
                EmpLocation = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try
            ' For example, a current index of 4 moves to 0; an index of 0 stays put.
            If EmpLocation >= 0 AndAlso EmpLocation <> 0 Then
                NewLocation = 0
                If Mode <> DATA_FORM_MODE.Inquire AndAlso _IsDirty Then
                    'save current employee and then get prior employee
                    Dim res As DialogResult
                    'save data
                    res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    ' Yes moves only if SaveData succeeds, Cancel stays on this employee, and No
                    ' discards the edits by clearing the dirty flag before moving.
                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            If SaveData() Then
                                GoTo ProcessEmployee
                            Else
                                GoTo EndEmployee
                            End If

                        Case Windows.Forms.DialogResult.Cancel
                            'Cancel was clicked, so do not get next employee
                            GoTo EndEmployee

                        Case Else
                            ResetDirtyFlag()

                    End Select
                End If

ProcessEmployee:
                If NewLocation >= 0 Then
                    'get employee data
                    CurrentEmployee = EDFromEmployeePoolArray(NewLocation)

                End If
            End If
        End If

' Every path, including Cancel and a failed save, lands here, so the menus are always re-enabled.
EndEmployee:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        'get focus back to main form (from toolstrip)
        Me.Activate()

        Exit Sub


    End Sub

    'Previous employee in employee pool
    Private Sub ShowPreviousEmployee()
        ' Same flow as ShowFirstEmployee, but the target is the previous slot. For example, index
        ' 4 moves to 3; index 0 stays.
        Dim EmpLocation As Integer
        Dim NewLocation As Integer

        'disable menu and tool bar
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False

        EmpLocation = -1
        NewLocation = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                EmpLocation = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try
            If EmpLocation >= 0 AndAlso EmpLocation <> 0 Then
                ' get location of previous employee
                NewLocation = EmpLocation - 1
                If Mode <> DATA_FORM_MODE.Inquire AndAlso _IsDirty Then
                    'save current employee and then get prior employee
                    Dim res As DialogResult
                    'save data
                    res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            If SaveData() Then
                                GoTo ProcessEmployee
                            Else
                                GoTo EndEmployee
                            End If

                        Case Windows.Forms.DialogResult.Cancel
                            'Cancel was clicked, so do not get next employee
                            GoTo EndEmployee

                        Case Else
                            ResetDirtyFlag()

                    End Select
                End If

ProcessEmployee:
                If NewLocation >= 0 Then
                    'get employee data
                    CurrentEmployee = EDFromEmployeePoolArray(NewLocation)

                End If
            End If
        End If

EndEmployee:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        'get focus back to main form (from toolstrip)
        Me.Activate()

        Exit Sub


    End Sub

    'Last employee in employee pool
    Private Sub ShowLastEmployee()
        ' Same flow, but targets the final slot. For example, in a pool of 10 an index of 6 moves
        ' to 9; an index of 9 stays.
        Dim EmpLocation As Integer
        Dim NewLocation As Integer

        'disable menu and tool bar
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False

        EmpLocation = -1
        NewLocation = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                EmpLocation = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try
            If EmpLocation >= 0 AndAlso EmpLocation < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                ' get location of last employee
                NewLocation = EmployeeLoader.EmployeePoolArray.Length - 1
                If Mode <> DATA_FORM_MODE.Inquire AndAlso _IsDirty Then
                    'save current employee and then get prior employee
                    Dim res As DialogResult
                    'save data
                    res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            If SaveData() Then
                                GoTo ProcessEmployee
                            Else
                                GoTo EndEmployee
                            End If

                        Case Windows.Forms.DialogResult.Cancel
                            'Cancel was clicked, so do not get next employee
                            GoTo EndEmployee

                        Case Else
                            ResetDirtyFlag()

                    End Select
                End If

ProcessEmployee:
                If NewLocation >= 0 Then
                    'get employee data
                    CurrentEmployee = EDFromEmployeePoolArray(NewLocation)

                End If
            End If
        End If

EndEmployee:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        'get focus back to main form (from toolstrip)
        Me.Activate()

        Exit Sub
    End Sub

    'Next employee in employee pool
    Private Sub ShowNextEmployee()

        ' Same flow, but targets the next slot. For example, index 6 moves to 7; in a pool of 10,
        ' index 9 stays.
        Dim EmpLocation As Integer
        Dim NewLocation As Integer

        'disable menu and tool bar
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False

        EmpLocation = -1
        NewLocation = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                EmpLocation = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try
            If EmpLocation >= 0 AndAlso EmpLocation < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                ' get location of next employee

                NewLocation = EmpLocation + 1

                If Mode <> DATA_FORM_MODE.Inquire AndAlso _IsDirty Then
                    'save current employee and then get prior employee
                    Dim res As DialogResult
                    'save data
                    res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Select Case res
                        Case Windows.Forms.DialogResult.Yes
                            If SaveData() Then
                                GoTo ProcessEmployee
                            Else
                                GoTo EndEmployee
                            End If

                        Case Windows.Forms.DialogResult.Cancel
                            'Cancel was clicked, so do not get next employee
                            GoTo EndEmployee

                        Case Else
                            ResetDirtyFlag()

                    End Select
                End If

ProcessEmployee:
                If NewLocation >= 0 Then
                    'get employee data
                    CurrentEmployee = EDFromEmployeePoolArray(NewLocation)

                End If
            End If
        End If

EndEmployee:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        'get focus back to main form (from toolstrip)
        Me.Activate()

        Exit Sub


    End Sub

#End Region

#Region "Show/Hide SSN"

    ''' <summary>
    ''' Toggles SSN visibility; the button caption always names the action the next click will take.
    ''' </summary>
    Private Sub btnSSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()

    End Sub

    'Toggles the showing or hiding of the SSN, based on the current state of SSN showing.
    Private Sub ShowHideSSN()

        If lblSSNCaption.Visible = True Then
            'If SSN is currently shown, hide it.
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If

    End Sub


#End Region

#Region "Generte employee data object from splash screen array"

    'Get Employee from Employee Pool Array - employeepoolarray has been sorted 
    'generate current employee given company and ssn
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) _
                                As Employee.EMP_DATA
        ' IDX must be a valid pool index. The navigation routines only pass indices that are
        ' within the array bounds.
        Dim emp As Employee

        emp = New Employee( _
                        EmployeeLoader.EmployeePoolArray(IDX).District, _
                        EmployeeLoader.EmployeePoolArray(IDX).SSN)

        ' The returned structure is converted straight from the pool entry at IDX.
        EDFromEmployeePoolArray = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))

    End Function


#End Region

#Region "Form settings from registry"
    ''' <summary>
    ''' Each stored numeric value is applied. A non-numeric one is replaced with the form's current
    ''' value, so later runs find a number.
    ''' </summary>
    Private Sub GetSettings()

        'forms location
        If IsNumeric(SettingsCARTPIFormLocationX) Then
            Me.Left = CInt(SettingsCARTPIFormLocationX)
        Else
            SettingsCARTPIFormLocationX = Me.Left.ToString
        End If
        If IsNumeric(SettingsCARTPIFormLocationY) Then
            Me.Top = CInt(SettingsCARTPIFormLocationY)
        Else
            SettingsCARTPIFormLocationY = Me.Top.ToString
        End If
        'forms size
        If IsNumeric(SettingsCARTPIFormWidth) Then
            Me.Width = CInt(SettingsCARTPIFormWidth)
        Else
            SettingsCARTPIFormWidth = Me.Width.ToString
        End If
        If IsNumeric(SettingsCARTPIFormHeight) Then
            Me.Height = CInt(SettingsCARTPIFormHeight)
        Else
            SettingsCARTPIFormHeight = Me.Height.ToString
        End If

        'try to insure it is visible on the desktop
        If Me.Left < My.Computer.Screen.WorkingArea.Left Then
            Me.Left = My.Computer.Screen.WorkingArea.Left
        End If
        If Me.Left > My.Computer.Screen.WorkingArea.Right - 60 Then
            Me.Left = My.Computer.Screen.WorkingArea.Left
        End If
        If Me.Top < My.Computer.Screen.WorkingArea.Top Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
        End If
        If Me.Top > My.Computer.Screen.WorkingArea.Bottom - 60 Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Passing True disables the employee navigation items on the menu and toolbar, along with the
    ''' Options and Window menus; False enables them again.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)

        'disable employee-to-employee navigation
        Me.tsmOptions.Enabled = Not disable
        Me.tsmFirst.Enabled = Not disable
        Me.tsmPrevious.Enabled = Not disable
        Me.tsmNext.Enabled = Not disable
        Me.tsmLast.Enabled = Not disable

        Me.tsbFirst.Enabled = Not disable
        Me.tsbPrevious.Enabled = Not disable
        Me.tsbNext.Enabled = Not disable
        Me.tsbLast.Enabled = Not disable

        Me.tsmWindow.Enabled = Not disable

    End Sub

    ''' <summary>
    ''' Checks run in order: format, unchanged ID, ID owned by another employee. Then a new record
    ''' is built for the current SSN, with four spaces for the audit ID and no audit date or time,
    ''' and sent to the server. The server's result is returned; callers clear the dirty flag.
    ''' </summary>
    Private Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        If Not (_CurrentPXRF Is Nothing) Then
            ' An exact text match with the loaded ID counts as no change. Saving the same ten
            ' digits that were loaded reports "The ID has not been changed" and returns False.
            If qtbId.Text = _CurrentPXRF.Value.PxrfPersId Then
                DisplayStatus("The ID has not been changed")
                Return False
            End If
        End If
        ' ValidateData already required exactly ten digits with no spaces, so the trimmed text
        ' checked here equals the untrimmed text stored below.
        If XRefExistsForOtherEmp(qtbId.Text.Trim) Then
            DisplayStatus("ID " & qtbId.Text.Trim & " is already in use by another employee")
            MessageBox.Show("ID " & qtbId.Text.Trim & " is already in use by another employee", "Save", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Dim DXR As New DPERSIDXREF
        Dim DR As D_PERS_ID_XREF = New D_PERS_ID_XREF("")
        With DR
            .PxrfSsn0 = "0"
            .PxrfSsn = CurrentEmployee.SSN
            .PxrfPersId = qtbId.Text
            .PxrfAuditId = Space(4)
            .PxrfAuditDate = Nothing
            .PxrfAuditTime = Nothing
        End With
        DXR.Value = DR
        Dim S As Boolean
        DisplayStatus("Saving ...")
        ' The update is keyed by SSN. On failure, the error text is read from a shared field in
        ' GlobalServerCalls, shown in the status panel and in a box.
        S = UpdateDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN, DXR)
        If S Then 'Update
            DisplayStatus("Save succeeded")
        Else
            DisplayStatus(GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return S
    End Function
#Region " Property value getting"

    ''' <summary>
    ''' If the form has a description assigned to its node, Return the Trimmed version of it,
    ''' else return its default descrption.
    ''' Called to display description in main form's status bar.
    ''' </summary>
    ''' <returns>Description of calling form</returns>
    ''' <remarks>Required by the QSS Framework.</remarks>
    Private Function Description() As String
        ' Falls back to the built-in caption only when no link node exists; otherwise the node's
        ' trimmed description is used, even if it is empty.
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function

#End Region

#Region "Displaying form data information in status bars"
    ''' <summary>
    ''' Show this form's data access mode in its mode panel.
    ''' </summary>
    ''' <remarks>Required by QSS Framework</remarks>
    Public Sub DisplayMode()
        ' Safe to call before the strips exist, as the Mode setter may do; it then does nothing.
        If _SSManager Is Nothing Then Return
        _SSManager.DataAccessModePanel.Text = ModeString(_MyMode)
    End Sub
    ''' <summary>
    ''' Place a message in this form's message panel.
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks>Required by QSS Framework</remarks>
    ''' <remarks>
    ''' In the main form, the messages are displayed in the mesage panel belonging to the main form's status bar, not to the calling form's status bar.</remarks>
    Public Sub DisplayStatus(ByVal message As String)
        ' Logging and display are guarded separately, so a logging failure still lets the message
        ' reach the panel, and neither failure reaches the caller.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try

        Try
            If _SSManager Is Nothing Then Return
            _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Show this user's security for this form or screen on the form's status bar.
    ''' Determines whether edits save or change are allowed here.
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks>Required by QSS Framework</remarks>
    Public Sub DisplayUsersec(ByVal message As String)

        ' Shows the raw security string on the status bar; does nothing until the strip manager
        ' exists.
        Try
            If _SSManager Is Nothing Then Return
            _SSManager.setUsersecString(message)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Public so the navigation prompt's No branch, and other callers, can discard edits without
    ''' saving.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        Me._IsDirty = False
    End Sub
    ''' <summary>
    ''' These window-management commands pass the current employee, wrapped as an Employee, to
    ''' EmployeeLoader, which acts on its data forms or those of other employees.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))

    End Sub

#End Region

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    Private Sub tsmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click, tsmDelete.Click
        ' Only an explicit No aborts; closing the box any other way returns a result other than
        ' No, so the deletion proceeds.
        If MessageBox.Show("Delete ID?", "Delete ID", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' The record is re-read by SSN, flagged for deletion, and sent through the same update
        ' call that SaveData uses.
        Dim DPXR As DPERSIDXREF = GetDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN)
        DPXR.Delete = True
        If UpdateDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN, DPXR) Then
            ClearField()
            ' Search re-reads the record and picks the mode from whatever ID comes back.
            Search()
            DisplayStatus("Record deleted")
        Else
            DisplayStatus("Deletion failed - " & GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg)
        End If
    End Sub

    ''' <summary>
    ''' The form is dirty whenever the text differs from the loaded ID, or, with no record loaded,
    ''' whenever any text is present. The buttons are recomputed on every keystroke, so typing the
    ''' tenth character enables save.
    ''' </summary>
    Private Sub qtbId_TextChanged(sender As Object, e As EventArgs) Handles qtbId.TextChanged
        If Not (_CurrentPXRF Is Nothing) Then
            If qtbId.Text = _CurrentPXRF.Value.PxrfPersId Then
                _IsDirty = False
            Else
                _IsDirty = True
            End If
        Else
            If qtbId.Text.Length = 0 Then
                _IsDirty = False
            Else
                _IsDirty = True
            End If
        End If
        EnableSaveAndDelete()
    End Sub
End Class
