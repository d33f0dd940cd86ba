' Hosts the ucRCA620 user control in a form that checks the user's entries, saves and restores
' them as presets, and submits a job request to the server through the job-menu socket proxy.
' ReportSelection must be set through LoadSelection before the form loads, because Load, Submit,
' Save, Retrieve and Clear all branch on it and do nothing for any value except "RCA620". Submit
' sends the command and then waits with DoEvents on the shared _IsSearching and _IsProcessing
' flags. ProcessReport and HandleTimeout clear those flags as server replies or timeouts arrive.
' ProcessReport also records the job number and builds up job script lines in the shared
' holdJobScript array. Presets are a 101-slot string array keyed by the link node's MasterFileID,
' and SaveRCA620 and RetrieveRCA620 must agree on which slot holds which field.
Imports TELNEZA.EntryPoint
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports TELNEZA.RequiredFieldsHighlighter
Imports TELTANORSystem.Console.ErrorLog

Public Class frmEmployeeControlList_RCA620
    ''' <summary>
    ''' Shared wait flags. ProcessReport clears this one on any reply, and HandleTimeout clears
    ''' both, which ends the loops in Submit.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' The one control instance that is validated, saved from and restored into; Load adds it to
    ''' the form.
    ''' </summary>
    Friend RCA620 As New ucRCA620
    Private Shared _ReportSelection As String
    Friend snapshotFile As String()
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared job script buffer, one formatted line per element, rebuilt on each Submit and read by
    ''' View Job Script.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of lines already stored in holdJobScript; new chunks are appended from this index.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Shared copy of the last preset array saved or retrieved.
    ''' </summary>
    Private Shared dataRCA620(100) As String
    Private _ReportMessage As String
    Private _StatusMessage As String

    Shared Sub New()
        ' Keeps the shared highlight state in step with changes raised by the highlighter for any
        ' form.
        AddHandler RequiredFieldsHighLighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Private Shared _PinkON As Boolean
#Region " MyLinkNode Stuff "
    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Private _DEFAULTDESC As String = "Employee Control Data List (RCA620)"

    ''' <summary>
    ''' Uses the link node's description when one is assigned, else the fixed default text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function


#End Region

    Friend Property ReportSelection() As String
        Get
            ' The backing field is Shared and starts as Nothing, so reading this before any value
            ' is set raises a NullReferenceException.
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    Private Sub frmEmployeeControlList_RCA620_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Counterpart of the WindowMenu_Add call at the end of Load, made with an empty
        ' description and True as the last argument.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmEmployeeControlList_RCA620_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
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

        'This code loads a User Control. A tablayout control is not required.
        Select Case ReportSelection
            Case "RCA620"
                With RCA620
                    .Left = 40
                    .Top = 80
                End With

                Visible = False

                Controls.Add(RCA620)

                Dim UCSize As Size = ucRCA620.MySize

                ' Sizes the form around the control, for example a 600x400 control gives a 700x570
                ' form.
                Size = New Size(UCSize.Width + 100, UCSize.Height + 170)


                SetFormTitle(Description)

                GetRequiredFields()

        End Select

        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmEmployeeControlList_RCA620_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try
            ' Recomputes the caption on every repaint; any failure is swallowed so painting still
            ' goes on.
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmEmployeeControlList_RCA620_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'if control-h toggle highlighting of required fields
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON

            If _PinkON Then
                HighlightRequiredFields(Me)
            Else
                UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetRequiredFields()
        ' Registers the control's required fields, then applies the user's auto-highlight setting
        ' as the starting state.
        Dim cs As Control() = RCA620.GetRequiredFields
        RegisterRequiredFields(cs)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            HighlightRequiredFields(Me)
        Else
            UnHighlightRequiredFields(Me)
        End If
    End Sub

    Private Sub RegisterRequiredFields(ByVal C As Control())
        RegisterForm(Me, C)
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' The assignment goes through the _RCA620form instance, but the backing field is Shared,
        ' so every instance sees the new selection.
        _RCA620form.ReportSelection = selectTree
    End Sub
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.SetStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    ''' <summary>
    ''' The steps are: validate, build the payload, send, wait for any reply, wait for a final
    ''' status, then report the result. Handlers stay attached only for the length of this call.
    ''' </summary>
    Private Sub Submit()
        Dim dtmStartTime As DateTime
        Dim dtsElapsed As TimeSpan
        Dim info As String = ""
        'Clear out the old holding variable:

        intJobScriptEntries = 0

        'Clear out the last job script - ready for a new one
        frmJobScript.RichTextBox1.Clear()


        Dim strProgramName As String
        Dim strVersionNumber As String
        Select Case ReportSelection
            Case "RCA620"
                ' Stops at the first failed check, which has already shown its message and set
                ' focus.
                If Not CheckRCA620() Then
                    Exit Sub
                Else
                    DisplayMsg("")
                    ' Whatever info holds after this call is sent as the payload of the server
                    ' command.
                    ucRCA620.Send(info)
                End If
        End Select

        'Consider doing this someplace else
        strProgramName = "03"
        strVersionNumber = "01"
        Select Case ReportSelection
            Case "RCA620"
                strProgramName = "03"
                strVersionNumber = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        ' Clears records from any earlier request so replies are not mixed with old data.
        _SCBJobMenu.ResetRecords()

        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now()
        __LastLinkNodeText = Description()


        ' Removing before adding leaves exactly one subscription, even if an earlier request left
        ' the handler attached; RemoveHandler of a handler that is not attached does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strProgramName, strVersionNumber, "00", "Y", info))

        dtmStartTime = Now()
        dtsElapsed = Now - dtmStartTime
        'Code added to handle strange scenario where server doesn't respond quickly
        While _IsSearching = True
            Application.DoEvents()
            dtsElapsed = Now - dtmStartTime
            'timeout in 2 minutes if server doesn't respond with acknowledgement v quick.
            'Notify the user.
            If dtsElapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' Ends when ProcessReport or HandleTimeout clears _IsProcessing, or after 2 minutes
        ' without a final status.
        dtmStartTime = Now()
        ' ProcessReport sets _IsProcessing again on every reply, so this loop keeps going through
        ' job-number and job-script messages until a final or error status clears it.
        While _IsProcessing = True
            Application.DoEvents()
            dtsElapsed = Now - dtmStartTime
            If dtsElapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' _ReportMessage is set only on an error or a successful launch; the prefix chooses
        ' between a critical and an information message box.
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

        ' Detaches the handlers on the normal path as well, so later server messages do not reach
        ' this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    Private Function CheckRCA620() As Boolean
        Dim blnOk As Boolean = True

        With RCA620
            ' Checks run in a fixed order, and the first failure returns False after showing a
            ' message and moving focus to the field that failed.
            If .qcboSortBy.Text = "" Then
                blnOk = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception

                End Try
                Return False
            End If
            'Date Separation
            Dim datFrom As Date = .qdpRetFrom.DateOnScreen
            Dim datTo As Date = .qdpRetTo.DateOnScreen

            ' The order of the dates is checked only when both are filled. A From date later than
            ' the To date fails, and a range with either end empty passes.
            If Not isZeroDate(datFrom) AndAlso Not isZeroDate(datTo) Then
                If (datTo < datFrom) Then
                    DisplayMsg("'To' date cannot be earlier than 'From' date.")
                    Try
                        .qdpRetFrom.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            If .mskSSN1.Text <> "" Then
                ' Only the length is checked. For example, an 8-character entry fails, while any
                ' 9-character text passes, whatever its characters.
                If .mskSSN1.Text.Length <> 9 Then
                    blnOk = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN1.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            If .mskSSN2.Text <> "" Then
                If .mskSSN2.Text.Length <> 9 Then
                    blnOk = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN2.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            If .mskSSN3.Text <> "" Then
                If .mskSSN3.Text.Length <> 9 Then
                    blnOk = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN3.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            If .mskSSN4.Text <> "" Then
                If .mskSSN4.Text.Length <> 9 Then
                    blnOk = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN4.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            If .mskSSN5.Text <> "" Then
                If .mskSSN5.Text.Length <> 9 Then
                    blnOk = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN5.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

        End With

        Return True

    End Function




    ''' <summary>
    ''' Raised by the socket callback's timeout event, and called directly with Nothing by Submit's
    ''' wait loops. Either way, clearing both flags releases whichever loop is running.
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
    ''' Dispatches on the reply's command, option and status codes. Entry always moves the state
    ''' from waiting for a reply to processing, and only final or error statuses move it back to
    ''' idle.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        _IsProcessing = True
        _IsSearching = False

        Dim dblLoop As Double
        Dim sockTest As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        Dim strJobScriptLine As String
        Dim dblX As Double
        Dim intBytesPerLine As Integer

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Nothing more to do here; the flags set on entry keep Submit in its
                            ' second wait loop.
                            Case "00"

                            Case "01"


                                Exit Sub

                            Case "02", "03"
                                ' The code is the three fields joined, for example command "01",
                                ' option "01" and status "02" give "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                        End Select

                End Select
            Case "03"

                Select Case MH.strOption
                    Case "00"
                        'Job script -aborts don't spit out a job number - don't consider this a failure -- just dont get a job script
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage

                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' The job number is the first 10 characters of the reply with spaces
                            ' trimmed.
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True

                    Case "01"

                        Select Case MH.strStatus

                            Case "01"
                                Exit Sub

                            Case "02"
                                sockTest = sender

                                ' Chunk width depends on the server type, with 72 characters for
                                ' "MPE" and 128 otherwise.
                                If sockTest.ServerDataType = "MPE" Then
                                    intBytesPerLine = 72
                                Else
                                    intBytesPerLine = 128
                                End If

                                ' Line count is the length divided by the width, rounded up. For
                                ' example, 300 characters at width 72 gives 300\72 = 4, and since
                                ' 300 Mod 72 = 12 the count is 5.
                                dblX = strInfo.Length \ intBytesPerLine
                                If strInfo.Length Mod intBytesPerLine <> 0 Then
                                    dblX = dblX + 1
                                End If


                                ' Grows the array so that it holds the existing entries plus this
                                ' chunk's lines. After Submit resets the count to 0, the first
                                ' chunk sizes it to exactly its own line count, and an empty chunk
                                ' leaves a zero-length array.
                                ReDim Preserve holdJobScript(CInt(dblX) + intJobScriptEntries - 1)
                                'loop through & reformat
                                For dblLoop = 1 To dblX
                                    ' Takes the loop's slice of the chunk; in the 300-character
                                    ' example the fifth slice starts at 289 and holds the last 12
                                    ' characters.
                                    strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(dblLoop) - 1) * intBytesPerLine), intBytesPerLine))
                                    holdJobScript(CInt(dblLoop - 1) + intJobScriptEntries) = strJobScriptLine
                                Next dblLoop

                                intJobScriptEntries = intJobScriptEntries + CInt(dblX)


                            ' Final status for the job script, which ends processing and detaches
                            ' the handlers.
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                            ' Any other status also ends processing, so Submit cannot wait on an
                            ' unknown code past its timeout.
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select


                End Select
        End Select
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim newRec As String = ""

        ' Matches only when the whole slice equals "PACT". That line gets a " !" prefix and no
        ' line break, while every other line is trimmed, given one leading space and ended with a
        ' line break.
        If s1 = "PACT" Then
            newRec = newRec & " !" & s1.Trim
            ' Need to handle a single PACT variable in PUB.ROSTER on line 182
        Else
            newRec = newRec & " " & s1.Trim & Environment.NewLine
        End If

        'no cr here - usercrlf
        getJobScriptLine = newRec

    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA620"
                RCA620.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA620"
                SaveRCA620()
        End Select
    End Sub

    Public Sub SaveRCA620()
        ' Slot layout shared with RetrieveRCA620: 0 is the name, 1 and 2 are the first letters of
        ' the sort and comments options, and 3 is the district. Slots 4 to 8 hold the five ret-sys
        ' values, 9 is the P/N flag, 10 and 11 are the dates, and 12 to 16 are the SSNs. Later
        ' slots stay Nothing.
        Dim DataArray(100) As String
        Dim retSet() As String
        'Report Name


        'Record Contents
        DataArray(0) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.qtxtReportName.Text), 30, " "c, True)
        DataArray(1) = Strings.Left(RCA620.qcboSortBy.Text, 1)
        DataArray(2) = Strings.Left(RCA620.qcbCommentsOption.Text, 1)
        DataArray(3) = RCA620.qcbDistricts.Text
        retSet = RCA620.GetRetSysValues
        ' GetRetSysValues must return at least 5 elements, or Array.Copy throws.
        Array.Copy(retSet, 0, DataArray, 4, 5)

        If RCA620.qchkMR87Flag.Checked Then
            ' The flag is stored as "P" when checked and "N" otherwise; retrieval treats only "P"
            ' as checked.
            DataArray(9) = "P"
        Else
            DataArray(9) = "N"
        End If


        'dates
        DataArray(10) = getCCYYMMDDStringFromDate(RCA620.qdpRetFrom.DateOnScreen)
        DataArray(11) = getCCYYMMDDStringFromDate(RCA620.qdpRetTo.DateOnScreen)

        'SSN's
        DataArray(12) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.mskSSN1.Text), 9, " "c, True)
        DataArray(13) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.mskSSN2.Text), 9, " "c, True)
        DataArray(14) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.mskSSN3.Text), 9, " "c, True)
        DataArray(15) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.mskSSN4.Text), 9, " "c, True)
        DataArray(16) = CoreRoutines.GetFixedLengthString(Strings.Trim(RCA620.mskSSN5.Text), 9, " "c, True)

        SaveData(DataArray)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                RetrieveRCA620()
                Me.BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA620()
        Dim sReturnData() As String
        Dim retData(4) As String

        sReturnData = RetrieveData()
        ' A missing, empty or unfilled preset leaves the screen unchanged.
        If sReturnData Is Nothing Then
            Exit Sub
        ElseIf sReturnData.Length = 0 Then
            Exit Sub
        ElseIf sReturnData(0) Is Nothing Then
            Exit Sub
        End If

        With RCA620
            'Report Name
            .qtxtReportName.Text = Trim(sReturnData(0))

            'Record Contents
            SelectItemByString(.qcboSortBy, sReturnData(1), True, True, -1)
            SelectItemByString(.qcbCommentsOption, sReturnData(2), True, True, -1)
            SelectItemByString(.qcbDistricts, Trim(sReturnData(3)), True, True, -1)
            ' Copies slots 4 to 8 into the five-element buffer that the ret-sys control expects;
            ' the preset must have at least 17 slots for the reads below.
            Array.Copy(sReturnData, 4, retData, 0, 5)
            .UcRetSys1.SetValues(retData)

            .qchkMR87Flag.Checked = sReturnData(9) = "P"

            'dates
            .qdpRetFrom.Value = getDateFromCCYYMMDDString(sReturnData(10))
            .qdpRetTo.Value = getDateFromCCYYMMDDString(sReturnData(11))

            .mskSSN1.Text = sReturnData(12)
            .mskSSN2.Text = sReturnData(13)
            .mskSSN3.Text = sReturnData(14)
            .mskSSN4.Text = sReturnData(15)
            .mskSSN5.Text = sReturnData(16)

        End With
    End Sub


    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                SaveRCA620()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                RCA620.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub


    Private Sub tlStrpBttnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Lines already carry their own line breaks, so they are joined with no separator;
                ' any failure opening the viewer is swallowed.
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

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' The status strip manager created here is what DisplayMsg writes to, so it must exist
        ' before any validation message is shown.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.DEFAULT_STATUS_MESSAGES, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.READY_MODE)
    End Sub

    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim blnRetVal As Boolean = False
        ' RTrim removes only spaces, so a value of Nothing, an empty string or all spaces counts
        ' as blank, while tabs do not.
        If Len(RTrim(strValue)) < 1 Then
            blnRetVal = True
        End If
        BlankStringValue = blnRetVal
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim lngI As Long
        Dim lngPad As Long
        Dim strF As String
        Dim strL1 As String
        Dim strL2 As String

        ' < CC1 >< title > < pad > < YY  DI  DISTRICT CD - DISTRICT NAME > < pad > < QSSCD1 >

        strTitle = strTitle
        strL2 = "TELTANOR/OASIS"
        strL1 = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        ' Splits the space left in a 120-character line into two equal gaps. Example: a
        ' 35-character title, the 14-character "TELTANOR/OASIS" and a 40-character district part
        ' leave 31, so each gap is 15 spaces. A negative result gives no padding because the loop
        ' does not run.
        lngPad = 120 - (Len(strTitle) + Len(strL2) + Len(strL1))
        lngPad = lngPad \ 2

        strF = ""
        For lngI = 1 To lngPad
            strF = strF & " "
        Next
        ' Builds the title, a gap, the year and district part, the same gap, and then the fixed
        ' system text.
        Me.Text = strTitle & strF & strL1 & strF & strL2

    End Sub

    ''' <summary>
    ''' Replaces the shared preset copy and stores it under the selected link node's MasterFileID,
    ''' so MyLinkNode must be assigned on _RCA620form.
    ''' </summary>
    Shared Sub SaveData(ByVal x() As String)

        Select Case _RCA620form.ReportSelection
            Case "RCA620"
                dataRCA620 = x
                SaveUserPreset(_RCA620form.MyLinkNode.MasterFileID, dataRCA620)
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than "RCA620", which RetrieveRCA620 treats as no
    ''' preset.
    ''' </summary>
    Shared Function RetrieveData() As String()

        Select Case _RCA620form.ReportSelection
            Case "RCA620"
                dataRCA620 = GetUserPreset(_RCA620form.MyLinkNode.MasterFileID)
                Return dataRCA620
        End Select
        Return Nothing

    End Function


    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs item each time the File menu opens, so it reflects jobs
        ' submitted since the form loaded.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        ' Reloads the grid before showing the form so that it lists the current job history.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
End Class
