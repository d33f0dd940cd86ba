' A Windows Forms screen that collects a district, year and month for the RCA825 report, validates
' them and submits the job to the server through the shared job-menu socket proxy. Submit sends
' the command and then spins the message loop on two shared flags until ProcessReport or
' HandleTimeout clears them. ProcessReport turns the server's replies into a status message, a job
' number, or job-script lines buffered in holdJobScript for the View Job Script menu. Field values
' can be saved to and restored from user presets keyed by the link node's MasterFileID. Which
' report control is placed on the form depends on a shared selection string that LoadSelection
' must set before the form loads.
Imports System.Windows.Forms


Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORSocketProxy
Imports TELTANORSystem.GUI.Controls

Imports System.Diagnostics.Debug

Partial Public Class frmRCA825
    ''' <summary>
    ''' Shared flags polled by Submit's wait loops: _IsSearching stays True until any reply or a
    ''' timeout arrives, and _IsProcessing stays True from the first reply until a handler branch or
    ''' HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    Friend RCA825 As New ucRCA825
    ''' <summary>
    ''' Shared, so one selection applies to every instance of this form; LoadSelection sets it
    ''' through the global form instance.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String, snapshotSize As Integer, retrieveClick As Boolean = False

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines collected by ProcessReport, shared so ViewJobScriptToolStripMenuItem_Click
    ''' can read them; Submit resets it to two empty slots before each job.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Next free index in holdJobScript, so that script chunks arriving in several replies are
    ''' appended after one another.
    ''' </summary>
    Private intJobScriptEntries As Integer

    '>>>OASIS6 open_contract (the contract number to be opened)
    '<<<OASIS6 open_contract (the name of the report)
    Friend ReportName As String = ""

    ''' <summary>
    ''' Last preset values saved or retrieved; replaced wholesale by SaveData and RetrieveData
    ''' rather than filled element by element.
    ''' </summary>
    Private Shared dataRCA825(100) As String

    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Runs once for the type, so a single handler keeps the shared _PinkON flag in step with
    ''' highlight changes made elsewhere.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get

        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Friend Property ReportSelection() As String
        Get
            ' Both accessors upper-case, so callers may pass any casing and comparisons against
            ' "RCA825" still match.
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    Private Sub frmRCA825_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Remove the report name from the global menu
        WindowMenu_Add(Me, "", True)


    End Sub

    ''' <summary>
    ''' Builds the toolbar, places the report control for the current selection, sizes the form
    ''' around it and registers the form in the window menu and recent-jobs menu.
    ''' </summary>
    Private Sub frmRCA825_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Version 2010.2
        SetUpStatusStrips()

        'Stock icons
        tlStrpBttnSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        'Place the report control on the tab page
        Select Case _ReportSelection
            Case "RCA825"
                With Me.RCA825
                    'form was resized, resizer code not needed
                    .Left = 40
                    .Top = 80
                End With
                ' The form is hidden while the control is added and the size is recalculated from
                ' the control's MySize, adding 100 pixels of width and 170 of height for the
                ' title, toolbar and border.
                Me.Visible = False
                Me.Controls.Add(RCA825)
                Dim intSize As Size = RCA825.MySize
                Me.Size = New Size(intSize.Width + 100, intSize.Height + 170) 'plus space for title and border
                SetFormTitle("Load PERS data from PERS Official Tape (RCA825)")
                GetRequiredFields()
            Case Else

        End Select

        'get links from database and load recent jobs menu
        SetJobHistoryMenuState(tsmRecentJobs)

        'Adds a link for this form to the global menu
        WindowMenu_Add(Me, Description, False)

    End Sub

    Private Sub frmRCA825_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            ' Recomputed on every paint so the caption follows changes to the description or
            ' district; any exception is swallowed so painting never fails.
            SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmRCA825_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Adjust the z order of this form so it's one of the most forward
        Me.BringToFront()

    End Sub


#Region "Pink on Form keyup"
    ''' <summary>
    ''' Ctrl+H flips the shared _PinkON flag and applies or removes highlighting on this form to
    ''' match.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        'toggles pink mode for required fields
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then starts from the user's
    ''' auto-highlight setting rather than the last toggle.
    ''' </summary>
    Private Sub GetRequiredFields()

        Dim controlsToRegister As Control() = Me.RCA825.GetRequiredFields()

        RequiredFieldsHighlighter.RegisterForm(Me, controlsToRegister)

        'check pink setting for this form
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'set up the Strips
    ''' <summary>
    ''' Sets up the Standard Status Strips on the form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpStatusStrips()

        ' Version 2010.2

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' Delegates creation of the standard strips to the status strip manager; DisplayMsg
        ' depends on _SSManager being set here first.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, _
                                     TELTANORStatusStripMode.Physical, DATA_FORM_MODE.INSERT)

    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA825form.ReportSelection = selectTree

    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

