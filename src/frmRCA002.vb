Option Explicit On
Option Strict On

Imports TELNEZA.Employee
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELNEZA.modGlobal
''' <summary>
''' Advanced table for CARTMP
''' </summary>
''' 
''' <remarks>Retirement
''' This table stores base information of the retirement.
''' </remarks>
''' <history>
''' </history>
Public Class frmRCA002

#Region " Variables "
    ' The RCA002 Advanced User Control 
    Friend WithEvents RCA002 As New ucRCA002

    Friend errorMsg As String
    Private _MyLinkNode As LinkNode
    Private Shared _PinkON As Boolean
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    Private _SSNClass As New SSNClass

    Private _CurrentEmployee As Employee.EMP_DATA
    Private _MyID As String
    Private _CallingNode As LinkNode

    Private Shared _InstanceCount As Integer = 0

#End Region

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Shared Sub New()
        ' The handler is attached once for the type, not per instance. A pink-mode change
        ' therefore reaches every open copy of this form through the shared flag, and nothing has
        ' to be detached on close.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#Region " Variables "
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set

    End Property

#End Region

#Region " Form Events "

    Private Sub frmRCA002_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub frmRCA002_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The timer is stopped first so its tick does not touch the progress bar while the form is
        ' closing.
        Dim timerWasOn As Boolean = tmrCloseProgress.Enabled
        tmrCloseProgress.Enabled = False

        ' As in ResizeEnd, minimized or maximized bounds are not stored.
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsRCA002FormLocSize)
        End If

        ' Column widths are saved even when the close is later cancelled.
        SaveColumnWidths()

        ' Unsaved data is checked first. The uncommitted-edit question is asked only when the
        ' control is not dirty, so at most one prompt appears.
        If RCA002.IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Me.Description) Then
                e.Cancel = True
                tmrCloseProgress.Enabled = timerWasOn
                Exit Sub
            End If
        Else
            If RCA002.IsEditUncommitted() Then
                Me.BringToFront()
                Me.Focus()
                If MessageBox.Show( _
                        "Editing changes have not been committed." & vbCrLf & "Do you want to close this form without committing and saving the changes?", _
                        "Closing", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        Windows.Forms.MessageBoxDefaultButton.Button1, _
                        "OK", "Yes - Close Anyway", "No - Stay Here", "Cancel", "Abort", "Retry", "Ignore", _
                        330, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                    ) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    tmrCloseProgress.Enabled = timerWasOn
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setup Retirement screen when loading.
    ''' </summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    Private Sub frmRCA002_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles MyBase.Load

        ' Setup the Status and Progress capability
        SetUpStatusStrips()

        ' Setup the Icons on the Form
        SetupIcons()

        ' Setup the allowable values for Gender
        SetupGender()

        ' setup the size of the secondary screen prior to unhiding the form so that
        '   it does not appear to flicker or rearrange components as it displays
        Me.Visible = False

        ' Set the location and size of the Advanced User Control
        Dim sz As System.Drawing.Size
        With RCA002
            .Left = 0
            ' The control is placed directly under the note label, so it follows the label if that
            ' label moves.
            .Top = lblNote.Top + lblNote.Height
        End With


        Me.Controls.Add(RCA002)
        ' The size is read after the control has been added to the form.
        sz = RCA002.MySize()

        ' Make the form the proper size for the user control
        Me.Size = New System.Drawing.Size( _
            sz.Width + 12 + 20, _
            sz.Height + 130 + 60 _
        )

        RCA002.Width = sz.Width
        RCA002.Height = sz.Height

        ' The anchors are applied only after the form and control sizes are fixed. Later resizes,
        ' including the saved bounds restored in GetSettings, then stretch the grid along with the
        ' form.
        RCA002.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom _
                        Or AnchorStyles.Left Or AnchorStyles.Right


        ' The group box is kept 28 pixels narrower than the control; for example, a control 850
        ' wide gives a box 822 wide.
        GroupBox1.Width = RCA002.Width - 12 - 16

        ' Get the array of fields Required when Auto-Highlighting is turned on.
        ' Get the app settings and set the state of the Autohighlight.
        GetRequiredFields()

        ' Initially, rows cannot be added, deleted, or updated
        ' but you can search.
        tsmDeleteAll.Enabled = False
        ' Row commands start disabled. Only the control's Enable...Button events turn them on
        ' again.
        tsbDeleteAll.Enabled = False
        tsmDeleteRow.Enabled = False
        tsbDeleteRow.Enabled = False
        tsmAddRow.Enabled = False
        tsbAddRow.Enabled = False
        tsmUpdateRow.Enabled = False
        tsbUpdateRow.Enabled = False

        ' Setup the screen size and the column widths
        GetSettings()


        ' The mode comes before the employee; its setter makes it InquiryMode without write access.
        Me.Mode = DATA_FORM_MODE.ChangeMode

        ' Set the form's employee first. Its setter blocks in GetRetMaster until _RetMasters is
        ' filled, and the control can only get that array through its GetRetMasters event.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        Me.RCA002.CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        RCA002.Focus()

    End Sub


