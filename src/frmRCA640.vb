' Hosts the ucRCA640 input control for the "RCA640" report selection and lets the user save and
' retrieve presets, clear the screen, print it, and submit a job. Submit validates the input,
' attaches ProcessReport and HandleTimeout to the shared _SCBJobMenu callback, sends the command
' through _SocketProxyJobMenu, then keeps pumping UI messages while the shared flags _IsSearching
' and _IsProcessing stay set. ProcessReport clears those flags as replies arrive, records the job
' number or an error text, and appends fixed-width job-script lines to holdJobScript, which View
' Job Script joins for display. ReportSelection must be set, for example through LoadSelection,
' before Load or any toolbar action, because each of them branches on it. SaveRCA640 and
' RetrieveRCA640 share one fixed slot layout for the preset string array.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.GUI.Controls

#End Region

Public Class frmRCA640

#Region " DEFINITIONS "

    ''' <summary>
    ''' These flags are Shared, so all instances of the form see the same values. Submit's wait
    ''' loops poll them, and ProcessReport and HandleTimeout clear them.
    ''' </summary>
    Shared _IsSearching As Boolean = False
    Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' Added to Controls only when Load sees the "RCA640" selection. Every other member that uses
    ''' this field assumes that happened.
    ''' </summary>
    Friend RCA640 As New ucRCA640
#Region " Global Variables "

    ''' <summary>
    ''' Shared backing field for ReportSelection. The setter upper-cases the value, so Load can
    ''' compare this field directly against "RCA640".
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager

#End Region

#Region " Global Variables "

    Friend errorMsg As String

    ''' <summary>
    ''' Holds the job-script lines collected by ProcessReport. Submit resets it to two empty slots.
    ''' intJobScriptEntries is the count of filled slots and therefore the next index to write.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    Private intJobScriptEntries As Integer

#End Region

    Friend ReportName As String = ""
    ''' <summary>
    ''' The preset array last passed to SaveData or returned by RetrieveData.
    ''' </summary>
    Private Shared dataRCA640(100) As String

    ' Submit/retrieve
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared highlight state. It is set from the user setting in GetRequiredFields, flipped by
    ''' Ctrl+H, and updated by RequiredFieldsHighlighter.PinkChanged through the shared constructor.
    ''' </summary>
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Submit resets both messages to "" before sending, so an empty _ReportMessage afterwards
    ''' means no reply produced a launch or error message.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' Keeps _PinkON in step with highlighter events, so that the next Ctrl+H toggles from the
    ''' current state.
    ''' </summary>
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
    ''' The getter calls ToUpper on the shared field, so reading it before any value has been
    ''' assigned raises an exception. Setting it on one instance sets it for all instances.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper()
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper()
        End Set
    End Property
#End Region

#Region " EVENT HANDLERS "

