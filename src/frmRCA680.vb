' Hosts one report entry control, checks its inputs and launches a server job through the shared
' job-menu socket objects held by EntryPoint. Submit validates, sends the command, then waits in
' DoEvents loops until ProcessReport or HandleTimeout clear the shared flags _IsSearching and
' _IsProcessing. After the waits, Submit shows the message those callbacks left. Presets go
' through SaveData and RetrieveData, keyed on the link node's MasterFileID, as a fixed field order
' that SaveRCA680 writes and RetrieveRCA680 reads back. Many fields are Shared, so every instance
' sees the same flags, selection and job script.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmRCA680

#Region "frmRCA680 Variables"

#Region "Module-Level Variables"


    ''' <summary>
    ''' True from the moment the request is sent until the first callback or a timeout. The first
    ''' wait loop in Submit spins on it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Cleared only by HandleTimeout and the error or terminating branches of ProcessReport. The
    ''' second wait loop in Submit has no time limit of its own.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False

    ' form
    Friend RCA680 As New ucRCA680

    ''' <summary>
    ''' Always stored uppercase by the ReportSelection setter, so Load can compare this field
    ''' directly with "RCA680".
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    ' status strip manager that will be used with this form
    Private _SSManager As TELTANORStatusStripManager

    'Job Script

    Friend errorMsg As String

    ''' <summary>
    ''' Accumulates job script text across several callbacks. Submit resets it to two empty slots,
    ''' and ViewJobScript joins it for display.
    ''' </summary>
    Public Shared holdJobScript(1) As String

    ''' <summary>
    ''' Next free index in holdJobScript. Submit resets it to 0 and ProcessReport advances it by the
    ''' number of lines in each block.
    ''' </summary>
    Private intJobScriptEntries As Integer
    'Job Script

    Friend ReportName As String = ""

    ''' <summary>
    ''' Holds the last preset saved or retrieved. SaveData and RetrieveData replace the reference,
    ''' so the initial 101-slot array does not survive the first call.
    ''' </summary>
    Private Shared dataRCA680(100) As String
    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Required-field highlighting state, shared by all instances. It changes on the global
    ''' PinkChanged event and on the Ctrl+H toggle, and is reset from the user setting on each load.
    ''' </summary>
    Private Shared _PinkON As Boolean

    'New report system
    Private _ReportMessage As String
    ''' <summary>
    ''' Filled by ProcessReport and read by Submit after both waits. A report message starting with
    ''' "Error" or "Job launched: " chooses which message box is shown.
    ''' </summary>
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "MR87 Transaction Report (RCA680)"
#End Region

#End Region

    ''' <summary>
    ''' A shared constructor runs once per type, so this handler is subscribed once for all
    ''' instances and is never removed.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ''' <summary>
    ''' Only records the flag and does not repaint any controls here.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    '---------------------------------------------------------------------------------------
    ' Procedure : ReportSelection
    ' Purpose   : Denotes which reports needs to be disaplyed in this Form.
    '           :   GetSet Property. Fixes variable at "UC" state if it was possibly modified.
    '---------------------------------------------------------------------------------------
    '
    Friend Property ReportSelection() As String
        Get
            ' ToUpper needs a value to have been set. LoadSelection must run first, or reading
            ' this property throws a NullReferenceException.
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Paired with the WindowMenu_Add call at the end of Load, which passes Description and False.
    ''' </summary>
    Private Sub frmRCA680_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        WindowMenu_Add(Me, "", True)

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : Form_Load
    ' Purpose   : Forces the view of the available columns and reports.
    '---------------------------------------------------------------------------------------
    '
    Private Sub frmRCA680_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set up the status strip for this form
        SetUpStatusStrips()

        'Setup up the menus and buttons.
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

        ' load the report control on screen
        Select Case _ReportSelection

            ' Only the "RCA680" selection builds the screen. Any other value leaves the form
            ' without the report control, title or required-field registration.
            Case "RCA680"
                ' set the location of the panel on screen when it initially opens
                With RCA680
                    .Left = 40 'center it
                    .Top = 80
                End With

                ' The form is hidden while the control is added and resized. Visible is not set
                ' back in this method.
                Me.Visible = False
                Me.Controls.Add(RCA680)

                ' The form is sized around the control placed at left 40, top 80. For example, a
                ' MySize of 800 x 500 gives a form of 900 x 670.
                With RCA680.MySize
                    ' adjust the size of the form to the size
                    ' of the largest of the controls - saves lots of scrolling
                    Me.Size = New Size(.Width + 100, .Height + 170)
                End With

                SetFormTitle("MR87 Transaction Report (RCA680)")

                ' Runs after the control is on the form, so the highlighter registers controls
                ' that already belong to Me.
                GetRequiredFields()

        End Select

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Description is the trimmed link node description, or the default text when no link node
        ' is set.
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmRCA680_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Rebuilds the caption on every repaint. Any exception is swallowed so painting never
            ' fails.
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
            '
            '  Public name probabely not loaded yet
            '
        End Try
    End Sub

    Private Sub frmRCA680_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Control = True Then
            ' Ctrl+H flips the shared flag, then highlights or unhighlights this form's registered
            ' fields to match.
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

    Private Sub GetRequiredFields()
        Dim requiredControls() As Control

        ' The control supplies its own list of required controls. The saved user setting then
        ' decides the starting highlight state, overriding any earlier toggle.
        requiredControls = RCA680.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, requiredControls)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)

        ' Writes through the instance held in EntryPoint, but the backing field is shared, so the
        ' selection applies to every instance.
        EntryPoint._RCA680form.ReportSelection = selectTree

    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        ' _SSManager is created only in SetUpStatusStrips during Load, so this must not be called
        ' before the form loads.
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click

        Submit()

    End Sub

    Private Sub Submit()

        ' Submit validates, sends one command, blocks on the two wait loops, reports the outcome,
        ' then detaches its handlers. Callbacks delivered during DoEvents drive the flags it waits
        ' on.
        Dim tsFt As TimeSpan
        Dim strPrm As String = ""

        'Setup variable to accumulate Job Script messages.

        intJobScriptEntries = 0
        ' Drops any earlier script so View Job Script shows only this run's lines, written from
        ' index 0.
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        'Handles each option available for launching.
        Select Case ReportSelection
            Case "RCA680"
                ' A failed check exits before any handler is attached or any command is sent.
                ' CheckRCA680 has already shown its own message.
                If CheckRCA680() = False Then
                    Exit Sub
                End If

                DisplayMsg("")
                ' strPrm is the parameter string sent with the command below.
                ucRCA680.Send(strPrm)

        End Select

        ' Both Select blocks give command "03" and option "01" for RCA680. Other selections also
        ' get these defaults, but skip validation and Send.
        Dim strCmd As String = "03" ' default (possibly the only one used for secondary file specs)
        Dim strOpt As String = "01"

        Select Case ReportSelection
            Case "RCA680"
                strCmd = "03"
                strOpt = "01"


        End Select

        '-- Set object properties to use when processing commands.

        With EntryPoint._SCBJobMenu
            ._MyLocalName = "_SCBJobMenu"
            ._MyConsumerFormName = Me.Name
            ' Caching is turned off and records are reset before the request, so earlier results
            ' do not mix with this reply.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
        End With

        ' The flags and messages are reset before the command goes out, so a reply handled inside
        ' the wait loop finds clean state.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        'Reset values for job complete notification and display sequence
        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = Description()


        With EntryPoint._SCBJobMenu
            ' Removing each handler before adding it keeps exactly one subscription, even if an
            ' earlier run left a handler attached. RemoveHandler on a handler that is not attached
            ' does nothing.
            RemoveHandler .NotifyProcessCommand, AddressOf ProcessReport
            AddHandler .NotifyProcessCommand, AddressOf ProcessReport
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With

        DisplayMsg("Sending Request ...")

        With EntryPoint._SocketProxyJobMenu
            .SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, strCmd, strOpt, "00", "Y", strPrm))
        End With
        Dim dtStart As Date = Now
        tsFt = Now - dtStart

        ' DoEvents pumps messages so the UI and the server callbacks are delivered. At 120
        ' seconds, HandleTimeout clears both flags, so the loop ends on its next check.
        While _IsSearching = True
            System.Windows.Forms.Application.DoEvents()
            tsFt = Now - dtStart
            If tsFt.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' Ends only when ProcessReport reaches an error or terminating branch, or when
        ' HandleTimeout runs.
        While _IsProcessing = True
            System.Windows.Forms.Application.DoEvents()
        End While

        ' No message box appears when no callback set a report message, for example after a
        ' timeout.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        EntryPoint.CheckJobComplete()
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        ' This cleanup is harmless if ProcessReport or HandleTimeout already removed the handlers.
        With EntryPoint._SCBJobMenu
            RemoveHandler .NotifyProcessCommand, AddressOf ProcessReport
            RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
        End With

    End Sub


    Private Function CheckRCA680() As Boolean

        ' Reports only the first failing check, dates before sort option. Equal From and To dates
        ' pass. Focus calls are wrapped so that focus errors are ignored.
        Dim PassedEdits As Boolean = True
        Dim dtFromDate, dtToDate As Date

        With RCA680
            dtFromDate = .qdpReportedDateFrom.DateOnScreen
            dtToDate = .qdpReportedDateTo.DateOnScreen

            If dtToDate < dtFromDate Then
                PassedEdits = False
                DisplayMsg("'To' date must not be earlier than 'From' date.")
                Try
                    .qdpReportedDateFrom.MaskedTB.Focus()
                Catch ex As Exception
                End Try
            ElseIf Trim(.qcboSortBy.Text) = "" Then
                PassedEdits = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                End Try
            End If
        End With

        Return PassedEdits

    End Function


    Private Sub HandleTimeout(ByVal sender As Object)

        ' Also called by Submit's own timer with a Nothing sender. It detaches both handlers and
        ' clears both flags so both wait loops end.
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

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' _IsProcessing is set before _IsSearching is cleared, so when the first wait loop ends,
        ' the second already sees processing under way.
        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            ' For command "01" and option "01", statuses "00" and "01" do nothing and leave
            ' _IsProcessing True. Statuses "02" and "03" end the run with an error message.
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                            Case "01"
                            Case "02", "03"
                                ' The code joins command, option and status. For example, status
                                ' "02" gives "Error launching Job! (code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select

                End Select

            ' A blank first four characters means no job came back. Otherwise the first 10
            ' characters, trimmed, become the job number. In the success branch the handlers stay
            ' attached and _IsProcessing stays True, so a later callback must end the second wait.
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' Calls the CoreRoutines version, not this form's BlankStringValue.
                        ' Strings.Left returns the whole string when it is shorter than 4, so an
                        ' empty reply counts as blank.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) = True Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            ' no results returned
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else

                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        End If
                        ' Set in both the error and the success branch.
                        EntryPoint.booServerResponse = True
                        Exit Sub
                    Case "01"
                        Select Case MH.strStatus
                            Case "01" ' get more records
                            Case "02"
                                'Go Process the Job Script
                                Dim sock As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
                                Dim numScriptLines As Integer
                                ' Line width depends on the server data type: 72 for "MPE",
                                ' otherwise 128. At 72, a 150-character block gives 3 lines from
                                ' positions 1, 73 and 145, and the last line is 6 characters.
                                If sock.ServerDataType = "MPE" Then
                                    numScriptLines = 72
                                Else
                                    numScriptLines = 128
                                End If
                                ' This is the number of fixed-width script lines in the block,
                                ' rounded up. For example, 300 characters at 128 per line gives
                                ' 2, plus 1 for the remainder, so 3. The loop then takes
                                ' slices at positions 1, 129 and 257, and the last slice is 44
                                ' characters long. intJobScriptEntries grows by 3.
                                Dim db2 As Double = strInfo.Length \ numScriptLines
                                If ((strInfo.Length Mod numScriptLines) <> 0) Then db2 += 1
                                ' The array grows to db2 + intJobScriptEntries + 1 slots and keeps
                                ' earlier blocks. The extra last slot stays unset until the next
                                ' block starts writing there. An empty block gives db2 = 0 and
                                ' adds no lines.
                                ReDim Preserve holdJobScript(CInt(db2) + intJobScriptEntries)
                                Dim i2 As Double
                                For i2 = 1 To db2
                                    Dim scriptLine As String = getJobScriptLine(Mid(strInfo, 1 + (CInt(i2) - 1) * numScriptLines, numScriptLines))
                                    holdJobScript(CInt(i2 - 1) + intJobScriptEntries) = scriptLine
                                Next i2
                                intJobScriptEntries += CInt(db2)
                                Exit Sub
                            ' A script error, and any status other than "01" or "02", detaches the
                            ' handlers and clears _IsProcessing. This is what lets Submit's second
                            ' wait end after a launch.
                            Case "03"
                                'Error getting Job Script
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
                End Select
        End Select

    End Sub

    ' we will return ToSend in  a form to send the script
    Private Function getJobScriptLine(ByVal s1 As String) As String

        Dim ToSend As String = ""

        ' Only a slice exactly equal to "PACT" gets " !" and no line break. Every other slice is
        ' trimmed and gets one leading space and a trailing newline. For example, "  RUN X  "
        ' becomes " RUN X" followed by a newline.
        If s1 = "PACT" Then
            ToSend = ToSend & " !" & s1.Trim
        Else
            ToSend = ToSend & " " & s1.Trim & Environment.NewLine
        End If

        Return ToSend

    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case "RCA680"
                RCA680.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub


    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click

        Select Case ReportSelection
            Case "RCA680"
                SaveRCA680()
        End Select

    End Sub

    ''' <summary>
    ''' The index order here is the preset layout, and RetrieveRCA680 reads the same indexes. Only
    ''' slots 0 to 14 of the 101 are filled.
    ''' </summary>
    Public Sub SaveRCA680()

        Dim tempField(100) As String

        With RCA680
            tempField(0) = Trim(.qtbReportTitle.Text)
            ' CheckRCA680 is not run before saving, so an empty Sort By or Status box stores an
            ' empty string. Only the first character of the item is stored.
            tempField(1) = Strings.Left(.qcboSortBy.Text, 1)
            tempField(2) = FormatNumericTextBox(.qtbTRCode1)
            tempField(3) = FormatNumericTextBox(.qtbTRCode2)
            tempField(4) = FormatNumericTextBox(.qtbTRCode3)
            tempField(5) = FormatNumericTextBox(.qtbTRCode4)
            tempField(6) = FormatNumericTextBox(.qtbTRCode5)
            tempField(7) = Strings.Left(.qcbStatus.Text, 1)

            ' Dates are stored as strings made by getCCYYMMDDStringFromDate, and RetrieveRCA680
            ' reads them back with getDateFromCCYYMMDDString.
            tempField(8) = getCCYYMMDDStringFromDate(.qdpReportedDateFrom.DateOnScreen)
            tempField(9) = getCCYYMMDDStringFromDate(.qdpReportedDateTo.DateOnScreen)
            ' Mask text is stored untrimmed, while RetrieveRCA680 trims it on the way back.
            tempField(10) = .mskSSN1.Text
            tempField(11) = .mskSSN2.Text
            tempField(12) = .mskSSN3.Text
            tempField(13) = .mskSSN4.Text
            tempField(14) = .mskSSN5.Text

        End With

        SaveData(tempField)

    End Sub


    ''' <summary>
    ''' One handler serves both the toolbar button and the Retrieve Presets menu item.
    ''' </summary>
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA680"
                RetrieveRCA680()

                '   Put Window at top of z-order (Front)
                Me.BringToFront()

        End Select

    End Sub

    Private Sub RetrieveRCA680()

        ' A missing preset, an empty array or an empty first slot leaves the screen unchanged.
        ' Otherwise the preset must hold at least 15 entries.
        Dim tempField() As String = RetrieveData()
        If tempField Is Nothing Then Exit Sub
        If tempField.Length = 0 Then Exit Sub
        If tempField(0) Is Nothing Then Exit Sub

        With RCA680

            .qtbReportTitle.Text = Trim(tempField(0))
            ' The stored first character, trimmed, is the string used to pick the combo item.
            SelectItemByString(.qcboSortBy, Trim(tempField(1)), True, True, -1)
            .qtbTRCode1.Text = Trim(tempField(2))
            .qtbTRCode2.Text = Trim(tempField(3))
            .qtbTRCode3.Text = Trim(tempField(4))
            .qtbTRCode4.Text = Trim(tempField(5))
            .qtbTRCode5.Text = Trim(tempField(6))
            SelectItemByString(.qcbStatus, Trim(tempField(7)), True, True, -1)

            .qdpReportedDateFrom.Value = getDateFromCCYYMMDDString(Trim(tempField(8)))
            .qdpReportedDateTo.Value = getDateFromCCYYMMDDString(Trim(tempField(9)))
            .mskSSN1.Text = Trim(tempField(10))
            .mskSSN2.Text = Trim(tempField(11))
            .mskSSN3.Text = Trim(tempField(12))
            .mskSSN4.Text = Trim(tempField(13))
            .mskSSN5.Text = Trim(tempField(14))

        End With


    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Close()

    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA680"
                SaveRCA680()
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA680"
                RCA680.ClearField()
        End Select

    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                ' Lines are joined with no separator because getJobScriptLine already ends each
                ' line with its own newline. Any failure opening the script form is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try

    End Sub

    Private Sub SetUpStatusStrips()
        '
        'Instantiate the status strip manager
        '
        _SSManager = New TELTANORStatusStripManager(Me)
        '
        'Set up the status strip for this form
        '
        _SSManager.SetUpStatusStrips(ShowLeftPanel:=True, _
                                     ShowPanelMessage:=True, _
                                     ShowSubstitution:=True, _
                                     ShowRightPanel:=False, _
                                     ShowCancelButton:=False, _
                                     ShowPrintButton:=True, _
                                     ShowSignOnButton:=True, _
                                     ShowJobListButton:=True, _
                                     ShowHelpButton:=True, _
                                     StatusStripMode:=TELTANOREnumerations.TELTANORStatusStripMode.StatusBlock, _
                                     e_DataFormMode:=TELTANOREnumerations.DATA_FORM_MODE.BROWSE_MODE)

    End Sub

    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        Dim bolIndicator As Boolean = False

        ' True for an empty string or one made only of spaces. RTrim removes only spaces, so "   "
        ' is blank but " a" is not.
        If Len(RTrim(strValue)) < 1 Then
            bolIndicator = True
        End If

        Return bolIndicator

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        '
        'This routine pads the title with spaces between the report name, the
        'year and district, and the version name, to spread them across the caption.
        '
        Dim i As Long
        Dim strCompanyName As String = strTitle
        Dim strSpacer As String
        Dim strVerName As String = "TELTANOR/OASIS"
        Dim strYearDistrict As String
        Dim intAvailableBlanks As Long

        strYearDistrict = "Year: " _
                        & TELTANORClass.UserYear & " " _
                        & "Dist: " _
                        & TELTANORClass.UserDiNo & " - " _
                        & RTrim(TELTANORClass.UserDiName)

        ' The three parts are spread across a 120-character caption, with half the free space in
        ' each of the two gaps. For example, lengths of 30, 14 and 36 leave 40, which gives 20
        ' spaces per gap. If the parts exceed 120 characters, the count is negative and no padding
        ' is added.
        intAvailableBlanks = 120 - (Len(strCompanyName) + _
                               Len(strVerName) + Len(strYearDistrict))

        intAvailableBlanks = intAvailableBlanks \ 2

        strSpacer = ""
        For i = 1 To intAvailableBlanks
            strSpacer = strSpacer + " "
        Next
        Me.Text = strCompanyName & strSpacer & strYearDistrict & strSpacer & strVerName
    End Sub

    Public Shared Sub SaveData(ByVal x() As String)

        ' Always goes through the instance in EntryPoint, whichever form is calling, so that
        ' instance's MyLinkNode must be set. Any selection other than RCA680 saves nothing.
        Select Case EntryPoint._RCA680form.ReportSelection
            Case "RCA680"
                dataRCA680 = x
                SaveUserPreset(EntryPoint._RCA680form.MyLinkNode.MasterFileID, dataRCA680)
        End Select
    End Sub

    Public Shared Function RetrieveData() As String()

        ' Any other selection returns Nothing, which RetrieveRCA680 treats as no preset.
        Select Case EntryPoint._RCA680form.ReportSelection
            Case "RCA680"
                dataRCA680 = GetUserPreset(EntryPoint._RCA680form.MyLinkNode.MasterFileID)
                Return dataRCA680
        End Select

        Return Nothing

    End Function


    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs menu item each time the File menu opens.
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()

    End Sub

    Private Function Description() As String
        ' Used for the window menu entry, the caption and the last-job notification text.
        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)
    End Function

End Class
