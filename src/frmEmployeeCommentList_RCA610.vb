' Runs the Employee Comment list report screen: it hosts a ucRCA610 option control, checks its
' entries and submits them as a job through HRJobLauncher. On load, the upper-cased
' ReportSelection decides whether the control is added, how the form is sized and which required
' fields are registered for highlighting. Submit validates with CheckRCA610, passes the request
' line from the control's Send to SubmitJob, and then shows the launcher's report and status
' messages. Presets are packed into and unpacked from a fixed slot layout of a string array, which
' is stored per link node MasterFileID through the shared SaveData and RetrieveData. ProcessReport
' is a socket callback that turns server header codes into messages and appends job script lines
' to holdJobScript. ReportSelection, _PinkON and holdJobScript are Shared, so every instance of
' the form sees the same values.
#Region "Imports"
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
#End Region

Public Class frmEmployeeCommentList_RCA610

#Region "Form Level Variables"
    ''' <summary>
    ''' Shared busy flags; ProcessReport sets and clears them, and HandleTimeout resets both to
    ''' False.
    ''' </summary>
    Shared _IsSearching As Boolean = False
    Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' Option control instance; it is placed on the form only when ReportSelection is "RCA610".
    ''' </summary>
    Friend RCA610 As New ucRCA610
    ''' <summary>
    ''' Shared backing field, so one selection applies to all instances; the ReportSelection
    ''' property always stores it upper-cased.
    ''' </summary>
    Shared _ReportSelection As String

    Friend snapshotFile() As String 'This variable stores the snapshot file for the menu item
    Friend snapshotSize As Integer        'This variable stores the number of entries in the snapshot file
    Friend retrieveClick As Boolean = False

    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; DisplayMsg depends on it, so status messages only
    ''' work after the form has loaded.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

    Friend errorMsg As String
    ''' <summary>
    ''' Job script lines, filled from the launcher in SubmitJob or appended chunk by chunk in
    ''' ProcessReport, and joined for display by the View Job Script menu.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of filled entries in holdJobScript; ProcessReport uses it as the offset for appending
    ''' new lines.
    ''' </summary>
    Dim intJobScriptEntries As Integer
    Friend ReportName As String = ""

    ''' <summary>
    ''' Current required-field highlight state, kept in step with
    ''' RequiredFieldsHighlighter.PinkChanged and the Ctrl+H toggle.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Preset storage of 101 slots; SaveRCA610 fills slots 0 to 17 and leaves the rest Nothing.
    ''' </summary>
    Private Shared dataRCA610(0 To 100) As String 'this array stores the report preset data
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Fallback description used by Description when no link node has been assigned.
    ''' </summary>
    Private Const _DEFAULTDESC = "Employee Comment list (RCA610)"

    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _LastJobNumber As String
    ''' <summary>
    ''' Re-entry guard for Submit and SubmitJob, also checked by the Ctrl+S key handler.
    ''' </summary>
    Private _IsSubmitting As Boolean
#End Region

#Region "Routines / Functions"
    ''' <summary>
    ''' Wired to RequiredFieldsHighlighter.PinkChanged in the shared constructor, so the highlighter
    ''' can change this form's toggle state.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub
    ''' <summary>
    ''' Description feeds the window menu, the caption painted in Paint and the job description
    ''' passed to HRJobLauncher.SubmitJob.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' The value is upper-cased on both set and get, so "rca610" and "RCA610" both match the
    ''' "RCA610" cases; it must be set before Load runs, because ToUpper on an unset value throws.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property
#End Region

#Region "Form Events"

