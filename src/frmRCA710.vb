' Hosts a ucRCA710 control that collects criteria for initializing employee accumulators, then
' saves or restores those criteria as a user preset, or submits them as a job-launch request.
' Submit validates the dates, sends one command through _SocketProxyJobMenu and pumps messages
' with DoEvents. It waits until ProcessReport, which answers the proxy's callbacks, or
' HandleTimeout clears the Shared flags _IsSearching and _IsProcessing. ProcessReport stores the
' job number and adds the returned job-script lines to the Shared holdJobScript buffer, which View
' Job Script later joins and shows. Nearly every action branches on ReportSelection, so
' LoadSelection must run before the form loads.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures


Public Class frmRCA710

#Region "Class Constants"
    ''' <summary>
    ''' Shared, so one flag serves every instance of the form; it is True from the moment Submit
    ''' sends until the first callback or a timeout.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Set True by every ProcessReport callback and cleared only on an error, the script-complete
    ''' packet, an unknown status or a timeout; Submit's second wait loop spins on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA710 As ucRCA710 = New ucRCA710
#End Region

#Region "Module Level Variables"
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines from the last submit; Submit resets it to two empty slots, and
    ''' ProcessReport grows it with ReDim Preserve as packets arrive.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines stored so far, used as the write offset for the next packet's rows.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Holds the last preset array saved or retrieved, by reference rather than as a copy.
    ''' </summary>
    Private Shared dataRCA710(100) As String

