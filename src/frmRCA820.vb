' Collects a district, year and month for the RCA820 load job, validates them, sends the job
' request through a shared socket proxy and waits on the UI thread for the replies. Load adds the
' user control only when the shared selection is "RCA820", then sizes the form and sets up
' required-field highlighting. Submit registers ProcessReport and HandleTimeout, sends command
' 03/01 and spins on _IsSearching and then _IsProcessing. Those handlers clear the flags, record
' the job number and collect job script lines into holdJobScript. The shared LoadSelection,
' SaveData and RetrieveData methods act on the form instance held in _RCA820form. Presets are
' keyed by that form's link node, with title, district, year and month at positions 0 to 3.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.JOBSUBMIT_STATUS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORForm
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy


Public Class frmRCA820
#Region "Class Variables"

    ''' <summary>
    ''' Stays True from the moment Submit sends its command until ProcessReport receives any reply
    ''' or HandleTimeout runs; Submit's first loop spins on it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False 'flag to symbolize we are querying the database
    ''' <summary>
    ''' Set by ProcessReport on every reply and cleared only on error, on completion or unlisted
    ''' statuses, or on timeout; Submit's second loop waits on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False 'flag to symbolize we are processing the return packet

    ''' <summary>
    ''' The input control whose fields are validated, saved and retrieved; it is added to the form
    ''' only when the selection is RCA820.
    ''' </summary>
    Friend RCA820 As ucRCA820 = New ucRCA820

    ''' <summary>
    ''' Shared, so the value written through LoadSelection on the shared form instance is what that
    ''' form's Load and Submit read.
    ''' </summary>
    Private Shared _ReportSelection As String 'Report Category selection passed into this screen
    Friend snapshotFile() As String, snapshotSize As Integer, retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String ' Error returned by job submission
    ''' <summary>
    ''' Starts with two slots; Submit resets it to that size and ProcessReport grows it with ReDim
    ''' Preserve as job script text arrives, so the view shows what the last submission received.
    ''' </summary>
    Public Shared holdJobScript() As String = New String(1) {} 'for storing the working jobscript to be determined
    ''' <summary>
    ''' Index of the next free slot in holdJobScript; each job script reply adds the number of
    ''' records it produced.
    ''' </summary>
    Private intJobScriptEntries As Integer ' associated with the holdJobScript() above... used to keep count of array

