Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class frmRCA720
    ''' <summary>
    ''' Shared, so every open instance of this form sees and changes the same wait state.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    Friend RCA720 As New ucRCA720
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared across instances. Holds the job script of the most recent submission.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    Private Shared dataRCA720(100) As String
    Private _MyLinkNode As LinkNode
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "Convert Employee Retirement Masters (RCA720)"

    ' Constructor
    Shared Sub New()
        ' Runs once per type, so the highlighter event updates the shared _PinkON for all
        ' instances.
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

    ' Description: Gets the selection made from the menu
    ' Created: 11/24/2008
    Friend Property ReportSelection() As String
        Get
            ' Throws if read before LoadSelection or the setter has stored a value, because
            ' _ReportSelection starts as Nothing. The setter already uppercases, so Load can
            ' compare _ReportSelection against "RCA720" directly.
            Return _ReportSelection.ToUpper()
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper()
        End Set
    End Property

    Private Sub frmRCA720_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Removes form from user's running jobs.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA720_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Description: Initializes form
        ' Created: 10/28/2008
        ' Creates: status strip manager

        ' Create status strip manager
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

        ' Lookup and setup the icons and tooltips for the menu/tool bar options
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Dim RepoSize As New System.Drawing.Size
        Select Case _ReportSelection
            Case "RCA720"
                With RCA720
                    .Left = 40
                    .Top = 80
                End With
                Visible = False
                Me.Controls.Add(RCA720)
                RepoSize = ucRCA720.MySize
                ' The form is sized 100 pixels wider and 170 taller than the control, so a 700 by
                ' 500 control gives an 800 by 670 form.
                Me.Size = New System.Drawing.Size(RepoSize.Width + 100, RepoSize.Height + 170)
                SetFormTitle("Convert Employee Retirement Masters (RCA720)")
                GetRequiredFields()
        End Select

        ' Enable or disable the Recent jobs menu item based on entries
        SetJobHistoryMenuState(tsmRecentJobs)

        ' Add form to user's running jobs.
        WindowMenu_Add(Me, Description(), False)

    End Sub

    Private Sub frmRCA720_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Description: Sets caption in form
        Try
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub frmRCA720_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Forces the form to disply at the top
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' KeyPreview is on in the designer, so Ctrl+H reaches this handler even when a child
        ' control has focus.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            ' Toggle required fields 
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetRequiredFields()
        Dim required() As System.Windows.Forms.Control = RCA720.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, required)

        ' The user setting decides the starting highlight state when the form loads, replacing
        ' whatever the shared flag held.
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Description: Determines for which district to load defaults.
        ' Created: 10/28/2008
        ' Parameters: selectTree - The selection of the tree made by the user. 

        _RCA720form.ReportSelection = selectTree
    End Sub


    Friend Sub DisplayMsg(ByVal msg As String)
        ' Description: Updates status strip with message
        ' Created: 10/28/2008
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        ' Description: Begins the submitting of information on the form
        ' Created: 10/29/2008
        Submit()
    End Sub

    Private Sub Submit()
        ' Description: Begins the submitting of information on the form
        ' Created: 10/29/2008

        ' Local Variable Declaration 
        Dim jobstep As String = ""
        Dim interval As New TimeSpan
        Dim l_LastCallTime As Date
        Dim JobModeType As String
        Dim JobSubmissionType As String

        ' initializes variables
        ReDim holdJobScript(1)
        intJobScriptEntries = 0
        ' Resetting the count means the script returned for this submission overwrites
        ' holdJobScript from index 0.
        frmJobScript.RichTextBox1.Clear()

        ' Begin processing the job.
        ' stores the current execution time before searching.  This is used determine
        ' how long it took to return results.

        ' send data and update status bar
        Select Case ReportSelection
            Case "RCA720"
                If CheckRCA720() = False Then
                    Exit Sub
                End If
                DisplayMsg("")
                'set up job script here
                ucRCA720.Send(jobstep)
        End Select
        JobModeType = "03"         ' Launch New Job
        JobSubmissionType = "01"   ' New Job

        ' overwrite values depending on the workspace module that called this form:
        Select Case _ReportSelection
            Case "RCA720"
                JobModeType = "03"        ' Launch New Job
                JobSubmissionType = "01"  ' New Job
        End Select

        ' Sets the initial values for the query.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"                   ' When using a user control choose a distinct name for accessing the SCB.
        _SCBJobMenu._MyConsumerFormName = Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()

        ' Sets the global variables.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        ' Save information about the job being launched:
        __LastJobTime = Now()
        __LastLinkNodeText = Description()  'link node description

        ' Prepare application for handling messages.
        ' Since processing of the job can take a long time we need 
        ' to enable processing of other events during the lengthy
        ' processing loop.

        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        Dim msg As String = jobstep
        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, JobModeType, JobSubmissionType, "00", "Y", msg))
        ' This is set once and never refreshed, so the 120-second limit counts from when the
        ' command was sent, not from the last response.
        l_LastCallTime = Now() ' The current time is the last known time in which the thread was known to be alive.
        interval = Now - l_LastCallTime
        ' DoEvents lets the socket callbacks and other UI events run on this thread while waiting.
        ' The loop ends only when ProcessReport or HandleTimeout clears _IsSearching.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
            interval = Now - l_LastCallTime
            If interval.TotalSeconds >= 120.0 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        Do While _IsProcessing ' Wait for the message to be completely processed.
            System.Windows.Forms.Application.DoEvents()
        Loop

        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then    ' Show errormessage for long pending queries.
                MsgBox(_ReportMessage, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Launch Job")
            End If
        End If

        CheckJobComplete() ' Check to see if the user has canceled the query after the last response from the server.
        SetJobHistoryMenuState(tsmRecentJobs)
        ' Detached after every submission so later notifications no longer reach this form until
        ' the next Submit attaches again.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    Private Function CheckRCA720() As Boolean
        ' Description: Checks entry for RCA720
        ' Created: 10/29/2008

        Dim booGoodToGo As Boolean = True
        Dim catRCA720 As ucRCA720 = RCA720
        'now need to unset the user control reference
        catRCA720 = Nothing
        Return booGoodToGo
    End Function

    ''' <summary>
    ''' Clears both flags so both wait loops in Submit end. Reached from the server timeout event
    ''' and from the 120-second check in Submit.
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

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Copied from ReportEditor to handle async communication with a server.
        Dim l_SocketProxyJobMenu As TELTANORSocketProxy
        Dim intInfoScriptEntries As Double
        Dim intCountJSOutput As Double
        Dim strJSOutputLine As String
        Dim intRecordSize As Integer

        ' The first server response ends the first wait loop in Submit. _IsProcessing then holds
        ' Submit in its second loop until this handler has finished.
        _IsProcessing = True
        _IsSearching = False
        ' check if the correct message is received
        Select Case MH.strCmd   '   Major Command

            ' Retrieve Data From Server
            Case "01"
                Select Case MH.strOption   '   Minor Command
                    ' .... option 1
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                                'should not occur at this point
                            Case "01"
                                'data was recieved
                            Case "02", "03"
                                ' The code joins the three two-character fields: command "01",
                                ' option "01" and status "02" give "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select

                        ' Send Data To Server
                    Case Else
                End Select

                ' Launch Job 
            Case "03"
                Select Case MH.strOption   '   Minor Command
                    ' Launch job has verified data, return answer or acknowledgement
                    Case "00"
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' The job number is the first 10 characters of the reply, trimmed. A
                            ' reply whose first 4 characters are blank is treated as a failed
                            ' launch above.
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            ' Submit shows an information box only for messages starting with "Job
                            ' launched: " and an error box only for ones starting with "Error", so
                            ' these prefixes must stay.
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True
                    Case "01"   ' Retrieve Job Data Files
                        Select Case MH.strStatus
                            Case "01"   ' Data is present - Retrieve it
                            Case "02"   ' Transfer Completed - Close Window
                                ' Only status "02" carries job script text to parse. Status "01"
                                ' and the other options fall through to the Exit Sub below without
                                ' storing anything.
                                GoTo lblCloseWindow
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select
                Exit Sub

                ' Add custom variable processing here
lblCloseWindow:
                l_SocketProxyJobMenu = sender
                If l_SocketProxyJobMenu.ServerDataType = "MPE" Then    ' Get record size for parsing the string
                    intRecordSize = 72
                Else
                    intRecordSize = 128
                End If
                ' Each response is cut into fixed-width records: 72 characters when the server
                ' data type is MPE, 128 otherwise. A partial last record still counts, so 144
                ' characters from an MPE server make 2 lines and 200 make 3, the last one holding
                ' 56 characters.
                intInfoScriptEntries = (strInfo.Length \ intRecordSize)
                If (strInfo.Length Mod intRecordSize) <> 0 Then intInfoScriptEntries += 1

                ' Preserve keeps lines already stored from earlier responses of the same
                ' submission. New lines are written starting at index intJobScriptEntries.
                ReDim Preserve holdJobScript(intInfoScriptEntries + intJobScriptEntries)
                For intCountJSOutput = 1 To intInfoScriptEntries
                    ' Mid is 1-based, so record n starts at 1 + (n - 1) * size. With 72-character
                    ' records the second record starts at 73.
                    strJSOutputLine = getJobScriptLine(Mid(strInfo, (1 + ((intCountJSOutput - 1) * intRecordSize)), intRecordSize))
                    holdJobScript(intCountJSOutput - 1 + intJobScriptEntries) = strJSOutputLine
                Next intCountJSOutput
                intJobScriptEntries += intInfoScriptEntries

        End Select
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim strEL As String
        strEL = ""
        'Comments should retain the "!" in front of them so they won't be recognized as commands by Oasis
        If s1 = "PACT" Then
            strEL = strEL + " !" + s1.Trim()
        Else
            ' Each line gets a leading space and a trailing newline, so joining holdJobScript with
            ' an empty separator shows one line per record.
            strEL = strEL + " " + s1.Trim() & Environment.NewLine
        End If
        Return strEL
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        ' Description: Clears a form
        ' Created: 10/28/2008

        Select Case ReportSelection
            Case "RCA720"
                RCA720.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        ' Description: Prints a form screen
        ' Created: 11/08/2008
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        ' Description: Saves a form
        ' Created: 10/29/2008
        Select Case ReportSelection
            Case "RCA720"
                SaveRCA720()
        End Select
    End Sub

    Public Sub SaveRCA720()
        'Description: Saves the form defaults
        ' Created: 10/29/2008
        Dim data(100) As String
        With RCA720
            data(0) = .qcbDistricts.Text
            Dim x1() As String = .GetRetSysValues
            ' Preset layout: slot 0 is the district, slots 1 to 5 are the five retirement system
            ' values, and slots 6 to 10 are the SSN fields. The rest of the 101 slots stay
            ' Nothing. RetrieveRCA720 reads the same positions. Array.Copy throws if
            ' GetRetSysValues returns fewer than five values.
            Array.Copy(x1, 0, data, 1, 5)
            data(6) = Trim(.mskSSN1.Text)
            data(7) = Trim(.mskSSN2.Text)
            data(8) = Trim(.mskSSN3.Text)
            data(9) = Trim(.mskSSN4.Text)
            data(10) = Trim(.mskSSN5.Text)
        End With
        SaveData(data)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        ' Description: Retrieves report defaults
        ' Created: 10/29/2008
        Select Case ReportSelection
            Case "RCA720"
                RetrieveRCA720()
                Me.BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA720()
        ' Description: Retrieves form defaults from the database
        ' Created: 11/13/2008
        Dim x() As String = RetrieveData()
        ' A missing array or an empty first slot means no preset was saved, so the fields are left
        ' as they are. Otherwise the array must hold at least 11 entries.
        If x Is Nothing OrElse x.Length = 0 OrElse x(0) Is Nothing Then
            Exit Sub
        Else
            With RCA720
                .qcbDistricts.Text = x(0)
                ' Five slots, matching the retirement system values at positions 1 to 5.
                Dim data(4) As String
                Array.Copy(x, 1, data, 0, 5)
                .SetRetSysValues(data)
                .mskSSN1.Text = x(6)
                .mskSSN2.Text = x(7)
                .mskSSN3.Text = x(8)
                .mskSSN4.Text = x(9)
                .mskSSN5.Text = x(10)
            End With
        End If
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA720"
                SaveRCA720()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA720"
                RCA720.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit() ' Submits form
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        ' displays the JobScript in a new Form frmJobScript
        ' Created: 10/15/2010
        Dim jobScriptForm As frmJobScript
        Try
            jobScriptForm = TELNEZA.JobScriptForm
            ' The lines already end in newlines, so they are joined with no separator. Any
            ' exception while showing the form is ignored.
            jobScriptForm.RichText = Join(holdJobScript, "")
            jobScriptForm.Show()
            jobScriptForm = Nothing
        Catch ex As Exception
            ' no jobScript to view 
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SetUpStatusStrips()
        ' Description:  Initializes a StatusStripManager to manage status bar, menus, progress bar, nav bar
        ' Created:      04/22/2008
        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.CONSTRUCTION_MODE, DATA_FORM_MODE.DF_ADD_MODE)
    End Sub

    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        ' copied from ReportEditor, used by launch job responses
        Dim TF As Boolean
        TF = False
        ' Only trailing spaces are trimmed, so a string of spaces counts as blank.
        If Len(RTrim(strValue)) < 1 Then TF = True
        BlankStringValue = TF
        Exit Function
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        ' Description: This procedure sets the form header.

        Dim part1 As String = strTitle
        Dim part2 As String = "TELTANOR/OASIS"
        Dim part2half As String = "Year: " + TELTANORClass.UserYear + " Dist: " + TELTANORClass.UserDiNo + " - " +
                                  RTrim(TELTANORClass.UserDiName)

        ' determine spaces between part two and three
        Dim i As Long
        Dim strSpaces As String
        Dim iSpaceCount As Long
        ' one less for each space between, in our lines, we only want a single between lines
        iSpaceCount = 120 - (Len(part1) + Len(part2) + Len(part2half))
        ' divide this by two so half will go on different sides of the header text
        iSpaceCount = iSpaceCount \ 2
        strSpaces = ""
        For i = 1 To iSpaceCount
            strSpaces = strSpaces + " "
        Next i
        ' the form which will contain these controls
        Me.Text = part1 & strSpaces & part2half & strSpaces & part2
    End Sub

    ''' <summary>
    ''' Works on the shared _RCA720form, not on the calling instance. Its MyLinkNode must be set,
    ''' because the preset is keyed by MasterFileID.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        ' Description: Saves the form defaults
        ' Created: 10/29/2008
        ' Parameters:  x - the data to be saved
        Select Case _RCA720form.ReportSelection
            Case "RCA720"
                ' Stores a reference to the caller's array, so later changes to that array show up
                ' in dataRCA720.
                dataRCA720 = x
                SaveUserPreset(_RCA720form.MyLinkNode.MasterFileID, dataRCA720)
        End Select
    End Sub

    Public Shared Function RetrieveData() As String()
        ' Description: Retrieves form defaults from the database
        ' Created: 10/29/2008
        Select Case _RCA720form.ReportSelection
            Case "RCA720"
                dataRCA720 = GetUserPreset(_RCA720form.MyLinkNode.MasterFileID)
                Return dataRCA720
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' update the recent jobs entries if any exist
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        ' Initialize the recently submitted jobs form and show it
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private Function Description() As String
        ' Falls back to the default description when no link node has been assigned.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function
End Class
