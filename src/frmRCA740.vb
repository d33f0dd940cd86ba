' Hosts the RCA740 user control, checks its inputs, and submits a job request to the server
' through the shared EntryPoint socket proxy and callback objects. Submit sends the command and
' then pumps the message loop until ProcessReport or HandleTimeout clears the shared _IsSearching
' and _IsProcessing flags. ProcessReport collects job-script chunks into the shared holdJobScript
' buffer, which ViewJobScript later joins for display. Presets are saved and retrieved through the
' shared dataRCA740 array, keyed by the MasterFileID of the form's MyLinkNode. Every branch
' depends on the shared _ReportSelection, which LoadSelection must set before the form loads; only
' "RCA740" is handled.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class frmRCA740


    ''' <summary>
    ''' Runs once per type, so the highlighter's PinkChanged event updates the shared _PinkON for
    ''' every instance of this form.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#Region " Windows Menu Code "
    Public Property MyLinkNode() As LinkNode

    ''' <summary>
    ''' Submit's first wait loop spins while this is True; ProcessReport and HandleTimeout clear it.
    ''' </summary>
    Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Submit's second wait loop spins while this is True; ProcessReport sets it on entry.
    ''' </summary>
    Shared _IsProcessing As Boolean = False
    Friend RCA740 As New ucRCA740
    Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared buffer of formatted job-script lines. Submit resets it to two empty slots, and
    ''' ProcessReport grows it as chunks arrive.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of holdJobScript slots already filled, which is also the index where the next chunk's
    ''' lines start.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' Stored and returned in upper case, so "rca740" matches the "RCA740" cases. The getter throws
    ''' if nothing has been assigned yet, because ToUpper is called on Nothing.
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
    ''' Counterpart of the WindowMenu_Add call made at the end of Load, here with an empty
    ''' description and True.
    ''' </summary>
    Private Sub frmRCA740_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        modGlobal.WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' _SSManager must exist before anything calls DisplayMsg, so the status strips are set up
    ''' first.
    ''' </summary>
    Private Sub frmRCA740_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'turn status strips off & set up connections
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

        modGlobal.SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        modGlobal.SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)


        Dim curSize As Size
        ' Reads the shared field directly; it holds the upper-cased value set through
        ' ReportSelection. For any other selection, no control is added.
        Select Case _ReportSelection
            Case "RCA740"
                With RCA740
                    .Left = 40 : .Top = 80
                End With
                Me.Visible = False
                Me.Controls.Add(RCA740)
                curSize = ucRCA740.MySize
                ' The form is the control's size plus margins, e.g. a 600x400 control gives a
                ' 700x570 form.
                Me.Size = New Size(curSize.Width + 100, curSize.Height + 170)     ' width and height of the form
                SetFormTitle("Year End Retirement Control Data Rollover (RCA740)")
                GetRequiredFields()
        End Select
        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)

        modGlobal.WindowMenu_Add(Me, Description(), False)

    End Sub

    ''' <summary>
    ''' Reapplies the caption on every paint, and ignores any failure so painting never throws.
    ''' </summary>
    Private Sub frmRCA740_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description(), modGlobal.GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA740_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        BringToFront()
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the shared highlight flag and repaints the required fields to match.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then applies the user's
    ''' auto-highlight setting as the starting state.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim list() As System.Windows.Forms.Control = RCA740.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, list)

        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Writes through the EntryPoint form instance, but the backing field is shared, so the value
    ''' applies to any instance.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA740form.ReportSelection = selectTree
    End Sub

    ''' <summary>
    ''' Depends on _SSManager, which exists only after Load has run SetUpStatusStrips.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)

        _SSManager.setStatusMessage(msg)

    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()
        Dim strRequest As String = ""
        Dim strTCode1 As String
        Dim strTCode2 As String

        ' Clears the previous job's script so that this submit's chunks start at index 0.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        My.Forms.frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA740"
                ' On a validation failure the message is already on the status strip, and nothing
                ' is sent.
                If Not CheckRCA740() Then Exit Sub
                DisplayMsg("")
                ' strRequest, passed to Send here, is the request body placed in the
                ' ServerCommandInfo below.
                ucRCA740.Send(strRequest)
        End Select

        strTCode1 = "03"
        strTCode2 = "01"
        ' Transaction codes are "03"/"01" whatever the selection; the case only restates the
        ' defaults.
        Select Case _ReportSelection
            Case "RCA740"
                strTCode1 = "03"
                strTCode2 = "01"
        End Select
        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu._MyConsumerFormName = Me.Name

        ' Records are reset and _IsSearching is raised before sending, so a fast response can
        ' clear the flag without racing the loop below.
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        EntryPoint.__LastJobTime = Now()

        EntryPoint.__LastLinkNodeText = Description()

        ' Removing before adding keeps repeated submits from attaching the handlers twice, which
        ' would run ProcessReport twice per message.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        EntryPoint._SocketProxyJobMenu.SendCommand(New ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, strTCode1, strTCode2, "00", "Y", strRequest))

        Dim dateInitialRequestTime As Date
        Dim tsTimeDifference As TimeSpan
        dateInitialRequestTime = Now()
        tsTimeDifference = Now() - dateInitialRequestTime
        ' Keeps the UI responsive while waiting. After 120 seconds HandleTimeout(Nothing) clears
        ' both flags, which ends this loop and the next one.
        Do While _IsSearching = True
            Application.DoEvents()
            tsTimeDifference = Now() - dateInitialRequestTime
            If tsTimeDifference.TotalSeconds >= 120 Then
                'log error
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' Exits only when _IsProcessing is False. Within this class that happens in HandleTimeout
        ' and in ProcessReport's error and cancel branches.
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        ' The message box type comes from the message prefix: "Error..." is critical, "Job
        ' launched: ..." is informational.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)

            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        EntryPoint.CheckJobComplete()
        Call EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)

        ' Detaches the callbacks so later traffic on the shared job menu object does not reach
        ' this form.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Both fiscal years must pass IsNumeric, e.g. "2024" passes while blank or "20X4" fails. The
    ''' first failing check sets the status message and returns False.
    ''' </summary>
    Private Function CheckRCA740() As Boolean

        CheckRCA740 = True
        With RCA740
            If IsNumeric(.qtbOldFY.Text) = False Then
                DisplayMsg("Old Fiscal year is required")
                Return False

            End If
            If IsNumeric(.qtbNewFY.Text) = False Then
                DisplayMsg("New Fiscal year is required")
                Return False
            End If

            Dim strValues() As String = .ucRetSys1.GetValues(True)
            For Each strEntry As String In strValues
                If IsNumeric(strEntry) = True Then
                    ' Entries with a fractional part are rejected, and whole numbers must be 1 to 5.
                    ' Entries that are not numeric, blanks included, are not checked here.
                    If CDbl(strEntry) <> Int(CDbl(strEntry)) OrElse CInt(strEntry) < 1 OrElse CInt(strEntry) > 5 Then
                        DisplayMsg("Retirement System value must be blank or 1, 2, 3, 4, or 5")
                        Return False
                    End If
                End If
            Next
        End With
        Return CheckRCA740
    End Function

    ''' <summary>
    ''' Used both by the server-timeout event and by Submit's own 120-second limit, which passes
    ''' Nothing. Clearing both flags releases both of Submit's wait loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Setting _IsProcessing before clearing _IsSearching moves Submit from its first wait loop
    ''' into its second without a gap where both flags are False.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim strError As String
        Dim dblSize As Integer
        Dim intJobScriptLines As Double
        Dim dblCount As Double
        Dim SocketProxy As TELTANORSocketProxy
        _IsProcessing = True
        _IsSearching = False

        ' Dispatches on the command, option and status codes in the message header. Only the
        ' 03/01/02 response falls through to the chunk parsing below the Select.
        Select Case MH.strCmd
            Case "01" 'launch job response
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                                'do nothing for now
                            Case "01"
                                'do nothing for now, response should always be 0101
                            Case "02", "03"
                                ' Includes the full code, e.g. status "02" gives "Error launching
                                ' Job! (code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select
                Exit Sub
            Case "03"
                'Return Job Script
                Select Case MH.strOption
                    Case "00"
                        ' A blank first four characters means no job number came back. Otherwise
                        ' the first ten characters, trimmed, are the job number, e.g. "J1234
                        ' ..." gives "J1234".
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim()
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber

                        End If
                        ' Set in both branches, so EntryPoint sees a reply whether or not a job
                        ' number came back.
                        EntryPoint.booServerResponse = True
                        Exit Sub
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                                'please wait for list from server
                                Exit Sub
                            ' The only status that falls through to the job-script chunking after
                            ' the Select.
                            Case "02"
                                'go ahead and process this message
                            Case "03"
                                'server has cancelled processing
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                            Case Else
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                    Case Else
                        Exit Sub
                End Select
            Case Else
                Exit Sub
        End Select
        ' Records are 72 characters for an "MPE" server and 128 otherwise.
        SocketProxy = CType(sender, TELTANORSocketProxy)
        If SocketProxy.ServerDataType = "MPE" Then
            dblSize = 72
        Else
            dblSize = 128
        End If
        ' Ceiling division: 300 characters at 128 per record gives 2 whole records plus a
        ' 44-character remainder, so 3 lines.
        intJobScriptLines = strInfo.Length \ dblSize
        If strInfo.Length Mod dblSize <> 0 Then intJobScriptLines = intJobScriptLines + 1
        ' Preserve keeps the lines from earlier chunks. The upper bound lines+entries leaves one
        ' spare slot, which stays Nothing.
        ReDim Preserve holdJobScript(CInt(intJobScriptLines) + intJobScriptEntries)
        For dblCount = 1 To intJobScriptLines
            ' Slices start at 1, 129, 257 for 128-character records. The last slice is shorter
            ' when the length is not a multiple of the record size.
            strError = getJobScriptLine(Mid(strInfo, 1 + (CInt(dblCount) - 1) * dblSize, dblSize))
            holdJobScript(CInt(dblCount - 1) + intJobScriptEntries) = strError
        Next dblCount
        ' Advancing the offset makes the next chunk append after this one instead of overwriting
        ' it.
        intJobScriptEntries = intJobScriptEntries + CInt(intJobScriptLines)
    End Sub

    ''' <summary>
    ''' Only a slice that is exactly "PACT" becomes " !PACT" with no newline. Any other slice
    ''' becomes a space, the trimmed text and a newline, e.g. "  RUN X  " gives " RUN X" plus
    ''' NewLine.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        If s1 = "PACT" Then
            getJobScriptLine = getJobScriptLine & " !" + s1.Trim()
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim() & Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA740"
                RCA740.ClearField()


        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA740"
                SaveRCA740()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout: 0 old FY, 1 new FY, 2 district, 3-7 the five retirement-system values, 8-9
    ''' the first character of the two combo boxes. Only slots 0-9 of the 101 are used.
    ''' </summary>
    Public Sub SaveRCA740()
        Dim SavedValues(100) As String
        With RCA740
            SavedValues(0) = .qtbOldFY.Text
            SavedValues(1) = .qtbNewFY.Text
            SavedValues(2) = .qcbDistricts.Text

            Dim temp(4) As String
            ' The temp(4) allocation is replaced by GetValues' array, which must hold at least
            ' five entries for the reads below.
            temp = .ucRetSys1.GetValues(True)

            SavedValues(3) = temp(0)
            SavedValues(4) = temp(1)
            SavedValues(5) = temp(2)
            SavedValues(6) = temp(3)
            SavedValues(7) = temp(4)

            ' Left returns an empty string when the combo box text is empty.
            SavedValues(8) = Strings.Left(.qcbRetirementBase.Text, 1)
            SavedValues(9) = Strings.Left(.qcbMaximumEarnings.Text, 1)
        End With
        SaveData(SavedValues)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                RetrieveRCA740()
                Me.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Reads the same layout SaveRCA740 writes. It returns quietly when no preset exists, but a
    ''' stored array shorter than ten entries would fail on the indexing.
    ''' </summary>
    Private Sub RetrieveRCA740()
        Dim RetrieveVariable(4) As String

        Dim RetrieveData As String() = Nothing

        RetrieveData = frmRCA740.RetrieveData()
        If RetrieveData Is Nothing Then Exit Sub
        If RetrieveData.Length = 0 Then Exit Sub
        If RetrieveData(0) Is Nothing Then Exit Sub
        With RCA740
            .qtbOldFY.Text = RetrieveData(0)
            .qtbNewFY.Text = RetrieveData(1)
            .qcbDistricts.Text = RetrieveData(2)

            RetrieveVariable(0) = RetrieveData(3)
            RetrieveVariable(1) = RetrieveData(4)
            RetrieveVariable(2) = RetrieveData(5)
            RetrieveVariable(3) = RetrieveData(6)
            RetrieveVariable(4) = RetrieveData(7)
            .ucRetSys1.SetValues(RetrieveVariable)

            ' The stored value is only the first character of the combo text, as saved by
            ' SaveRCA740.
            modGlobal.SelectItemByString(.qcbRetirementBase, RetrieveData(8), True, True, -1)
            modGlobal.SelectItemByString(.qcbMaximumEarnings, RetrieveData(9), True, True, -1)

        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                SaveRCA740()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                RCA740.ClearField()

        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lines already end in newlines from getJobScriptLine, so they are joined with no separator;
    ''' unfilled slots add nothing. Any failure is ignored.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must run before the first DisplayMsg call, because that call uses _SSManager.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        'minimal status strips during execution/testing
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.Execution, DATA_FORM_MODE.NONE)


    End Sub

    ''' <summary>
    ''' Trailing spaces do not count, so "   " and an empty string are both blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        'General function to test whether string value contains any data

        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    ''' <summary>
    ''' Pads both gaps equally to centre the parts in 120 characters. With a 50-character title, a
    ''' 14-character suffix and a 36-character district part, (120-100)\2 gives 10 spaces per gap.
    ''' If the total exceeds 120, lendif is negative, the loop does not run, and no padding is
    ''' added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strOasis As String = strTitle
        Dim strTELTANOR As String = "TELTANOR/OASIS"
        Dim strDist As String = "Year: " & CStr(TELTANORClass.UserYear) & " Dist: " & CStr(TELTANORClass.UserDiNo) & " - " & RTrim(TELTANORClass.UserDiName)
        Dim i As Long
        Dim lendif As Long
        Dim workblank As String
        lendif = 120 - (Len(strOasis) + Len(strTELTANOR) + Len(strDist))
        lendif = lendif \ 2
        workblank = ""
        For i = 1 To lendif
            workblank = workblank & " "
        Next
        Me.Text = strOasis & workblank & strDist & workblank & strTELTANOR
    End Sub

