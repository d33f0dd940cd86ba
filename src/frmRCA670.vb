' Windows form that collects report parameters from an embedded ucRCA670 control, checks the
' reporting period, and sends a job-launch command through the shared job-menu socket proxy.
' Submit sends command 03 option 01, then pumps the UI in two polling loops until ProcessReport or
' HandleTimeout clear the shared _IsSearching and _IsProcessing flags. ProcessReport stores the
' job number or an error in _ReportMessage and _StatusMessage, and collects job-script pages into
' the shared holdJobScript array, which the View Job Script menu shows. Save and Retrieve map the
' control's fields to fixed positions in a string array, stored as a user preset under the link
' node's MasterFileID. Almost every handler branches on ReportSelection, which LoadSelection sets,
' and "RCA670" is the only branch.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Validators
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Validators.TELTANORMaskedTextBox

Public Class frmRCA670

 
    ''' <summary>
    ''' Shared wait flag. Submit sets it True after sending and loops until ProcessReport, on the
    ''' first reply, or HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared wait flag. ProcessReport sets it on every reply, and Submit's second loop runs until
    ''' a finishing status, an error status or HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    'controls
    Friend RCA670 As New ucRCA670
    ''' <summary>
    ''' Shared, so every instance of this form sees one selection. The property setter always stores
    ''' it in uppercase.
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String 'ProgressScreen
    Friend snapshotSize As Integer 'ProgressScreen
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared job-script buffer. Submit resets it to two empty slots, ProcessReport grows it with
    ''' ReDim Preserve as pages arrive, and the View Job Script menu joins it into one text.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines stored so far. Each new page is written starting at this index.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
  
    ''' <summary>
    ''' Shared preset buffer with slots 0 to 100. SaveData replaces it with the caller's array, and
    ''' RetrieveData replaces it with the stored preset.
    ''' </summary>
    Private Shared dataRCA670(100) As String

    ''' <summary>
    ''' Keeps the shared highlight flag in step when the highlighter raises PinkChanged, so that
    ''' Ctrl+H toggles from the current state.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    ''' <summary>
    ''' A shared constructor runs once per type, so this subscription is made once and not again for
    ''' each form instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Property MyLinkNode As LinkNode

    ''' <summary>
    ''' Both the getter and the setter uppercase the value, so callers may pass "rca670" and still
    ''' match the "RCA670" branches.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    Private Sub frmRCA670_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA670_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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


        ' Only the RCA670 selection builds the screen. Any other value leaves the form without the
        ' parameter control or required-field registration.
        Select Case _ReportSelection
            Case "RCA670"
                With RCA670
                    .Left = 40
                    .Top = 80
                End With
                Visible = False
                Controls.Add(RCA670)
                ' The form is the control's size plus a 100 by 170 margin. For example, a 600 by
                ' 400 control gives a 700 by 570 form.
                Dim tempSize As Size = ucRCA670.MySize
                Me.Size = New Size(tempSize.Width + 100, tempSize.Height + 170)
                SetFormTitle("PERS History Report (RCA670)")
                ' Must follow Controls.Add, because it registers the control's required fields
                ' with the highlighter and applies the user's auto-highlight setting.
                GetRequiredFields()
 
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description, False)
    End Sub
    Private Sub frmRCA670_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Exceptions from setting the caption are swallowed, so that a failure here cannot
            ' break painting.
            SetupFormCaption(CType(Me, System.Windows.Forms.Form), Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            'BAD_CODE:20130502
        End Try
    End Sub
    Private Sub frmRCA670_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Ctrl+H flips the flag, which is shared by every instance, and then adds or removes
        ' highlighting on this form only.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers this form's required controls, then starts highlighting on or off according to
    ''' SettingsAutoHighlightRequiredFields rather than the last Ctrl+H state.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim reqFields() As Control = RCA670.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, reqFields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets the selection on the instance held in _RCA670form, not on a form passed in. The setter
    ''' stores it in uppercase.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
  
        _RCA670form.ReportSelection = selectTree
 
    End Sub
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    ''' <summary>
    ''' Validates, builds the payload, subscribes to the job-menu callbacks, sends, waits in two
    ''' phases, shows the outcome, and unsubscribes again.
    ''' </summary>
    Private Sub Submit()
        Dim elapsed As TimeSpan
        Dim inMsg As String = ""
        ' Empties the script buffer and its counter before each request, so View Job Script shows
        ' only this job's pages.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        'collect data
        Select Case ReportSelection
            Case "RCA670"
                ' Stops before anything is sent when validation fails. CheckRCA670 has already
                ' shown the reason and focused the field.
                If CheckRCA670() = False Then Exit Sub
                DisplayMsg("")
                ucRCA670.Send(inMsg)
        End Select

        ' Command 03 with option 01 is the pair that ProcessReport treats as job-script replies.
        ' The second Select assigns the same values again.
        Dim cmdc As String = "03"
        Dim optc As String = "01"

        Select Case _ReportSelection
            Case "RCA670"
                cmdc = "03"
                optc = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        ' No caching and cleared records, so this request starts without records left over from an
        ' earlier one.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        Dim currTime As DateTime
        __LastJobTime = Now()
        __LastLinkNodeText = Description()

        ' Removing before adding keeps a single subscription even if an earlier Submit left a
        ' handler attached, so no reply is handled twice.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, cmdc, optc, "00", "Y", inMsg))
        currTime = Now()
        elapsed = Now - currTime
        ' First wait. It pumps Windows messages every 10 ms so callbacks and UI events keep
        ' running, and it ends when ProcessReport or the 120-second HandleTimeout clears
        ' _IsSearching.
        While _IsSearching
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            elapsed = Now - currTime
            If elapsed.TotalSeconds >= 120 Then
                'time elapsed has met or exceeded 120 seconds!
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' currTime is reset, so the second phase gets its own 120-second limit. If nothing set
        ' _IsProcessing, this loop is skipped.
        currTime = Now()
        While _IsProcessing
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            elapsed = Now - currTime
            If elapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' The status strip shows _StatusMessage whenever a report message exists. A dialog appears
        ' only for the "Error" and "Job launched: " prefixes.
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
    
        ' The handlers are removed again even if ProcessReport or HandleTimeout already did so.
        ' RemoveHandler on a delegate that is not attached does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Each period field holds four digits: the first two go through getFullYear as the year, and
    ''' the last two are the month. For example, "2403" gives month 03 with the year from "24",
    ''' while "2413" fails on month 13.
    ''' </summary>
    Private Function CheckRCA670() As Boolean
        'check required fields
        Dim isValid As Boolean = True
        'ReportingPeriod
        Dim rptDateTimeFrom As Date
        Dim rptDateTimeTo As Date
        Dim fromMonth As Integer
        Dim intFromMonth As Integer
        Dim toMonth As Integer
        Dim intToMonth As Integer
        Dim fullYear As Integer
        Dim toFullYear As Integer
        Dim hasFrom As Boolean
        Dim hasTo As Boolean
        Dim strTemp As String

        ' Blank or non-numeric text counts as not entered, because IsNumeric is False for it. Only
        ' numeric text is parsed.
        With RCA670
            strTemp = Trim(.qtbReportingPeriodFrom.Text)
            If IsNumeric(strTemp) Then
                strTemp = GetFixedLengthString(strTemp, 4, "0"c, False)
                Integer.TryParse(strTemp.Substring(0, 2), intFromMonth)
                Integer.TryParse(strTemp.Substring(2, 2), fromMonth)
                fullYear = getFullYear(intFromMonth.ToString)
                If fromMonth < 1 OrElse fromMonth > 12 Then
                    DisplayMsg("Reporting Period From month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodFrom.Focus()
                    Catch ex As Exception
                        ' BAD_CODE
                    End Try
                    Return False
                End If
                hasFrom = True
                rptDateTimeFrom = New Date(fullYear, fromMonth, 1)
            End If

            strTemp = Trim(.qtbReportingPeriodTo.Text)
            If IsNumeric(strTemp) Then
                strTemp = GetFixedLengthString(strTemp, 4, "0"c, False)
                Integer.TryParse(strTemp.Substring(0, 2), intToMonth)
                Integer.TryParse(strTemp.Substring(2, 2), toMonth)
                toFullYear = getFullYear(intToMonth.ToString)
                If toMonth < 1 OrElse toMonth > 12 Then
                    DisplayMsg("Reporting Period To month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch ex As Exception
                        ' BAD_CODE
                    End Try
                    Return False
                End If
                hasTo = True
                rptDateTimeTo = New Date(toFullYear, toMonth, 1)
            End If
            ' Fails when exactly one of From and To is entered. Both blank is accepted and reaches
            ' Return isValid.
            If (hasFrom And Not hasTo) Or (hasTo And Not hasFrom) Then
                DisplayMsg("Reporting Period From and To must both be entered or both be blank.")
                Try
                    .qtbReportingPeriodTo.Focus()
                Catch ex As Exception
                    ' BAD_CODE
                End Try
                Return False
            ElseIf (hasFrom And hasTo) AndAlso rptDateTimeFrom > rptDateTimeTo Then
                DisplayMsg("Reporting Period To must not be earlier than From.")
                Try
                    .qtbReportingPeriodTo.Focus()
                Catch ex As Exception
                    ' BAD_CODE
                End Try
                Return False
            End If
        End With
        Return isValid
    End Function


    ''' <summary>
    ''' Unsubscribes both handlers and clears both flags, which ends whichever wait loop Submit is
    ''' in. Submit calls it with Nothing after 120 seconds, and the socket callback raises it too.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
            'nothing
        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'nothing
        End Try

        _IsSearching = False
        _IsProcessing = False

    End Sub

    '----------------------------------------------

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Any reply ends Submit's first wait and starts the second. The second wait ends only
        ' where this method clears _IsProcessing.
        _IsProcessing = True
        _IsSearching = False
        Dim iSock As TELTANORSocketProxy

        Dim lineNumber As Double
        Dim jobScriptLine As String
        Dim i As Double
        Select Case MH.strCmd
            Case "01"
                'data error
                Select Case MH.strOption
                    Case "01"
                        'cmdc = 01, optc = 01 for Field Level Edit
                        Select Case MH.strStatus
                            Case "00" 'OK
                            Case "01" 'ERR NEXT PAGE
                            ' Status 02 or 03 builds a message from the three header codes, for
                            ' example "Error launching Job! (code:010102)", and stops the wait.
                            Case "02", "03" 'ERROR / SERVER TIMEOUT
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "02"
                'FTP
            Case "03"
                'launch job
                Select Case MH.strOption
                    Case "00"
                        'cmdc = 03, optc = 00
                        'mh.strstatus "00" Job Launch Failure
                        '                     "01" Job Launch Success
                        'get job number
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) = True Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " + __LastJobNumber
                            _ReportMessage = "Job launched: " + __LastJobNumber
                        End If
                        booServerResponse = True
                    Case "01"
                        'cmdc = 03, optc = 01
                        'mh.strstatus "00" Update Acknowledgement
                        '             "01" Script Error
                        '             "02" Script Next Page
                        '             "03" Script Launch
                        Select Case MH.strStatus
                            ' Status 01 does nothing here, and the second wait continues.
                            Case "01"
                                'Script Error - handled by Error Server
                            Case "02"
                                ' sender is cast to the socket proxy to read ServerDataType. Lines
                                ' are 72 characters wide for "MPE" and 128 otherwise.
                                iSock = CType(sender, TELTANORSocketProxy)
                                Dim lineSize As Integer
                                If iSock.ServerDataType = "MPE" Then
                                    lineSize = 72
                                Else
                                    lineSize = 128
                                End If
                                'script (cmdc = 03, optc = 01)
                                lineNumber = strInfo.Length \ lineSize
                                If strInfo.Length Mod lineSize <> 0 Then
                                    lineNumber += 1
                                End If

                                'dimension array to lineNumber
                                ReDim Preserve holdJobScript((lineNumber + intJobScriptEntries))
                                For i = 1 To lineNumber
                                    'format this line here
                                    jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((i - 1) * lineSize), lineSize))
                                    'put it in table
                                    holdJobScript(i - 1 + intJobScriptEntries) = jobScriptLine
                                Next
                                intJobScriptEntries += lineNumber
                            ' Status 03 marks the end of the script. It and any unlisted status
                            ' unsubscribe both handlers and end the second wait.
                            Case "03"
                                'jobscript finished
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select

                    Case Else
                        'unknown option

                End Select
            Case Else
                'unknown command
        End Select

    End Sub
    ''' <summary>
    ''' Trims the slice and prefixes a space. A slice that is exactly "PACT" becomes " !PACT" with
    ''' no newline, and every other slice ends with a newline so the joined script keeps one line
    ''' per slice.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        If s1 = "PACT" Then
            getJobScriptLine += " !" + s1.Trim
        Else
            getJobScriptLine += " " + s1.Trim + Environment.NewLine
        End If

    End Function


    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA670"
                RCA670.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True) 'CR126
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA670"
                SaveRCA670()
        End Select
    End Sub

    ''' <summary>
    ''' Indexes 0 to 13 hold the fields in a fixed order that RetrieveRCA670 reads back by the same
    ''' indexes, so a change here must be matched there. Sort and status keep only their first
    ''' character.
    ''' </summary>
    Private Sub SaveRCA670()
        Dim dataIn(100) As String
        With RCA670
            dataIn(0) = Trim(.qtxtReportName.Text)
            dataIn(1) = .qcboSortBy.Text.Substring(0, 1)
            dataIn(2) = .qcbDistricts.Text
            dataIn(3) = Trim(.qtbReportingPeriodFrom.Text)
            dataIn(4) = Trim(.qtbReportingPeriodTo.Text)
            dataIn(5) = .qcbStatus.Text.Substring(0, 1)
            dataIn(6) = Trim(.qcbPERSCoverageCode.Text)
            dataIn(7) = Trim(.qcbPERSWorkSchedule.Text)
            dataIn(8) = Trim(.mskSSN1.Text)
            dataIn(9) = Trim(.mskSSN2.Text)
            dataIn(10) = Trim(.mskSSN3.Text)
            dataIn(11) = Trim(.mskSSN4.Text)
            dataIn(12) = Trim(.mskSSN5.Text)
            ' Stored through BooleanToHPYesNo, and read back with the matching HPYesNoToBoolean.
            dataIn(13) = BooleanToHPYesNo(.qchkEmpNewPage.Checked)

        End With
        SaveData(dataIn)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                RetrieveRCA670()
                BringToFront()
        End Select
    End Sub
    Private Sub RetrieveRCA670()

        Dim dataIn() As String
        dataIn = RetrieveData()

        ' A missing preset, an empty array or an empty first slot leaves every field untouched.
        If dataIn Is Nothing Then
            Exit Sub
        ElseIf dataIn.Length = 0 Then
            Exit Sub
        ElseIf dataIn(0) Is Nothing Then
            Exit Sub
        End If

        With RCA670
            .qtxtReportName.Text = Trim(dataIn(0))
            ' Combo boxes are matched by text through SelectItemByString instead of by setting
            ' Text. For sort and status, the saved text is the single leading character.
            SelectItemByString(.qcboSortBy, Trim(dataIn(1)), True, True, -1)
            SelectItemByString(.qcbDistricts, Trim(dataIn(2)), True, True, -1)
            .qtbReportingPeriodFrom.Text = Trim(dataIn(3))
            .qtbReportingPeriodTo.Text = Trim(dataIn(4))
            SelectItemByString(.qcbStatus, Trim(dataIn(5)), True, True, -1)
            .qcbPERSCoverageCode.Text = Trim(dataIn(6))
            .qcbPERSWorkSchedule.Text = Trim(dataIn(7))
            .mskSSN1.Text = Trim(dataIn(8))
            .mskSSN2.Text = Trim(dataIn(9))
            .mskSSN3.Text = Trim(dataIn(10))
            .mskSSN4.Text = Trim(dataIn(11))
            .mskSSN5.Text = Trim(dataIn(12))
            .qchkEmpNewPage.Checked = HPYesNoToBoolean(Trim(dataIn(13)))

        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                SaveRCA670()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                RCA670.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True) 'CR126
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Joined with no separator because each stored line already carries its own
                ' newline. Any exception while showing the form is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Caption and window-menu text used while MyLinkNode is Nothing.
    ''' </summary>
    Dim _DEFAULTDESC As String = "PERS History Report (RCA670)"
    ''' <summary>
    ''' Shared by every instance of this form and kept in step through HandlePinkModeChange.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Dialog text set by ProcessReport. Submit clears it before sending and picks the dialog type
    ''' from its prefix.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.SetMessageOnly, TELTANOREnumerations.DATA_FORM_MODE.AddState)
    End Sub
    ''' <summary>
    ''' True for an empty or all-space string. ProcessReport calls the CoreRoutines version, not
    ''' this one.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        'returns true if strValue all spaces
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function
    ''' <summary>
    ''' Called from Load for the RCA670 selection. The middle part combines the user year, district
    ''' number and trimmed district name from TELTANORClass.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)

        Dim I As Long
        Dim strL1 As String
        Dim strL3 As String
        Dim lngSpcNeeded As Long
        Dim strSpcNeeded As String
        Dim strSpcL1 As String

        strL1 = strTitle
        strL3 = "TELTANOR/OASIS"

        strSpcL1 = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        ' Centres the district text between title and product name in about 120 characters. For
        ' example, a 28-character title, 14 for "TELTANOR/OASIS" and a 40-character middle give
        ' (120 - 82) \ 2 = 19 spaces on each side. If the result is zero or negative, no padding
        ' is added.
        lngSpcNeeded = 120 - (Len(strL1) + Len(strL3) + Len(strSpcL1))
        lngSpcNeeded = lngSpcNeeded \ 2
        strSpcNeeded = ""
        For I = 1 To lngSpcNeeded
            strSpcNeeded = strSpcNeeded & " "
        Next

        Me.Text = strL1 & strSpcNeeded & strSpcL1 & strSpcNeeded & strL3

    End Sub

    ''' <summary>
    ''' Stores the caller's array itself, since arrays are references, and saves it under the link
    ''' node's MasterFileID. Any selection other than RCA670 stores nothing.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA670form.ReportSelection
            Case "RCA670"
                dataRCA670 = x
                SaveUserPreset(_RCA670form.MyLinkNode.MasterFileID, dataRCA670)
        End Select
    End Sub
    ''' <summary>
    ''' Returns the preset saved under MasterFileID for RCA670, and Nothing for any other selection,
    ''' which RetrieveRCA670 treats as no preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA670form.ReportSelection
            Case "RCA670"
                dataRCA670 = GetUserPreset(_RCA670form.MyLinkNode.MasterFileID)
                Return dataRCA670
        End Select
        Return Nothing
    End Function
 
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Runs each time the File menu opens, so the recent-jobs item is refreshed after Load and
        ' after each Submit.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Uses the link node's trimmed description when one is set, and falls back to the default
    ''' report title otherwise.
    ''' </summary>
    Private Function Description() As String
        If MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(MyLinkNode.Description)
        End If
    End Function
End Class
