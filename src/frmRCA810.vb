' Hosts one report-parameter control on a Windows form: it lays the control out, checks its date
' range, sends a job-launch command to a server and keeps the job script the server streams back.
' Submit sends the command and then spins on DoEvents while the shared flags _IsSearching and
' _IsProcessing are set. ProcessReport, hooked to _SCBJobMenu events, clears those flags, as does
' HandleTimeout. Presets are a string array with fixed positions that SaveRCA810 and
' RetrieveRCA810 pass through the shared SaveData and RetrieveData, which reach the form through
' _RCA810form. Nearly every action runs only when the report selection is "RCA810".
Imports TELTANORSystem.TELTANORNetBase.clsUtilities
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORNodeMaster
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

Public Class frmRCA810
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter control. Load adds it to the form only for the "RCA810" selection. Validation,
    ''' save, retrieve and clear all read or write its fields.
    ''' </summary>
    Friend RCA810 As New ucRCA810
    ''' <summary>
    ''' Submit's first wait loop runs while this is True. ProcessReport clears it on the first
    ''' server reply, and HandleTimeout also clears it. Being Shared, its value is common to every
    ''' instance.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Submit's second wait loop runs while this is True. ProcessReport sets it on each reply and
    ''' clears it only in its error and abort branches; HandleTimeout also clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' Stored upper-cased when set through ReportSelection. Load and Submit switch on this raw
    ''' field, and the other handlers use the property.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared buffer of job-script lines. Submit resets it to two empty slots, ProcessReport
    ''' appends each received chunk, and the View Job Script menu joins it for display.
    ''' </summary>
    Public Shared holdJobScript(1) As String  'temp stor for the job script
    ''' <summary>
    ''' Number of script lines already stored in holdJobScript, used as the offset for the next
    ''' chunk.
    ''' </summary>
    Private intJobScriptEntries As Integer 'session var
    Friend ReportName As String = "" ' DTS7250
    ''' <summary>
    ''' Holds the preset array most recently saved or retrieved. It has 101 slots, but only
    ''' positions 0 to 24 are filled or read here.
    ''' </summary>
    Private Shared dataRCA810(100) As String
    Private _MyLinkNode As LinkNode

    ' <DTS8704> We need to keep track of what mode our required fields highlighter is in.
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Final message for Submit. Its prefix, "Error" or "Job launched: ", chooses the message box
    ''' style.
    ''' </summary>
    Private _ReportMessage As String
    ''' <summary>
    ''' Text that Submit puts in the status strip after the reply.
    ''' </summary>
    Private _StatusMessage As String
    ''' <summary>
    ''' Description used by the Description function when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Ixnodex H.S. pre-Payroll Retirement Excp Report (RCA810)"

    ''' <summary>
    ''' A Shared constructor runs once for the type, so the handler is attached once, however many
    ''' forms are opened.
    ''' </summary>
    Shared Sub New()
        'Since all reports will use the same listener, we need to add a handler for the Shared
        'PinkChanged event so that instances can make sure they are synchronized with it.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is upper-cased on both set and get, so comparisons with "RCA810" ignore case. The
    ''' getter needs a value to have been set first, because it calls ToUpper on the stored string.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Calls WindowMenu_Add with an empty description and True, the counterpart of the call with
    ''' False at the end of Load.
    ''' </summary>
    Private Sub frmRCA810_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA810_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Runs first, because DisplayMsg and the rest of the form rely on _SSManager.
        SetUpStatusStrips()

        tlStrpBttnSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' The form is hidden while the control is added and sized. The form gets the control's
        ' MySize plus 100 wide and 170 tall, so a 600x400 control gives a 700x570 form.
        Select Case _ReportSelection
            Case "RCA810"
                With RCA810
                    .Left = 40
                    .Top = 80
                End With
                Me.Visible = False
                Me.Controls.Add(RCA810)
                Dim rptSize As Size = ucRCA810.MySize   'size of control used for page size
                Me.Size = New Size(rptSize.Width + 100, rptSize.Height + 170)
                SetFormTitle("Ixnodex H.S. Pre-payroll Retirement Exception Report (RCA810)")

                ' Called after the control is on the form, because registration takes its list of
                ' required fields from the control.
                GetRequiredFields()
            Case Else
                'blank
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description, False)

        'Close the frmWait object (if it's loaded).
        Try
            ' frmWait may not be open; any exception from closing it is ignored.
            My.Forms.frmWait.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmRCA810_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        Try
            ' Resets the caption on every paint, and errors are swallowed so painting itself never
            ' fails from this call.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmRCA810_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

        If e.Control AndAlso e.KeyCode = Keys.H Then

            ' This flips the shared mode, but highlighting is applied or removed only on this
            ' form.
            _PinkON = Not _PinkON

            If _PinkON Then RequiredFieldsHighlighter.HighlightRequiredFields(Me) _
            Else RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

        End If

    End Sub

    ''' <summary>
    ''' Registers this form with the control's required fields. It then replaces the shared mode
    ''' with the user's auto-highlight setting and applies that mode.
    ''' </summary>
    Private Sub GetRequiredFields()
        ' This operation should be done whenever
        ' a form that uses the highlighter is created or displayed.
        RequiredFieldsHighlighter.RegisterForm(Me, RCA810.GetRequiredFields)

        ' Get the setting for autohighlighting from User_Settings.
        ' If the user wants us to autohighlight for them, go ahead and do it.
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then RequiredFieldsHighlighter.HighlightRequiredFields(Me) _
        Else RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

    End Sub

    ''' <summary>
    ''' Shared entry point that sets the selection on the instance held in _RCA810form, so that
    ''' reference must exist before this is called.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)

        _RCA810form.ReportSelection = selectTree

    End Sub

    Friend Sub HighlightRequiredFields(ByVal TurnON As Boolean)

        _PinkON = TurnON

        If _PinkON Then RequiredFieldsHighlighter.HighlightRequiredFields(Me) _
        Else RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

    End Sub
    ''' <summary>
    ''' Needs _SSManager, which SetUpStatusStrips creates during Load.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)

        _SSManager.setStatusMessage(msg)

    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click

        Submit()

    End Sub

    ''' <summary>
    ''' Validates the input, sends one launch command, then blocks in a DoEvents loop until
    ''' ProcessReport or a timeout clears the shared flags. It then reports the result and detaches
    ''' its handlers.
    ''' </summary>
    Private Sub Submit()

        Dim strInfo As String = ""

        ' Clears the previous run's script so that chunks from this request start at index 0.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA810"
                ' On invalid input it returns before anything is sent or any handler is attached.
                If CheckRCA810() = False Then Exit Sub
                DisplayMsg("")
                ' Called on the type rather than on the RCA810 instance; strInfo is then sent as
                ' the command's data string.
                ucRCA810.Send(strInfo)
        End Select
        '
        'all commands MIS and OPC
        '
        Dim major_cmd As String = "03": Dim minor_cmd = "01" 'default OPC

        Select Case _ReportSelection
            Case "RCA810"
                major_cmd = "03" : minor_cmd = "01"
        End Select

        ' Prepares the shared callback object for a new request, with caching off and its earlier
        ' records cleared.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        ' Records the launch time and the form's description in shared values before the request
        ' goes out.
        __LastJobTime = Now
        __LastLinkNodeText = Me.Description

        ' Removing before adding leaves exactly one attachment, even if an earlier run left the
        ' handler in place.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        With _SocketProxyJobMenu
            .SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, major_cmd, minor_cmd, "00", "Y", strInfo))
        End With

        Dim startTime As System.DateTime
        Dim elapsedTime As TimeSpan
        startTime = Now()
        elapsedTime = Now() - startTime

        ' Wait until any response has been received from the server or 
        '  or timeout happens --- 120sec
        While _IsSearching

            ' DoEvents lets socket events and user input run on this thread while waiting; without
            ' it ProcessReport could not clear the flag and the loop would not end.
            System.Windows.Forms.Application.DoEvents()
            elapsedTime = Now() - startTime
            ' After 120 seconds HandleTimeout clears both flags, so this loop and the next one end
            ' on their next check.
            If elapsedTime.TotalSeconds >= 120 Then
                HandleTimeout()
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' Waits while ProcessReport is still handling replies, such as job-script chunks.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Example: job number "123456" gives "Job launched: 123456" and an information box; an
        ' "Error..." text gives a critical box; an empty message shows nothing.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)

        ' Detached again so that later server messages no longer reach this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Returns True when both dates are blank (as judged by isZeroDate) or when To is not earlier
    ''' than From. A From date with a blank To, or To earlier than From, shows a message, focuses
    ''' the To box and returns False.
    ''' </summary>
    Private Function CheckRCA810() As Boolean

        '
        '   both dates must be blank or both must be entered
        '       to date must be >= from date
        '
        Dim returnValue As Boolean = True

        Dim fromDate As DateTime
        Dim toDate As DateTime

        With RCA810

            fromDate = .qdpCommentDateFrom.DateOnScreen
            toDate = .qdpCommentDateTo.DateOnScreen

            If isZeroDate(fromDate) AndAlso isZeroDate(toDate) Then     'if both dates are blank
                Return True
            End If

            If (isZeroDate(fromDate) AndAlso Not isZeroDate(toDate)) OrElse (isZeroDate(toDate) AndAlso Not isZeroDate(fromDate)) Then
                'it's illegal to have one date but not the other
                returnValue = False
                DisplayMsg("If one date is entered, so should the other.")
                Try
                    .qdpCommentDateTo.MaskedTB.Focus()
                Catch ex As Exception
                End Try
            Else

                If toDate < fromDate Then    'if to date is < from date that's illegal
                    returnValue = False
                    DisplayMsg("'To' date must not be earlier than 'From' date.")
                    Try
                        .qdpCommentDateTo.MaskedTB.Focus()
                    Catch ex As Exception
                    End Try
                End If
            End If
        End With

        Return returnValue

    End Function

    ''' <summary>
    ''' The optional sender lets Submit call this directly and also lets it serve as the
    ''' NotifyServerTimeout handler. Clearing both flags ends both of Submit's wait loops.
    ''' </summary>
    Private Sub HandleTimeout(Optional ByVal sender As Object = Nothing)
        'unhook
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Routes each server reply by the command, option and status codes in MH. Error and abort
    ''' outcomes set messages, detach both handlers and clear _IsProcessing. A launch reply stores
    ''' the job number, and script chunks are appended to holdJobScript.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Setting _IsProcessing before clearing _IsSearching keeps Submit waiting in its second
        ' loop instead of moving on.
        _IsProcessing = True   ' Indicate return info from DB server is being processed
        _IsSearching = False   ' No more waiting info, was waiting for data transfer completion

        Select Case MH.strCmd

            ' Statuses "00" and "01" fall through with no action. Only "02" and "03" produce an
            ' error.
            Case "01" 'MIS command

                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00" 'Requested command has been completed. This is the normal outcome.
                            Case "01" 'Service is not available.   Attempt was made to launch job when all service is disabled.
                            Case "02", "03" 'Job is initiated but later aborted due to submission errors, or requested command is disabled.
                                ' Example: command "01", option "01", status "02" gives "Error
                                ' launching Job! (code:010102)".
                                _StatusMessage = "Error launching Job! " & "(code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case "03" 'OPC command

                Select Case MH.strOption
                    Case "00"
                        ' A reply whose first four characters are blank counts as a failure.
                        ' Otherwise the first ten characters, trimmed, are the job number, so
                        ' "0000123456XYZ" gives "0000123456".
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then 'error

                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else    'return jobnumber
                            __LastJobNumber = (Strings.Left(strInfo, 10)).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True

                    Case "01"

                        Select Case MH.strStatus
                            ' Progress notices need no action; the flags stay as they are.
                            Case "01" ' Returned data downloading in progress

                            Case "02" 'Returned data downloading is ended
                                'save holdJobScript
                                Dim NUM_CHAR_TO_PROCESS As Integer
                                ' The sender must be a TELTANORSocketProxy, because its
                                ' ServerDataType decides the record width.
                                Dim m_sock As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = sender  'carrying the tcp/ip info
                                If m_sock.ServerDataType = "MPE" Then
                                    NUM_CHAR_TO_PROCESS = 72
                                Else    'UNIX
                                    NUM_CHAR_TO_PROCESS = 128
                                End If
                                '
                                'for status 02-03 the strInfo passed by tcpip contains job scripts
                                '
                                Dim numLines As Double
                                ' Ceiling division: 200 characters at width 72 gives 200\72 = 2
                                ' with remainder 56, so 3 lines.
                                numLines = strInfo.Length \ NUM_CHAR_TO_PROCESS
                                If strInfo.Length Mod NUM_CHAR_TO_PROCESS <> 0 Then numLines += 1
                                ' Grows the buffer to hold the stored lines plus this chunk. The
                                ' first chunk of 3 lines with intJobScriptEntries 0 gives indexes
                                ' 0 to 2.
                                ReDim Preserve holdJobScript(numLines + intJobScriptEntries - 1)   'hold 72 or 128 (UNIX) char/record  
                                Dim s As String
                                Dim lngV As Double
                                For lngV = 1 To numLines
                                    ' Records start at positions 1, 73 and 145 for width 72. The
                                    ' last record may be shorter than the width.
                                    s = getJobScriptLine(Mid(strInfo, 1 + ((lngV - 1) * NUM_CHAR_TO_PROCESS), NUM_CHAR_TO_PROCESS))
                                    holdJobScript(lngV - 1 + intJobScriptEntries) = s
                                Next
                                intJobScriptEntries = intJobScriptEntries + numLines
                            ' Abort and unknown statuses end processing without adding lines.
                            Case "03" ' Returned data downloading is aborted
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Each result starts with a space. A record exactly equal to "PACT" becomes " !PACT" with no
    ''' newline. Any other record is trimmed and ends with a newline, so "  RUN X  " gives " RUN X"
    ''' plus a newline. Full-width records are never equal to "PACT"; only a short final record can
    ''' be.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        If s1 = "PACT" Then
            getJobScriptLine = getJobScriptLine & " " & "!" & s1.Trim
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case "RCA810"
                RCA810.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click

        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click

        Select Case ReportSelection
            Case "RCA810"
                SaveRCA810()
        End Select

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA810"
                RetrieveRCA810()
                BringToFront()
        End Select

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA810"
                SaveRCA810()
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA810"
                RCA810.ClearField()
        End Select

    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click

        Submit()

    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click

        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click

        Me.Close()

    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click

        Try
            With JobScriptForm
                ' Joined with no separator because each line already carries its own newline.
                ' Errors while showing the form are ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub SetUpStatusStrips()

        ' The manager is bound to this form and must exist before any DisplayMsg call.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.TELTANORSearch, DATA_FORM_MODE.INQUIRY_MODE)

    End Sub
    ''' <summary>
    ''' RTrim removes only trailing spaces, so an empty or all-space string is blank, while " x" is
    ''' not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        BlankStringValue = False
        'Return false if string has one or more characters
        'See if string is blank
        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True

    End Function
    ''' <summary>
    ''' Builds the caption as title, padding, year and district, the same padding again, then the
    ''' company name. Padding is (120 - total length) \ 2, so lengths 60, 14 and 30 give 8 spaces on
    ''' each side; when the total exceeds 120, no padding is added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)

        Dim counter As Long
        Dim formTitleLen As Long
        Dim midSpaces As Long
        Dim strLeft As String
        Dim strMid As String
        Dim strRight As String
        Dim sCompany As String

        strLeft = strTitle
        sCompany = "TELTANOR/OASIS"
        strRight = "Year: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear & " Dist: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)
        formTitleLen = Len(strLeft) + Len(sCompany) + Len(strRight)

        midSpaces = 120 - formTitleLen
        midSpaces = (midSpaces \ 2)
        strMid = ""
        For counter = 1 To midSpaces
            strMid = strMid & " "
        Next

        Me.Text = strLeft & strMid & strRight & strMid & sCompany

    End Sub
    ''' <summary>
    ''' Shared, so it works on the instance in _RCA810form. That instance's MyLinkNode must be set,
    ''' because its MasterFileID keys the stored preset.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case _RCA810form.ReportSelection
            Case "RCA810"
                dataRCA810 = x
                SaveUserPreset(_RCA810form.MyLinkNode.MasterFileID, dataRCA810)
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing when the selection is not "RCA810", and RetrieveRCA810 then leaves the
    ''' fields unchanged.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case _RCA810form.ReportSelection
            Case "RCA810"
                dataRCA810 = GetUserPreset(_RCA810form.MyLinkNode.MasterFileID)
                Return dataRCA810
        End Select

        Return Nothing

    End Function

    ''' <summary>
    ''' Layout: 0 title, 1 sort option, 2 comment mode, 3 to 12 error codes, 13 to 22 comment types,
    ''' 23 and 24 dates as CCYYMMDD strings. After the guards, the array must hold at least 25
    ''' elements.
    ''' </summary>
    Private Sub RetrieveRCA810()

        Dim s As String() = RetrieveData()
        If s Is Nothing Then Exit Sub
        If s.Length = 0 Then Exit Sub
        If s(0) Is Nothing Then Exit Sub

        With RCA810
            .qtbReportTitle.Text = Trim(s(0))                                            'Report Title
            SelectItemByString(.qcbSortOption, Trim(s(1)), True, True, -1)    'sort option
            SelectItemByString(.qcbComments, Trim(s(2)), True, True, -1)         'comments always or abnormal

            .qtbErrorCodes1.text = Trim(s(3))                                      'Error Codes range 1 to 10
            .qtbErrorCodes2.text = Trim(s(4))
            .qtbErrorCodes3.text = Trim(s(5))
            .qtbErrorCodes4.text = Trim(s(6))
            .qtbErrorCodes5.text = Trim(s(7))
            .qtbErrorCodes6.text = Trim(s(8))
            .qtbErrorCodes7.text = Trim(s(9))
            .qtbErrorCodes8.text = Trim(s(10))
            .qtbErrorCodes9.text = Trim(s(11))
            .qtbErrorCodes10.text = Trim(s(12))

            Dim commentTypes(9) As String
            ' Copies positions 13 to 22 into a ten-slot array for the comment-type control.
            Array.Copy(s, 13, commentTypes, 0, 10)               'copy the test boxes in the comment types
            .SetCommentValues(commentTypes)

            .qdpCommentDateFrom.Value = getDateFromCCYYMMDDString(Trim(s(23))) 'Comment type date from
            .qdpCommentDateTo.Value = getDateFromCCYYMMDDString(Trim(s(24)))   'Comment type date to
        End With

    End Sub

    ''' <summary>
    ''' Fills the same 25 positions that RetrieveRCA810 reads, out of a 101-slot array, and hands
    ''' them to SaveData.
    ''' </summary>
    Private Sub SaveRCA810()

        'just gather up the fields and then pass all fields to save routine
        Dim s(100) As String

        With RCA810
            s(0) = Trim(.qtbReportTitle.Text)                        'Report Title
            ' Only the first character of each combo's text is stored, so that text must not be
            ' empty.
            s(1) = .qcbSortOption.Text.Substring(0, 1)               'sort option
            s(2) = .qcbComments.Text.Substring(0, 1)                 'comments always or abnormal

            s(3) = Trim(.qtbErrorCodes1.text)                       'Error Codes range 1 to 10
            s(4) = Trim(.qtbErrorCodes2.text)
            s(5) = Trim(.qtbErrorCodes3.text)
            s(6) = Trim(.qtbErrorCodes4.text)
            s(7) = Trim(.qtbErrorCodes5.text)
            s(8) = Trim(.qtbErrorCodes6.text)
            s(9) = Trim(.qtbErrorCodes7.text)
            s(10) = Trim(.qtbErrorCodes8.text)
            s(11) = Trim(.qtbErrorCodes9.text)
            s(12) = Trim(.qtbErrorCodes10.text)

            ' GetValues must return at least ten values, because Array.Copy reads ten of them into
            ' positions 13 to 22.
            Dim commentTypes() As String = RCA810.UcCommentTypes1.GetValues(True)

            Array.Copy(commentTypes, 0, s, 13, 10)               'move the 10 comment types into data array

            s(23) = getCCYYMMDDStringFromDate(.qdpCommentDateFrom.DateOnScreen)         'Comment type date from
            s(24) = getCCYYMMDDStringFromDate(.qdpCommentDateTo.DateOnScreen)           'Comment type date to
        End With

        SaveData(s)

    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening

        ' Refreshes the Recent Jobs item each time the File menu opens.
        SetJobHistoryMenuState(tsmRecentJobs)

    End Sub

    Private Sub tsmRecentJobs_Click(sender As System.Object, e As System.EventArgs) Handles tsmRecentJobs.Click

        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()

    End Sub

    ''' <summary>
    ''' Returns the link node's description, trimmed, or the default text when no node is assigned.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function

End Class
