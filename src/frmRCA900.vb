' Drives the RCA900 job-submission screen: it hosts a ucRCA900 input control, checks its entries,
' sends a launch command to the job server and reports the server's answer. Submit resets the
' shared flags and attaches ProcessReport and HandleTimeout to the shared _SCBJobMenu callback. It
' then sends the command through _SocketProxyJobMenu and pumps messages until those handlers clear
' _IsSearching and _IsProcessing. ProcessReport turns the server's replies into status text and
' collects job-script lines into holdJobScript. Presets are a 101-slot string array whose fixed
' layout is written by SaveRCA900 and read back by RetrieveRCA900, and screen-specific work runs
' only when ReportSelection is "RCA900".
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetControlsProvider
Imports TELTANORSystem.GUI.Controls
Imports System.Timers
Imports TELTANORSystem.GUI.Events
Imports TELTANORSystem.TELTANORNetControlsProvider.Events

Public Class frmRCA900
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The hosted input control. Field values are read and written through this instance, while
    ''' MySize and Send are called on the ucRCA900 type itself.
    ''' </summary>
    Friend RCA900 As New ucRCA900
    ''' <summary>
    ''' Shared, so a value set through LoadSelection on one instance is seen by every instance of
    ''' this form.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Friend errorMsg As String
    Private Shared _IsSearching As Boolean = False
    Private intJobScriptEntries As Integer
    ''' <summary>
    ''' Shared buffer of job-script lines returned by the server. Submit resets it to two empty
    ''' slots, and ProcessReport grows it as script messages arrive.
    ''' </summary>
    Public Shared holdJobScript() As String = New String(1) {}
    Friend ReportName As String = ""
    Private _PinkON As Boolean
    ''' <summary>
    ''' Set by ProcessReport while a reply is handled. Submit's second wait loop spins until it is
    ''' cleared.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False

    Private _MyLinkNode As LinkNode

    Private _ReportMessage As String

    Private _StatusMessage As String

    Private _DEFAULTDESC As String = "Create RETSYS CONTROL Records from Payroll (RCA900)"

    ''' <summary>
    ''' Shared copy of the last preset array saved or retrieved, sized with upper bound 100 to match
    ''' the slot layout used by SaveRCA900.
    ''' </summary>
    Private Shared dataRCA900 As String() = New String(100) {}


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
            ' The setter already upper-cases the value, so both paths return it upper-cased.
            ' Case-insensitive callers still compare against "RCA900".
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Passing True with an empty caption removes the entry that Load added under this form's
    ''' description.
    ''' </summary>
    Private Sub frmRCA900_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Remove the Window Menu item entry for this Form
        WindowMenu_Add(Me, "", True)
    End Sub


    Private Sub frmRCA900_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intFormWidth As Integer
        Dim intFormHeight As Integer

        SetUpStatusStrips()

        'Set Button Images
        Me.tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        Me.tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        Me.tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        Me.tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        Me.tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        Me.tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        Me.tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' Only the "RCA900" selection places the control, sizes the form around it and registers
        ' required fields. Any other value leaves the form empty.
        Select Case _ReportSelection
            Case "RCA900"
                With RCA900
                    .Left = 40
                    .Top = 80
                End With
                ' The form is hidden while the control is added and resized, so the layout change
                ' is not drawn in steps.
                Me.Visible = False
                Me.Controls.Add(RCA900)

                ' The form is sized from the control's reported size plus fixed margins. For
                ' example, a 600 by 400 control gives a 700 by 570 form. Width is clamped so it is
                ' never negative.
                With ucRCA900.MySize()
                    intFormWidth = System.Math.Max(.Width + 100, 0)
                    intFormHeight = .Height + 170
                End With
                Me.Size = New System.Drawing.Size(intFormWidth, intFormHeight)

                ' A failure while building the title is ignored, so the form still loads.
                Try
                    SetFormTitle(Description())
                Catch ex As Exception

                End Try

                GetRequiredFields()
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)

        'Add this form to the Window Menu  - this is for the window menu and window switcher feature
        WindowMenu_Add(Me, Description, False)

    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint from the description and district string, and any
    ''' error is swallowed so painting never fails.
    ''' </summary>
    Private Sub frmRCA900_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            Call CoreRoutines.SetupFormCaption(Me, Description() & " ", GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA900_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        'Bring current Form to the front 
        Me.BringToFront()

    End Sub


    ''' <summary>
    ''' Ctrl+H flips the required-field highlighting. _PinkON holds the current state, so each press
    ''' alternates between highlight and unhighlight.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The control's required fields are registered with the highlighter. The starting highlight
    ''' state follows the user's auto-highlight setting, and Ctrl+H later toggles from that state.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim reqControls() As Control = RCA900.GetRequiredFields

        Call RequiredFieldsHighlighter.RegisterForm(Me, reqControls)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub
    ''' <summary>
    ''' Sets the selection on the single form instance held by EntryPoint. Because the backing field
    ''' is Shared, this decides which branch every handler in this class takes.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA900form.ReportSelection = selectTree
    End Sub


    Friend Sub DisplayMsg(msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' The steps run in this order: validate, build arguments, wire handlers, send, wait for the
    ''' reply, wait for processing, show the result, then unwire. Handlers must be attached before
    ''' SendCommand so an early reply is not missed.
    ''' </summary>
    Private Sub Submit()
        Dim ts As System.TimeSpan
        Dim datArguments As String = ""

        ' The job-script buffer and the script viewer are emptied so each submission shows only
        ' its own script lines.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA900"
                ' Duplicate entries stop the submission before anything is sent. CheckRCA900 has
                ' already put "duplicate entry" on the status strip.
                If Not CheckRCA900() Then Exit Sub
                DisplayMsg("")
                ' datArguments starts empty and is handed to ucRCA900.Send before the same
                ' variable is used as the command's data.
                ucRCA900.Send(datArguments)
        End Select

        ' System code "03" and command "01" are the defaults, and the Select below sets the same
        ' values for "RCA900".
        Dim strSysCodeToCheck As String = "03"
        Dim strCmd As String = "01"
        Select Case _ReportSelection
            Case "RCA900"
                strSysCodeToCheck = "03"
                strCmd = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        ' Caching is turned off and old records are cleared, so replies from an earlier request
        ' cannot be read as this one's.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        ' The globals record when and under which description the job was last sent.
        __LastJobTime = Now
        __LastLinkNodeText = Me.Description

        ' Each handler is removed before it is added so a handler left over from an earlier call
        ' is not attached twice, which would process every reply twice.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout


        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo,
                                   strSysCodeToCheck, strCmd, "00",
                                   "Y", datArguments))

        ' Application.DoEvents keeps the UI and socket events running while waiting. ProcessReport
        ' or HandleTimeout clears _IsSearching to end the loop. After 120 seconds HandleTimeout is
        ' called directly, which clears the flag and ends the loop on the next check.
        Dim dtmTemp As DateTime = Now
        ts = Now - dtmTemp
        Do While _IsSearching = True
            Application.DoEvents()
            ts = Now - dtmTemp
            If ts.TotalSeconds >= 120 Then
                Call HandleTimeout(Nothing)
                Call DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        Do While _IsProcessing
            'stay here until Processing is done, because on the QA machine, the message boxes messed up the order of Error messages, and launch messages
            Application.DoEvents()
        Loop

        ' The prefix set by ProcessReport picks the message box. "Error..." gives a critical box
        ' and "Job launched: ..." gives an information box. An empty message shows no box.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        ' reload the Recent Jobs Form(frmRecentJobs) and set the Recently Submitted Jobs menu item IF it's loaded
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)

        ' Handlers are detached after the exchange so later traffic on the shared callback does
        ' not reach this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Checks four groups for repeated values: the five RetSys boxes and the ten-value RetAC,
    ''' PaySchedule and PayType lists. The list is cleared between groups, so a value may appear
    ''' once in each group. Blank entries are skipped, so any number of blanks is allowed.
    ''' </summary>
    Private Function CheckRCA900() As Boolean
        Dim blnProceed As Boolean = True
        Dim list As SortedList
        list = New SortedList()

        With RCA900

            list.Clear()
            ' For example, if box 1 and box 3 both hold "12", the call for box 3 finds the key,
            ' returns True, and this function returns False.
            If IsDupe(.ucRetSys1.qtbRetSys1, list, True) Then Return False
            If IsDupe(.ucRetSys1.qtbRetSys2, list, True) Then Return False
            If IsDupe(.ucRetSys1.qtbRetSys3, list, True) Then Return False
            If IsDupe(.ucRetSys1.qtbRetSys4, list, True) Then Return False
            If IsDupe(.ucRetSys1.qtbRetSys5, list, True) Then Return False

            list.Clear()
            Dim strRetAC(9) As String
            strRetAC = .UcRetAC1.GetValues(True)
            For i As Integer = 0 To 9
                ' Array values are passed with a Nothing text box, so IsDupe reads the value
                ' argument instead of a control.
                If IsDupe(Nothing, list, True, strRetAC(i)) Then Return False
            Next

            list.Clear()
            Dim strSch() As String
            ReDim strSch(9)
            strSch = .UcPaySchedule1.GetValues(True)
            For i As Integer = 0 To 9
                If IsDupe(Nothing, list, True, strSch(i)) Then Return False
            Next

            list.Clear()
            Dim strPayType() As String
            ReDim strPayType(9)
            strPayType = .UcPayType1.GetValues(True)
            For i As Integer = 0 To 9
                If IsDupe(Nothing, list, True, strPayType(i)) Then Return False
            Next

        End With

        Return blnProceed

    End Function


    ''' <summary>
    ''' Returns True on the first repeat of a non-blank value already in sl. Otherwise it records
    ''' the value and returns False. Numeric text boxes are normalised by FormatNumericTextBox
    ''' before comparing, and other boxes are compared by trimmed text.
    ''' </summary>
    Private Function IsDupe(ByRef qtb As TELTANORTextBox, ByRef sl As SortedList, ByVal numeric As Boolean, Optional value As String = "") As Boolean

        Dim strTemp As String
        If qtb Is Nothing Then
            strTemp = Trim(value)
        Else
            If numeric Then
                strTemp = FormatNumericTextBox(qtb)
            Else
                strTemp = qtb.Text.Trim
            End If
        End If

        ' Blank values are never added to the list, so they can never count as duplicates.
        If Trim(strTemp) = "" Then Return False
        'see if the DI is in the sorted list
        If sl.ContainsKey(strTemp) Then
            DisplayMsg("duplicate entry")
            ' When the value came from an array, qtb is Nothing and Focus raises. The Try swallows
            ' that, so only the status message appears.
            Try
                qtb.Focus()
                qtb.SelectAll()
            Catch ex As Exception

            End Try
            Return True
        End If

        ' Add is reached only when the key is absent, so SortedList never meets a duplicate key
        ' here.
        sl.Add(strTemp, strTemp)
        Return False

    End Function

    ''' <summary>
    ''' Called by the server timeout event or by Submit's 120-second limit. Clearing both flags lets
    ''' both of Submit's wait loops end.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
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

    Protected Friend Sub ProcessReport(sender As Object, ByRef MH As MessageHeaderNET, strInfo As String, ServerReqStatus As ServerRequestStatus)

        'Notes on S015 Response to job launching (MPE Dependent)
        'However, some query jobs that don't use SPOOK can return output during execution, and some report
        'programs can XMIT report output back to HPDesk while running.  For this reason, the DDNamon mail application
        'will bring a job output file or a print file back into HPDesk while the job is still running, thus it
        'will look like the job completed successfully when in fact, there is still more output to be produced.
        'This is the reason for checking for a qualified job completion message found in the JOBFIN.CNTL file
        'before assuming that a job has completed.

        'UNIX -1 off
        'each line is formated into 128 columns

        _IsProcessing = True
        ' Clearing _IsSearching releases Submit's first wait loop as soon as any reply arrives.
        _IsSearching = False


        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    '--------------------------------------------------------------------------------------------------------------------------------------------------------
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                                '   *  COMPLETED, BUT NO MORE DATA TO SEND BACK (I.E. COMPLETED W/NO ERRORS,
                                '   *  BUT NOTHING CAME BACK TO DISPLAY)
                            Case "01"
                                'do nothing, and we will continue listening on this channel for more incoming messages
                            Case "02", "03"
                                ' The three reply codes are joined into the text. For example,
                                ' command "01", option "01" and status "02" give "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                'stop listening to the incoming band
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                        '-------------------------------------------------------------------------------------------------------------------------------------------------------
                    Case "02", "03", "04", "05", "06"
                        'XMIT files  I have no idea why we did it this way, but hey, it's a long and sordid story, 
                        'not wanting to be a bother to the thousands of reports and job schedulers
                        'written over the past two decades

                End Select
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' A blank first four characters of the reply means the launch failed.
                        ' Otherwise the first ten characters, trimmed, are taken as the job
                        ' number.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) = True Then 'error
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' Job scripting is options.  The following code is just in case the user elects to view the job script
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        ' Set for both outcomes, since a reply has arrived either way.
                        booServerResponse = True
                    Case "01"
                        Select Case MH.strStatus
                            '               '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
                            Case "01"
                                '           * MESSAGE BEING RETURNED (GENERALLY CALLED MESSAGE SEND MODE)
                                Exit Select
                            ' Status "02" carries job-script text, which jumps past the dispatch
                            ' to the line-splitting code below.
                            Case "02"
                                'JOB SCRIPTING validation messages are sent back in here
                                GoTo JobScripting
                            Case "03"
                                '           * TERMINATED REQUEST;  FATAL SERVER ERROR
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
        ' Every reply that is not job-script text leaves here and never reaches the JobScripting
        ' label.
        Exit Sub

JobScripting:
        Dim s1 As String
        Dim intTotalLines As Double
        Dim intLineLength As Integer
        Dim x As Double
        Dim SendingPort As TELTANORSocketProxy = CType(sender, TELTANORSocketProxy)

        ' The reply is cut into fixed-width lines: 72 characters for an MPE server and 128
        ' otherwise.
        If SendingPort.ServerDataType = "MPE" Then
            intLineLength = 72
        Else
            intLineLength = 128
        End If

        ' Rounds up. A 300-character reply at 128 per line gives 2 whole lines plus 44 left over,
        ' so 3 lines.
        intTotalLines = strInfo.Length \ intLineLength
        If strInfo.Length Mod intLineLength <> 0 Then
            intTotalLines += 1
        End If
        ' Preserve keeps lines from earlier script messages. New lines go after index
        ' intJobScriptEntries - 1.
        ReDim Preserve holdJobScript(CInt(intTotalLines) + intJobScriptEntries)

        For x = 1 To intTotalLines
            'Get next line
            s1 = getJobScriptLine(Mid(strInfo, 1 + (x - 1) * intLineLength, intLineLength))
            holdJobScript(x - 1 + intJobScriptEntries) = s1
        Next x

        ' The running count is advanced so the next script message appends after these lines.
        intJobScriptEntries = intJobScriptEntries + CInt(intTotalLines)
    End Sub

    ''' <summary>
    ''' A chunk exactly equal to "PACT" becomes " !PACT" with no line break. Any other chunk becomes
    ''' a space, its trimmed text and a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String

        Dim retStr As String = ""

        If s1 = "PACT" Then
            retStr = retStr & " !" & s1.Trim
        Else
            retStr = retStr & " " & s1.Trim & Environment.NewLine
        End If

        getJobScriptLine = retStr

    End Function


    Private Sub tlStrpBttnClear_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA900"
                RCA900.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA900"
                SaveRCA900()
        End Select
    End Sub


    ''' <summary>
    ''' Slot layout: 0 DI-name option, 1 error-code option, 2 first character of the district, 3-4
    ''' Y/N check boxes, 5-6 payroll texts, 7-11 RetSys, 12-21 RetAC, 22-31 PaySchedule, 32-41
    ''' PayType. Slots 42-100 stay Nothing.
    ''' </summary>
    Private Sub SaveRCA900()
        Dim rval As String()
        ReDim rval(100)

        With RCA900

            rval(0) = .optDIName.Checked.ToString
            rval(1) = .optDIErrorCode.Checked.ToString
            ' Substring(0, 1) needs a non-empty district text, since only the first character is
            ' stored.
            rval(2) = .qcbDistricts.Text.Substring(0, 1)

            rval(3) = BooleanToHPYesNo(.qchkReportZeroUnits.Checked)
            rval(4) = BooleanToHPYesNo(.qchkCreateRetControlRecords.Checked)
            rval(5) = Trim(.qtbStartingPayrollsBefore.Text)
            rval(6) = Trim(.qtbEndingPayrollsAfter.Text)

            Dim rval1() As String = .GetRetSysValues()
            ' Array.Copy requires each getter to return at least as many items as copied here: 5
            ' for RetSys and 10 for each of the other lists.
            Array.Copy(rval1, 0, rval, 7, 5)

            Dim rval2() As String = .GetRetACValues()
            Array.Copy(rval2, 0, rval, 12, 10)

            Dim rval3() As String = .GetPayScheduleValues()
            Array.Copy(rval3, 0, rval, 22, 10)

            Dim rval4() As String = .GetPayTypeValues()
            Array.Copy(rval4, 0, rval, 32, 10)

        End With

        SaveData(rval)
    End Sub
    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                RetrieveRCA900()
                Me.BringToFront()
        End Select
    End Sub


    ''' <summary>
    ''' Reverses SaveRCA900 using the same slot positions, so the two methods must change together.
    ''' </summary>
    Private Sub RetrieveRCA900()

        Dim rval() As String
        rval = RetrieveData()

        ' Nothing, an empty array or an empty first slot means no usable preset, and the screen is
        ' left unchanged.
        If rval Is Nothing Then Exit Sub
        If rval.Length = 0 Then Exit Sub
        If rval(0) Is Nothing Then Exit Sub

        With RCA900

            ' Only the exact text "False" unchecks the option. Any other stored text, including
            ' blank, checks it.
            If Trim(rval(0)) = Boolean.FalseString Then
                .optDIName.Checked = False
            Else
                .optDIName.Checked = True
            End If
            If Trim(rval(1)) = Boolean.FalseString Then
                .optDIErrorCode.Checked = False
            Else
                .optDIErrorCode.Checked = True
            End If

            ' The district is matched by the stored first character.
            SelectItemByString(.qcbDistricts, Trim(rval(2)), True, True, -1)
            .qchkReportZeroUnits.Checked = HPYesNoToBoolean(Trim(rval(3)))
            .qchkCreateRetControlRecords.Checked = HPYesNoToBoolean(Trim(rval(4)))

            .qtbStartingPayrollsBefore.Text = Trim(rval(5))
            .qtbEndingPayrollsAfter.Text = Trim(rval(6))

            Dim rval1(4) As String
            Array.Copy(rval, 7, rval1, 0, 5)
            .SetRetSysValues(rval1)

            Dim rval2(9) As String
            Array.Copy(rval, 12, rval2, 0, 10)
            .SetRetACValues(rval2)

            Dim rval3(9) As String
            Array.Copy(rval, 22, rval3, 0, 10)
            .SetPayScheduleValues(rval3)

            Dim rval4(9) As String
            Array.Copy(rval, 32, rval4, 0, 10)
            .SetPayTypeValues(rval4)

        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                SaveRCA900()
        End Select
    End Sub
    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                RCA900.ClearField()
        End Select
    End Sub


    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub
    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub tlStrpBttnClose_Click(sender As Object, e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lines already end with newlines from getJobScriptLine, so they are joined with no separator.
    ''' Any error while showing the viewer is caught and kept only in MyEx.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Dim MyEx As Exception

        Try
            With JobScriptForm
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception
            MyEx = ex
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub SetUpStatusStrips()
        ' The manager takes this form as its owner and builds the status strips, and DisplayMsg
        ' writes through it. It must run before any status message is shown.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(blnShowDateAndTime:=True,
                                     blnShowUser:=True,
                                     blnShowDiNo:=True,
                                     blnShowSpacer:=False,
                                     blnShowProgressBar:=False,
                                     blnShowMemory:=True,
                                     blnShowSearchResults:=True,
                                     blnShowRowPosition:=True,
                                     blnShowInsertSwitch:=True,
                                     eStatusStripMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.MDI_FORM,
                                     FormMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE)
    End Sub
    ''' <summary>
    ''' True when the value is empty or holds only spaces. Trailing spaces are removed before the
    ''' length test.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False

        ' Check for empty string
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function
    ''' <summary>
    ''' Builds a title of the given text, a run of spaces, the user's district number and name, the
    ''' same run of spaces, then "TELTANOR/OASIS". The run length aims at about 120 characters in
    ''' all.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strPart1 As String
        Dim strPart2 As String
        Dim strPart3 As String
        Dim lngCntr As Long
        Dim lngTemp As Long
        Dim strSpaces As String

        strPart1 = strTitle
        strPart2 = "TELTANOR/OASIS"

        strPart3 = TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        'The dashes below are to pad the Forms FileName title on the
        'left side with spaces and position it nicely as wanted

        lngTemp = (120 - (Len(strPart1) +
                Len(strPart2) +
                Len(strPart3)))

        lngTemp = lngTemp \ 2   '\ integer divide

        strSpaces = ""
        For lngCntr = 1 To lngTemp
            strSpaces &= " "
        Next
        If strSpaces = "" Then strSpaces = " "
        Me.Text = strPart1 & strSpaces & strPart3 & strSpaces & strPart2

    End Sub

    ''' <summary>
    ''' Works through the form instance held by EntryPoint, not the caller's instance. The preset is
    ''' keyed by MyLinkNode.MasterFileID, so MyLinkNode must be set before saving.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case EntryPoint._RCA900form.ReportSelection
            Case "RCA900"
                dataRCA900 = x
                SaveUserPreset(EntryPoint._RCA900form.MyLinkNode.MasterFileID, dataRCA900)
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing when the selection is not "RCA900", which RetrieveRCA900 treats as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._RCA900form.ReportSelection
            Case "RCA900"
                dataRCA900 = GetUserPreset(EntryPoint._RCA900form.MyLinkNode.MasterFileID)
                Return dataRCA900
        End Select

        Return Nothing
    End Function


    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        'RE-set dynamic changes to the menu item that is set by calls that have allowed the tsm to be staled ' check for recently submitted jobs 

        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As System.EventArgs) Handles tsmRecentJobs.Click
        ' RE-create a complete list of recently submitted jobs from the History.xml
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Falls back to the fixed RCA900 description when no link node has been assigned.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return (Trim(_MyLinkNode.Description))

    End Function

End Class