#Region "Keyboard Shortcuts"

    ''' <summary>
    ''' While a submission is running, Ctrl+S is marked handled and its key press suppressed, so it
    ''' reaches no other handler.
    ''' </summary>
    Private Sub frmEmployeeCommentList_RCA610_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Handle form process key codes
        If e.Control AndAlso e.KeyCode = Keys.S AndAlso _IsSubmitting Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

    Private Sub frmEmployeeCommentList_RCA610_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Repeats the Load call to WindowMenu_Add, here with an empty description and the flag set
        ' to True.
        WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Form Load Event
    ''' </summary>
    Private Sub frmEmployeeCommentList_RCA610_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Get the status strips
        SetUpStatusStrips()

        'get the tool strip icons and the correct display option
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

        ' The recent jobs and view job script menu items get their icons through the shared helper
        ' rather than direct assignment.
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' Only "RCA610" configures the form; any other selection leaves it without the option
        ' control, title or required-field registration.
        Select Case ReportSelection
            Case "RCA610"

                With RCA610
                    .Left = 40
                    .Top = 80
                End With
                Me.Visible = False
                Me.Controls.Add(RCA610)

                'size the form on load
                With ucRCA610.MySize
                    ' The form size adds a fixed margin to the control's shared MySize; for
                    ' example, a 600 x 400 control gives a 700 x 570 form.
                    Me.Size = New System.Drawing.Size(.Width + 100, .Height + 170)
                End With

                'Set the form title
                Me.SetFormTitle("Employee Retirement Comments List (RCA610)")

                ' This must follow Controls.Add, because the required controls come from the
                ' hosted RCA610 instance.
                GetRequiredFields()

        End Select

        ' Sets the recent jobs menu item state at load; the File menu and SubmitJob refresh it
        ' again later.
        SetJobHistoryMenuState(tsmRecentJobs)

        Call WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmEmployeeCommentList_RCA610_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt on every paint, and any exception is swallowed so painting
            ' itself never raises an error.
            SetupFormCaption(Me, Description, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            ' Ctrl+H flips the shared highlight flag and applies the matching highlight or
            ' unhighlight to this form.
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then sets the initial
    ''' highlight from the SettingsAutoHighlightRequiredFields setting, overwriting any earlier
    ''' toggle.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim requiredFields() As Control = RCA610.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, requiredFields)

        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Loads the selection for the menu item from outside the form
    ''' </summary>
    Shared Sub LoadSelection(ByVal selectTree As String)
        ' Sets the selection through the _RCA610form instance; because the backing field is
        ' Shared, every instance of this form sees the new value.
        _RCA610form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Submit sets _IsSubmitting before validation, and each exit path through the "RCA610" case
    ''' resets it, either directly or at the end of SubmitJob.
    ''' </summary>
    Private Sub Submit()
        If _IsSubmitting Then
            Exit Sub
        End If
        _IsSubmitting = True

        Dim requestLine As String = ""
        ' The script line count and the shared job script text are cleared before a new submission
        ' starts.
        intJobScriptEntries = 0

        frmJobScript.RichText = ""

        Select Case ReportSelection
            Case "RCA610"
                If Not CheckRCA610() Then
                    _IsSubmitting = False
                    Exit Sub
                End If

                ' holdJobScript is reset to two empty slots, so an earlier job's lines are not
                ' shown if the launch fails.
                ReDim holdJobScript(1)
                DisplayMsg("")

                ' requestLine starts empty, goes to the control's Send, and is then handed to
                ' SubmitJob as the job request.
                RCA610.Send(requestLine)
                SubmitJob(requestLine)
        End Select
    End Sub

    ''' <summary>
    ''' The job number, script lines and line count are taken only when the launcher reports
    ''' success; the report and status messages are read in every case.
    ''' </summary>
    Private Sub SubmitJob(ByVal msg As String)
        _IsSubmitting = True
        Dim job As New HRJobLauncher
        Dim jobNumber As String
        With job
            If .SubmitJob(msg, Description) Then
                jobNumber = .GetJobNumber
                holdJobScript = .GetJobScriptLines
                intJobScriptEntries = .GetLineCount
            End If
            _ReportMessage = .GetReportMessage
            _StatusMessage = .GetStatusMessage
        End With

        ' Messages starting with "Error" get a critical box and those starting with "Job launched:
        ' " get an information box; any other non-empty message is shown only on the status strip.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)   'Display the status message from the launch.
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Launch Job")
            End If
        End If

        ' After the launch, job completion is checked and the recent jobs menu is refreshed before
        ' the submit guard is released.
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)
        _IsSubmitting = False
    End Sub

    ''' <summary>
    ''' Stops at the first failure, shows the reason and focuses the failing field; a sort option is
    ''' required, and each of the five SSN boxes must be empty or exactly 9 characters long, so
    ''' "12345" fails.
    ''' </summary>
    Private Function CheckRCA610() As Boolean
        CheckRCA610 = True
        With RCA610
            If .qcboSortBy.Text = "" Then
                CheckRCA610 = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If

            'check the ssns
            If .mskSSN1.Text <> "" AndAlso .mskSSN1.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN1.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
            If .mskSSN2.Text <> "" AndAlso .mskSSN2.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN2.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
            If .mskSSN3.Text <> "" AndAlso .mskSSN3.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN3.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
            If .mskSSN4.Text <> "" AndAlso .mskSSN4.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN4.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
            If .mskSSN5.Text <> "" AndAlso .mskSSN5.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN5.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
        End With
    End Function

    ''' <summary>
    ''' Detaches both callbacks and clears the busy flags; each RemoveHandler has its own Try, so
    ''' the second still runs if the first throws.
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
    ''' Dispatches on the header's command, option and status codes; combinations that are not
    ''' listed fall through with _IsProcessing left True.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim ScriptLine As String
        Dim SOLC As TELTANORSocketProxy  'Socket Object that led to our report callback

        _IsProcessing = True
        _IsSearching = False
        Select Case MH.strCmd
            ' For command 01, option 01, status "02" or "03" builds an error that includes the
            ' joined codes, for example "(code:010102)", and detaches the callbacks; statuses "00"
            ' and "01" change nothing.
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"

                            Case "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' A blank first four characters of strInfo means no job number was
                        ' returned; otherwise the first ten characters, trimmed, are taken as the
                        ' job number.
                        If BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage

                            RemoveHandler _SCBJobMenu.NotifyReceiveComplete, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            _LastJobNumber = Trim(Strings.Left(strInfo, 10))
                            _StatusMessage = "Last Job " + _LastJobNumber
                            _ReportMessage = "Job launched: " & _LastJobNumber
                        End If
                        ' The server response flag is set on both the error and the success path
                        ' of command 03, option 00.
                        booServerResponse = True

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                            Case "02"
                                'Server is returning the FHR87.JC1 file
                                'Binary string converted to ASCII
                                '1 response line = 72 Bytes for MPE, =128 for SQL
                                SOLC = CType(sender, TELTANORSocketProxy)
                                ' One script line is one fixed-size chunk: 72 characters for an
                                ' "MPE" server and 128 for any other server type.
                                Dim NoOfLines As Double, KK4 As Double
                                Dim ChunkOfSize As Integer 'Different for MPE (72) and SQL (128)
                                If SOLC.ServerDataType = "MPE" Then
                                    ChunkOfSize = 72
                                Else
                                    ChunkOfSize = 128
                                End If
                                ' The line count rounds up; for example, 300 characters at 128
                                ' gives 300 \ 128 = 2, plus 1 for the 44-character remainder, so 3
                                ' lines read from positions 1, 129 and 257.
                                NoOfLines = (strInfo.Length \ ChunkOfSize)
                                If strInfo.Length Mod ChunkOfSize <> 0 Then NoOfLines += 1
                                ' ReDim Preserve keeps the lines already received, and the upper
                                ' bound NoOfLines + intJobScriptEntries leaves one spare slot
                                ' beyond the new entries.
                                ReDim Preserve holdJobScript(NoOfLines + intJobScriptEntries)
                                For KK4 = 1 To NoOfLines
                                    ScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((KK4 - 1) * ChunkOfSize), ChunkOfSize))
                                    holdJobScript(KK4 - 1 + intJobScriptEntries) = ScriptLine
                                Next KK4
                                intJobScriptEntries = intJobScriptEntries + NoOfLines
                            ' Status "03" ends the transfer, and any unexpected status is treated
                            ' the same way: the receive and timeout callbacks are detached and
                            ' processing stops.
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyReceiveComplete, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                            Case Else

                                RemoveHandler _SCBJobMenu.NotifyReceiveComplete, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' A chunk that is exactly "PACT" becomes " !PACT" with no line break; every other chunk is
    ''' trimmed, given a leading space and ended with Environment.NewLine.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        If s1 = "PACT" Then
            getJobScriptLine = " !" & s1.Trim()
        Else
            getJobScriptLine = " " & s1.Trim() & Environment.NewLine
        End If
    End Function

#Region "Tool strip functions"

    ''' <summary>
    ''' The toolbar Clear button and the Clear Screen menu item both clear only the RCA610 control's
    ''' fields.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA610" : RCA610.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click, SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610"
                'save the report options
                SaveRCA610()
        End Select
    End Sub

    ''' <summary>
    ''' Save data on the form
    ''' </summary>
    Sub SaveRCA610()

        ' Slot layout: 0 holds the report name padded to 30 characters, 1 the sort index as text,
        ' 2 the district text, 3 to 12 ten comment type values, and 13 to 17 the SSNs padded to 9
        ' characters; Array.Copy throws if GetValues returns fewer than 10 values.
        Dim sTemp() As String
        Dim sValues(0 To 100) As String

        'get the information from the form
        With RCA610
            sValues(0) = GetFixedLengthString(Trim(.qtxtReportName.Text), 30, " "c, True)
            sValues(1) = .qcboSortBy.SelectedIndex.ToString
            sValues(2) = .qcbDistricts.Text
            sTemp = .UcCommentTypes1.GetValues(True)
            Array.Copy(sTemp, 0, sValues, 3, 10)

            'SSN
            sValues(13) = GetFixedLengthString(Trim(.mskSSN1.Text), 9, " "c, True)
            sValues(14) = GetFixedLengthString(Trim(.mskSSN2.Text), 9, " "c, True)
            sValues(15) = GetFixedLengthString(Trim(.mskSSN3.Text), 9, " "c, True)
            sValues(16) = GetFixedLengthString(Trim(.mskSSN4.Text), 9, " "c, True)
            sValues(17) = GetFixedLengthString(Trim(.mskSSN5.Text), 9, " "c, True)

        End With
        ' The packed array goes through the shared SaveData, which stores it under the link node's
        ' MasterFileID.
        SaveData(sValues)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610"
                'get the report options
                RetrieveRCA610()
                Me.BringToFront()
                Me.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Reads back the same slot layout that SaveRCA610 writes, doing nothing if no preset exists,
    ''' the array is empty or slot 0 is Nothing.
    ''' </summary>
    Private Sub RetrieveRCA610()
        Dim sValues() As String
        Dim sTemp(0 To 9) As String
        Dim nTemp As Integer

        sValues = RetrieveData()
        If sValues Is Nothing Then Exit Sub
        If sValues.Length = 0 Then Exit Sub

        If sValues(0) Is Nothing Then Exit Sub
        With RCA610
            .qtxtReportName.Text = Trim(sValues(0))

            ' If the stored index does not parse, TryParse leaves nTemp at 0, so the first sort
            ' option is selected.
            Integer.TryParse(Trim(sValues(1)), nTemp)
            .qcboSortBy.SelectedIndex = nTemp
            .qcbDistricts.Text = Trim(sValues(2))

            ' Slots 3 to 12 fill the ten-slot sTemp; a stored array with fewer than 18 entries
            ' makes this copy or the SSN reads throw.
            Array.Copy(sValues, 3, sTemp, 0, 10)
            .SetCommentValues(sTemp)

            'SSN
            RCA610.mskSSN1.Text = Trim(sValues(13))
            RCA610.mskSSN2.Text = Trim(sValues(14))
            RCA610.mskSSN3.Text = Trim(sValues(15))
            RCA610.mskSSN4.Text = Trim(sValues(16))
            RCA610.mskSSN5.Text = Trim(sValues(17))

        End With
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610" : RCA610.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click, tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click, PrintScreenToolStripMenuItem.Click
        PrintForm(Me)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click, CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

#End Region

    ''' <summary>
    ''' the form will display the job script form
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        ' Shows the job script lines joined with CRLF; any error while filling or showing the
        ' script form is swallowed.
        Try
            With JobScriptForm
                .RichText = Join(holdJobScript, vbCrLf)
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Constructor"
    ''' <summary>
    ''' The shared constructor runs once per type, so the PinkChanged handler is attached once
    ''' however many forms are created.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Form Status Strip Code"
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)

        ' Passes a fixed set of status strip options to the manager, which uses scrolling status
        ' messages only and is not in data mode.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, _
            TELTANORStatusStripMode.OnlyScrollingStatusMessages, _
            DATA_FORM_MODE.NotInDataMode)
    End Sub