#End Region

    Friend ReportName As String = ""
    ''' <summary>
    ''' Last preset written by SaveData or read by RetrieveData; positions 0 to 3 hold title,
    ''' district, year and month.
    ''' </summary>
    Private Shared dataRCA820(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' set when the form is first activated
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' A shared constructor runs once for the type, so the handler is subscribed once however many
    ''' forms are created.
    ''' </summary>
    Shared Sub New()
        ''' <summary>
        ''' required to listen to the global pinkchanged event
        ''' </summary>
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        ''' <summary>
        ''' listen to the global pinkchanged event
        ''' </summary>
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
    ''' Both getter and setter upper-case, so comparisons with "RCA820" match whatever case the
    ''' caller passed in.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal x As String)
            _ReportSelection = x.ToUpper
        End Set
    End Property

    Private Sub frmRCA820_FormClosed(sender As Object,
                                     e As FormClosedEventArgs) _
            Handles MyBase.FormClosed
        ' Same window-menu routine as at load, called here with an empty description and True
        ' instead of False.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA820_Load(sender As Object, _
                                 e As EventArgs) _
            Handles MyBase.Load

        SetUpStatusStrips()

        'create images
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

        'Retrieve from File or Options menus
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Dim s As System.Drawing.Size
        ' _ReportSelection was upper-cased by the property setter. Any other selection leaves the
        ' form without the input control, at its designer size.
        Select Case _ReportSelection
            Case "RCA820"
                With RCA820
                    .Left = 40
                    .Top = 80
                End With
                Visible = False
                Controls.Add(RCA820)
                s = RCA820.MySize
                ' Sized from the control's reported size plus 100 wide and 170 high around the
                ' control placed at left 40, top 80.
                Size = New System.Drawing.Size(s.Width + 100, s.Height + 170)
                SetFormTitle("Load STRS data from STRS Official Tape (RCA820)")
                GetRequiredFields()
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description, False)

    End Sub

    Private Sub frmRCA820_Paint(sender As Object,
                                e As System.Windows.Forms.PaintEventArgs) _
            Handles MyBase.Paint
        Try
            'TELTANOR global caption routine will handle the additional title information
            'such as the submenu name, survey limits, district name, fiscal year
            'and database.
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmRCA820_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object,
                       e As KeyEventArgs) _
    Handles Me.KeyUp
        ' Ctrl+H flips the shared highlight flag; the global PinkChanged event can also set it,
        ' and the next toggle starts from whichever value was set last.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON 'toggle
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetRequiredFields()
        ''' <summary>
        ''' NOTE: you can register additional fields - reqd fields not
        '''       available from the UC will have to be hardcoded
        ''' </summary>
        Dim additionalFields As Control() = RCA820.GetRequiredFields()
        ' Registers the user control's required fields with the form before the user setting
        ' decides whether to highlight or unhighlight them.
        RequiredFieldsHighlighter.RegisterForm(Me, additionalFields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

#Region "Reports: LoadSelection, Submit and others"
    Public Shared Sub LoadSelection(selectTree As String)
        ' Works through the shared form instance, so the selection must be loaded before that
        ' form's Load runs if the control is to be added.
        _RCA820form.ReportSelection = selectTree

    End Sub

    Friend Sub DisplayMsg(msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object,
                                       e As EventArgs) _
            Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Validates, sends the request, then blocks in DoEvents loops until ProcessReport or
    ''' HandleTimeout clears the flags; only then does it report the outcome and unhook the
    ''' handlers.
    ''' </summary>
    Private Sub Submit()

        Dim strWork As String = ""
        ' Each submission starts a fresh job script: counter to zero, the array back to two slots,
        ' and the job script window cleared.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        '
        ' Per-Report input validations here
        '
        Select Case ReportSelection
            Case "RCA820"
                ' A validation failure exits before any handler is registered or any command is
                ' sent.
                If CheckRCA820() = False Then Exit Sub
                DisplayMsg("")
                ' strWork starts empty and becomes the payload passed to SendCommand below; Send
                ' on the control type is handed it first.
                ucRCA820.Send(strWork)
        End Select

        ' Command 03 with option 01 is sent; ProcessReport handles the replies under command 03.
        Dim CMD As String = "03"
        Dim OPT As String = "01"
        Select Case _ReportSelection
            Case "RCA820"
                CMD = "03"
                OPT = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Name
        ' Caching off and records reset so replies to an earlier request are not reused.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now
        __LastLinkNodeText = Description

        ' Remove before Add keeps exactly one subscription even if an earlier Submit left the
        ' handlers attached.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, CMD, OPT, "00", "Y", strWork))
        Dim startTime As DateTime = Now
        Dim span As TimeSpan = Now - startTime
        ' DoEvents lets socket callbacks run ProcessReport on this thread. At 120 seconds
        ' HandleTimeout clears both flags, which ends this loop and skips the next.
        While _IsSearching
            Application.DoEvents()
            span = Now - startTime
            If span.TotalSeconds >= 120 Then
                '2 minutes have passed - time-out
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        'is co-operative multitasking: the code processing here and 
        'the code below must be allowed to run until it is finished
        While _IsProcessing
            Application.DoEvents()
        End While
        'the report generation runs asynch -
        'causes the parent form stmt to run before process report
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Launch Job")
            End If

        End If

        CheckJobComplete()


        SetJobHistoryMenuState(tsmRecentJobs)

        ' Removed again after every submission; ProcessReport or HandleTimeout may already have
        ' removed them.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Returns False at the first failing field, checked in the order district, year, month, after
    ''' putting the reason on the status strip; blnRet is never changed, so reaching the end means
    ''' True.
    ''' </summary>
    Private Function CheckRCA820() As Boolean
        Dim blnRet As Boolean = True
        With RCA820
            Dim str As String
            ' The district combo text must be numeric, e.g. "12" passes and an empty box fails.
            If Not IsNumeric(DirectCast(.qcbDistricts, TELTANORComboBox).Text) Then
                DisplayMsg("A district is required")
                Return False
            End If
            str = FormatNumericTextBox(.qtbYear)
            If Not IsNumeric(str) Then
                DisplayMsg("A year is required")
                Return False
            Else
            End If
            str = FormatNumericTextBox(.qtbMonth)
            If Not IsNumeric(str) Then
                DisplayMsg("A month is required")
                Return False
            Else
                ' After formatting, the month must be 1 to 13: "00" gives 0 and fails, "13"
                ' passes, "14" fails.
                If CInt(str) < 1 OrElse CInt(str) > 13 Then
                    DisplayMsg("Enter a month between 01 and 13")
                    Return False
                End If
            End If
        End With

        Return blnRet


    End Function

    ''' <summary>
    ''' Called by the server timeout event or by Submit's 120-second check; each removal has its
    ''' errors ignored, then both flags clear so Submit's loops end.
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

    ''' <summary>
    ''' The reply's command, option and status decide whether it ends the request with an error,
    ''' carries the job number, or carries job script text; only command 03, option 01, status 02
    ''' reaches the job script code at the end.
    ''' </summary>
    Protected Friend Sub ProcessReport(sender As Object,
                                       ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                       strInfo As String,
                                       ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Any reply ends Submit's search loop and starts its processing wait.
        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01" 'Proxy Diagnostics
                Select Case MH.strOption
                    Case "01" 'Proxy Diagnostics Job Submittal
                        Select Case MH.strStatus
                            Case "00" 'Starting to send request
                            Case "01" 'In Progress Submitting Job
                            Case "02", "03" 'Job submittal failed
                                ' The codes are concatenated, e.g. command 01, option 01, status
                                ' 03 gives "(code:010103)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                        End Select
                End Select
                ' Command 01 replies with status 00 or 01 return with _IsProcessing still True, so
                ' Submit keeps waiting.
                Exit Sub
            Case "03" 'run Emppatt 
                Select Case MH.strOption
                    Case "00" 'starting
                        ' Four blank leading characters mean no job number came back; otherwise
                        ' the first ten characters, trimmed, become the job number, e.g. "12345
                        ' " gives "12345".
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
                        ' On success _IsProcessing stays True, so Submit waits for a later status
                        ' 03 or unlisted status to finish.
                        booServerResponse = True
                        Exit Sub

                    Case "01" 'In Progress Submitting Job
                        Select Case MH.strStatus
                            Case "01"
                                Exit Sub
                            Case "02"
                                'Will continue below...

                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                            ' Any status besides 01, 02 and 03 ends the request in the same way as
                            ' 03.
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select

                    Case Else
                        Exit Sub

                End Select

            Case Else
                Exit Sub

        End Select

        'start: Job Script
        Dim proxy As TELTANORSocketProxy = CType(sender, TELTANORSocketProxy)
        Dim jobParDilim As Integer
        ' Job script text arrives as fixed-width records: 72 characters for an MPE server, 128
        ' otherwise.
        If proxy.ServerDataType = "MPE" Then jobParDilim = 72 Else jobParDilim = 128
        ' AMT is the record count rounded up; a nonzero remainder converts to True. E.g. 200
        ' characters at width 72: 200 \ 72 = 2 with remainder 56, so 3 records starting at 1, 73
        ' and 145.
        Dim AMT As Double = strInfo.Length \ jobParDilim : If strInfo.Length Mod jobParDilim Then AMT += 1
        ' The upper bound AMT + entries leaves the last slot unset until the next reply's first
        ' record writes into it.
        ReDim Preserve holdJobScript(CInt(AMT) + intJobScriptEntries)
        Dim JobLine As String
        For iu As Double = 1 To AMT
            ' Mid is 1-based, so record iu starts at 1 + (iu - 1) * width; the last record may be
            ' shorter.
            JobLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(iu) - 1) * jobParDilim, jobParDilim))
            holdJobScript(CInt(iu - 1) + intJobScriptEntries) = JobLine
        Next
        intJobScriptEntries += CInt(AMT) 'increment counter to maintain order of array
        'end: Job Script

    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        ''' <summary>
        ''' must include new line for RichTextBox purposes.
        ''' </summary>
        Dim strJobLine As String = ""

        ' Only a record exactly equal to "PACT" becomes " !PACT" with no newline, so the next
        ' record continues on that line; all other records are trimmed, prefixed with a space and
        ' end with a newline.
        If (s1 = "PACT") Then
            strJobLine &= " !" & s1.Trim
        Else
            strJobLine &= " " & s1.Trim & Environment.NewLine
        End If
        Return strJobLine

    End Function
#End Region

#Region "Tool Strip"

    Private Sub tlStrpBttnClear_Click(sender As Object,
                                      e As EventArgs) _
           Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA820"
                RCA820.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object,
                                          e As EventArgs) _
            Handles tlStrpBttnPrtScreen.Click
        PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object,
                                     e As EventArgs) _
            Handles tlStrpBttnSave.Click
        Select Case ReportSelection

            Case "RCA820"
                SaveRCA820()
        End Select
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object,
                                         e As EventArgs) _
            Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA820"
                RetrieveRCA820()
                BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA820()

        ' No preset, an empty array or an empty first slot leave the fields as they are; slots 1
        ' to 3 are then read directly, which SaveRCA820's layout provides.
        Dim s() As String = RetrieveData()
        If s Is Nothing Then Exit Sub
        If s.Length = 0 Then Exit Sub
        If s(0) Is Nothing Then Exit Sub

        With RCA820
            .qtbReportTitle.Text = Trim(s(0))
            ' The district is chosen by matching the saved text against the combo's items.
            SelectItemByString(.qcbDistricts, Trim(s(1)), True, True, -1)
            .qtbYear.Text = Trim(s(2))
            .qtbMonth.Text = Trim(s(3))
        End With
    End Sub

    Private Sub SaveRCA820()
        ' 101 slots, of which only 0 to 3 are filled, matching the positions RetrieveRCA820 reads.
        Dim strContainer(100) As String
        With RCA820
            strContainer(0) = Trim(.qtbReportTitle.Text)
            ' The whole district text is saved. RetrieveRCA820 selects the district by that
            ' string.
            strContainer(1) = Trim(DirectCast(.qcbDistricts, TELTANORComboBox).Text)
            strContainer(2) = Trim(.qtbYear.Text)
            strContainer(3) = Trim(.qtbMonth.Text)

        End With
        SaveData(strContainer)
    End Sub

#End Region

#Region "Menus"

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection

            Case "RCA820"
                SaveRCA820()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles ClearScreenToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA820"
                RCA820.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles SubmitToolStripMenuItem.Click

        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles PrintScreenToolStripMenuItem.Click
        PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) _
            Handles tlStrpBttnClose.Click
        Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Joined with no separator because getJobScriptLine already ends each line with a
                ' newline; any exception while showing is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Setup Toolbar/Menu, Form Title and Reports"

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripWithLoginInfo, DataFormModeNew)

    End Sub

    ''' <summary>
    ''' True for Nothing, empty or all-space strings, since Len of Nothing is 0 and RTrim strips
    ''' trailing spaces; leading spaces before text give False.
    ''' </summary>
    Friend Function BlankStringValue(strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(strTitle As String)

        Dim strTitle1 As String = strTitle
        Dim strTitle2 As String = "TELTANOR/OASIS"
        Dim strTitle3 As String = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)
        ' Centres the middle part: title, spaces, year and district, the same spaces, product
        ' name. E.g. a 47-character title, 29-character middle and 14-character name: 120 - 90 =
        ' 30, halved to 15 spaces per gap; a total over 120 gives a negative count and no spaces.
        Dim intPrtWdth As Long = 120 - (Len(strTitle1) + Len(strTitle2) + Len(strTitle3))

        intPrtWdth = (intPrtWdth \ 2)
        Dim strTemp As String = ""
        For i As Long = 1 To intPrtWdth
            strTemp = strTemp & " "
        Next

        Text = strTitle1 & strTemp & strTitle3 & strTemp & strTitle2

    End Sub


#End Region


    ''' <summary>
    ''' Acts on the form in _RCA820form; the preset is keyed by its link node's MasterFileID, so
    ''' MyLinkNode must be set first, and other selections save nothing.
    ''' </summary>
    Public Shared Sub SaveData(x() As String)
        Select Case _RCA820form.ReportSelection

            Case "RCA820"
                dataRCA820 = CType(x, String())
                SaveUserPreset(_RCA820form.MyLinkNode.MasterFileID, dataRCA820)

        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than RCA820; RetrieveRCA820 checks for that before
    ''' reading fields.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA820form.ReportSelection
            Case "RCA820"
                dataRCA820 = CType(GetUserPreset(_RCA820form.MyLinkNode.MasterFileID), String())
                Return dataRCA820
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) _
        Handles FileToolStripMenuItem.DropDownOpening
        ' Recent-jobs menu state is refreshed each time the File menu opens, as well as after each
        ' submission.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Without a link node the fixed default text is used; this value feeds the caption, the window
    ''' menu and __LastLinkNodeText.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function

    Private _DEFAULTDESC As String = "Load STRS data from STRS Official Tape (RCA820)"

End Class