#Region " FORM "

    Private Sub frmRCA640_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        modGlobal.WindowMenu_Add(Me, "", True)

    End Sub

    ''' <summary>
    ''' SetUpStatusStrips runs first because DisplayMsg relies on the _SSManager it creates.
    ''' GetRequiredFields runs only after the control has been added, since it registers that
    ''' control's fields.
    ''' </summary>
    Private Sub frmRCA640_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpStatusStrips()

        ' set runtime properties for toolstrip buttons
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

        ' For any selection other than "RCA640", the form keeps its designer size and shows no
        ' input control.
        Select Case _ReportSelection
            Case "RCA640"
                With RCA640
                    .Left = 40
                    .Top = 80
                End With

                Visible = False
                Controls.Add(RCA640)
                Dim formSize As Size = ucRCA640.MySize
                ' The form is made 100 pixels wider and 170 pixels taller than the control. For
                ' example, a 600x400 control gives a 700x570 form.
                Size = New Drawing.Size(formSize.Width + 100, formSize.Height + 170)
                SetFormTitle("Employee Accumulator List (RCA640)")
                GetRequiredFields()

        End Select
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Me.Description, False)
    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint. Exceptions are swallowed so that a caption failure
    ''' cannot break painting.
    ''' </summary>
    Private Sub frmRCA640_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description, modGlobal.GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            ' ignore
        End Try
    End Sub

    Private Sub frmRCA640_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If (e.Control AndAlso e.KeyCode = Keys.H) Then
            _PinkON = Not _PinkON
            If (_PinkON) Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers the control's required fields, then applies the user's auto-highlight setting,
    ''' which overrides any earlier _PinkON value.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim orderByRequired As Control() = RCA640.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, orderByRequired)
        _PinkON = SettingsAutoHighlightRequiredFields
        If (_PinkON) Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Because the backing field is Shared, the selection set here applies to every instance of the
    ''' form.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA640form.ReportSelection = selectTree

    End Sub

#End Region

#End Region

#Region " CLASS FUNCTIONS "

#Region " REPORT SELECTION DISPLAYS "

    ''' <summary>
    ''' Works only after Load has run SetUpStatusStrips. Before that, _SSManager is Nothing.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)

    End Sub

#End Region

#End Region

#Region "   SUBMISSION "

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    Private Sub Submit()
        ' we are goin to submit a form this is how the code works:
        ' we check to ensure the proper fields have been filled...
        ' then create a string containing the information that needs to be submitted to the program..
        ' then send the Cmd to the proper processor (field, cntrl, record #)
        ' wait for a response
        ' when we get the response from the first submit...check to see if the job completed ok...
        Dim blnCheck As Boolean
        Dim myDataString As String = ""
        Dim strTime As TimeSpan

        'clear job script array
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA640"
                ' A failed check exits before any handler is attached or any command is sent.
                blnCheck = CheckRCA640()
                If Not blnCheck Then
                    Exit Sub
                End If
                DisplayMsg("")

                ' myDataString is passed here and later sent as the final argument of the server
                ' command.
                ucRCA640.Send(myDataString)

        End Select
        ' send request to server and display info on results
        Dim ServerItemCmd As String = "03"
        Dim ServerItemOption As String = "01"

        Select Case _ReportSelection
            Case "RCA640"
                ServerItemCmd = "03"
                ServerItemOption = "01"

        End Select

        ' SEND INFORMATION TO SERVER BASED ON REPORTNODE.DATASOURCE TO ACCESS THE RIGHT SCRIPT/PROGRAM
        'Load JOBMENU
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        ' Clears any records left in the shared callback object before the new request goes out.
        _SCBJobMenu.ResetRecords()

        ' _IsSearching is set before sending, so the wait loop below holds until the first reply
        ' or the timeout.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now()
        __LastLinkNodeText = Description()

        ' Removing before adding prevents a second subscription if a previous submit left its
        ' handler attached.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, ServerItemCmd, ServerItemOption, "00", "Y", myDataString))
        'Wait until the search is completed
        Dim timeStart As Date = Now()
        strTime = Now - timeStart
        ' Application.DoEvents lets the socket callbacks run on the UI thread while the loop
        ' waits. After 120 seconds, HandleTimeout clears both flags, which also ends the
        ' processing loop below.
        Do While _IsSearching
            Application.DoEvents()
            strTime = Now - timeStart
            If strTime.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
                Exit Do
            End If
        Loop

        'Wait until the processing is completed
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The message prefix chooses the dialog: "Error" gets a critical icon and "Job launched: "
        ' gets an information icon. Any other non-empty message updates only the status strip.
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
        ' Handlers are detached here on every path through the wait, so a later reply no longer
        ' reaches this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' The only rule checked is that a sort option has been chosen. The focus attempt is wrapped so
    ''' that a focus failure cannot abort the validation.
    ''' </summary>
    Private Function CheckRCA640() As Boolean
        CheckRCA640 = True

        With RCA640
            If CType(.qcboSortBy, TELTANORComboBox).Text = "" Then
                CheckRCA640 = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    CType(.qcboSortBy, TELTANORComboBox).Focus()

                Catch ex As Exception
                End Try


                Exit Function
            End If

        End With
    End Function

    ''' <summary>
    ''' Clearing both flags releases both of Submit's wait loops. Handler removal is guarded so the
    ''' flags are always reset.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False

    End Sub


    ' PROCESS THE REPORT:: GET DATA BACK FROM SERVER TO PRINT..
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim teltanorSocketProxy As TELTANORSocketProxy
        Dim totPgs As Double  '# of pages to print
        Dim pageNo As String
        Dim intNdx As Double
        Dim intDataLineSize As Integer
        ' Every reply clears _IsSearching and sets _IsProcessing. After the first callback, Submit
        ' moves on to the second loop, which waits for a reply that clears _IsProcessing.
        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Statuses "00" and "01" do nothing here, so _IsProcessing stays set
                            ' and Submit keeps waiting for further replies.
                            Case "00"
                            Case "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case "03"
                Select Case MH.strOption
                    Case "00"  ' Job Script
                        ' When the first four characters are blank, no job number came back.
                        ' Otherwise the first ten characters, trimmed, become the job number, and
                        ' _IsProcessing stays set so the print-job lines can still arrive.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then 'no job number retrieved
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim()
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True
                        ' EOF job number
                    Case "01"  ' Report print job
                        ' Status "01" is ignored and "02" carries script data. "03" and any other
                        ' status end processing and detach the handlers.
                        Select Case MH.strStatus
                            Case "01"
                                Exit Sub
                            Case "02"
                                teltanorSocketProxy = DirectCast(sender, TELTANORSocketProxy)

                                If teltanorSocketProxy.ServerDataType = "MPE" Then
                                    intDataLineSize = 72
                                Else
                                    intDataLineSize = 128
                                End If

                                ' Each job-script line is a fixed-width slice of strInfo: 72
                                ' characters when the server data type is MPE, otherwise 128. For
                                ' example, 300 characters at 128 give a remainder of 44, so totPgs
                                ' is 2 + 1 = 3 and the loop below runs for 1, 2 and 3.
                                Dim a40remainder As Long = strInfo.Length Mod intDataLineSize
                                totPgs = CLng(strInfo.Length) \ intDataLineSize
                                If a40remainder <> 0 Then
                                    totPgs += 1
                                End If

                                ' Grows the array to totPgs + intJobScriptEntries + 1 slots while
                                ' keeping earlier lines. For example, from the initial state with
                                ' 3 new lines, indices 0 to 3 exist and 0 to 2 are filled.
                                ReDim Preserve holdJobScript(CInt(totPgs) + intJobScriptEntries)
                                For intNdx = 1 To totPgs
                                    ' Mid takes each slice in turn. Only the last slice can be
                                    ' shorter than intDataLineSize.
                                    pageNo = getJobScriptLine(Mid(strInfo, 1 + (CInt(intNdx) - 1) * intDataLineSize, intDataLineSize))
                                    'Insert line into list
                                    holdJobScript(CInt(intNdx - 1) + intJobScriptEntries) = pageNo
                                Next

                                intJobScriptEntries += CInt(totPgs)
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf Me.ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                    Case Else
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' A slice equal to exactly "PACT" becomes " !PACT" with no line break. Every other slice is
    ''' trimmed, prefixed with a space and ended with a newline. Because full slices are 72 or 128
    ''' characters long, only a four-character final slice can match "PACT".
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim DataInfo As String = ""

        If s1 = "PACT" Then
            DataInfo = DataInfo & " !" & s1.Trim
        Else
            DataInfo = DataInfo & " " & s1.Trim & Environment.NewLine
        End If

        Return DataInfo
    End Function