#End Region

#Region " Paint the Form Caption "
    Private Sub frmRCA002_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every paint; any failure is swallowed so a caption problem cannot stop the
            ' form from painting.
            SetupFormCaption(Me, _
               Description, _
               GetDistrictString(), _
               "TELTANOR/OASIS")
        Catch ex As Exception
            ' ignore any exception
        End Try
    End Sub
#End Region

#Region " Windowing Functionality "
    ''' <summary>
    ''' Bring the form to the front
    ''' when it gets focus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRCA002_Shown( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
    ) Handles MyBase.Shown
        Me.BringToFront()
    End Sub

    Private Sub frm_ResizeEnd( _
                   ByVal sender As Object, _
                   ByVal e As System.EventArgs) _
               Handles MyBase.ResizeEnd
        ' Only normal-state bounds are stored, so a minimized or maximized size never replaces the
        ' saved one.
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        SaveFormLocSize(Me, SettingsRCA002FormLocSize)
    End Sub

    Private Sub frm_Move( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles MyBase.Move
        If Me.WindowState = FormWindowState.Normal Then
            ' Load hides the form before restoring its saved bounds. This check stops the moves
            ' made during that restore from being written back as settings.
            If Not Me.Visible OrElse Not Me.Created Then Exit Sub
            SaveFormLocSize(Me, SettingsRCA002FormLocSize)
        End If
    End Sub
#End Region

#Region " Auto Highlight Management "

    ''' <summary>
    ''' Get the fields Requiredd when Auto-Highlighting is turned on.
    ''' Get the app settings and set the state of the Autohighlight.
    ''' </summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    Private Sub GetRequiredFields()
        ' Register the form with the fields that are required.
        Dim ctrl() As Control = RCA002.GetRequiredFields()
        ' The form must be registered with its required controls before it is highlighted or
        ' un-highlighted below.
        RequiredFieldsHighlighter.RegisterForm(Me, ctrl)

        ' set up the autohighlight option for this window
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Turn the highlighting of the required fields on or off
    ''' </summary>
    Private Sub tsmAutoHighlightRequiredFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus("")

        ' _PinkON is Shared, so this also changes the flag seen by every other open instance of
        ' this form.
        _PinkON = tsmAutoHighlightRequiredFields.Checked
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

        If tsmAutoHighlightRequiredFields.Checked Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region

    ' Summary
    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property

    ''' <summary>
    ''' The number of instances that have been created
    ''' </summary>
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal Value As Integer)
            _InstanceCount = Value
        End Set
    End Property

    ''' <summary>
    ''' The current employee' 
    ''' when that employee is set, also generate the new ID and display the data
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
            ' The ID is the SSN followed by the enum name of the mode; for example, SSN
            ' "123456789" in ChangeMode gives "123456789ChangeMode". The mode must be set before
            ' the employee for the ID to carry the right mode.
            _MyID = Value.SSN & Me.Mode.ToString
            ' Assigning an employee always reloads the screen, including a blocking server request
            ' in GetRetMaster.
            Me.DisplayData()
        End Set
    End Property

    ''' <summary>
    ''' Displays data when setting the employee
    ''' need to disable Save (1 or 2)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisplayData()
        ' Save stays off after every reload. It is turned on again only by the control's
        ' EnableSaveButton event or by a mode change through EnableSave.
        tsmSaveAndReturn.Enabled = False
        tsbSaveAndReturn.Enabled = False
        tsmSaveAndStay.Enabled = False
        tsbSaveAndStay.Enabled = False

        ' Get the data from the servers and display it.
        ' In Advanced it's sufficient to display data in the grid with the populate call.
        qlRetSys.Text = "(RS: *)"

        ' Get the R_Master information.
        GetRetMaster()

        LoadEmpFields()

    End Sub

    Private Sub EnableSave()
        ' Add and Change modes enable saving, and Inquiry disables it. Any other mode value leaves
        ' the buttons as they are.
        Select Case Me.Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.AddMode
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case TELTANOREnumerations.DATA_FORM_MODE.ChangeMode
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case TELTANOREnumerations.DATA_FORM_MODE.InquiryMode
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub

    ' Summary
    ' to change the mode, you need to reload the data
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)
            ' A non-inquiry mode is kept only when the link node's SecurityFlag is "W"; any other
            ' flag downgrades the request to InquiryMode. MyLinkNode must therefore be set before
            ' a non-inquiry mode is assigned. Setting InquiryMode never reads it.
            If Value <> DATA_FORM_MODE.InquiryMode Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    Value = DATA_FORM_MODE.InquiryMode
                End If
            End If
            _MyMode = Value
            ' Mode changes refresh both the status-strip text and the save buttons, so the two
            ' always reflect the stored mode.
            Me.DisplayMode()
            Me.EnableSave()
        End Set
    End Property
    ' SSN concatenated with the Mode 
    Public Property ID() As String
        Get
            Try
                ' The getter rebuilds the value from CurrentEmployee and Mode each time, so it
                ' follows mode changes. It returns Nothing if that fails.
                ID = Me.CurrentEmployee.SSN & Me.Mode.ToString
            Catch ex As Exception
                ID = Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property


#Region " Data Objects "
    ' This form has a single record for the defined subsidiary data
    Private WithEvents _RetMaster As New RetMaster
    Private _RetMasterRecs As Collection
    Private _RetMasters() As D_RET_MASTER

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

    Private Sub GetRetMaster()
        DisplayStatus("Getting RM data ...")

        Dim rm As New RetMaster

        ' See if the search is already underway
        ' and, if so, exit the function
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If

        ' Search parameters
        Dim srchparms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms

        srchparms.SSN = _CurrentEmployee.SSN
        srchparms.District = _CurrentEmployee.District
        srchparms.Status = "  " 'any
        _RetMaster.SearchParms = srchparms

        Try
            ' Hook the routines to be executed when the events are raised:
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False

            ' Start the progress bar
            StartProgress()

            ' Make source/data source request: note the SourceData is received as a collection of strings
            ' returned by the Event associated with NotifyGetRecordsDone.
            ' These results are then turned into structures -- one structure per record -- by the
            ' RetMasterDataRcvd Procedure.
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            ' The loop ends only after RetMasterDataRcvd has run and cleared both flags, or after
            ' an exception. DoEvents keeps the message loop running meanwhile, so the form can
            ' repaint and the user can still click other commands.
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As System.Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            errorMsg = ex.Message
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
        Finally
            CloseProgress(True)
            DisplayStatus("")
        End Try
    End Sub

    Private Sub RetMasterDataRcvd()
        ' Called when the NotifyGetRecordsDone from SocketProxy fires
        '
        ' Make sure this event doesn't keep firing: happens when you add a row using the table engines
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        ' Set _IsProcessing before clearing _IsSearching. The wait loop in GetRetMaster tests
        ' "_IsSearching Or _IsProcessing", so it never sees both False before the record array
        ' below has been built.
        _IsProcessing = True
        _IsSearching = False

        Try

            ' Get the data from the server; this returns a collection of strings, one per row
            _RetMasterRecs = _RetMaster.Requested_RetMaster

        Catch
            _RetMasterRecs = New Collection
        End Try

        ' Build the array of structures
        Dim i As Integer
        i = 0
        ' The array is sized from the record count. With zero records, ReDim to -1 gives an empty
        ' array, so the loops over _RetMasters simply do nothing.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        Dim str As String
        For Each str In _RetMasterRecs
            Dim rm As New D_RET_MASTER("")
            ' Each row string is parsed according to the server data type reported by the socket
            ' proxy.
            rm = rm.FromString(str, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(i) = rm
            i += 1
        Next

        ' Processing completed
        _IsProcessing = False


    End Sub
#End Region

#Region " Set up form items "

    Private Sub SetupIcons()
        With Me
            ' Set up each of the Options and their Icons
            SetupMenuAndButton(.tsmSaveAndStay, .tsbSaveAndStay, "icoDISJ24", Nothing)
            SetupMenuAndButton(.tsmSaveAndReturn, .tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)
            SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmClearScreen, .tsbClearScreen, "icoERASE24", Nothing)
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmRefresh, .tsbRefresh, "icoREFRESH24", Nothing)

            ' Set up each of the Edit Options and their Icons
            SetupMenuAndButton(.tsmAddRow, .tsbAddRow, "icoCREATE24", Nothing)
            SetupMenuAndButton(.tsmUpdateRow, .tsbUpdateRow, "icoCHECKSINGLE24", Nothing)
            SetupMenuAndButton(.tsmDeleteRow, .tsbDeleteRow, "icoDELETE24", Nothing)
            SetupMenuAndButton(.tsmDeleteAll, .tsbDeleteAll, "icoDELETEALL24", Nothing)

            SetupMenuAndButton(.tsmFirst, .tsbFirst, "icoSTART24", Nothing)
            SetupMenuAndButton(.tsmNext, .tsbNext, "icoNEXT24", Nothing)
            SetupMenuAndButton(.tsmPrevious, .tsbPrevious, "icoPREVIOUS24", Nothing)
            SetupMenuAndButton(.tsmLast, .tsbLast, "icoLAST24", Nothing)

            SetupMenuAndButton(.tsmGridOutput, .tsbGridOutput, "icoGRIDOUTPUT24", Nothing)

            SetupMenuAndButton(.tsmEditRow, .tsbEditRow, "icoPENCILSMALL24", Nothing)
        End With
    End Sub

    Private Sub SetupGender()
        qcboGender.Items.Clear()
        Dim li As New TELTANORSystem.GUI.Controls.SharedClasses.TELTANORListItem(" ", GENDERINFO.Undetermined)
        qcboGender.Items.Add(li)
        li = New TELTANORSystem.GUI.Controls.SharedClasses.TELTANORListItem("Female", GENDERINFO.Female)
        qcboGender.Items.Add(li)
        li = New TELTANORSystem.GUI.Controls.SharedClasses.TELTANORListItem("Male", GENDERINFO.Male)
        qcboGender.Items.Add(li)
    End Sub

    ''' <summary>
    ''' Set up and populate the Status Strips
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(CType(Me, System.Windows.Forms.Form))
        _SSManager.SetUpStatusStrips( _
            True, True, True, _
            True, True, True, True, True, True, _
            TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Data, _
            DATA_FORM_MODE.ChangeMode)

        Try
            Dim tspMessage As ToolStripItem = _SSManager.MessagePanel
            ' This local hides the field of the same name; the field itself is assigned after the
            ' Try block.
            Dim tspProgress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tspDataAccessMode As ToolStripItem = _SSManager.DataAccessModePanel

            Dim tspEmployeeName As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            With TryCast(tspEmployeeName, ToolStripStatusLabel)
                .BorderSides = ToolStripStatusLabelBorderSides.All
                .BorderStyle = Border3DStyle.SunkenInner
            End With
            tspEmployeeName.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds this panel by this exact name.
            tspEmployeeName.Name = "EmployeePanel"
            tspEmployeeName.AutoSize = True
            tspEmployeeName.Font = New Drawing.Font("Tahoma", 8.25!, FontStyle.Bold)
            tspEmployeeName.Text = "Employee Name"

            ' The strip is cleared and refilled so its panels end up in a fixed order: employee
            ' name, message, progress, then access mode.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tspEmployeeName)
            _SSManager.UpperStatusStrip.Items.Add(tspMessage)
            _SSManager.UpperStatusStrip.Items.Add(tspProgress)
            _SSManager.UpperStatusStrip.Items.Add(tspDataAccessMode)

        Catch ex As Exception
            ' ignore any failure to set up the status strips
        End Try

        ' Set the initial Access Mode.
        _SSManager.DataAccessModePanel.Text = "Change"

        ' Set up the progress bar and timer to control the bar
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        ' Set up the color of the Status Strips
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
    End Sub

#End Region

#Region " Start & Stop Progress Bar "
    ''' <summary>
    ''' Requires SetUpStatusStrips to have run, which Load does first; otherwise tspProgress is
    ''' Nothing.
    ''' </summary>
    Private Sub StartProgress()
        ' Initialize the Progress Bar to BLOCKS and set it to 0 
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0

        ' Set the Properties of the Progress Bar to Marquee and make it visible
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    Private Sub CloseProgress( _
                    Optional ByVal Peg As Boolean = True _
                    )
        Try
            ' Initialize the Progress Bar to BLOCKS and set it to the VALUE passed in
            ' This Generates a Progress of 0 to 100% based on VALUE
            tspProgress.Style = ProgressBarStyle.Blocks
            ' With Peg False, the bar keeps its current value and only changes style.
            If Peg Then
                tspProgress.Value = 100
            End If

            ' Set up the Timer Interval for clearing the Progress Bar from the screen
            ' The Timer will make the progress bar invisible based on the user setting
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        ' Turn OFF the Progress Bar and the TIMER once you have finished
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
#End Region

#Region " Window Related Events "
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsmLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click, tsmNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        ShowPreviousEmployee()
    End Sub

    ' Summary
    ' Print the Screen
    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
        DisplayStatus("")

        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region " Toolstrip button changes to be like Options menu "

    ''' <summary>
    ''' Put the new row  in the database and display it in the row data.
    ''' </summary>
    Private Sub tsbAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddRow.Click, tsmAddRow.Click
        DisplayStatus("")
        RCA002.AddRow()
    End Sub

    ''' <summary>
    ''' Remove selected row in the grid component with row data.
    ''' </summary>
    Private Sub tsbRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles tsbDeleteRow.Click, tsmDeleteRow.Click
        DisplayStatus("")
        RCA002.RemoveRow()
    End Sub

    ''' <summary>
    ''' Update values in the row in the database.
    ''' </summary> 
    Private Sub tsbUpdateRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles tsbUpdateRow.Click, tsmUpdateRow.Click
        DisplayStatus("")
        RCA002.UpdateRow()
    End Sub

    ''' <summary>
    ''' Delete all rows in a grid for specific id.
    ''' </summary>
    Private Sub tsbDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles tsbDeleteAll.Click, tsmDeleteAll.Click
        DisplayStatus("")
        RCA002.DeleteAll()
    End Sub

    ''' <summary>
    ''' Display Grid in the Excel Format
    ''' </summary> 
    ''' <history>
    ''' </history>
    Private Sub tsbGridOutput_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles tsbGridOutput.Click, tsmGridOutput.Click
        DisplayStatus("")

        RCA002.GridOutput()
    End Sub

    'Clear form
    Private Sub tsmClearScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearScreen.Click, tsbClearScreen.Click
        DisplayStatus("")
        RCA002.ClearField()
    End Sub

