' Hosts one report-entry user control, sets up its toolbar and menus, and sends the report request
' to a server through a shared socket proxy. Submit resets the job script buffer, hooks
' ProcessReport and HandleTimeout onto the shared callback object and sends the command. It then
' pumps DoEvents in loops on two shared flags until the replies or the 120-second limit clear
' them. ProcessReport reads each reply's header codes to record the job number, collect job script
' lines into holdJobScript, or end the wait, and Submit then reports the outcome. Save and
' Retrieve pass the batch number through the user-preset store keyed by the link node's master
' file ID. ReportSelection must be set, normally through LoadSelection, before Load or any toolbar
' handler runs, since they all branch on it.
Imports System.ComponentModel

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.QSSNET
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDBases

Public Class frmRCA681

    ' Report Job Menu form

#Region "Windows Forms Designer"

#End Region

#Region "Constants"

#End Region

#Region "Counters"

#End Region

#Region "Windows API Calls"

#End Region

#Region "Class Variables"
#End Region

#Region "Handle Events"


    ''' <summary>
    ''' These flags are shared, so every instance of the form sees them. Submit sets _IsSearching
    ''' and waits until ProcessReport or HandleTimeout clears it, then waits on _IsProcessing, which
    ''' ProcessReport sets on each reply and clears when the reply sequence ends.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

#End Region

#Region "User Controls"

    ''' <summary>
    ''' The single report control that Load places on the form; its required fields feed the
    ''' highlighter, and its batch number field is what presets save and restore.
    ''' </summary>
    Friend RCA681 As New ucRCA681
    ''' <summary>
    ''' Because this field is shared, a selection set on the EntryPoint instance through
    ''' LoadSelection applies to every instance.
    ''' </summary>
    Private Shared _ReportSelection As String

#End Region

