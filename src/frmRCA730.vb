' Hosts the ucRCA730 control, which takes an optional From/To date range, checks it, and sends a
' job-launch request through the shared _SocketProxyJobMenu/_SCBJobMenu pair. After sending,
' Submit runs the message loop until ProcessReport or HandleTimeout clears the shared _IsSearching
' and _IsProcessing flags, then shows the outcome that ProcessReport left in _ReportMessage and
' _StatusMessage. Status replies that carry the job script are cut into rows and appended to
' holdJobScript, which View Job Script joins for display. Presets are saved and retrieved per
' MyLinkNode.MasterFileID through the shared SaveData/RetrieveData, which read the instance held
' in _RCA730form rather than Me. ReportSelection must be set, normally through LoadSelection,
' before the form loads, because Load and every button branch on it.
Imports System.Windows.Forms.Form
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports System.Windows.Forms
Public Class frmRCA730
    ''' <summary>
    ''' Set to True just before the request is sent; Submit's first wait loop spins on it until
    ''' ProcessReport or HandleTimeout sets it back to False.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' ProcessReport sets this on any callback, and Submit's second wait loop spins until a
    ''' terminal reply or HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA730 As New ucRCA730
    ''' <summary>
    ''' Shared, so every instance of the form sees the same selection; the property setter stores it
    ''' upper-cased.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    'SCR#156
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of holdJobScript slots filled so far, and so the index where ProcessReport writes the
    ''' next row.
    ''' </summary>
    Private intJobScriptEntries As Integer
    'End SCR#156
    Friend ReportName As String = ""

    ''' <summary>
    ''' Last preset array saved or retrieved for the RCA730 selection.
    ''' </summary>
    Private Shared dataRCA730(100) As String

    ''' <summary>
    ''' Whether required-field highlighting is on; it is set by the shared PinkChanged event, the
    ''' Ctrl+H toggle and the user's setting at load.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Chooses the message box Submit shows: text starting "Error" gives a critical box, text
    ''' starting "Job launched: " an information box, and empty text shows none.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String


    ''' <summary>
    ''' A shared constructor, so the PinkChanged handler is attached once per type, not once per
    ''' form, and it updates the shared _PinkON.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' _ReportSelection must have been assigned before this getter runs, since ToUpper is called on
    ''' it directly.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

    Private Sub frmRCA730_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Pairs with the WindowMenu_Add call at the end of Load, here with an empty description
        ' and True as the last argument.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA730_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        Me.tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        Me.tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        Me.tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        Me.tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        Me.tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        Me.tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        Me.tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        Me.tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        Me.tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        Me.tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        Me.tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' Reads the raw field, so the match depends on the setter having upper-cased the value;
        ' any other selection leaves the form without its control.
        Select Case _ReportSelection
            Case "RCA730"
                With RCA730
                    .Left = 40
                    .Top = 80
                End With
                ' The form is hidden while the control is added and the form is resized; the new
                ' size is the control's size plus margins, e.g. a 600x400 control gives a 700x570
                ' form.
                Me.Visible = False
                Me.Controls.Add(RCA730)
                Dim rctSize As Size = ucRCA730.MySize
                Me.Size = New Size(rctSize.Width + 100, rctSize.Height + 170)
                SetFormTitle("Purge Reported MR87 Transactions (RCA730)")
                ' Runs after the control is added, so the control's required fields exist when
                ' they are registered.
                GetRequiredFields()
        End Select
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Me.Description, False)
    End Sub

    Private Sub frmRCA730_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Errors while building the caption are swallowed so that painting is never stopped by
            ' them.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA730_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Ctrl+H flips highlighting for this form only; _PinkON then holds the new state.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Control Then
            If e.KeyCode = Keys.H Then
                _PinkON = Not _PinkON
                If _PinkON Then
                    RequiredFieldsHighlighter.HighlightRequiredFields(Me)
                Else
                    RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then applies the user's
    ''' auto-highlight setting instead of keeping the earlier state.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim nonDependentControls() As Control = RCA730.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, nonDependentControls)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets the selection on the instance held in _RCA730form, so it has to run before that form's
    ''' Load.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA730form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Sends one job request and blocks the caller in a DoEvents loop, so the form stays responsive
    ''' while it waits for the server's callbacks.
    ''' </summary>
    Private Sub Submit()
        Dim tmitMsg As String = ""

        ' Empties the script buffer and the script viewer so that a new job's rows are not mixed
        ' with the previous job's.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        My.Forms.frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA730"
                ' A failed date check returns before anything is sent; CheckRCA730 has already
                ' shown the reason.
                If Not Me.CheckRCA730 Then
                    Exit Sub
                End If

                DisplayMsg("")
                ' tmitMsg is passed to ucRCA730.Send and is then the payload of the command sent
                ' below.
                ucRCA730.Send(tmitMsg)
        End Select
        '03 01 - NGEN no Preview
        Dim strCmd As String = "03"
        Dim strOption As String = "01"
        Select Case _ReportSelection
            Case "RCA730"
                strCmd = "03"
                strOption = "01"
        End Select
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        ' Caching is turned off and old records are reset so that a reply from an earlier job
        ' cannot be read as this one.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING  'SCR145675
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now
        __LastLinkNodeText = Me.Description
        ' Each handler is removed before it is added, so repeated submits never attach it twice;
        ' RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strCmd, strOption, "00", "Y", tmitMsg))

        'check for returned data.  Return if no data is returned within 2 minutes
        Dim tmStart As Date = Now
        Dim tsp As TimeSpan = Now - tmStart
        ' DoEvents lets the server's callbacks reach ProcessReport on this thread; without it
        ' _IsSearching could never clear.
        Do While _IsSearching
            Application.DoEvents()
            'If no response from server, bring up warning message
            tsp = Now - tmStart
            ' After 120 seconds, HandleTimeout clears both flags, so this loop and the next one
            ' end on their following check.
            If tsp.TotalSeconds >= 120.0 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop
        ' The wait continues until ProcessReport reaches a terminal reply; interim status replies
        ' keep _IsProcessing set.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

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

        ' Handlers are detached again so that later traffic on the shared callback does not reach
        ' this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Both dates blank is accepted as no range. Exactly one date fails with a message. With both
    ''' dates, a To date earlier than the From date fails; equal dates pass.
    ''' </summary>
    Private Function CheckRCA730() As Boolean
        Dim goodRequest As Boolean = True
        With RCA730
            Dim rpt1 As Date = .qdpRangeFrom.DateOnScreen
            Dim rpt2 As Date = .qdpRangeTo.DateOnScreen
            If isZeroDate(rpt1) AndAlso isZeroDate(rpt2) Then
                Return True
            End If
            ' The first two branches are empty on purpose: both fall through to the one-date
            ' error, and only the case with both dates jumps to ShowRange.
            If isZeroDate(rpt1) AndAlso Not isZeroDate(rpt2) Then
            ElseIf Not isZeroDate(rpt1) AndAlso isZeroDate(rpt2) Then
            Else
                GoTo ShowRange
            End If
            'only one date entered.
            goodRequest = False
            DisplayMsg("If one date is entered, so should the other.")
            ' Focus is tried in a Try so that a failure to focus cannot hide the validation
            ' result.
            Try
                .qdpRangeFrom.MaskedTB.Focus()
            Catch ex As Exception
            End Try
            Return goodRequest
