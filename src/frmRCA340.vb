' Lets the user pick a PERS reporting month and year and report options, look up that period's
' transaction-control status, and launch a server job that builds the XML only when the period is
' closed. On load it starts from the previous calendar month and queries up to three consecutive
' periods going backwards, stopping at the first open or reopened one, which then becomes the
' initial selection. Changing the month or year fetches that period's record into _TransCtlRec,
' and CheckSubmitEnable turns submission on only for status "C". Submitting builds a fixed-layout
' message with Send and GetReportData, attaches ProcessReport and HandleTimeout to the shared
' job-menu callback, and pumps messages until a reply or a two-minute limit ends the wait.
' ProcessReport records the job number or an error and gathers downloaded job-script lines into
' the shared holdJobScript array, which the View Job menu shows.
#Region "Imports"
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DialogWithCheck
Imports TELTANORSystem.DBUtils

#End Region
Friend Class frmRCA340
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Source of period status records: GetRecords raises NotifyGetRecordsDone, which goes to
    ''' either CheckPeriodResponse or TransCtlDataRcvd, whichever was attached last, and its
    ''' DisplayStatusMessage events are routed to the status strip.
    ''' </summary>
    Private WithEvents _MTransCtl As MTransCtl = New MTransCtl
    Private WithEvents _RetMaster As RetMaster = New RetMaster

#Region "Variables"
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String
    Private _SSManager As TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    Private _qcboMonth_KeyIsDown As Boolean
    ''' <summary>
    ''' Set by CheckPeriod and cleared by CheckPeriodResponse; CheckPeriods spins on it so that one
    ''' period query ends before the next starts.
    ''' </summary>
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' Counts the period responses received; DataForm_Load waits until this reaches 3 or an open
    ''' period turns up.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    Private _IsExistingPeriod As Boolean = False
    ''' <summary>
    ''' True for status "O" or "R"; this ends the backward period search.
    ''' </summary>
    Private _IsOpenPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
    ''' <summary>
    ''' Start as the previous calendar month, and are replaced by the month and year of an open or
    ''' reopened period found by CheckPeriodResponse; DataForm_Load selects them.
    ''' </summary>
    Private _PrevMonth As Integer
    Private _PrevYear As Integer
    ''' <summary>
    ''' Shared by every instance of this form; ProcessReport resizes it as script blocks arrive, and
    ''' View Job joins it for display.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines stored so far, which is also the index where the next downloaded
    ''' block begins.
    ''' </summary>
    Private intJobScriptEntries As Integer
    ''' <summary>
    ''' Record of the currently selected period; SubmitData and CheckSubmitEnable both test its
    ''' MtcStatus.
    ''' </summary>
    Private _TransCtlRec As Databases.RETSYS.M_TRANS_CTL
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared flags for the submit wait loops: _IsSearching lasts from sending until a reply or
    ''' timeout, and _IsProcessing lasts while ProcessReport still expects more data.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' Used as the description when no link node is set, so its first four characters become
    ''' _TypeDisp.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS Create my|CalPERS XML from PERS Data File (CARTXX)"
    Private _ReportMessage As String
    Private _StatusMessage As String