#Region "Retained Memory Routines"
    ''' <summary>
    ''' Shared, so every instance sees the last saved or retrieved preset.
    ''' </summary>
    Shared dataRCA740(100) As String
    ''' <summary>
    ''' Keeps a reference to the caller's array, not a copy, then persists it. The key is the
    ''' MasterFileID of the EntryPoint form's MyLinkNode, which must be set.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._RCA740form.ReportSelection
            Case "RCA740"
                dataRCA740 = x
                modGlobal.SaveUserPreset(EntryPoint._RCA740form.MyLinkNode.MasterFileID, dataRCA740)
        End Select

    End Sub

    ''' <summary>
    ''' Reloads from the stored preset each time; returns Nothing for any selection other than
    ''' "RCA740".
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case EntryPoint._RCA740form.ReportSelection
            Case "RCA740"
                dataRCA740 = modGlobal.GetUserPreset(EntryPoint._RCA740form.MyLinkNode.MasterFileID)
                Return dataRCA740
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Refreshes the recent-jobs item's state each time the File menu opens, since jobs may have
    ''' finished in the meantime.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        My.Forms.frmRecentJobs.UpdateGrid()
        My.Forms.frmRecentJobs.Show()
    End Sub

    Private _DEFAULTDESC As String = "Year End Retirement Control Data Rollover (RCA740)"

    ''' <summary>
    ''' Uses the link node's trimmed description when one is set, otherwise the fixed RCA740 title;
    ''' this text feeds the caption, the window menu and the last-job record.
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