ShowRange:
            If rpt2 < rpt1 Then
                goodRequest = False
                DisplayMsg("'To' date must not be earlier than 'From' date.")
                Try
                    .qdpRangeFrom.MaskedTB.Focus()
                Catch ex As Exception
                End Try
            End If
        End With
        Return goodRequest
    End Function

    ''' <summary>
    ''' Reached from the server's timeout event or from Submit's own 120-second check; clearing both
    ''' flags is what releases Submit's wait loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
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
    ''' The first thing it does on any reply is move Submit from its first wait loop into its
    ''' second. The branch is then picked by command, option and status.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        _IsProcessing = True
        _IsSearching = False
        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00" 'Starting
                            ' Status "01" returns with _IsProcessing still set, so Submit keeps
                            ' waiting.
                            Case "01"
                                Exit Sub
                            Case "02", "03"
                                ' The code joins command, option and status, e.g. "01", "01" and
                                ' "02" give "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" + MH.strCmd + MH.strOption + MH.strStatus + ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select
            Case "03" 'launch a report with NGEN and preview
                Select Case MH.strOption
                    Case "00"
                        ' A reply whose first four characters are blank counts as a failed launch;
                        ' otherwise the first ten characters, trimmed, are the job number, e.g.
                        ' "J12345    ..." gives "J12345".
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True
                    Case "01" 'checking status
                        Select Case MH.strStatus
                            ' Interim replies return with both messages untouched, so Submit's
                            ' loop keeps running.
                            Case "01" 'interim, do nothing
                                Return
                            ' Status "02" carries script text, which is appended below; that
                            ' branch does not clear _IsProcessing, so further replies are still
                            ' awaited.
                            Case "02"
                                'no success/failure message needed
                                'SCR 72630
                                GoTo showReport
                            ' Status "03" and any unknown status detach the handlers and clear
                            ' _IsProcessing, which ends Submit's wait.
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        ''SCR#156
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        ''End SCR#156
                        End Select
                End Select
        End Select
        Return

showReport:

        ''SCR#156
        Dim oServer As TELTANORSocketProxy = CType(sender, TELTANORSocketProxy)
        Dim iRowLen As Integer
        If oServer.ServerDataType = "MPE" Then
            iRowLen = 72
        Else
            iRowLen = 128
        End If
        ' The script arrives as fixed-width rows, 72 characters for an MPE server and 128
        ' otherwise. For example, 300 characters at 128 give 2 full rows + 1 = 3
        ' rows: characters 1-128, 129-256 and 257-300.
        Dim length As Double = strInfo.Length \ iRowLen
        If strInfo.Length Mod iRowLen <> 0 Then
            length = length + 1
        End If
        Dim s2 As String
        ' Grows the array while keeping earlier rows, e.g. with 2 rows stored and 3 new ones the
        ' upper bound becomes 5 and rows go to slots 2 to 4.
        ReDim Preserve holdJobScript(CInt(length) + intJobScriptEntries)
        For i As Double = 1 To length
            ' Mid takes each fixed-width slice; the last slice may be shorter, and Mid returns
            ' just what remains.
            s2 = getJobScriptLine(Mid(strInfo, CInt(1 + (i - 1) * iRowLen), iRowLen))
            holdJobScript(CInt(i - 1 + intJobScriptEntries)) = s2
        Next
        intJobScriptEntries = intJobScriptEntries + CInt(length)

        'End SCR#156
    End Sub

    ''' <summary>
    ''' A row that is exactly "PACT" becomes " !PACT" with no line break; every other row is
    ''' trimmed, gets one leading space and ends with a line break.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim s2 As String = ""
        If s1 = "PACT" Then
            s2 = s2 & " !" & s1.Trim
        Else
            s2 = s2 & " " & s1.Trim & Environment.NewLine
        End If
        Return s2
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA730"
                RCA730.ClearField()
            Case Else
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA730"
                SaveRCA730()
            Case Else
        End Select
    End Sub

    Public Sub SaveRCA730()
        ' Only the first two of the 101 slots are filled, with the From and To dates as CCYYMMDD
        ' strings; RetrieveRCA730 reads the same two slots.
        Dim arrAllPresets(100) As String
        With RCA730
            arrAllPresets(0) = getCCYYMMDDStringFromDate(.qdpRangeFrom.DateOnScreen)
            arrAllPresets(1) = getCCYYMMDDStringFromDate(.qdpRangeTo.DateOnScreen)
        End With
        SaveData(arrAllPresets)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA730"
                RetrieveRCA730()
                Me.BringToFront()
            Case Else
        End Select
    End Sub

    Private Sub RetrieveRCA730()
        Dim rtvPresets() As String = RetrieveData()
        ' When nothing is stored, or the first slot is empty, the fields on screen are left as
        ' they are.
        If rtvPresets Is Nothing OrElse rtvPresets.Length = 0 OrElse rtvPresets(0) Is Nothing Then
            Exit Sub
        End If
        With RCA730
            .qdpRangeFrom.Value = getDateFromCCYYMMDDString(Trim(rtvPresets(0)))
            .qdpRangeTo.Value = getDateFromCCYYMMDDString(Trim(rtvPresets(1)))
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA730"
                SaveRCA730()
            Case Else
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA730"
                RCA730.ClearField()
            Case Else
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

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' The joined string uses no separator because each stored row already ends with
                ' its own line break.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
            'do nothing, just quit
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.Bottom, DATA_FORM_MODE.NONE)
    End Sub

    ''' <summary>
    ''' True for an empty string or one made only of trailing spaces; Nothing also gives True, since
    ''' RTrim turns it into an empty string.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim boolEmpty As Boolean = False

        If Len(RTrim(strValue)) < 1 Then
            boolEmpty = True
        End If

        Return boolEmpty
    End Function

    ''' <summary>
    ''' Puts the district text between the title and the product name within 120 characters. For
    ''' example, a 41-character title, the 14-character right text and a 30-character district line
    ''' leave 35, so 17 spaces go on each side; with no room left, the loop does not run and no
    ''' spaces are added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strLeft As String = strTitle
        Dim strRight As String = "TELTANOR/OASIS"
        Dim strDist As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        Dim spaceCount As Long
        Dim numSpace As Long

        spaceCount = 120 - (Len(strLeft) + Len(strRight) + Len(strDist))
        numSpace = spaceCount \ 2
        Dim strSpace As String = ""
        For spaceCount = 1 To numSpace
            strSpace = strSpace & " "
        Next
        Me.Text = strLeft & strSpace & strDist & strSpace & strRight
    End Sub

    ''' <summary>
    ''' Shared, so it acts on the instance held in _RCA730form; that instance's MyLinkNode must be
    ''' set, because its MasterFileID is the key the preset is saved under.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA730form.ReportSelection
            Case "RCA730"
                dataRCA730 = x
                SaveUserPreset(_RCA730form.MyLinkNode.MasterFileID, dataRCA730)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than RCA730, which RetrieveRCA730 treats as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA730form.ReportSelection
            Case "RCA730"
                dataRCA730 = GetUserPreset(_RCA730form.MyLinkNode.MasterFileID)
                Return dataRCA730
            Case Else
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs menu item each time the File menu opens, so jobs launched
        ' since the last time are included.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        My.Forms.frmRecentJobs.UpdateGrid()
        My.Forms.frmRecentJobs.Show()
    End Sub

#Region " Node Description "
    Private _DEFAULTDESC As String = "Purge Reported MR87 Transactions (RCA730)"
    ''' <summary>
    ''' Falls back to the fixed RCA730 title when no link node is attached; otherwise it returns the
    ''' node's trimmed description, which Load and Submit use.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function


#End Region


End Class