#Region "Form Level Variables"

    Friend snapshotFile As String()
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    Dim _SSManager As TELTANORStatusStripManager


    Friend errorMsg As String

    ''' <summary>
    ''' Shared buffer of job script lines from server replies. Submit shrinks it back to two empty
    ''' slots, ProcessReport grows it, and View Job Script joins it into one text.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines already stored; ProcessReport writes each new batch starting at this
    ''' offset.
    ''' </summary>
    Dim intJobScriptEntries As Integer
    Friend ReportName As String = ""

#End Region

#Region "Form Properties"

    ''' <summary>
    ''' Holds the last preset array; SaveData points it at the caller's array instead of copying
    ''' element by element.
    ''' </summary>
    Shared dataRCA681(100) As String
    Dim _MyLinkNode As LinkNode

#End Region

#Region "Constructors"

    ''' <summary>
    ''' A shared constructor runs once for the type, so the pink-mode handler is attached once and
    ''' updates the shared _PinkON flag for all instances.
    ''' </summary>
    Shared Sub New()

        'subscribes to the Pink mode changes
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

#End Region

#Region "Form and Menu Controls"

    Private Shared _PinkON As Boolean


    ''' <summary>
    ''' Only records the new state; it does not re-highlight this form's fields.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Private _ReportMessage As String
    Private _StatusMessage As String


    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' The getter and the setter both upper-case the value, so the "RCA681" cases match whatever
    ''' case the caller used. The property must be set before it is read, because the getter calls
    ''' ToUpper on the stored value.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property


    Private Sub frmRCA681_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub
    ''' <summary>
    ''' The status strip is set up first because DisplayMsg works through _SSManager. The toolbar
    ''' icons follow, then the report control is laid out for the RCA681 selection.
    ''' </summary>
    Private Sub frmRCA681_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()

        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Select Case _ReportSelection

            Case "RCA681"
                With RCA681
                    .Left = 40
                    .Top = 80
                End With

                ' The form stays hidden while the control is added and the form is resized to fit
                ' it.
                Me.Visible = False
                Me.Controls.Add(RCA681)
                With RCA681.MySize
                    ' The form gets a margin of 100 wide and 170 tall around the control; for
                    ' example, a 600 by 400 control gives a 700 by 570 form.
                    Me.Size = New System.Drawing.Size(.Width + 100, .Height + 170)
                End With
                SetFormTitle("MR87 Final Report and Tape (RCA681)")
                ' This runs after the control is added, because the required fields are read from
                ' RCA681.
                GetRequiredFields()
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description(), False)

    End Sub

    Private Sub frmRCA681_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' The caption is rebuilt on every paint, and any exception from it is swallowed so
            ' painting goes on.
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmRCA681_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        MyBase.BringToFront()

    End Sub
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' Ctrl+H flips the shared pink flag and applies or removes the highlighting on this form
        ' only.
        If e.Control = True Then 'ctrl was pressed down first
            If e.KeyCode = Keys.H Then
                _PinkON = Not _PinkON 'toggle
                If _PinkON Then
                    RequiredFieldsHighlighter.HighlightRequiredFields(Me)
                Else
                    RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
                End If
            End If
        End If

    End Sub
    Private Sub GetRequiredFields()

        Dim RequiredFields() As Control = RCA681.GetRequiredFields

        RequiredFieldsHighlighter.RegisterForm(Me, RequiredFields)
        ' The starting state comes from the user setting and replaces whatever an earlier toggle
        ' or pink change left in the shared flag.
        _PinkON = SettingsAutoHighlightRequiredFields 'changes the module variable
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If


    End Sub
    Shared Sub LoadSelection(ByVal selectTree As String)

        ' This sets the selection on the form held by EntryPoint, not on the caller's instance.
        EntryPoint._RCA681form.ReportSelection = selectTree

    End Sub
    Friend Sub DisplayMsg(ByVal msg As String)

        ' DISPLAY A MESSAGE IN THE LEFT SIDE OF THE STATUS STRIP
        _SSManager.setStatusMessage(msg)

    End Sub


#End Region

#Region "Tool Strip Menu Controls"
    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

#Region " JOB SUBMISSION        "
    ''' <summary>
    ''' Runs the whole request synchronously on the UI thread: it validates, builds and sends the
    ''' command, waits for the replies while pumping events, shows the result, then records job
    ''' completion and removes its handlers.
    ''' </summary>
    Private Sub Submit()

        Dim strData As String = ""
        ' Resetting the count and the buffer first makes the first script reply in ProcessReport
        ' allocate holdJobScript from scratch.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection 'Sets Submit button mouse-click actions depending on Report Selected

            Case "RCA681" 'all following event handlers for Submit Button Click for each report type

                ' A False result from CheckRCA681 stops the submission before anything is sent to
                ' the socket.
                If Not CheckRCA681() Then
                    Exit Sub
                End If
                DisplayMsg("")
                ucRCA681.Send(strData)
        End Select

        ' Both branches send command 03 with option 01, and ProcessReport handles the replies
        ' whose command code is 03.
        Dim mainCmd As String = "03"
        Dim optCmd As String = "01"

        Select Case _ReportSelection
            Case "RCA681"
                mainCmd = "03"
                optCmd = "01"
        End Select

        ' Prepares the shared callback object: it names this form as the consumer, turns off
        ' caching and clears records left from an earlier request.
        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu._MyConsumerFormName = Me.Name
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        Call EntryPoint._SCBJobMenu.ResetRecords()

        ' Set before sending so the wait loop below does not end before a reply arrives.
        _IsSearching = True 'cleared in the HandleTimeout and ProcessReport below 
        _ReportMessage = ""
        _StatusMessage = ""

        EntryPoint.__LastJobTime = DateAndTime.Now() 'this is used to time the duration of the report
        EntryPoint.__LastLinkNodeText = Description()

        ' Removing before adding leaves exactly one subscription, even if an earlier Submit left a
        ' handler attached, so a reply is not processed twice.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        ' Sends the request through the job-menu socket proxy, with the command codes chosen above
        ' and strData as the payload.
        EntryPoint._SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, mainCmd, optCmd, "00", "Y", strData))


        ' HandleTimeout is called if this takes more than 2 minutes
        Dim dTimeUsed As Date = DateAndTime.Now
        Dim ts1 As TimeSpan = DateAndTime.Now - dTimeUsed

        ' DoEvents keeps the UI and the socket callbacks running. Each pass checks the elapsed
        ' time, and once 120 seconds pass, HandleTimeout clears both flags and removes the
        ' handlers, which ends the loop.
        While _IsSearching = True
            System.Windows.Forms.Application.DoEvents()

            ts1 = DateAndTime.Now - dTimeUsed

            If ts1.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        'Processing
        While _IsProcessing = True
            ' The second wait covers script lines that arrive after the job number. It ends only
            ' when ProcessReport sees a final or unrecognised status, or when HandleTimeout runs.
            System.Windows.Forms.Application.DoEvents()
        End While

        ' A dialog appears only for messages starting with "Error" or "Job launched: ". After a
        ' timeout the report message stays empty, so only the timeout text remains in the status
        ' strip.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)

            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, vbCritical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, vbInformation, "Launch Job")
            End If
        End If

        'CheckJobComplete sets _LastLinkNodeText = Nothing and _LastJobNumber = Nothing which we need at
        'the end of this method
        CheckJobComplete()

        ' Refreshes the recent jobs menu after CheckJobComplete has updated the job state.
        SetJobHistoryMenuState(tsmRecentJobs)

        ' This final removal covers the success path, where ProcessReport can leave both handlers
        ' attached.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Validation gate for Submit; as written it returns True, so the request is sent.
    ''' </summary>
    Private Function CheckRCA681() As Boolean

        Dim boolCheck As Boolean
        boolCheck = True
        With RCA681

        End With

        Return boolCheck

    End Function

    'Handles timeout after 2 minutes of waiting from server, see the Submit Method 
    'the actions handled a timeout call from SocketCallBack
    Private Sub HandleTimeout(ByVal sender As Object)
        ' Each RemoveHandler has its own Try, so a failure on one does not skip the other or the
        ' flag reset below.
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Clearing both flags releases both wait loops in Submit.
        _IsSearching = False
        _IsProcessing = False

    End Sub

    'Sub processes this job request that has been requested from the OASIS SERVER 
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Runs for each reply: it marks processing as started and ends the first wait, which moves
        ' Submit on to the second loop.
        _IsProcessing = True
        _IsSearching = False

        ' Command 01 option 01 reports the launch status, where 02 or 03 means failure. Command 03
        ' option 00 carries the job number, and option 01 carries script lines under status 02 and
        ' ends the sequence under status 03.
        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                                'Do nothing

                            Case "01"

                            Case "02", "03"
                                ' For example, command 01, option 01, status 02 gives "Error
                                ' launching Job! (code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00" 'This gathers the job number from the Server and assigns it to the module variable used by the Status Monitor form
                        ' The launch counts as failed when the first four characters are blank.
                        ' Otherwise the job number is the first ten characters trimmed, so "12345
                        ' rest" yields "12345".
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' On success the handlers and _IsProcessing stay as they are, so
                            ' Submit keeps waiting for the script lines.
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber

                        End If
                        ' Set on both branches, so a failed launch still counts as a server
                        ' response.
                        EntryPoint.booServerResponse = True

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"

                            Case "02"
                                Dim dPer As Double
                                Dim ss1 As String
                                Dim Ctr As Double
                                Dim lngDataLineLen As Integer 'data line width from OASIS SERVER for JOB SCRIPT retrieval
                                Dim scCtr As Integer

                                ' The sender is cast to the socket proxy to read its data type:
                                ' "MPE" servers send 72-character lines and all others send 128.
                                Dim currSock As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = sender

                                'define the length of the lines
                                If currSock.ServerDataType = "MPE" Then
                                    lngDataLineLen = 72
                                Else
                                    lngDataLineLen = 128
                                End If

                                ' The reply is cut into fixed-width lines. For example, 150
                                ' characters at width 72 gives 2 whole lines; the remainder of 6
                                ' adds one, giving 3 slots, and the loop runs three times.
                                dPer = strInfo.Length \ lngDataLineLen

                                If strInfo.Length Mod lngDataLineLen <> 0 Then
                                    dPer = dPer + 1
                                End If

                                ' The first batch allocates dPer + 1 slots, and later batches grow
                                ' the array while keeping earlier lines. For example, 150
                                ' characters at width 72 gives holdJobScript(3) with lines at
                                ' indices 0 to 2; a second reply of 72 characters then gives ReDim
                                ' Preserve to 4, with its line at index 3.
                                If intJobScriptEntries = 0 Then
                                    ReDim holdJobScript(CInt(dPer))
                                Else
                                    ReDim Preserve holdJobScript(CInt(dPer) + intJobScriptEntries)
                                End If

                                'stores the Job Script in a place holder array for later use with the VIEW JOB SCRIPT form

                                For Ctr = 1 To dPer

                                    ' Mid takes the Ctr-th slice, and the last slice may be
                                    ' shorter; for 150 characters at width 72 it covers characters
                                    ' 145 to 150.
                                    ss1 = getJobScriptLine(Mid(strInfo, 1 + ((CInt(Ctr) - 1) * lngDataLineLen), lngDataLineLen))
                                    holdJobScript(CInt(Ctr - 1) + intJobScriptEntries) = ss1
                                Next

                                ' Moves the offset past this batch so the next reply appends after
                                ' it.
                                intJobScriptEntries = intJobScriptEntries + CInt(dPer)

                            Case "03"
                                ' Status 03 ends the sequence: it removes the handlers and clears
                                ' _IsProcessing, which releases Submit's second wait.
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                            Case Else
                                ' Any unrecognised status also ends the sequence the same way.
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Each slice is trimmed and prefixed with a space. A slice exactly equal to "PACT" before
    ''' trimming becomes " !PACT" with no line break; every other slice ends with a newline, so "
    ''' RUN X  " becomes " RUN X" plus a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String

        '   This function resets Job Script lines to display more cleanly

        getJobScriptLine = ""
        If s1 = "PACT" Then
            getJobScriptLine = getJobScriptLine & " !" & s1.Trim

        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & Environment.NewLine
        End If

    End Function

#End Region

#End Region

#Region "Form Context Menu"
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        ' Clearing acts only for the RCA681 selection; any other selection does nothing.
        Select Case ReportSelection
            Case "RCA681"
                RCA681.ClearField()
        End Select

    End Sub
    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection 'Sets Save button mouse-click actions depending on Report Selected
            Case "RCA681"
                SaveRCA681()
        End Select
    End Sub
    ''' <summary>
    ''' Only the batch number is kept, in slot 0 of a 101-slot array, and the other slots stay
    ''' Nothing.
    ''' </summary>
    Private Sub SaveRCA681()

        Dim aryData(100) As String 'Move the data elements into the array

        With RCA681
            aryData(0) = Trim(.qtbBatchNo.Text)
        End With
        ' SaveData is shared and stores the preset under the link node of the EntryPoint form, not
        ' necessarily this instance.
        SaveData(aryData)

    End Sub
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection 'Sets Retrieve button mouse-click actions depending on Report Selected
            Case "RCA681"
                RetrieveRCA681()
                Call MyBase.BringToFront()
        End Select
        Exit Sub

    End Sub
    Private Sub RetrieveRCA681()

        Dim aryData() As String

        aryData = RetrieveData()
        ' If no preset exists, the array is empty, or no batch number was stored, the field is
        ' left unchanged.
        If aryData Is Nothing Then Exit Sub
        If aryData.Length = 0 Then Exit Sub
        If aryData(0) Is Nothing Then Exit Sub

        With RCA681
            .qtbBatchNo.Text = Trim(aryData(0))
        End With
    End Sub
    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Call MyBase.Close()
    End Sub
    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA681"
                SaveRCA681()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA681"
                RCA681.ClearField()
        End Select
    End Sub
    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub
    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Call MyBase.Close()
    End Sub
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Joining with no separator relies on getJobScriptLine having given each line its
                ' own leading space and trailing newline. Any exception while showing the form is
                ' swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Enumerations"

#End Region


#Region "Class Properties"

#End Region

#Region "Class Constructors and Destructor"

#End Region

#Region "Class Methods"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub SetUpStatusStrips()
        ' This must run before any DisplayMsg call, which goes through _SSManager.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, _
                                        False, False, True, True, _
                                        True, True, _
                                        TELTANOREnumerations.TELTANORStatusStripMode.FormNetworkBound, TELTANOREnumerations.DATA_FORM_MODE.SCREEN_MODE)

    End Sub

    ''' <summary>
    ''' Returns True for Nothing, an empty string or a string that is all spaces, because RTrim
    ''' removes trailing spaces. For example, "   " is blank, but " a" is not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        'EXAMPLES

        ' Use this to check a variable string assignment that you want to replace with
        ' a default value in case of a blank string; i.e(If BlankStringValue(myVariableString) Then . . .


        BlankStringValue = False

        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True

    End Function
    Friend Sub SetFormTitle(ByVal strTitle As String)
        ' This procedure centers the title 

        Dim strCompanyName = strTitle
        Dim strTitleBar = "TELTANOR/OASIS"
        Dim strSubHeader As String
        Dim intCtrNum As Long
        Dim intLoopOver As Long
        Dim strTitleSpacer As String

        strSubHeader = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        ' Centres the header in 120 characters by putting the same spacer on both sides. For
        ' example, a 35-character title, the 14-character title bar and a 41-character sub-header
        ' leave 30, giving 15 spaces on each side. If the total exceeds 120, the loop adds no
        ' spaces.
        intLoopOver = 120 - (Len(strCompanyName) + Len(strTitleBar) + Len(strSubHeader))
        intLoopOver = intLoopOver \ 2
        strTitleSpacer = ""
        For intCtrNum = 1 To intLoopOver
            strTitleSpacer = strTitleSpacer & " "
        Next

        Me.Text = strCompanyName & strTitleSpacer & strSubHeader & strTitleSpacer & strTitleBar

    End Sub
    ''' <summary>
    ''' Works on the EntryPoint form's selection and link node, whose MyLinkNode must be assigned
    ''' before the MasterFileID is read.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._RCA681form.ReportSelection
            Case "RCA681"
                dataRCA681 = x
                SaveUserPreset(EntryPoint._RCA681form.MyLinkNode.MasterFileID, dataRCA681)
        End Select

    End Sub
    ''' <summary>
    ''' Returns Nothing when the selection is not RCA681; RetrieveRCA681 checks for that.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case EntryPoint._RCA681form.ReportSelection
            Case "RCA681"

                dataRCA681 = GetUserPreset(EntryPoint._RCA681form.MyLinkNode.MasterFileID)
                Return dataRCA681

        End Select

        Return Nothing

    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' The recent jobs item is refreshed each time the File menu opens, so its state follows
        ' jobs completed elsewhere.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
    Private Sub tsmRecentJobs_Click(sender As System.Object, e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

#End Region

    ''' <summary>
    ''' Fallback text used for the caption, the window menu and the job record until a link node is
    ''' assigned.
    ''' </summary>
    Dim _DEFAULTDESC As String = "MR87 Final Report and Tape (RCA681)"

    ''' <summary>
    ''' Returns the trimmed link node description, or the default text when no link node is set.
    ''' </summary>
    Private Function Description() As String

        If (_MyLinkNode Is Nothing) Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

End Class