#Region "Toolbar"

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Call Submit()
    End Sub

    ''' <summary>
    ''' Validates input, builds the payload, sends command 03/01 and blocks the caller while still
    ''' pumping UI messages until the reply handlers finish; then shows the outcome and refreshes
    ''' the recent-jobs menu.
    ''' </summary>
    Private Sub Submit()
        Dim strData As String = ""
        intJobScriptEntries = 0
        ' Clears the previous job's script so that View Job Script shows only lines from this
        ' submission.
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA825"
                If CheckRCA825() = True Then
                    DisplayMsg("")
                    ' Validation failure leaves the error text in the status strip and returns
                    ' before anything is sent.
                    ucRCA825.Send(strData)
                Else
                    Exit Sub
                End If
            Case Else

        End Select

        'Common part

        Dim ServerCmd As String = "03"
        Dim ServerCmdOpt As String = "01"

        Select Case _ReportSelection
            Case "RCA825"
                ServerCmd = "03" 'send job

                ServerCmdOpt = "01" 'Dates
                '<<<OASIS6 open_contract CASE 01

        End Select


        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now
        __LastLinkNodeText = Description


        'Handle the Event
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' Removing before adding keeps exactly one subscription even if an earlier Submit left a
        ' handler attached.
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport


        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        '2010.3
        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, _
                                                          ServerCmd, _
                                                          ServerCmdOpt, _
                                                          "00", _
                                                          "Y", _
                                                          strData))

        Dim STime As Date
        Dim ETime As TimeSpan

        'wait for complete
        STime = Now
        ETime = Now - STime
        ' DoEvents lets socket callbacks run on the UI thread; after 120 seconds HandleTimeout
        ' clears both flags, which ends this loop and also lets the next one exit.
        Do While (_IsSearching = True)
            System.Windows.Forms.Application.DoEvents()
            ETime = Now - STime
            If ETime.TotalSeconds >= 120 Then '2 min
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' Exits only after a branch in ProcessReport or HandleTimeout sets _IsProcessing to False.
        Do While (_IsProcessing = True)
            System.Windows.Forms.Application.DoEvents()
        Loop

        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            ' The message prefix picks the box style: "Error" prefixes come from ProcessReport's
            ' failure branches, "Job launched: " from a successful 03/00 reply.
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If

        End If
        'CHECK FOR JOBS ALREADY LAUNCHED BY THIS USER IN THIS SEESION SO THAT A MESSAGE IS PUT UP TO THE USER IF APPRORPIATE
        'THAT THAT JOB IS STILL RUNNING
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)
        ' Detaches the handlers so later replies on the shared callback object no longer reach
        ' this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout


    End Sub
    ''' <summary>
    ''' Returns True only if all three checks pass; each failure writes its own status message and
    ''' returns at once, so only the first problem is reported.
    ''' </summary>
    Private Function CheckRCA825() As Boolean
        Dim intGoodToGo As Boolean = True

        With RCA825

            Dim sTemp As String

            ' The district combo's text must itself be numeric, not merely non-empty.
            If IsNumeric(.qcbDistricts.Text) = False Then
                DisplayMsg("A district is required")
                Return False
            End If

            sTemp = FormatNumericTextBox(.qtbYear)
            If IsNumeric(sTemp) = False Then
                DisplayMsg("A year is required")
                Return False
            End If

            sTemp = FormatNumericTextBox(.qtbMonth)
            If IsNumeric(sTemp) = False Then
                DisplayMsg("A month is required")
                Return False
            ElseIf CInt(sTemp) < 1 OrElse CInt(sTemp) > 13 Then
                DisplayMsg("Enter a month between 01 and 13")
                Return False
            End If


        End With

        Return intGoodToGo

    End Function

    ''' <summary>
    ''' Used both as the server-timeout event handler and directly by Submit's 120-second check;
    ''' each removal is wrapped in a try so a handler already detached causes no failure.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        'Remove the Event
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

    '>>>OASIS6 search_for_report seems to be related to final process, not part of this
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Set first so Submit's second loop waits while this reply is handled; clearing
        ' _IsSearching ends the first loop.
        _IsProcessing = True

        _IsSearching = False 'getting an info back
        '3 info's for non-printing reports, 03 is for job scripts
        'based on the cmd and option the sfm knows how to process the data to lay it out on
        'the display on on a report (sfm).

        '>>>OASIS6 Case "01"
        '<<<OASIS6 Case "03"'CHANGED FOR JOB FLOW
        Select Case MH.strCmd

            Case "01"
                Select Case MH.strOption
                    Case "01" 'Processing data returns 1 line
                        'just tell user that the job is in process

                        Select Case MH.strStatus
                            '>>>OASIS6 Job found
                            Case "00" 'do nothing
                                '>>>OASIS6 Job not found yet
                            Case "01" 'Job is not yet processed

                            ' Statuses 02 and 03 for command 01/01 build an error message
                            ' embedding the command, option and status codes, e.g.
                            ' "(code:010102)", then detach and release the wait loop.
                            Case "02" 'Job Info cannot be gotten for some reason
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & _
                                    MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                            Case "03" 'Job does not exist?? May be too old
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & _
                                    MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select


            Case "03"
                Select Case MH.strOption
                    Case "00" 'Job is in process message, strInfo has the Job Number "J0000123"
                        ' A job number is expected in the first characters of strInfo; if the
                        ' first four are blank the launch is treated as failed.
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            'job didn't launch
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                            _IsProcessing = False
                        Else
                            ' Up to ten characters are kept as the job number, e.g. "J0000123",
                            ' and become both the status text and the "Job launched: " message
                            ' Submit displays.
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If

                        booServerResponse = True

                    Case "01"
                        'get the job script
                        Select Case MH.strStatus
                            Case "01" 'not yet processed
                                'CHECK THAT THE JOB IS STILL RUNNING, NOT SURE HERE - SEE BELOW

                            Case "02" 'Job information returned should be the job script
                                Dim sp As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
                                Dim intJobScriptLineLength As Integer
                                ' Script lines are fixed-width records: 72 characters when the
                                ' proxy reports "MPE" data, otherwise 128.
                                If sp.ServerDataType = "MPE" Then
                                    intJobScriptLineLength = 72
                                Else
                                    intJobScriptLineLength = 128
                                End If

                                ' Integer division plus one for any remainder rounds up; e.g. 150
                                ' characters at width 72 gives 150 \ 72 = 2, remainder 6, so 3
                                ' lines.
                                Dim dblNumLines As Double = strInfo.Length \ intJobScriptLineLength
                                If strInfo.Length Mod intJobScriptLineLength <> 0 Then
                                    dblNumLines += 1
                                End If

                                ' The upper bound is sized to the new line count plus existing
                                ' entries, e.g. 3 lines onto 0 entries gives bounds 0 to 3, filled
                                ' 0 to 2; Preserve keeps lines from earlier replies.
                                ReDim Preserve holdJobScript(CInt(dblNumLines) + intJobScriptEntries)

                                Dim strJobScriptLine As String
                                For dblLineCount As Double = 1 To dblNumLines
                                    ' Mid takes the slice for each line; the last slice may be
                                    ' shorter than the width and is trimmed by getJobScriptLine.
                                    strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(dblLineCount) - 1) * intJobScriptLineLength, intJobScriptLineLength))
                                    holdJobScript(CInt(dblLineCount - 1) + intJobScriptEntries) = strJobScriptLine
                                Next

                                intJobScriptEntries = intJobScriptEntries + CInt(dblNumLines)

                            ' Status 03 or any unrecognised status ends processing without adding
                            ' script lines, releasing Submit's second loop.
                            Case "03" 'Server unable to get the job script (may be too old - already spooled out)
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select

                End Select
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Each chunk gets a leading space and is trimmed; a chunk exactly equal to "PACT" gets a "!"
    ''' prefix and no line break, every other chunk ends with a newline so joining with "" yields
    ''' separate lines.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim s2 As String = ""

        'prepend a ! so that job script is not taken as command by OASIS

        If s1 = "PACT" Then
            s2 = s2 & " " & "!" & s1.Trim
        Else
            s2 = s2 & " " & s1.Trim & Environment.NewLine
        End If

        Return s2
    End Function


    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA825"
                RCA825.ClearField()

            Case Else
        End Select
    End Sub

    '>>>OASIS6 print_report
    '<<<OASIS6 print_screen
    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        PrintForm(Me, True, True)

    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click, SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA825"
                SaveRCA825()
            Case Else
        End Select
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA825"
                RetrieveRCA825()
                Me.BringToFront()
        End Select
    End Sub