#End Region

#Region " OPTIONS Menu Events "

    'Save and Stay
    Private Sub tsmSaveAndStay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveAndStay.Click, tsmSaveAndStay.Click
        Dim tst As Boolean

        DisplayStatus("Saving ...")

        ' Check against uncommited editing
        If RCA002.IsEditUncommitted() Then
            Dim resp As DialogResult = _
                MessageBox.Show( _
                    "Editing changes have not been committed." & vbCrLf & "Do you want save without committing the changes to the grid?", _
                    "Save", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes - Save", "No - Don't Save", "Cancel", "Abort", "Retry", "Ignore", _
                    330, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            ' "No" stops the save; "Yes" saves without committing the open grid edit.
            If resp = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' On success the fields are cleared and the grid is searched again, so the grid shows the
        ' rows as stored. On failure, the message comes from the last result recorded in
        ' GlobalServerCalls.
        tst = RCA002.SaveData()
        If tst Then
            RCA002.ClearField()
            DisplayStatus("Save succeeded; refreshing record display ...")
            RCA002.Search("")
            DisplayStatus("Save succeeded")
        Else
            DisplayStatus(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg)
            MessageBox.Show( _
                GlobalServerCalls._UpdateDMasterPERSResultErrorMsg, _
                "Save", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error, _
                Windows.Forms.MessageBoxDefaultButton.Button1, _
                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        End If
    End Sub

    'Save and Return
    Private Sub tsmSaveAndReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveAndReturn.Click, tsmSaveAndReturn.Click
        Dim tst As Boolean

        DisplayStatus("Saving ...")

        ' Check against uncommited editing
        If RCA002.IsEditUncommitted() Then
            Dim resp As DialogResult = _
                MessageBox.Show( _
                    "Editing changes have not been committed." & vbCrLf & "Do you want save without committing the changes to the grid?", _
                    "Save", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes - Save", "No - Don't Save", "Cancel", "Abort", "Retry", "Ignore", _
                    330, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            If resp = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        tst = RCA002.SaveData()
        If tst Then
            ' The dirty flag is cleared before Me.Close.
            ResetDirtyFlag()
            DisplayStatus("Save succeeded")
            MessageBox.Show( _
                "Save succeeded", _
                "Save", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information, _
                Windows.Forms.MessageBoxDefaultButton.Button1, _
                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Me.Close()
        Else
            DisplayStatus(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg)
            MessageBox.Show( _
                GlobalServerCalls._UpdateDMasterPERSResultErrorMsg, _
                "Save", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error, _
                Windows.Forms.MessageBoxDefaultButton.Button1, _
                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        End If
    End Sub

    'Search and Refresh form
    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click, tsmRefresh.Click
        DisplayStatus("")
        ' Check against uncommited editing
        If RCA002.IsDirty() Then
            Me.BringToFront()
            Me.Focus()
            If MessageBox.Show( _
                    "Changes have not been saved." & vbCrLf & "Do you want to refresh the data without saving the changes?", _
                    "Refresh Data", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes - Refresh Anyway", "No - Don't Refresh", "Cancel", "Abort", "Retry", "Ignore", _
                    330, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                ) = Windows.Forms.DialogResult.No Then Exit Sub
        ElseIf RCA002.IsEditUncommitted() Then
            Me.BringToFront()
            Me.Focus()
            If MessageBox.Show( _
                    "Editing changes have not been committed." & vbCrLf & "Do you want to refresh the data without committing and saving the changes?", _
                    "Refresh Data", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes - Refresh Anyway", "No - Don't Refresh", "Cancel", "Abort", "Retry", "Ignore", _
                    330, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                ) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' The fields are cleared before the search, so no stale values remain on screen
        ' afterwards.
        RCA002.ClearField()
        RCA002.Search("")
    End Sub

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

#End Region

#Region " RCA002 Events "
    ' Summary
    ' Handle the CloseProgression Event from ucRCA002
    Private Sub RCA002_CloseProgression() Handles RCA002.CloseProgression
        CloseProgress()
    End Sub

    ' Summary
    ' Handle the DisplayStatusMsg Event from ucRCA002
    Private Sub RCA002_DisplayStatusMsg(ByVal msg As String) Handles RCA002.DisplayStatusMsg
        DisplayStatus(msg)
    End Sub

    ' Summary
    ' Handle the DisplayUsersecMessage Event from ucRCA002
    Private Sub RCA002_DisplayUsersecMsg(ByVal msg As String) Handles RCA002.DisplayUsersecMsg
        DisplayUsersec(msg)
    End Sub

    ' Summary
    ' Handle the EnableAddRowButton Event from ucRCA002
    Private Sub RCA002_EnableAddRowButton(ByVal enable As Boolean) Handles RCA002.EnableAddRowButton
        ' Clear the Status Bar
        DisplayStatus("")

        tsbAddRow.Enabled = enable
        tsmAddRow.Enabled = enable
    End Sub

    ' Summary
    ' Handle the EnableDeleteRowButton Event from ucRCA002
    Private Sub RCA002_EnableDeleteRowButton(ByVal enable As Boolean) Handles RCA002.EnableDeleteRowButton
        ' Clear the Status Bar
        DisplayStatus("")

        ' One flag drives both Delete Row and Delete All.
        tsbDeleteRow.Enabled = enable
        tsmDeleteRow.Enabled = enable
        tsbDeleteAll.Enabled = enable
        tsmDeleteAll.Enabled = enable
    End Sub

    ' Summary
    ' Handle the EnableEditRowButton Event from ucRCA002
    Private Sub RCA002_EnableEditRowButton(ByVal enable As Boolean) Handles RCA002.EnableEditRowButton
        tsbEditRow.Enabled = enable
        tsmEditRow.Enabled = enable
    End Sub

    ' Summary
    ' Handle the EnableSaveButton Event from ucRCA002
    Private Sub RCA002_EnableSaveButton(ByVal enable As Boolean) Handles RCA002.EnableSaveButton

        ' Save follows the mode: a changed row never enables it in InquiryMode.
        If Me.Mode = DATA_FORM_MODE.InquiryMode Then enable = False

        tsmSaveAndReturn.Enabled = enable
        tsbSaveAndReturn.Enabled = enable
        tsmSaveAndStay.Enabled = enable
        tsbSaveAndStay.Enabled = enable

    End Sub

    ' Summary
    ' Handle the EnableUpdateRowButton Event from ucRCA002
    Private Sub RCA002_EnableUpdateRowButton(ByVal enable As Boolean) Handles RCA002.EnableUpdateRowButton
        ' Clear the Status Bar
        DisplayStatus("")

        tsbUpdateRow.Enabled = enable
        tsmUpdateRow.Enabled = enable
    End Sub

    ' Summary
    ' Handle the GetRetMaster Event from ucRCA002
    Private Sub RCA002_GetRetMasters(ByRef rms() As D_RET_MASTER) Handles RCA002.GetRetMasters
        ' The caller receives a reference to the form's own array, so any change it makes to the
        ' elements is seen here too.
        rms = _RetMasters
    End Sub

    ''' <summary>
    ''' Enable or Disable the tsmRefresh based on whether the Search is 
    ''' enabled or disabled
    ''' </summary>
    ''' <param name="Enabled"></param>
    ''' <remarks></remarks>
    Private Sub RCA002_SearchEnabled(ByVal Enabled As Boolean) Handles RCA002.SearchEnabled
        ' Only the menu item follows this event; the Refresh tool-strip button keeps its state.
        tsmRefresh.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Handle the StartProgression Event from ucRCA002
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RCA002_StartProgression() Handles RCA002.StartProgression
        StartProgress()
    End Sub
#End Region

#Region "Load Employee Fields"
    Private Sub LoadEmpFields()
        StartProgress()

        'show the employee's SSN data
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        Dim strRSV(1) As String

        Dim bdr As New Text.StringBuilder
        ' The status text is the displayed name, five spaces, then both trimmed values from
        ' GetSSN_ExtRef separated by one space. For example, "SMITH, ANN" with "A1" and "B2" gives
        ' "SMITH, ANN     A1 B2".
        bdr.Append(Employee.getDisplayedName(_CurrentEmployee))
        bdr.Append(Space(5))

        strRSV(0) = ""
        strRSV(1) = ""
        _SSNClass.GetSSN_ExtRef( _
            _CurrentEmployee, _
            strRSV _
        )

        bdr.Append(Trim(strRSV(0)))
        bdr.Append(Space(1))
        bdr.Append(Trim(strRSV(1)))
        DisplayEmployeeName(bdr.ToString)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' The indexes match the order of the items added in SetupGender: 0 blank, 1 Female, 2
        ' Male. Any other Gender value leaves the selection unchanged.
        Select Case _CurrentEmployee.Gender
            Case GENDERINFO.Female
                qcboGender.SelectedIndex = 1
            Case GENDERINFO.Male
                qcboGender.SelectedIndex = 2
            Case GENDERINFO.Undetermined
                qcboGender.SelectedIndex = 0
        End Select

        'get the retired name
        Dim name As String = ""
        ' The first record with status "A" supplies the name. If there is none, the box is left
        ' empty. The name reads "First M Last", so a blank middle initial leaves two spaces.
        ' _RetMasters must already have been filled by GetRetMaster.
        For Each rm As D_RET_MASTER In _RetMasters
            If rm.DrmStatus = "A" Then
                name = rm.DrmFirstName & " " & _
                       rm.DrmMidInit & " " & _
                       rm.DrmLastName
                Exit For
            End If

        Next
        qtxtRetireName.Text = name

        CloseProgress()

    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' Fails quietly if the status strips were never built or the panel is missing.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
            ' No need to log this error
        End Try
    End Sub
#End Region

#Region "Employee Navigation"
    Private Sub ShowFirstEmployee()
        ' Both strips stay disabled while the employee is switched. The CurrentEmployee setter
        ' pumps messages during its server request, so this blocks a second navigation click from
        ' starting mid-switch.
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Dim thisEmp As Integer = -1
        Dim nextEmp As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo EnableNavigation
        Try
            ' IndexOf relies on Employee equality matching a pool entry. If there is no match, or
            ' the conversion throws, thisEmp stays -1 and nothing moves.
            thisEmp = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception
            ' not found
        End Try

        ' no need to do anything if there is only 0 - 1 employee in the pool
        ' or if the current employee is already the first employee in the employee pool
        If thisEmp < 0 OrElse thisEmp = 0 Then GoTo EnableNavigation

        nextEmp = 0

        ' The prompt depends on the form's own _IsDirty flag, the control's dirty state and the
        ' mode. Inquiry mode never prompts.
        If Me.Mode <> DATA_FORM_MODE.InquiryMode AndAlso (_IsDirty OrElse RCA002.IsDirty) Then
            Dim dr As DialogResult = MessageBox.Show( _
                    "You have unsaved changes in this form. Do you want to save them before closing?", _
                    "Save Dialog", _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                    0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            If dr = Windows.Forms.DialogResult.Yes Then
                Me.SaveData(Nothing)
                ' Navigation goes ahead after "Yes" only when _IsSaved is True afterwards;
                ' otherwise the current employee stays on screen.
                If Not _IsSaved Then GoTo EnableNavigation

            ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                GoTo EnableNavigation
            Else
                ' "No" discards the changes by clearing the dirty flag, then moves on.
                Me.ResetDirtyFlag()
            End If
        End If

        If nextEmp < 0 Then GoTo EnableNavigation

        Me.CurrentEmployee = EDFromEmployeePoolArray(nextEmp)

' Every path, including early exits, reaches this label, so the menu and tool strip are always
' re-enabled.
EnableNavigation:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        Me.Activate()
    End Sub

    Private Sub ShowPreviousEmployee()
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Dim thisEmp As Integer = -1
        Dim nextEmp As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo EnableNavigation
        Try
            thisEmp = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception
            ' not found
        End Try

        ' no need to do anything if there is only 0 - 1 employee in the pool
        ' or if the current employee is already the first employee in the employee pool
        If thisEmp < 0 OrElse thisEmp = 0 Then GoTo EnableNavigation

        ' Because index 0 is excluded above, thisEmp - 1 is never negative here.
        nextEmp = thisEmp - 1

        If Me.Mode <> DATA_FORM_MODE.InquiryMode AndAlso (_IsDirty OrElse RCA002.IsDirty) Then
            Dim dr As DialogResult = MessageBox.Show( _
                    "You have unsaved changes in this form. Do you want to save them before closing?", _
                    "Save Dialog", _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                    0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            If dr = Windows.Forms.DialogResult.Yes Then
                Me.SaveData(Nothing)
                If Not _IsSaved Then GoTo EnableNavigation

            ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                GoTo EnableNavigation
            Else
                Me.ResetDirtyFlag()
            End If
        End If

        If nextEmp < 0 Then GoTo EnableNavigation

        Me.CurrentEmployee = EDFromEmployeePoolArray(nextEmp)

EnableNavigation:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        Me.Activate()
    End Sub

    Private Sub ShowLastEmployee()
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Dim thisEmp As Integer = -1
        Dim nextEmp As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo EnableNavigation
        Try
            thisEmp = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception
            ' not found
        End Try

        ' no need to do anything if there is only 0 - 1 employee in the pool
        ' or if the current employee is already the last employee in the employee pool
        If thisEmp < 0 OrElse thisEmp >= EmployeeLoader.EmployeePoolArray.Length - 1 Then GoTo EnableNavigation

        nextEmp = EmployeeLoader.EmployeePoolArray.Length - 1

        If Me.Mode <> DATA_FORM_MODE.InquiryMode AndAlso (_IsDirty OrElse RCA002.IsDirty) Then
            Dim dr As DialogResult = MessageBox.Show( _
                    "You have unsaved changes in this form. Do you want to save them before closing?", _
                    "Save Dialog", _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                    0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            If dr = Windows.Forms.DialogResult.Yes Then
                Me.SaveData(Nothing)
                If Not _IsSaved Then GoTo EnableNavigation

            ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                GoTo EnableNavigation
            Else
                Me.ResetDirtyFlag()
            End If
        End If

        If nextEmp < 0 Then GoTo EnableNavigation

        Me.CurrentEmployee = EDFromEmployeePoolArray(nextEmp)

EnableNavigation:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        Me.Activate()
    End Sub

    Private Sub ShowNextEmployee()
        Me.MenuStrip1.Enabled = False
        Me.tlStrpAc.Enabled = False
        Dim thisEmp As Integer = -1
        Dim nextEmp As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo EnableNavigation
        Try
            thisEmp = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception
            ' not found
        End Try

        ' no need to do anything if there is only 0 - 1 employee in the pool
        ' or if the current employee is already the last employee in the employee pool
        If thisEmp < 0 OrElse thisEmp >= EmployeeLoader.EmployeePoolArray.Length - 1 Then GoTo EnableNavigation

        nextEmp = thisEmp + 1

        If Me.Mode <> DATA_FORM_MODE.InquiryMode AndAlso (_IsDirty OrElse RCA002.IsDirty) Then
            Dim dr As DialogResult = MessageBox.Show( _
                    "You have unsaved changes in this form. Do you want to save them before closing?", _
                    "Save Dialog", _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Question, _
                    Windows.Forms.MessageBoxDefaultButton.Button1, _
                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                    0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center _
                )
            If dr = Windows.Forms.DialogResult.Yes Then
                Me.SaveData(Nothing)
                If Not _IsSaved Then GoTo EnableNavigation

            ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                GoTo EnableNavigation
            Else
                Me.ResetDirtyFlag()
            End If
        End If

        If nextEmp < 0 Then GoTo EnableNavigation

        Me.CurrentEmployee = EDFromEmployeePoolArray(nextEmp)

EnableNavigation:
        Me.MenuStrip1.Enabled = True
        Me.tlStrpAc.Enabled = True

        Me.Activate()
    End Sub

    Private Sub btnSSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As EMP_DATA
        Dim emp As Employee = New Employee( _
            EmployeeLoader.EmployeePoolArray(IDX).District, _
            EmployeeLoader.EmployeePoolArray(IDX).SSN _
        )
        ' IDX must be a valid pool index; the callers only pass 0, Length - 1, or a neighbour of
        ' an index they have already checked.
        EDFromEmployeePoolArray = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function
#End Region

#Region " Private Methods "

    Private Sub SaveColumnWidths()
        ' Save the number of columns in the grid
        SettingsRCA002FormColCount = RCA002.qgDetails.Columns.Count.ToString

        ' Get the widths of the columns in the grid
        ReDim SettingsRCA002FormColWidths(RCA002.qgDetails.Columns.Count - 1)
        Dim i As Integer
        For i = 0 To RCA002.qgDetails.Columns.Count - 1
            SettingsRCA002FormColWidths(i) = (RCA002.qgDetails.Columns(i).Width.ToString)
        Next
    End Sub

    Private Sub GetSettings()
        ' Set up the Form Size from the last time the form was opened
        SetupFormLocSize(Me, SettingsRCA002FormLocSize, False)

        ' Set the Column Widths in the grid based on Preferences
        SetGridColumnWidths()
    End Sub

    Private Sub SetGridColumnWidths()

        ' A saved count of 0 means nothing has been stored yet, so the current grid widths are
        ' saved as the first settings.
        If CInt(SettingsRCA002FormColCount) > 0 Then
            Dim i As Integer
            For i = 0 To RCA002.qgDetails.Columns.Count - 1
                ' A saved width is applied only if it exists for that column, is numeric, and is
                ' over 20. For example, saved widths {"80","15"} on three columns set column 0 to
                ' 80 and leave columns 1 and 2 at their defaults.
                If (i <= SettingsRCA002FormColWidths.Length - 1) _
                        AndAlso _
                   IsNumeric(SettingsRCA002FormColWidths(i)) _
                        AndAlso _
                   (CInt(SettingsRCA002FormColWidths(i)) > 20) Then
                    RCA002.qgDetails.Columns(i).Width = CInt(SettingsRCA002FormColWidths(i))
                End If
            Next
        Else
            SaveColumnWidths()
        End If

    End Sub


    Private Sub EnableDisableEmployeeNavigation( _
        ByVal disable As Boolean _
        )
        ' Passing True disables these items, and False enables them.
        With Me
            .tsmOptions.Enabled = Not disable
            .tsmFirst.Enabled = Not disable
            .tsmPrevious.Enabled = Not disable
            .tsmNext.Enabled = Not disable
            .tsmLast.Enabled = Not disable
            .tsbFirst.Enabled = Not disable
            .tsbPrevious.Enabled = Not disable
            .tsbNext.Enabled = Not disable
            .tsbLast.Enabled = Not disable
            .tsmWindow.Enabled = Not disable
        End With
    End Sub


    Private Sub SaveData(ByVal x() As String)

    End Sub

    Private _DEFAULTDESC As String = "Retirement Master (my|CalPERS) (CARTMP)"
    Private Function Description() As String

        ' Without a link node, the default text is used. It is the same as the designer's window
        ' title.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function


    Public Sub DisplayMode()
        ' Mode can be assigned before Load has built the status strips; in that case the panel is
        ' updated on a later call.
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        ' Logging and the status update are in separate Try blocks, so a logging failure does not
        ' stop the message from showing.
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
            ' never mind
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
            ' never mind
        End Try

    End Sub

    Public Sub DisplayUsersec(ByVal msg As String)
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setUsersecString(msg)
        Catch ex As Exception
            ' never mind
        End Try
    End Sub

    Private _IsSaved As Boolean
    Private _IsDirty As Boolean

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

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

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    Private Sub tsmEditSelectedRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditRow.Click, tsbEditRow.Click
        Me.RCA002.EditCurrentRow()
    End Sub

#End Region

End Class