#End Region

#Region "Form Title Code"
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        ' Returns True for an empty string or one that is all spaces, because RTrim reduces both
        ' to length 0.
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim s1 As String, s2 As String
        Dim I As Long, intOffSet As Long, strOffSet As String
        Dim strCaption As String

        s1 = strTitle
        s2 = "TELTANOR/OASIS"
        ' The centered middle part shows the user's year, district number and district name, taken
        ' from TELTANORClass.
        strCaption = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " &
            RTrim(TELTANORClass.UserDiName)

        ' Centers the caption in 120 chars. Example: title 43 + "TELTANOR/OASIS" 14 + caption 40 =
        ' 97, so (120 - 97) \ 2 = 11 spaces on each side. A negative result adds no padding.
        intOffSet = 120 - (Len(s1) + Len(s2) + Len(strCaption))
        intOffSet = intOffSet \ 2

        'create the offset
        strOffSet = ""
        For I = 1 To intOffSet
            strOffSet = strOffSet & " "
        Next
        ' The title is built as the title text, the padding, the centered caption, the padding
        ' again and the fixed system suffix.
        Me.Text = s1 & strOffSet & strCaption & strOffSet & s2
    End Sub
#End Region

#Region "Preset control"

    ''' <summary>
    ''' Stores the data
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        ' Works through the _RCA610form instance, so its MyLinkNode must be set; the array is also
        ' kept in the shared dataRCA610.
        Select Case _RCA610form.ReportSelection
            Case "RCA610"
                dataRCA610 = x
                SaveUserPreset(_RCA610form.MyLinkNode.MasterFileID, dataRCA610)
        End Select
    End Sub

    ''' <summary>
    ''' This function will retreive an array of strings
    ''' to populate the form
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        ' Loads the preset for the link node's MasterFileID into the shared dataRCA610; any
        ' selection other than "RCA610" returns Nothing.
        Select Case _RCA610form.ReportSelection
            Case "RCA610"
                dataRCA610 = GetUserPreset(_RCA610form.MyLinkNode.MasterFileID)
                Return dataRCA610

            Case Else : Return Nothing
        End Select
    End Function

#End Region

#Region "File Menu"
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' The recent jobs item state is refreshed each time the File menu opens, so it reflects
        ' jobs submitted since the form loaded.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        With frmRecentJobs
            ' The recent jobs grid is refreshed before the form is shown, so it lists current
            ' entries.
            .UpdateGrid()
            .Show()
        End With
    End Sub
#End Region

End Class