#End Region

    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Passes an empty description with True, the counterpart of the WindowMenu_Add call in
    ''' DataForm_Load that registers this form under its description.
    ''' </summary>
    Private Sub frmRCA340_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        WindowMenu_Add(Me, "", True)

    End Sub

    ''' <summary>
    ''' Stops every timer so that no tick handler touches controls while the form is closing.
    ''' </summary>
    Private Sub DataForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tmrCloseProgress.Enabled = False
        _CloseCancelled = False
        tmrStatus.Enabled = False
        tmrRotate.Enabled = False
    End Sub

    Private Sub DataForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Must run first: DisplayStatus does nothing without _SSManager, and StartProgress and
        ' CloseProgress need tspProgress.
        SetUpStatusStrips()

        tmrStatus.Enabled = True
        tmrRotate.Enabled = True

        Call SetupMenuIcons()

        ' Disables the controls while the period lookups run; FormHolding(False) further down
        ' releases them.
        FormHolding(True)

        ' CheckPeriods starts from _PrevMonth and _PrevYear, so these must be set first.
        SetPrevPeriod()

        'Check Prev Period
        CheckPeriods()
        ' CheckPeriods returns without waiting for its third query, so this loop keeps pumping
        ' messages until three responses have been counted or an open period has been found.
        Do Until (_PeriodChecks = 3) Or _IsOpenPeriod
            Application.DoEvents()
        Loop

        ' With no link node this takes "PERS" from the default description.
        _TypeDisp = Strings.Left(Me.Description, 4)

        qcboMonth.Items.Clear()
        qcboMonth.Items.AddRange(New Object() {"01 - January",
                                               "02 - February",
                                               "03 - March",
                                               "04 - April",
                                                "05 - May",
                                                "06 - June",
                                                "07 - July",
                                                "08 - August",
                                                "09 - September",
                                                "10 - October",
                                                "11 - November",
                                                "12 - December"})

        Me.Text = "PERS Create my|CalPERS XML from PERS Data File"
        lblScreenTitle.Text = "PERS Create my|CalPERS XML from PERS Data File"

        ' The month list is zero-based, so month 3 selects index 2, which is "03 - March".
        qcboMonth.SelectedIndex = _PrevMonth - 1
        qtxtYear.Text = _PrevYear

        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Me.Description, False)

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to fetch the record for the selected period.
        qcboMonth_SelectionChangeCommitted(qcboMonth, New EventArgs())

        ' Releasing the hold also runs CheckSubmitEnable; the fetched record arrives later through
        ' TransCtlDataRcvd, which rechecks it.
        FormHolding(False)

        'Default Combo selections

        qcboReportType.SelectedIndex = 0
        ' The SSN mask text is appended unchanged as the last field of GetReportData.
        qcboSSNMask.SelectedIndex = 0
    End Sub

    Private Sub frmRCA340_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Rebuilds the caption on every paint; any exception is swallowed so that painting carries
        ' on.
        Try

            TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Records the menu item as _CloseCaller before closing, unlike tsbClose, which closes
        ' directly.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrintForm.Click
        Call PrintForm()
    End Sub

    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter, FileToolStripMenuItem.MouseEnter, tsbSubmit.MouseEnter
        ' Hovering over these items brings the form forward only when the user setting is on.
        If SettingsActivateWindowOnMouseHover Then
            Activate()
        End If
    End Sub

    ''' <summary>
    ''' Handles the printing of the current form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintForm()
        TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

#Region "Support"
    Private Sub SetUpStatusStrips()
        ' Configures a hidden marquee progress panel ranging from 0 to 100; StartProgress shows it
        ' and CloseProgress hides it.
        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.AllOff, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Add)

        With _SSManager
            tspProgress = .ProgressbarPanel
        End With

        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .MarqueeAnimationSpeed = 50
            .Style = ProgressBarStyle.Marquee
            .Value = 0
        End With

    End Sub

    Private Sub SetupMenuIcons()
        With Me
            SetupMenuAndButton(.tsmSubmit, .tsbSubmit, "icoEXECUTE24", Nothing)
            SetupMenuAndButton(.tsmPrintForm, .tsbPrintForm, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
            SetupMenuAndButton(.tsmViewJob, Nothing, "icoVIEWJOB24", Nothing)
            SetupMenuAndButton(.tsmStopSearching, .tsbStopSearching, "icoALARM24", Nothing)
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Gives the trimmed link-node description, or _DEFAULTDESC when no node is set; it feeds the
    ''' caption, the window menu, _TypeDisp and __LastLinkNodeText.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    Public Sub ValidateData(ByVal data As Object)

    End Sub

    ''' <summary>
    ''' Returns the complete request through msgSend: stream name, eight spaces, district code, site
    ''' code, year, user name, password, account, priority, a four-character length of the report
    ''' data, and then the report data itself.
    ''' </summary>
    Public Sub Send(ByRef msgSend As String)
        Dim strOldDistrictCode As String
        Dim strReportingYear As String
        Dim strSiteCode As String
        Dim strLocalUserName As String
        Dim strLocalPassword As String
        Dim strStreamName As String
        Dim strAcno As String
        Dim strPaymentPriority As String
        Dim strParmListLength As String
        Dim strReportData As String


        ' PadLeft only fills short values, so a district of 5 becomes "05", while a longer value
        ' keeps its full length and shifts every later field.
        strOldDistrictCode = CStr(TELTANORNetBase.TELTANORClass.UserDiNo).PadLeft(2, "0"c)
        strReportingYear = CStr(TELTANORNetBase.TELTANORClass.UserYear).PadLeft(2, "0"c)
        strSiteCode = CStr(TELTANORNetBase.TELTANORClass.UserSite).PadLeft(4, "0"c)

        strStreamName = "RCA340ST.!PJSCH.!PACT         "
        strLocalUserName = "USERNAME"
        strLocalPassword = "PASSWORD"
        strAcno = "ACCOUNT1"

        strPaymentPriority = "PP"
        strReportData = GetReportData()

        ' The report data is 37 characters plus the length of the SSN mask text, since
        ' GetReportData builds 1 + 2 + 2 + 1 + 1 + 30 characters before the mask.
        strParmListLength = TELTANORNetBase.CoreRoutines.GetFixedLengthString(strReportData.Length, 4, "0"c, False)

        msgSend = strStreamName & Space(8) & strOldDistrictCode &
                 strSiteCode & strReportingYear & strLocalUserName &
                 strLocalPassword & strAcno & strPaymentPriority &
                 strParmListLength & strReportData

        ' Kept in a global so the stream name is known after the job is launched.
        __LastStreamFile = strStreamName
    End Sub

    ''' <summary>
    ''' Builds the fixed-order parameter list that the job reads by position, so the order and width
    ''' of each field must not change.
    ''' </summary>
    Private Function GetReportData() As String
        Dim intParmListLength As Integer


        intParmListLength = 37

        Dim oSB As New System.Text.StringBuilder(2000)

        With oSB
            ' The report type is written as its one-based index, so the first entry gives "1".
            .Append((qcboReportType.SelectedIndex + 1).ToString) 'Report_Type
            ' Takes characters 3 and 4 of the expanded year, so the expanded year must have at
            ' least four characters or Substring throws.
            .Append(getFullYear(qtxtYear.Text).Substring(2, 2)) 'Year_Worked
            ' Takes the month number from the list text, so "03 - March" gives "03".
            .Append(qcboMonth.Text.Substring(0, 2)) 'Month_Worked
            .Append(IIf(qchkFilter.Checked, "Y", "N").ToString)
            .Append(IIf(qchkTest.Checked, "Y", "N").ToString)
            ' The title is fixed at 30 characters with space padding, which keeps the SSN mask at
            ' a fixed offset.
            .Append(TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtxtReportTitle.Text.Trim, 30, " "c, True)) 'Report_Title
            .Append(qcboSSNMask.Text)  'Masked_SSN_Format
        End With

        Return oSB.ToString
    End Function

    Public Sub SubmitData(ByVal data As Object)
        Dim strMessage As String
        Dim strYearWorked As String
        Try

            DisplayStatus("Validating entries ...")

            ' The year is expanded before checking, so the numeric and four-character tests apply
            ' to getFullYear's result rather than to the raw text.
            strYearWorked = getFullYear(qtxtYear.Text)

            ' Check to see if user entered a numeric value
            If Not IsNumeric(strYearWorked) Then
                strMessage = "Please enter a reporting year"
                DisplayStatus(strMessage)
                MsgBox(strMessage)
                Exit Sub
            End If

            ' Check to see if user entered a 2 or 4 digit year       
            If Not Len(strYearWorked) = 4 Then
                strMessage = "Please enter a 1, 2, or 4 digit reporting year"
                DisplayStatus(strMessage)
                MsgBox(strMessage)
                Exit Sub
            End If

            'Check for Closed
            Select Case _TransCtlRec.MtcStatus
                ' Only a closed period may be submitted, the same rule CheckSubmitEnable applies
                ' to the buttons.
                Case "C"
                    'OK
                Case Else
                    strMessage = "Unable to continue because this Reporting Period is not Closed."
                    DisplayStatus(strMessage)
                    MsgBox(strMessage)
                    Exit Sub
            End Select

        Catch ex As Exception

        End Try

        ' Set LastLinkNodeTxt to Description
        __LastLinkNodeText = Me.Description
        ' Command "03" with option "01" is sent; replies are handled by the "03" branch of
        ' ProcessReport.
        Dim strFuncCode As String = "03"
        Dim strFuncOption As String = "01"
        Dim strReportData As String = ""
        ' strReportData is passed ByRef, so Send fills it with the complete message that is sent
        ' as the command data below.
        Send(strReportData) 'To load StreamFile name

        DisplayStatus("Submitting job ...")

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name

        'New Code ********** 11/13/08
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        ' Caching is turned off and earlier records are cleared before the request goes out.
        _SCBJobMenu.ResetRecords()

        ' Set before the handlers are attached and the command is sent, so the wait loop below
        ' runs until ProcessReport or HandleTimeout clears it.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now()
        __LastLinkNodeText = Me.Description

        ' Handles notifications from the server
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' Removing the handler before adding it keeps a single subscription even if an earlier
        ' submit left one attached; removing a handler that is not attached does nothing.
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        ' Handles server timeout
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayStatus("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo,
                                                               strFuncCode, strFuncOption, "00", "Y", strReportData))

        Dim dtStartTime As DateTime = Now()
        Dim tsElapsed As TimeSpan = Now() - dtStartTime

        ' Pumps messages so the reply can arrive; once 120 seconds pass, HandleTimeout clears
        ' _IsSearching, which ends the loop. A reply after 5 seconds ends it through ProcessReport
        ' instead.
        Do While _IsSearching
            Application.DoEvents()
            tsElapsed = Now() - dtStartTime
            If tsElapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayStatus("Request timed out after 2 minutes.  Request cancelled.")
            End If

        Loop

        ' ProcessReport sets _IsProcessing before it clears _IsSearching, so this loop continues
        ' until an error, a timeout or the end of the script download clears it.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        ' A message box appears only when ProcessReport stored a message; text beginning with
        ' "Error" is shown with the critical icon.
        If _ReportMessage <> "" Then
            DisplayStatus(_StatusMessage)

            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            Else
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)

        ' Detaches both handlers so that later job-menu notifications no longer reach this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Specialized processing of the Send File/Link Report menu options
    ''' </summary>
    ''' <param name="MH"></param>
    ''' <param name="strInfo"></param>
    ''' <remarks></remarks>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        'Added flag to notify ProcessReport that response was received
        _IsProcessing = True
        ' Handles every job-menu reply for this form. _IsProcessing was set just above, before
        ' _IsSearching is cleared here, so SubmitData's second wait loop sees the reply as still
        ' being processed when the first loop ends.
        _IsSearching = False

        With MH
            ' Branches first on the command code, then on the option, then on the status.
            Select Case .strCmd
                Case "01" ' All Menu functions
                    Select Case .strOption
                        Case "01" 'Launch Report
                            Select Case .strStatus
                                Case "00" 'Menu functions shouldn't send a response
                                Case "01"
                                ' These statuses mean launch errors; the message joins the three
                                ' codes, so command "01", option "01", status "02" gives
                                ' "(code:010102)".
                                Case "02", "03"
                                    'Unable to launch report from database script
                                    _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                    _ReportMessage = _StatusMessage
                                    RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                    RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                    _IsProcessing = False
                                    Exit Sub
                            End Select

                            ' Statuses "00" and "01" end up here and return without changing any
                            ' state.
                            Exit Sub
                    End Select
                Case "03"
                    Select Case .strOption
                        Case "00" 'Launch Job

                            'Preferred approach for retrieving the job number from the respone:
                            'Extract the job number (first 10 columns are fixed for a job number)
                            'The Left function returns space padded results, so we need to trim it for safety.
                            If TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                                ' Blank first four characters mean no job number came back.
                                _StatusMessage = "Error launching Job!"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Else
                                ' The job number occupies the first ten characters of the reply
                                ' and is trimmed of padding.
                                __LastJobNumber = Strings.Left(strInfo, 10).Trim
                                _StatusMessage = "Last Job " & __LastJobNumber
                                _ReportMessage = "Job launched: " & __LastJobNumber

                            End If
                            booServerResponse = True
                            Exit Sub
                        Case "01" 'Receive Job Script
                            'Add entry to the display objects and update the status bar with job #\
                            Select Case .strStatus
                                Case "01" 'Start script download
                                    ' A new download resets the array to a single empty slot and
                                    ' the line count to zero.
                                    ReDim holdJobScript(0)
                                    intJobScriptEntries = 0
                                Case "02" 'Download script line
                                    ' Each block of script lines is handled after the With block,
                                    ' at ProcessScriptLines.
                                    GoTo ProcessScriptLines
                                Case "03" 'Download complete

                                    RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                    RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                    _IsProcessing = False
                                    Exit Sub

                                ' Any unexpected status ends the download the same way status "03"
                                ' does.
                                Case Else 'Download complete

                                    RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                    RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                    _IsProcessing = False
                                    Exit Sub

                            End Select
                            Exit Sub
                    End Select
            End Select
        End With

        'Exit if job script is not downloaded

        Exit Sub

' Splits one downloaded block into fixed-width lines and appends them after the lines already
' held.
ProcessScriptLines:
        'New routine
        Dim oQSP As TELTANORNetBase.TELTANORSocketProxy = CType(sender, TELTANORNetBase.TELTANORSocketProxy)
        Dim lngLines As Double
        Dim holdLine As String
        Dim lngCounter As Double
        Dim intLineLength As Integer

        ' Lines are 72 characters wide when the server data type is "MPE" and 128 wide otherwise.
        If oQSP.ServerDataType = "MPE" Then
            intLineLength = 72
        Else
            intLineLength = 128
        End If
        ' Whole lines first: for a 144-character block at 72 per line, 144 \ 72 = 2 and Mod is
        ' 0, so the result is 2 lines.
        lngLines = strInfo.Length \ intLineLength
        ' A partial last line counts as a line: 150 characters at 72 gives 2 whole lines with 6
        ' left over, so 3 lines.
        If strInfo.Length Mod intLineLength <> 0 Then

            lngLines += 1
        End If

        ' The upper bound becomes lngLines + intJobScriptEntries, one slot past the last line
        ' filled; with 0 entries and 3 lines, indices 0 to 2 are filled and index 3 is reused by
        ' the next block.
        ReDim Preserve holdJobScript(CInt(lngLines) + intJobScriptEntries)

        For lngCounter = 1 To lngLines
            holdLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(lngCounter) - 1) * intLineLength, intLineLength))
            holdJobScript(CInt(lngCounter - 1) + intJobScriptEntries) = holdLine
        Next

        ' Moves the offset forward so the next block is appended after these lines.
        intJobScriptEntries += CInt(lngLines)

    End Sub

    ''' <summary>
    ''' Every full-width piece is longer than four characters, so only a final piece of exactly
    ''' "PACT" gets " !PACT" with no newline; every other line is trimmed, given a leading space and
    ''' ended with a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim strReturn As String = ""
        If s1 = "PACT" Then
            strReturn &= " !" & s1.Trim
        Else
            strReturn &= " " & s1.Trim & Environment.NewLine
        End If
        Return strReturn
    End Function

    ''' <summary>
    ''' Runs on the server timeout notification and on SubmitData's two-minute limit; each removal
    ''' has its own Try, and clearing both flags ends both of SubmitData's wait loops.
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

    Public Sub CloseForm(ByVal caller As Object)

        ' Records what requested the close before the normal closing events run.
        _CloseCaller = caller
        Me.Close()

    End Sub

    ''' <summary>
    ''' Logging and the status strip each have their own Try so that a failure in one does not stop
    ''' the other; before SetUpStatusStrips runs, only logging happens.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub

            _SSManager.setStatusMessage(message)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queries the period currently shown in the month and year fields and sends the result to
    ''' TransCtlDataRcvd, which fills _TransCtlRec and closes the progress display.
    ''' </summary>
    Private Sub GetMTRANSData()

        StartProgress()
        Dim searchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With searchParms
            lblStatus.Text = "Determining Reporting Period Status"
            .RetirementSystem = MTransCtl.eRetirementSystem.PERS
            ' The month is the first two characters of the list text, for example "03".
            .Month = Strings.Left(qcboMonth.Text, 2)
            .Year = getFullYear(qtxtYear.Text)
            _MTransCtl.SearchParms = searchParms
        End With

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        'New Code ********** 11/25/09
        _MTransCtl.GetRecords(_MySocketProxy)

    End Sub

    ''' <summary>
    ''' Queries one given period for the startup search; the reply goes to CheckPeriodResponse, and
    ''' _DoingPerCheck stays True until that reply arrives.
    ''' </summary>
    Private Sub CheckPeriod(PerMonth As Integer, PerYear As Integer)
        _DoingPerCheck = True
        Dim searchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With searchParms
            .RetirementSystem = MTransCtl.eRetirementSystem.PERS
            ' The month is zero-padded to two digits, so 3 becomes "03", the same form
            ' GetMTRANSData takes from the list text.
            .Month = ZeroPad(CStr(PerMonth), 2)
            .Year = CStr(PerYear)
            _MTransCtl.SearchParms = searchParms
        End With

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse

        'New Code ********** 11/25/09
        _MTransCtl.GetRecords(_MySocketProxy)
        ' This runs right after the request is sent, so it reflects the _TransCtlRec held before
        ' this query.
        CheckSubmitEnable()

    End Sub

    ''' <summary>
    ''' Handles a startup period reply. It updates only the search flags and the remembered period,
    ''' never _TransCtlRec.
    ''' </summary>
    Private Sub CheckPeriodResponse()
        Dim ReceivedMTC As Databases.RETSYS.M_TRANS_CTL

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse

        ' The handler detaches itself above, so a later fetch through GetMTRANSData reaches only
        ' TransCtlDataRcvd.
        Try
            ReceivedMTC = _MTransCtl.Requested_MTransCtl
            Select Case ReceivedMTC.MtcStatus
                Case "C" 'Closed
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O" 'Open
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    ' An open period replaces the remembered period, so DataForm_Load selects the
                    ' open month instead of the previous calendar month.
                    _PrevYear = CInt(getFullYear(ReceivedMTC.MtcRepYear))
                    _PrevMonth = CInt(ReceivedMTC.MtcRepMonth)
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R" 'Re-Opened - Treat like Open
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PrevYear = CInt(getFullYear(ReceivedMTC.MtcRepYear))
                    _PrevMonth = CInt(ReceivedMTC.MtcRepMonth)
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                ' "N", a single space or an empty status all count as a new period.
                Case "N", " ", Nothing 'New; an empty record is New
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select
        Catch ex As Exception
            ' A failed read is treated as a new period, so the search moves back one more month.
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try

        ' Runs after the Try on every path, so each reply counts toward the three checks and
        ' releases the wait in CheckPeriods.
        _PeriodChecks += 1
        _DoingPerCheck = False

    End Sub

    ''' <summary>
    ''' Handles the reply for the selected period: it stores the record that decides submission and
    ''' shows its status.
    ''' </summary>
    Private Sub TransCtlDataRcvd()

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        Try
            ' This record is what SubmitData and CheckSubmitEnable test.
            _TransCtlRec = _MTransCtl.Requested_MTransCtl
            lblStatus.Text = "Reporting Period Status:"
            Select Case _TransCtlRec.MtcStatus
                Case "C" 'Closed
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O" 'Open
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R" 'Re-Opened - Treat like Open
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "N", " ", Nothing 'New; an empty record is New
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select
        Catch ex As Exception
            ' On failure the status label is left unchanged, but the form is still released and
            ' the progress display closed.
            GoTo NoRcd
        End Try

        lblStatus.Text = _PeriodStatusMsg

NoRcd:
        FormHolding(False)
        CheckSubmitEnable()

        TELTANORNetBase.TELTANORGlobal.CloseProgress()
        CloseProgress(True)

    End Sub

    ''' <summary>
    ''' Enables or disables the form's top-level controls, changing only those not already in the
    ''' target state, and pauses the timers while the form is on hold.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim ctl As Control

        'Protect when a controll is already in that state
        For Each ctl In Me.Controls
            If ctl.Enabled = onhold Then
                Try
                    ctl.Enabled = Not (onhold)
                Catch
                End Try
            End If
        Next
        tmrStatus.Enabled = Not (onhold)
        tmrRotate.Enabled = Not (onhold)
        ' Re-enabling controls does not decide the Submit items, so CheckSubmitEnable sets them.
        If Not onhold Then
            CheckSubmitEnable()
        End If

    End Sub

    ''' <summary>
    ''' A numeric year shorter than four characters is replaced with getFullYear's result and
    ''' checked again; a numeric year of four or more characters triggers a fetch of that period.
    ''' Non-numeric text does nothing.
    ''' </summary>
    Private Sub qtxtYear_Leave(sender As Object, e As EventArgs) Handles qtxtYear.Leave
        'New Code ********** 11/25/09
CheckYear:
        If IsNumeric(qtxtYear.Text) Then
            If IsNumeric(qtxtYear.Text) Then
                If qtxtYear.Text.Trim.Length < 4 Then
                    qtxtYear.Text = getFullYear(qtxtYear.Text)
                    GoTo CheckYear
                Else
                    GetMTRANSData()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fetches the period only when the year is numeric and a month is chosen.
    ''' </summary>
    Private Sub qcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
        'New Code ********** 11/25/09
        If IsNumeric(qtxtYear.Text) And qcboMonth.Text.Trim.Length <> 0 Then
            GetMTRANSData()
        End If
    End Sub

    ''' <summary>
    ''' Resets the value to 0 in Blocks style before switching back to Marquee, then shows the bar.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee

        tspProgress.Visible = True
        ToggleCancelButton(True)
    End Sub

    Private Sub CloseProgress(Optional Peg As Boolean = True)
        ToggleCancelButton(False)
        tspProgress.Style = ProgressBarStyle.Blocks
        Application.DoEvents()
        ' With Peg the bar is filled to 100 before it is hidden; DoEvents lets each change
        ' repaint.
        If Peg = True Then
            tspProgress.Value = 100
        End If
        Application.DoEvents()
        tspProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the progress bar once and stops its own timer.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

    ''' <summary>
    ''' Both Submit items start disabled and are enabled only for status "C"; open, reopened, new
    ''' and unknown periods all leave them off.
    ''' </summary>
    Private Sub CheckSubmitEnable()
        tsbSubmit.Enabled = False
        tsmSubmit.Enabled = False


        Select Case _TransCtlRec.MtcStatus
            Case "C" 'Closed
                tsbSubmit.Enabled = True
                tsmSubmit.Enabled = True

        End Select
    End Sub

    Private Sub SetPrevPeriod()

        Dim PerMonth As Integer
        Dim PerYear As Integer


        PerMonth = Now.Month
        PerYear = Now.Year

        ' January rolls back to December of the year before; any other month just steps back one,
        ' so month 7 gives 6.
        If Now.Month <> 1 Then
            PerMonth = Now.Month - 1
        Else
            PerMonth = 12
            PerYear -= 1
        End If
        _PrevMonth = PerMonth
        _PrevYear = PerYear

    End Sub

    ''' <summary>
    ''' Checks up to three periods, each one month earlier than the last, and stops as soon as one
    ''' is open; starting from March it checks 03, 02 and 01.
    ''' </summary>
    Private Sub CheckPeriods()
        Dim PerMonth As Integer
        Dim PerYear As Integer


        PerMonth = _PrevMonth
        PerYear = _PrevYear

        _PeriodChecks = 0
        CheckPeriod(PerMonth, PerYear)

        Do While _DoingPerCheck
            Application.DoEvents()
        Loop
        ' An open period was found, so no earlier month is checked.
        If _IsOpenPeriod Then Exit Sub

        Dim p() As Integer
        p = GetPriorPeriod(PerMonth, PerYear)
        PerMonth = p(0)
        PerYear = p(1)
        CheckPeriod(PerMonth, PerYear)

        Do While _DoingPerCheck
            Application.DoEvents()
        Loop
        If _IsOpenPeriod Then Exit Sub
        p = GetPriorPeriod(PerMonth, PerYear)
        PerMonth = p(0)
        PerYear = p(1)
        ' The third reply is not waited for here; DataForm_Load waits until _PeriodChecks reaches
        ' 3.
        CheckPeriod(PerMonth, PerYear)

    End Sub

    ''' <summary>
    ''' Returns a two-element array holding the month and then the year, one month back.
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()

        Dim PriorPeriod(1) As Integer
        ' Month 1 gives 12 of the year before, so (1, Y) becomes (12, Y - 1).
        If PerMonth <> 1 Then
            PerMonth -= 1
        Else
            PerMonth = 12
            PerYear -= 1
        End If

        PriorPeriod(0) = PerMonth
        PriorPeriod(1) = PerYear
        Return PriorPeriod
    End Function

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmViewJob.Click
        Try

            With JobScriptForm
                ' The lines are joined with no separator because getJobScriptLine already ends
                ' each line with a newline.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Updates the recent-jobs item each time the File menu opens.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    ''' <summary>
    ''' Refreshes the grid before showing the recent jobs window.
    ''' </summary>
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Status messages from the period lookups are shown like this form's own messages.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Cancels an ongoing period fetch.
    ''' </summary>
    Private Sub tsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsbStopSearching.Click, tsmStopSearching.Click
        ToggleCancelButton(False)
        _MTransCtl.CancelGetRecords()
    End Sub

    Private Sub ToggleCancelButton(ByVal OnOff As Boolean)
    End Sub

    Private Sub qcboReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboReportType.SelectedIndexChanged
        Select Case qcboReportType.SelectedIndex
            ' Index 0 and index 2 keep the XML options available.
            Case 0, 2 'Create XML

                grpXML.Enabled = True

            ' Other report types lock the XML group and clear both boxes, so GetReportData sends
            ' "N" for filter and test.
            Case Else

                grpXML.Enabled = False
                qchkFilter.Checked = False
                qchkTest.Checked = False

        End Select

    End Sub
End Class