#End Region
    Private _MyLinkNode As LinkNode
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Runs once per class, so the Shared _PinkON follows every global PinkChanged notification no
    ''' matter how many forms exist.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub


    Private _ReportMessage As String
    Private _StatusMessage As String
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property


    ''' <summary>
    ''' Upper-cases on both read and write, so callers can compare against "RCA710" regardless of
    ''' the case that was passed in.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    Private Sub frmRCA710_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Same call as in Load, but with the final flag True and an empty description.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA710_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

        ' Only "RCA710" sets up the control; any other selection leaves the form with its designer
        ' size and no required-field registration.
        Select Case _ReportSelection
            Case "RCA710"
                With RCA710
                    .Left = 40
                    .Top = 80
                End With
                Visible = False
                Controls.Add(RCA710)
                ' The form is sized from the control plus fixed margins: a 600x400 control gives a
                ' 700x570 form, with the control placed at (40,80).
                Dim ucSize = RCA710.MySize
                Size = New Drawing.Size(ucSize.Width + 100, ucSize.Height + 170)
                SetFormTitle("Initialize Employee Accumulators (RCA710)")
                ' Must come after Controls.Add so the highlighter can reach the control's fields
                ' through this form.
                GetRequiredFields()
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmRCA710_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Runs on every repaint; any exception from building the caption is swallowed so
            ' painting itself never fails.
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA710_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the Shared highlight flag and applies the new state to this form only.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetRequiredFields()
        Dim requiredFields = RCA710.GetRequiredFields

        RequiredFieldsHighlighter.RegisterForm(Me, requiredFields)

        ' The user's auto-highlight setting overrides any state toggled earlier with Ctrl+H or set
        ' through PinkChanged.
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Writes through the _RCA710form instance rather than Me, so it works before that instance
        ' is shown.
        _RCA710form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)

    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()
        Dim DT1, DT2 As DateTime
        Dim TS As TimeSpan
        Dim szSelectString As String = ""
        Dim szphysicalFileNamePart, szDescription As String

        ' Clears the previous run's script so View Job Script never mixes lines from two jobs.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case _ReportSelection
            Case "RCA710"
                ' Nothing is sent if the date range is invalid; the validation message stays in
                ' the status strip.
                If Not CheckRCA710() Then
                    Exit Sub
                End If
                DisplayMsg("")
                ' szSelectString is handed to the control and then used as the command's selection
                ' argument in SendCommand.
                RCA710.Send(szSelectString)
        End Select

        ' Command codes are set to "03"/"01" both by default and in the RCA710 case, so every
        ' selection sends the same values.
        szphysicalFileNamePart = "03"
        szDescription = "01"

        Select Case _ReportSelection
            Case "RCA710"
                szphysicalFileNamePart = "03"
                szDescription = "01"
        End Select


        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now()
        __LastLinkNodeText = Description()
        ' Removing before adding keeps exactly one subscription each, even if an earlier submit
        ' left a handler attached; removing an absent handler does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, szphysicalFileNamePart, szDescription, "00", "Y", szSelectString))
        DT1 = Now()
        TS = Now - DT1
        ' Keeps the UI responsive while waiting. After 120 seconds HandleTimeout clears both
        ' flags, so this loop and the next one end.
        While _IsSearching
            Application.DoEvents()
            TS = Now - DT1
            If TS.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' The first callback ends the wait above; this loop then waits for the rest of the script
        ' packets until the complete or error packet arrives.
        While _IsProcessing
            Application.DoEvents()
        End While

        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            ' The icon depends on the message prefix set in ProcessReport: "Error…" shows as
            ' critical and "Job launched: …" as information.
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)

        ' Detaches again because the success path can leave the handlers attached when the loops
        ' end.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub


    ''' <summary>
    ''' Fails only when both dates are filled and To is earlier, e.g. From 03/10 and To 03/01; if
    ''' either date is zero, the check passes.
    ''' </summary>
    Private Function CheckRCA710() As Boolean
        Dim fieldOK As Boolean = True

        With RCA710
            If Not isZeroDate(.qdpFromDatePaid.DateOnScreen) _
                AndAlso Not isZeroDate(.qdpToDatePaid.DateOnScreen) _
                AndAlso .qdpToDatePaid.DateOnScreen < .qdpFromDatePaid.DateOnScreen Then
                DisplayMsg("'From' date must not be later than 'To' date")
                ' Focus errors are ignored so that a failed focus still returns False.
                Try
                    .qdpFromDatePaid.Focus()
                Catch ex As Exception

                End Try
                fieldOK = False
            End If
        End With
        Return fieldOK
    End Function

    ''' <summary>
    ''' Each removal has its own Try so the flags below are always cleared, releasing both of
    ''' Submit's wait loops.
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
    ''' Dispatches on command, option and status codes from the header; on entry it switches Submit
    ''' from the search wait to the processing wait.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim sp1 As TELTANORSocketProxy
        Dim i, iRowSize, index As Integer
        Dim indCntMax, indCnt, lastIndCnt, jobScriptEntries As Double
        Dim szLine As String
        Dim szFragment As String
        Dim HoldFields() As String
        _IsProcessing = True
        _IsSearching = False
        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01" 'launch job response
                        Select Case MH.strStatus
                            Case "00" '- success
                            Case "01" '- complete
                            ' Statuses 02 and 03 are launch failures; the codes are joined into
                            ' the text, e.g. "(code:010102)".
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" + MH.strCmd + MH.strOption + MH.strStatus + ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03" 'job records
                Select Case MH.strOption
                    Case "00" 'job script
                        ' Empty leading text means the send finished without job-script lines, so
                        ' it is reported as an error and cleanup runs instead of opening a job.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            '#909 - This send complete without getting any job script lines. Because it's a script line lookup, no lines or no permission.
                            'It may hang on the full TELTANOR processing screen until a time out in try to re-open the job.
                            'Changed logic to just report an error and cleanup, but don't try to open a job.
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' The job number is the first 10 characters, trimmed; e.g. "0000123456
                            ' rest…" gives "0000123456". This path leaves _IsProcessing True, so
                            ' Submit keeps waiting for the script packets.
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If

                        booServerResponse = True
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"  'job information
                            Case "02" 'job script
                                sp1 = CType(sender, TELTANORSocketProxy)
                                ' Script rows are fixed width: 72 characters from an MPE server
                                ' and 128 otherwise.
                                If sp1.ServerDataType = "MPE" Then
                                    iRowSize = 72
                                Else
                                    iRowSize = 128
                                End If
                                ' Rows are counted with rounding up: 300 characters at 128 per row
                                ' gives 2 full rows plus a 44-character remainder, so 3 rows.
                                indCntMax = strInfo.Length \ iRowSize
                                If strInfo.Length Mod iRowSize <> 0 Then
                                    indCntMax = indCntMax + 1
                                End If
                                ' The new upper bound is rows plus entries so far, which leaves
                                ' one spare Nothing slot at the end; Join treats it as empty text.
                                ReDim Preserve holdJobScript(CInt(indCntMax) + intJobScriptEntries)

                                For indCnt = 1 To indCntMax Step 1
                                    ' Mid takes each fixed-width slice; the last slice may be
                                    ' shorter than iRowSize.
                                    szLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(indCnt) - 1) * iRowSize), iRowSize))
                                    holdJobScript(CInt(indCnt - 1) + intJobScriptEntries) = szLine
                                Next
                                intJobScriptEntries = intJobScriptEntries + CInt(indCntMax)

                            ' End of script: detaching and clearing _IsProcessing lets Submit
                            ' finish and show the result.
                            Case "03" 'job script complete 
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            ' Any other status is treated as the end too, so Submit is never left
                            ' waiting on an unknown code.
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' A slice that is exactly "PACT" becomes " !PACT" with no line break; every other slice is
    ''' trimmed and gets a leading space and a newline. Because slices are fixed width, only a short
    ''' final slice can match.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim tmpLine As String = ""

        If s1 = "PACT" Then
            tmpLine = tmpLine & " !" & s1.Trim
        Else
            tmpLine = tmpLine & " " & s1.Trim & Environment.NewLine
        End If
        Return tmpLine
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case Me.ReportSelection
            Case "RCA710"
                RCA710.ClearField()

        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click

        Select Case Me.ReportSelection

            Case "RCA710"
                SaveRCA710()

        End Select

    End Sub

    ''' <summary>
    ''' Preset layout: 0–1 checkbox states, 2 district text, 3–7 the five retro system values, 8–17
    ''' the ten action codes, 18–19 dates, 20–24 the SSN fields; slots 25–100 stay Nothing.
    ''' </summary>
    Public Sub SaveRCA710()
        Dim tempRSData() As String
        Dim tempACData() As String
        Dim savedcriteria(100) As String

        With RCA710
            savedcriteria(0) = CType(.qchkInitializeAccumulators, CheckBox).Checked.ToString
            savedcriteria(1) = CType(.qchkInitializeSubstituteData, CheckBox).Checked.ToString
            savedcriteria(2) = CType(.qcbDistricts, ComboBox).Text
            ' Retro System Variables
            tempRSData = .GetRetSysValues
            ' Array.Copy throws if the control returns fewer than 5 system values or, below, fewer
            ' than 10 action codes.
            Array.Copy(tempRSData, 0, savedcriteria, 3, 5)

            ' Retro Action Codes (10)
            tempACData = .GetRetACValues
            Array.Copy(tempACData, 0, savedcriteria, 8, 10)

            ' Dates are stored as short-date strings; RetrieveRCA710 parses them back with IsDate
            ' and CDate.
            savedcriteria(18) = .qdpFromDatePaid.DateOnScreen.ToShortDateString
            savedcriteria(19) = .qdpToDatePaid.DateOnScreen.ToShortDateString
            savedcriteria(20) = Trim(.mskSSN1.Text)
            savedcriteria(21) = Trim(.mskSSN2.Text)
            savedcriteria(22) = Trim(.mskSSN3.Text)
            savedcriteria(23) = Trim(.mskSSN4.Text)
            savedcriteria(24) = Trim(.mskSSN5.Text)

        End With

        SaveData(savedcriteria)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA710"
                RetrieveRCA710()
                Me.BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA710()
        Dim savedcriteria() As String

        ' Nothing, an empty array or an empty first slot means no preset was saved, so the screen
        ' is left unchanged.
        savedcriteria = RetrieveData()
        If savedcriteria Is Nothing OrElse savedcriteria.Length = 0 _
              OrElse savedcriteria(0) Is Nothing Then
            Exit Sub
        End If

        Dim tempRSData() As String
        Dim tempACData() As String

        With RCA710
            ' CBool parses the "True"/"False" text written by SaveRCA710.
            CType(.qchkInitializeAccumulators, CheckBox).Checked = CBool(savedcriteria(0))
            CType(.qchkInitializeSubstituteData, CheckBox).Checked = CBool(savedcriteria(1))
            modGlobal.SelectItemByString(.qcbDistricts, savedcriteria(2), True, True, -1)

            ' Retro System Variables
            ReDim tempRSData(4)
            Array.Copy(savedcriteria, 3, tempRSData, 0, 5)
            .SetRetSysValues(tempRSData)

            ' Retro Action Codes (10)
            ReDim tempACData(9)
            Array.Copy(savedcriteria, 8, tempACData, 0, 10)
            .SetRetACValues(tempACData)

            ' A text that is not a date, or a zero date, clears the picker instead of assigning a
            ' value.
            If Not IsDate(savedcriteria(18)) OrElse isZeroDate(savedcriteria(18)) Then
                .qdpFromDatePaid.ClearDate()
            Else
                .qdpFromDatePaid.Value = CDate(savedcriteria(18))
            End If
            If Not IsDate(savedcriteria(19)) OrElse isZeroDate(savedcriteria(19)) Then
                .qdpToDatePaid.ClearDate()
            Else
                .qdpToDatePaid.Value = CDate(savedcriteria(19))
            End If

            .mskSSN1.Text = Trim(savedcriteria(20))
            .mskSSN2.Text = Trim(savedcriteria(21))
            .mskSSN3.Text = Trim(savedcriteria(22))
            .mskSSN4.Text = Trim(savedcriteria(23))
            .mskSSN5.Text = Trim(savedcriteria(24))
        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case Me.ReportSelection
            Case "RCA710"
                SaveRCA710()
        End Select
    End Sub


    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case Me.ReportSelection
            Case "RCA710"
                RCA710.ClearField()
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
                ' Lines already end in newlines, so they are joined with no separator; any failure
                ' while showing the form is ignored.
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

        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Custom1, TELTANOREnumerations.DATA_FORM_MODE.UsedAsMainForm)

    End Sub
#Region "Class Functions/Subroutines"


    ''' <summary>
    ''' RTrim strips only trailing spaces, so all-space text and Nothing both count as blank, but
    ''' leading text such as " a" does not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        'purpose: to check if string value passed is blank or not
        Dim boolReturn As Boolean = False

        If Len(RTrim(strValue)) < 1 Then
            'the modified value is blank already
            boolReturn = True
        End If
        Return boolReturn
    End Function
    ''' <summary>
    ''' Pads the caption toward 120 characters in the order title, district line, product name. With
    ''' a 41-character title, the 14-character "TELTANOR/OASIS" and a 40-character district line,
    ''' the slack is 25, so 12 spaces go in each gap; if the parts exceed 120, no padding is added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strCaption1 As String
        Dim strCaption2 As String
        Dim strCaption3 As String
        Dim strFinalCaption As String
        Dim longCount As Long
        Dim longMidLength As Long
        Dim strExtraSpaces As String

        strCaption1 = strTitle
        strCaption2 = "TELTANOR/OASIS"
        strCaption3 = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        longMidLength = 120 - (Len(strCaption1) + Len(strCaption2) + Len(strCaption3))
        longMidLength = longMidLength \ 2

        strExtraSpaces = ""
        For longCount = 1 To longMidLength
            strExtraSpaces = strExtraSpaces & " "
        Next longCount

        Me.Text = strCaption1 & strExtraSpaces & strCaption3 & strExtraSpaces & strCaption2

    End Sub

#End Region
    ''' <summary>
    ''' Works through the _RCA710form instance, not the caller; its MyLinkNode must be set, because
    ''' the preset is stored under that node's MasterFileID.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA710form.ReportSelection
            Case "RCA710"
                dataRCA710 = x
                SaveUserPreset(_RCA710form.MyLinkNode.MasterFileID, dataRCA710)
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than RCA710, which RetrieveRCA710 treats as "no
    ''' preset".
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA710form.ReportSelection
            Case "RCA710"
                dataRCA710 = GetUserPreset(_RCA710form.MyLinkNode.MasterFileID)
                Return dataRCA710
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private _DEFAULTDESC As String = "Initialize Employee Accumulators (RCA710)"

    ''' <summary>
    ''' Supplies the text used in the caption, the window menu and __LastLinkNodeText; it falls back
    ''' to the fixed default when no link node has been assigned.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC

        Return Trim(_MyLinkNode.Description)

    End Function
End Class