#End Region

#Region " TOOL STRIP BUTTON "
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA640"
                RCA640.ClearField()

        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA640"
                SaveRCA640()

        End Select
    End Sub

    ''' <summary>
    ''' Slot layout: 0 report name, 1 sort option, 2 district, 3–7 five RetSys values, 8–17 ten
    ''' RetAC values, 18–22 the five SSN fields, 23–32 ten pay codes. Slots 33–100 stay Nothing.
    ''' Array.Copy throws if a getter returns fewer values than the count copied.
    ''' </summary>
    Public Sub SaveRCA640()
        Dim dataArray(100) As String
        Dim retSysArray() As String
        Dim retAcArray() As String
        Dim payCodeArray() As String

        With RCA640
            dataArray(0) = .qtxtReportName.Text
            ' Only the first character of the sort option is stored. An empty combo text is
            ' stored as an empty string.
            dataArray(1) = Strings.Left(.qcboSortBy.Text, 1)
            dataArray(2) = .qcbDistricts.Text
            retSysArray = .GetRetSysValues
            retAcArray = .GetRetACValues
            payCodeArray = .GetPayCodeValues

            Array.Copy(retSysArray, 0, dataArray, 3, 5)
            Array.Copy(retAcArray, 0, dataArray, 8, 10)
            dataArray(18) = Trim(.mskSSN1.Text)
            dataArray(19) = Trim(.mskSSN2.Text)
            dataArray(20) = Trim(.mskSSN3.Text)
            dataArray(21) = Trim(.mskSSN4.Text)
            dataArray(22) = Trim(.mskSSN5.Text)

            Array.Copy(payCodeArray, 0, dataArray, 23, 10)
        End With

        SaveData(dataArray)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA640"
                RetrieveRCA640()
                Me.BringToFront()

        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the SaveRCA640 layout. A Nothing or empty preset, or a Nothing first slot, leaves
    ''' the screen unchanged. Any other preset needs at least 33 elements for the copies to succeed.
    ''' </summary>
    Private Sub RetrieveRCA640()

        Dim dataArray() As String = RetrieveData()

        If dataArray IsNot Nothing Then
            If dataArray.Length = 0 Then
                Exit Sub
            End If

            If dataArray(0) Is Nothing Then
                Exit Sub
            End If
            Dim retSysArray(4) As String
            Dim retAcArray(9) As String
            Dim payCodeArray(9) As String

            With RCA640
                .qtxtReportName.Text = dataArray(0)
                SelectItemByString(.qcboSortBy, dataArray(1), True, True, -1)
                SelectItemByString(.qcbDistricts, dataArray(2), True, True, -1)

                Array.Copy(dataArray, 3, retSysArray, 0, 5)
                Array.Copy(dataArray, 8, retAcArray, 0, 10)
                .mskSSN1.Text = Trim(dataArray(18))
                .mskSSN2.Text = Trim(dataArray(19))
                .mskSSN3.Text = Trim(dataArray(20))
                .mskSSN4.Text = Trim(dataArray(21))
                .mskSSN5.Text = Trim(dataArray(22))
                Array.Copy(dataArray, 23, payCodeArray, 0, 10)
                .SetRetSysValues(retSysArray)
                .SetRetACValues(retAcArray)
                .SetPayCodeValues(payCodeArray)
            End With

        End If
    End Sub
#End Region

#Region " MENU OPTIONS  "

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA640"
                SaveRCA640()

        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA640"
                RCA640.ClearField()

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
            With JobScriptForm
                ' The lines are joined with no separator because getJobScriptLine already ends
                ' most lines with a newline. Any display error is swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Constructor "

    ''' <summary>
    ''' The shared constructor runs once per type, so PinkChanged gets a single subscription however
    ''' many forms are created.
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

