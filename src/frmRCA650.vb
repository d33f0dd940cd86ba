' Drives a report-request form: it hosts one ucRCA650 panel, checks its input, sends a job command
' over the shared socket proxy, and waits in a DoEvents loop for server callbacks. ProcessReport
' is the callback. It records the job number or an error, and it collects returned job-script text
' into holdJobScript, which the View Job Script menu item displays. Submit and the callbacks
' coordinate through the Shared flags _IsSearching and _IsProcessing, so ProcessReport and
' HandleTimeout must be registered before the command is sent. Presets are stored as a flat string
' array, keyed by the link node's MasterFileID, with a fixed slot layout.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations


Public Class frmRCA650
    ''' <summary>
    ''' Shared across every instance. Submit spins while _IsSearching is True, until ProcessReport
    ''' or HandleTimeout clears it, then spins while _IsProcessing is True.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    Friend RCA650 As New ucRCA650
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Dim _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines returned by the server, one array slot per chunk. Submit resets it to two
    ''' empty slots, and ProcessReport grows it with ReDim Preserve.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of script slots filled so far. ProcessReport uses it as the write offset, so each
    ''' callback's chunks are appended after the earlier ones.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Last preset saved or loaded. SaveData and RetrieveData replace the whole array reference
    ''' rather than copying into it.
    ''' </summary>
    Private Shared dataRCA650(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Current highlight state, shared by all instances. It is changed by the highlighter's
    ''' PinkChanged event, by Ctrl+H, and by GetRequiredFields on load.
    ''' </summary>
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Runs once for the type, so the PinkChanged handler is attached a single time however many
    ''' forms are created.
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

    ''' <summary>
    ''' Both getter and setter upper-case the value, so comparisons against "RCA650" ignore case.
    ''' The getter needs a value to have been set first, because it calls ToUpper on the stored
    ''' string.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Counterpart of the WindowMenu_Add call made at the end of Load.
    ''' </summary>
    Private Sub frmRCA650_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        modGlobal.WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Assigns toolbar icons and tooltips, then builds the report panel only when the selection is
    ''' RCA650.
    ''' </summary>
    Private Sub frmRCA650_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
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

        'Setup for Job History
        modGlobal.SetupMenuAndButton(Me.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        modGlobal.SetupMenuAndButton(Me.ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)
        Dim ReportSize As Size
        ' Switches on the raw field, which the setter has already upper-cased. If no selection was
        ' loaded, no case matches and no panel is added.
        Select Case _ReportSelection
            Case "RCA650"
                With RCA650
                    .Left = 40
                    .Top = 80
                End With
                Me.Visible = False
                Me.Controls.Add(RCA650)
                ReportSize = ucRCA650.MySize
                ' Form size is the panel's size plus margins. For example, a 600x400 panel gives a
                ' 700x570 form.
                Me.Size = New System.Drawing.Size(ReportSize.Width + 100, ReportSize.Height + 170)
                SetFormTitle("Employee Substitute Data List (RCA650)")
                ' Must run after the panel is added, because it asks the panel for its required
                ' controls.
                GetRequiredFields()    'highlight pink controls
        End Select
        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)

        modGlobal.WindowMenu_Add(Me, Me.Description, False)

    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint. Any failure is swallowed so painting itself never
    ''' throws.
    ''' </summary>
    Private Sub frmRCA650_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description, modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch exAny As Exception

        End Try
    End Sub

    Private Sub frmRCA650_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the shared highlight state and reapplies or removes highlighting on this form.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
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
    ''' Registers the panel's required controls with the highlighter. The initial on/off state comes
    ''' from the user setting rather than from the last toggle.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim reqUIFields() As Control = RCA650.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, reqUIFields)
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sets the selection on the form instance held by EntryPoint, not on a new form. It must be
    ''' called before that form loads so that Load builds the panel.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA650form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Validates input, sends the job command, then blocks the UI thread in DoEvents loops until
    ''' the callbacks finish. After that it shows the outcome and detaches the handlers.
    ''' </summary>
    Private Sub Submit()
        Dim t1 As TimeSpan
        Dim Sndd0 As String = ""
        Dim strJobCmd As String
        Dim strJobOpt As String
        Dim t0 As Date

        ' Clears any script left from a previous submit, so View Job Script shows only this run.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)

        frmJobScript.RichTextBox1.Clear()
        Select Case ReportSelection
            Case "RCA650"
                ' A failed check leaves the message that CheckRCA650 posted and sends nothing.
                If Not CheckRCA650() Then
                    Exit Sub
                End If
                DisplayMsg("")
                ' Sndd0 is handed to the panel's Send and is then used as the payload of the
                ' server command.
                RCA650.Send(Sndd0)

        End Select

        ' Command 03 with option 01 is sent for RCA650. The matching reply branches are in
        ' ProcessReport.
        strJobCmd = "03"
        strJobOpt = "01"
        Select Case _ReportSelection
            Case "RCA650"
                strJobCmd = "03"
                strJobOpt = "01"
        End Select
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now
        __LastLinkNodeText = Me.Description

        ' Removing before adding keeps exactly one subscription, even if an earlier submit left a
        ' handler attached. RemoveHandler matches a new delegate on the same method and target.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
        AddHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        AddHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        DisplayMsg("Sending Request ...")
        '12/14/04
        _SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strJobCmd, strJobOpt, "00", "Y", Sndd0))

        t0 = Now
        t1 = Now - t0
        ' Waits for the first callback. After 120 seconds HandleTimeout clears both flags, which
        ' ends this loop and lets the next loop skip.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
            t1 = Now - t0
            If t1.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop
        ' Waits while ProcessReport is still handling replies. Branches that reset _IsProcessing
        ' release this loop.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' _ReportMessage stays empty on timeout, so no message box appears then. Otherwise its
        ' prefix decides between the error box and the info box.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        EntryPoint.CheckJobComplete()

        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)

        ' Detaches both handlers whatever the outcome, so later socket traffic does not reach this
        ' form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

    End Sub
    ''' <summary>
    ''' Returns False and focuses Sort By when it is empty. Focus failures are ignored so the
    ''' message still shows.
    ''' </summary>
    Private Function CheckRCA650() As Boolean
        CheckRCA650 = True
        With RCA650
            If .qcboSortBy.Text = "" Then
                CheckRCA650 = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
        End With
    End Function
    ''' <summary>
    ''' Detaches both handlers and clears both flags, which stops both waits in Submit. Each removal
    ''' is wrapped separately so one failure does not skip the other.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Server callback. Setting _IsProcessing before clearing _IsSearching means Submit's second
    ''' loop sees processing already under way when the first loop exits.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        _IsProcessing = True
        _IsSearching = False

        Dim strReportLine As String
        ' Of the replies, only command 03 / option 01 / status 02 falls through to the
        ' script-gathering code below. Every other branch exits early.
        Select Case MH.strCmd
            Case "01"   'Reports
                Select Case MH.strOption
                    Case "01"   'Report Query
                        Select Case MH.strStatus
                            Case "00"   'New Report Request
                            Case "01"   'Valid Report Request

                            Case "02"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
                                _IsProcessing = False
                                Exit Sub

                            Case "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
                                _IsProcessing = False
                                Exit Sub

                        End Select
                End Select
                Exit Sub
            Case "03"   'Job Catalog
                Select Case MH.strOption
                    Case "00"
                        ' A blank first four characters means no job number came back, and this is
                        ' reported as a launch error.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
                            _IsProcessing = False
                        Else
                            ' The job number is the first ten characters, trimmed, and becomes the
                            ' prefix Submit checks with "Job launched: ".
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True    '3/6/12
                        Exit Sub
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                                Exit Sub
                            ' Empty case on purpose: status 02 goes on to append the returned
                            ' script text.
                            Case "02"
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
                                _IsProcessing = False
                                Exit Sub
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, New MySocketCallBack.NotifyProcessCommandEventHandler(AddressOf ProcessReport)
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
                                _IsProcessing = False
                                Exit Sub
                        End Select
                    Case Else
                        Exit Sub
                End Select
            Case Else
                Exit Sub
        End Select

        Dim SocketProxy As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        SocketProxy = sender
        Dim sLength As Integer
        ' Chunk width depends on the server type: 72 characters for MPE, 128 otherwise.
        If SocketProxy.ServerDataType = "MPE" Then
            sLength = 72
        Else
            sLength = 128
        End If
        Dim ix As Double
        Dim x As Double
        ' Rounds up to whole chunks. For example, 300 characters at width 128 gives 300\128 = 2,
        ' and the remainder 44 adds one, so x = 3, with chunks starting at positions 1, 129 and
        ' 257.
        x = strInfo.Length \ sLength
        If strInfo.Length Mod sLength <> 0 Then x = x + 1
        ' Grows the array to hold the new chunks after the existing entries. With 3 entries
        ' already and x = 3, the upper bound becomes 6, and slots 3 to 5 are written.
        ReDim Preserve holdJobScript(CInt(x) + intJobScriptEntries)
        For ix = 1 To x
            strReportLine = getJobScriptLine(Mid$(strInfo, 1 + (CInt(ix) - 1) * sLength, sLength))
            holdJobScript(CInt(ix - 1) + intJobScriptEntries) = strReportLine
        Next ix
        intJobScriptEntries = intJobScriptEntries + CInt(x)
    End Sub

    ''' <summary>
    ''' Turns one chunk into display text with a leading space and trailing spaces removed. A chunk
    ''' equal to "PACT" becomes " !PACT" with no newline; any other chunk gets a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim strJobLine As String = ""

        If s1 = "PACT" Then
            strJobLine = strJobLine & " !" & s1.Trim
        Else
            strJobLine = strJobLine & " " & s1.Trim & Environment.NewLine
        End If
        Return strJobLine
    End Function
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case "RCA650"
                RCA650.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA650"
                SaveRCA650()
        End Select
    End Sub
    ''' <summary>
    ''' Preset layout: slot 0 report name, 1 sort code, 2 district, 3 to 7 five system values, 8 to
    ''' 17 ten AC values, 18 to 22 the five SSN fields. The rest of the 101 slots stay empty.
    ''' </summary>
    Public Sub SaveRCA650()
        Dim data(100) As String
        With RCA650
            data(0) = .qtxtReportName.Text
            ' Only the first character of the sort option is stored. An empty Sort By is stored
            ' as empty text.
            data(1) = Strings.Left(.qcboSortBy.Text, 1)
            data(2) = .qcbDistricts.Text
            Dim Rtn5() As String = .GetRetSysValues()
            ' Array.Copy throws unless Rtn5 has at least five elements. Likewise, the next copy
            ' needs ten AC values.
            Array.Copy(Rtn5, 0, data, 3, 5)
            Dim RtnAC() As String = .GetRetACValues()
            Array.Copy(RtnAC, 0, data, 8, 10)
            data(18) = Trim$(.mskSSN1.Text)
            data(19) = Trim$(.mskSSN2.Text)
            data(20) = Trim$(.mskSSN3.Text)
            data(21) = Trim$(.mskSSN4.Text)
            data(22) = Trim$(.mskSSN5.Text)
        End With
        SaveData(data)
    End Sub
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                RetrieveRCA650()
                Me.BringToFront()
        End Select
    End Sub
    ''' <summary>
    ''' Loads the preset and fills the panel using the same slot layout as SaveRCA650.
    ''' </summary>
    Private Sub RetrieveRCA650()
        Dim data() As String = RetrieveData()
        ' Nothing is changed when no preset exists or its first slot is unset.
        If data Is Nothing OrElse data.Length = 0 OrElse data(0) Is Nothing Then Return
        With RCA650
            ' dataRCA650 and data are the same array, because RetrieveData returns that field.
            ' Reading either gives the same values.
            .qtxtReportName.Text = dataRCA650(0)
            modGlobal.SelectItemByString(.qcboSortBy, dataRCA650(1), True, True, -1)
            modGlobal.SelectItemByString(.qcbDistricts, dataRCA650(2), True, True, -1)
            Dim Rtn5(4) As String
            Array.Copy(data, 3, Rtn5, 0, 5)
            .SetRetSysValues(Rtn5)
            Dim RtnAC(9) As String
            Array.Copy(data, 8, RtnAC, 0, 10)
            .SetRetACValues(RtnAC)
            .mskSSN1.Text = Trim$(dataRCA650(18))
            .mskSSN2.Text = Trim$(dataRCA650(19))
            .mskSSN3.Text = Trim$(dataRCA650(20))
            .mskSSN4.Text = Trim$(dataRCA650(21))
            .mskSSN5.Text = Trim$(dataRCA650(22))
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                SaveRCA650()
        End Select
    End Sub
    
    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                RCA650.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Joined with no separator because each line already carries its own newline. Errors opening
    ''' the viewer are swallowed.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SetUpStatusStrips()

        ' The status strip manager must exist before DisplayMsg is called, so this runs first in
        ' Load.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True,
         TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.QUERY_MODE,
         TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.MODE_ADD)
    End Sub

    ''' <summary>
    ''' True for Nothing, empty, or all-space text, since only trailing spaces are trimmed. For
    ''' example, "   " gives True and " a" gives False.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim$(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    ''' <summary>
    ''' Pads the title so that the form name, the user's year and district, and the application ID
    ''' spread across a width of about 120 characters.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)

        Dim strFormTitle As String
        Dim strFullTitle As String
        Dim strTitleSpacer As String
        Dim iCtr As Long
        Dim lngSpacer As Long
        Dim strAppID As String

        strFormTitle = strTitle
        strAppID = "TELTANOR/OASIS"

        strFullTitle = "Year: " & TELTANORClass.UserYear &
         " Dist: " & TELTANORClass.UserDiNo &
         " - " & RTrim$(TELTANORClass.UserDiName)

        ' Example: a 38-character title, the 14-character application ID and a 30-character
        ' year/district string leave 120 - 82 = 38, halved to 19 spaces on each side.
        lngSpacer = 120 - (Len(strFormTitle) +
                            Len(strAppID) +
                            Len(strFullTitle))
        lngSpacer = lngSpacer \ 2

        strTitleSpacer = ""
        ' When the text is already longer than 120, the spacer is negative, the loop does not run,
        ' and the parts are joined without padding.
        For iCtr = 1 To lngSpacer
            strTitleSpacer = strTitleSpacer & " "
        Next

        Me.Text = strFormTitle & strTitleSpacer & strFullTitle & strTitleSpacer & strAppID
    End Sub

    ''' <summary>
    ''' Works on the EntryPoint form instance. That instance must have a selection and a MyLinkNode
    ''' set, because its MasterFileID is the preset key.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case EntryPoint._RCA650form.ReportSelection
            Case "RCA650"
                dataRCA650 = x
                modGlobal.SaveUserPreset(EntryPoint._RCA650form.MyLinkNode.MasterFileID, dataRCA650)
        End Select
    End Sub
    ''' <summary>
    ''' Returns Nothing for any selection other than RCA650. For RCA650 it returns whatever the
    ''' preset store gives for this MasterFileID.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._RCA650form.ReportSelection
            Case "RCA650"
                dataRCA650 = modGlobal.GetUserPreset(EntryPoint._RCA650form.MyLinkNode.MasterFileID)
                Return dataRCA650
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        With frmRecentJobs
            .UpdateGrid()
            .Show()
        End With
    End Sub


    ''' <summary>
    ''' Falls back to the fixed RCA650 description when no link node is attached. Otherwise it uses
    ''' the node's trimmed description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Description = Trim$(_MyLinkNode.Description)
    End Function

    Dim _ReportMessage As String
    Dim _StatusMessage As String
    Dim _DEFAULTDESC As String = "Employee Substitute Data List (RCA650)"
End Class