#End Region

#Region "Menubar"
    '>>>OASIS6 exit_report
    '<<<OASIS6 exit_screen
    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        'SERIOUS ISSUE OCCURED FROM CLICK EVENT OF ITEM FROM DIFFERENT FORM FORM FIX TO BE MOVED TO RECENT MOVES
        'THEY NEED TO BE CHECKED IF YOU MOVE A SCREEN.....
        Me.Close()
    End Sub


    'stock the click event later
    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA825"
                RCA825.ClearField()

            Case Else
        End Select
    End Sub

    'stock the click event later
    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Call Submit()

    End Sub


    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        PrintForm(Me, True, True)
    End Sub
    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub


    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            Dim jf As frmJobScript = JobScriptForm
            ' Joining with an empty separator works because getJobScriptLine already appended line
            ' breaks; any failure opening the job-script form is ignored.
            jf.RichText = Join(frmRCA825.holdJobScript, "") 'form.richtext contains the docked forms rich text control
            jf.Show()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "general routines"
    ''' <summary>
    ''' True when the value is empty or only trailing spaces; Len returns 0 for Nothing, so Nothing
    ''' also counts as blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim boolFlag As Boolean = False
        If Len(RTrim(strValue)) < 1 Then
            boolFlag = True
        Else
        End If
        Return boolFlag
    End Function

    ''' <summary>
    ''' Pads the title so the screen title, user info and application name roughly share a
    ''' 120-character line, with equal space runs between them.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)

        Dim intX As Long
        Dim strAppName As String
        Dim strUserInfo As String
        Dim intBlankSpace As Long
        Dim intNumSpaces As Long
        Dim strSpaces As String

        Dim strScreenTitle As String
        Dim strUserYear As String
        Dim strUserDistrict As String

        strScreenTitle = strTitle
        strAppName = "TELTANOR/OASIS"
        strUserYear = UserYear
        strUserDistrict = UserDiNo

        strUserInfo = "Year: " & strUserYear & " Dist: " & strUserDistrict & " - " & RTrim$(UserDiName)
        ' E.g. a 47-character title, the 14-character app name and 33 characters of user info
        ' leave 26 spaces, so 13 go in each gap; if the parts exceed 120 the count is negative and
        ' the loop adds none.
        intBlankSpace = 120 - (Len(strScreenTitle) + Len(strAppName) + Len(strUserInfo))
        intNumSpaces = intBlankSpace \ 2
        strSpaces = ""
        For intX = 1 To intNumSpaces
            strSpaces = strSpaces + " "
        Next
        Me.Text = strScreenTitle + strSpaces + strUserInfo + strSpaces + strAppName
    End Sub

    'get the last state of form
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case _RCA825form.ReportSelection
            Case "RCA825"
                dataRCA825 = x
                SaveUserPreset(_RCA825form.MyLinkNode.MasterFileID, dataRCA825)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than RCA825, which RetrieveRCA825 treats as no saved
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case _RCA825form.ReportSelection
            Case "RCA825"
                dataRCA825 = GetUserPreset(_RCA825form.MyLinkNode.MasterFileID)
                Return dataRCA825

            Case Else
                Return Nothing
        End Select

    End Function


    'retrieving any saved former instance of the report screen
    Private Sub RetrieveRCA825()

        ' Stops when no preset exists, the array is empty or its first slot was never filled.
        Dim sAry() As String = RetrieveData()
        If sAry Is Nothing Then Exit Sub
        If sAry.Length = 0 Then Exit Sub
        If sAry(0) Is Nothing Then Exit Sub

        With Me.RCA825
            .qtbReportTitle.Text = Trim(sAry(0))
            ' The saved district is matched back against the combo's items by string rather than
            ' assigned as raw text.
            .qcbDistricts.SelectItemByString(Trim(sAry(1)), True, True, -1)
            .qtbYear.Text = Trim(sAry(2))
            .qtbMonth.Text = Trim(sAry(3))

        End With

    End Sub

    'saving any instance of the report screen
    Private Sub SaveRCA825()
        ' Slots 0 to 3 hold title, district, year and month in the order RetrieveRCA825 reads
        ' them; the rest stay Nothing.
        Dim x(100) As String

        With Me.RCA825
            x(0) = Trim(.qtbReportTitle.Text)
            ' Only the first character of the district text is stored, which is what
            ' RetrieveRCA825 later matches against.
            x(1) = Mid(.qcbDistricts.Text, 1, 1)
            x(2) = Trim(.qtbYear.Text)
            x(3) = Trim(.qtbMonth.Text)
        End With


        SaveData(x)
    End Sub

#End Region

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs item each time the File menu opens so jobs launched since load
        ' are reflected.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        'USED TO LOAD THE DOCKED FORM
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

#Region "non-UI data"
    Private _ReportMessage As String
    Private _StatusMessage As String

    Private _DEFAULTDESC As String = "Load PERS data from PERS Official Tape (RCA825)"

    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Falls back to the fixed RCA825 description when no link node has been assigned, so the
    ''' caption and window menu always have text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

#End Region

End Class
