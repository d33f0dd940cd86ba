' Hosts the ucRCA630 control for the "RCA630" report selection, checks its sort option, and sends
' a job-launch command through the shared job-menu socket proxy. Submit then waits in
' Application.DoEvents loops until the callbacks ProcessReport or HandleTimeout clear the shared
' _IsSearching and _IsProcessing flags. Presets are saved and restored as a fixed-layout string
' array through the shared SaveData and RetrieveData, which work on the _RCA630form instance
' rather than Me. LoadSelection must set the selection before Load runs, because the control is
' only added when the selection is "RCA630".
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.ConstantsAndStructures


Public Class frmRCA630

    ''' <summary>
    ''' Set True by Submit just before sending. It is cleared by ProcessReport on any reply, or by
    ''' HandleTimeout. Submit's first wait loop spins while it is True. Being Shared, it is one flag
    ''' for every instance of the form.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Set True when any reply reaches ProcessReport. It stays True until a terminal status or a
    ''' timeout clears it, and Submit's second wait loop waits on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA630 As New ucRCA630

    ''' <summary>
    ''' Shared, and always stored uppercase by the ReportSelection setter, so Load can compare the
    ''' raw field with "RCA630".
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String
    Friend snapshotSize As Integer

    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines collected from status "02" replies. Submit resets it to two empty slots
    ''' before each request. Because it is Shared, View Job Script shows the script of the last job
    ''' sent from any instance.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of job-script lines filled so far, which is also the index where the next chunk is
    ''' written.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' The preset layout: slot 0 holds the report name, 1 the sort letter, 2 the district, 3-7 the
    ''' ret-sys values and 8-12 the pay-code values.
    ''' </summary>
    Private Shared dataRCA630(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared highlight state, changed by the PinkChanged handler, by Ctrl+H and by
    ''' GetRequiredFields.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' Title used by Description when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Employees Missing from Control File List (RCA630)"


    ''' <summary>
    ''' Subscribes once per type, not once per form, so the handler can only update the shared flag
    ''' and repaints nothing.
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
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading requires a value to have been set, because the getter calls ToUpper on the stored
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
    ''' Pairs each menu item with its toolbar button so both share one icon; Recent Jobs and View
    ''' Job Script get no button.
    ''' </summary>
    Private Sub SetupIcons()
        With Me
            SetupMenuAndButton(.tsmSavePresets, .tlStrpBttnSave, "icoDISJ24", Nothing)
            SetupMenuAndButton(.tsmRetrievePresets, .tlStrpBttnRetrieve, "icoOPEN24", Nothing)
            SetupMenuAndButton(.tsmClearScreen, .tlStrpBttnClear, "icoERASE24", Nothing)
            SetupMenuAndButton(.tsmSubmit, .tlStrpBttnSubmit, "icoEXECUTE24", Nothing)
            SetupMenuAndButton(.tsmClose, .tlStrpBttnClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmPrintScreen, .tlStrpBttnPrtScreen, "icoPRINTSCREEN24", Nothing)

            SetupMenuAndButton(.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
            SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        End With
    End Sub

    ''' <summary>
    ''' Counterpart to the WindowMenu_Add call in Load, made here with an empty text and the final
    ''' flag True.
    ''' </summary>
    Private Sub frmRCA630_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Status strips are set up first because DisplayMsg writes through _SSManager. Only the
    ''' "RCA630" selection adds, sizes and registers the control.
    ''' </summary>
    Private Sub frmRCA630_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()
        SetupIcons()

        Dim sizeOfSelection As Size
        Select Case _ReportSelection
            Case Is = "RCA630"
                With RCA630
                    .Left = 40
                    .Top = 80
                End With
                ' The form stays hidden while the control is added and the form is resized.
                Me.Visible = False
                Me.Controls.Add(RCA630)

                sizeOfSelection = ucRCA630.MySize
                ' Adds margins around the control. For example, a 600x400 control gives a 700x570
                ' form, which leaves room for the 40 px left offset and the 80 px top band.
                Me.Size = New System.Drawing.Size(sizeOfSelection.Width + 100, sizeOfSelection.Height + 170)
                SetFormTitle("Employees Missing from Control File List (RCA630)")
                GetRequiredFields()

        End Select

        SetJobHistoryMenuState(Me.tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)

    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint, so this caption replaces the text set by SetFormTitle.
    ''' </summary>
    Private Sub frmRCA630_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")

        Catch ex As Exception
            ' Do nothing - this means the Paint event was fired before namespace load.
        End Try
    End Sub

    Private Sub frmRCA630_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Form KeyUp
        ' Used to capture Control+H to turn on/off any required fields
        If e.Control AndAlso e.KeyCode = Keys.H Then
            ' Flips the shared flag and applies the new state to this form only.
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Registers the control's required fields. The starting state comes from the user setting,
    ''' replacing whatever a shared toggle left behind.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim ctarray() As Control = RCA630.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, ctarray)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Writes to the shared _RCA630form instance. Since the underlying field is Shared, every
    ''' instance sees the new selection.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA630form.ReportSelection = selectTree

    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Resets the job-script buffer, validates the input, sends the command and blocks in DoEvents
    ''' loops until the callbacks finish. It then reports the outcome and detaches both handlers.
    ''' </summary>
    Private Sub Submit()
        Dim rightNow As DateTime
        Dim span As TimeSpan
        Dim cmdParms As String = ""
        intJobScriptEntries = 0
        ' After the ReDim, two empty slots remain; these join to nothing in View Job Script.
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()
        Select Case ReportSelection
            Case Is = "RCA630"
                If Not CheckRCA630() Then Exit Sub
                Me.DisplayMsg("")
                ucRCA630.Send(cmdParms)
        End Select
        ' These defaults are also sent when the selection is not "RCA630", in which case
        ' validation was skipped.
        Dim strCMD As String = "03"
        Dim strOption As String = "01"

        Select Case _ReportSelection
            Case Is = "RCA630"
                strCMD = "03"  'PRELIMINARY
                strOption = "01"
        End Select

        ' Configures the shared callback object without caching and clears its records, so replies
        ' from an earlier job are not mixed in.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""


        __LastJobTime = Now()
        __LastLinkNodeText = Me.Description

        ' handle the report ready event
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' Each handler is removed before it is added, so repeated submits never subscribe twice;
        ' removing a handler that is not attached does nothing in VB.
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        Me.DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strCMD, strOption, "00", "Y", cmdParms))

        ' The two-minute budget starts after the command has been sent.
        rightNow = Now()
        span = Now() - rightNow

        ' DoEvents lets the UI thread run the socket callbacks and keeps the form responsive.
        ' After 120 seconds HandleTimeout clears both flags, which ends this loop and the next
        ' one.
        While (_IsSearching)
            Application.DoEvents()
            span = Now() - rightNow
            If span.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' After a non-terminal reply, this loop keeps waiting until a later reply or a timeout
        ' clears _IsProcessing.
        While (_IsProcessing)
            Application.DoEvents()
        End While

        ' A timeout leaves _ReportMessage empty, so only the timeout status text stays. Only the
        ' two known prefixes produce a message box.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Launch Job")
            End If
        End If
        TELNEZA.CheckJobComplete()

        SetJobHistoryMenuState(Me.tsmRecentJobs)

        ' Detaches again on every path, including the successful "03"/"00" reply, which does not
        ' remove the handlers itself.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' The only rule checked is a non-empty sort option; a failure to set focus is ignored.
    ''' </summary>
    Private Function CheckRCA630() As Boolean
        Dim boolResponseOK As Boolean = True

        With RCA630
            If .qcboSortBy.Text = "" Then
                boolResponseOK = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                    ' ignore
                End Try
                Return boolResponseOK
            End If
        End With
        Return boolResponseOK
    End Function

    ''' <summary>
    ''' The signature fits NotifyServerTimeout, and Submit also calls it directly with Nothing.
    ''' Clearing both flags ends both wait loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
            ' Ignore as this is occuring in cases where the local client was closed before the server respsonse.
        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            ' Ignore as this is occuring in cases where the local client was closed before the server respsonse.
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Dispatches on the command, option and status codes. Every call sets _IsSearching False,
    ''' which ends Submit's first loop, while _IsProcessing stays True until a terminal code. For
    ''' example, command "01", option "01", status "02" gives "Error launching Job! (code:010102)".
    ''' Statuses "00" and "01" change nothing, so the wait continues.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim sp As TELTANORSocketProxy
        _IsProcessing = True
        _IsSearching = False
        Select Case MH.strCmd
            Case Is = "01"
                Select Case MH.strOption
                    Case Is = "01"
                        Select Case MH.strStatus
                            Case Is = "00"
                                ' Launching report
                            Case Is = "01"
                                ' Report Ready...
                            Case Is = "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                ' handle the report ready event
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select
            Case Is = "03"
                Select Case MH.strOption
                    Case Is = "00"
                        ' Four leading blanks mean no job number was returned. Otherwise the first
                        ' ten characters, trimmed, become the job number; for example
                        ' "J001234567XYZ" gives "J001234567". A success leaves _IsProcessing set
                        ' until a later "01" option reply arrives.
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            ' handle the report ready event
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True

                    Case Is = "01"
                        Select Case MH.strStatus
                            ' Returns without touching any state, so the wait continues.
                            Case Is = "01"
                                ' snapshot all data recieved up to that point

                                Exit Sub

                            ' The script text is split into fixed-width lines: 72 characters when
                            ' ServerDataType is "MPE", otherwise 128. For example, 300 characters
                            ' at 128 per line give 300\128 = 2 plus one for the 44 left over, so 3
                            ' lines. The array is then grown to an upper bound of 3 plus the lines
                            ' already held.
                            Case Is = "02"
                                ' Now add Info to holdJobScript array  -  added 08/11/2011
                                ' Set up job script (JCL or Scheduler)
                                sp = CType(sender, TELTANORSocketProxy)
                                Dim charsPerLine As Integer
                                Dim jobScriptEntries As Double
                                If sp.ServerDataType = "MPE" Then
                                    charsPerLine = 72
                                Else
                                    charsPerLine = 128
                                End If
                                jobScriptEntries = strInfo.Length \ charsPerLine
                                If strInfo.Length Mod charsPerLine <> 0 Then
                                    jobScriptEntries = jobScriptEntries + 1
                                End If
                                ' Reserve the required number of lines in holdJobScript array
                                ReDim Preserve holdJobScript(CInt(jobScriptEntries) + intJobScriptEntries)
                                ' Read each line of jcl/job
                                Dim strTemp As String
                                For i As Double = 1 To jobScriptEntries
                                    ' Mid uses 1-based offsets, and the last chunk may be shorter
                                    ' than charsPerLine.
                                    strTemp = getJobScriptLine(Mid(strInfo, 1 + ((CInt(i) - 1) * charsPerLine), charsPerLine))
                                    ' Add the line to the Hold Job Script Array
                                    holdJobScript(CInt(i - 1) + intJobScriptEntries) = strTemp
                                Next
                                ' Advancing the count makes the next status "02" chunk append
                                ' after these lines.
                                intJobScriptEntries = intJobScriptEntries + CInt(jobScriptEntries)

                            ' A "03" status ends processing normally; the Case Else below treats
                            ' any other status the same way.
                            Case Is = "03"
                                ' handle the report ready event
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                            Case Else
                                ' handle the report ready event
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' A chunk that is exactly "PACT" becomes " !PACT" with no newline. Any other chunk gets a
    ''' leading space, its trimmed text and a newline. With fixed-width chunks, only a short final
    ''' chunk can equal "PACT".
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        If s1 = "PACT" Then
            getJobScriptLine = getJobScriptLine & " !" & s1.Trim
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & System.Environment.NewLine
        End If
    End Function

    ''' <summary>
    ''' Clearing applies only to the "RCA630" selection.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case Is = "RCA630"
                RCA630.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click

        Select Case ReportSelection
            Case Is = "RCA630"
                SaveRCA630()

        End Select
    End Sub

    ''' <summary>
    ''' Builds the 101-slot preset array in the same layout that RetrieveRCA630 reads back.
    ''' </summary>
    Public Sub SaveRCA630()
        Dim rcadata(100) As String
        Dim RetSysValues() As String
        Dim PayCodeValues() As String

        With RCA630
            RetSysValues = .GetRetSysValues
            PayCodeValues = .GetPayCodeValues

            ' Array.Copy throws if either source array holds fewer than five values.
            Array.Copy(RetSysValues, 0, rcadata, 3, 5)
            Array.Copy(PayCodeValues, 0, rcadata, 8, 5)

            rcadata(0) = Trim(.qtxtReportName.Text)
            ' Only the first character of the sort option is stored. Empty text stores an empty
            ' string.
            rcadata(1) = Strings.Left(.qcboSortBy.Text, 1)
            ' The district is stored exactly as its displayed text.
            rcadata(2) = .qcbDistricts.Text

        End With
        SaveData(rcadata)


    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, tsmRetrievePresets.Click

        Select Case ReportSelection
            Case Is = "RCA630"
                RetrieveRCA630()
                Me.BringToFront()

        End Select
    End Sub

    ''' <summary>
    ''' Reverses SaveRCA630 and returns early when no preset exists. The array copies need at least
    ''' 13 elements.
    ''' </summary>
    Private Sub RetrieveRCA630()
        Dim rcadata() As String
        Dim RetSysValues() As String
        Dim PayCodevalues() As String
        rcadata = RetrieveData()
        If rcadata Is Nothing Then Exit Sub
        If rcadata.Length = 0 Then Exit Sub
        If rcadata(0) Is Nothing Then Exit Sub

        With RCA630
            .qtxtReportName.Text = Trim(rcadata(0))
            SelectItemByString(.qcboSortBy, Trim(rcadata(1)), True, True, -1)
            SelectItemByString(.qcbDistricts, Trim(rcadata(2)), True, True, -1)

            ReDim RetSysValues(4)
            ReDim PayCodevalues(4)

            Array.Copy(rcadata, 3, RetSysValues, 0, 5)
            Array.Copy(rcadata, 8, PayCodevalues, 0, 5)

            .SetRetSysValues(RetSysValues)
            .SetPayCodeValues(PayCodevalues)

        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSavePresets.Click
        Select Case ReportSelection

            Case Is = "RCA630"
                SaveRCA630()

        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearScreen.Click
        Select Case ReportSelection
            Case Is = "RCA630"
                RCA630.ClearField()

        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSubmit.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The lines are joined with no separator because each line already ends with a newline, except
    ''' the "PACT" line. Any exception is ignored.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With TELNEZA.JobScriptForm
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
    ''' This must run before any DisplayMsg call.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.statusStripModeSERVERMsgs, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.InSearch)


    End Sub
    ''' <summary>
    ''' Returns True for empty or all-space text.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    ''' <summary>
    ''' Centres the district text in a line of about 120 characters. For example, a 49-character
    ''' title, the 14-character right part and 37 characters of district text give (120-100)\2 = 10
    ''' spaces on each side. When the parts are longer than 120, the padding is negative and the
    ''' loop adds nothing.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strTELTANORName As String
        Dim strRightPortion As String
        Dim strDistInfo As String
        Dim intCount As Long
        Dim intPadding As Long
        Dim strMiddlePadding As String

        strTELTANORName = strTitle
        strRightPortion = "TELTANOR/OASIS"

        strDistInfo = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)

        intPadding = 120 - (Len(strTELTANORName) + Len(strRightPortion) + Len(strDistInfo))
        intPadding = intPadding \ 2

        strMiddlePadding = ""
        For intCount = 1 To intPadding
            strMiddlePadding = strMiddlePadding & " "
        Next intCount
        Me.Text = strTELTANORName & strMiddlePadding & strDistInfo & strMiddlePadding & strRightPortion
    End Sub
#Region " Save/Retrieve data"
    ' ACCESSORS FOR DATA STORAGE AND RETRIEVAL -----------------------------------------
    Public Shared Sub SaveData(ByVal x() As String)
        ' Works on the shared _RCA630form and keys the preset by its link node's MasterFileID, so
        ' MyLinkNode must be set first.
        Select Case _RCA630form.ReportSelection
            Case "RCA630"
                dataRCA630 = x
                SaveUserPreset(_RCA630form.MyLinkNode.MasterFileID, dataRCA630)
        End Select

    End Sub

    Public Shared Function RetrieveData() As String()

        ' Returns the stored preset for the node's MasterFileID, or Nothing for any other
        ' selection.
        Select Case _RCA630form.ReportSelection

            Case "RCA630"
                dataRCA630 = GetUserPreset(_RCA630form.MyLinkNode.MasterFileID)
                Return dataRCA630

            Case Else
                Return Nothing
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Refreshes the Recent Jobs item each time the File menu opens.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub


    ''' <summary>
    ''' Gives the trimmed description of the link node, or the default title when no node has been
    ''' assigned.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC
        Return Trim(_MyLinkNode.Description)

    End Function

End Class