#Region " STATUS STRIP (SSManager)"

    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, _
                                     TELTANOREnumerations.TELTANORStatusStripMode.Standard, _
                                     TELTANOREnumerations.DATA_FORM_MODE.NONE)

    End Sub

#End Region


#Region " SHARED "

    ''' <summary>
    ''' Only trailing spaces are trimmed, so a string made entirely of spaces, an empty string, or
    ''' Nothing counts as blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        'Returns True if strValue is Null or spaces
        BlankStringValue = False
        If Len(RTrim$(strValue)) < 1 Then
            BlankStringValue = True
        End If

    End Function

    ''' <summary>
    ''' Centres the banner in about 120 characters by putting equal runs of spaces between the three
    ''' parts. For example, with a 34-character title, the 14-character application name and a
    ''' 30-character banner, (120 − 78) \ 2 gives 21 spaces on each side. If the parts exceed 120
    ''' characters, the loop adds no padding.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strCommand As String
        Dim strApp As String
        Dim lenLen As Long
        Dim lctr As Long
        Dim strSpaces As String
        Dim strCopBan As String

        'refresh old command
        strCommand = strTitle
        strApp = "TELTANOR/OASIS"
        strCopBan = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        lenLen = 120 - (Len(strCommand) + Len(strApp) + Len(strCopBan))
        lenLen = lenLen \ 2
        strSpaces = ""
        For lctr = 1 To lenLen
            strSpaces = strSpaces & " "
        Next lctr
        Me.Text = strCommand & strSpaces & strCopBan & strSpaces & strApp

    End Sub

    ''' <summary>
    ''' The preset is keyed by MyLinkNode.MasterFileID, so MyLinkNode must be set before saving.
    ''' Array assignment keeps a reference to the caller's array rather than a copy.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case _RCA640form.ReportSelection
            Case "RCA640"
                dataRCA640 = x
                SaveUserPreset(_RCA640form.MyLinkNode.MasterFileID, dataRCA640)

        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than "RCA640". As with SaveData, MyLinkNode must be
    ''' set first.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case _RCA640form.ReportSelection
            Case "RCA640"
                dataRCA640 = GetUserPreset(_RCA640form.MyLinkNode.MasterFileID)
                Return dataRCA640

            Case Else
                Return Nothing
        End Select

    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

#End Region

    Private _DEFAULTDESC As String = "Employee Accumulator List (RCA640)"
    ''' <summary>
    ''' Falls back to the fixed RCA640 title when no link node is assigned. The result is used for
    ''' the caption, the window menu and the last-job link text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function
End Class
