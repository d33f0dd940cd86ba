Imports TELTANORSystem.TELTANORNetBase


Public Class frmReport

    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' These flags are Shared, so every instance of this form shares one pending request state.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    Friend PCL100 As New ucPCL100

    ''' <summary>
    ''' Shared across all instances. LoadSelection sets it before the form loads, and Load, Submit,
    ''' Save and Retrieve act only on "pcl100".
    ''' </summary>
    Private Shared _ReportSelection As String 'Based on selections from the user on the form
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared, so the last job script received is what any instance shows through View Job Script.
    ''' </summary>
    Public Shared holdJobScript() As String = New String(1) {}
    Dim intJobScriptEntries As Integer
    Friend ReportName As String = ""

    Private Shared dataPCL100() As String = New String(100) {}


    Private _MyLinkNode As LinkNode

    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Runs once per type, so the highlighter event is subscribed once however many forms are
    ''' opened.
    ''' </summary>
    Shared Sub New() 'Add an event handler method for Pink highlighting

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


    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection
        End Get
        Set(ByVal value As String)
            _ReportSelection = value
        End Set
    End Property


#End Region

#Region "Delegates"

    Private _ReportMessage As String
    Private _StatusMessage As String

#End Region


    Private Sub frmReport_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        modGlobal.WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()

        '*************************************************************************************
        'SET UP TOOLBAR (ICONS FOR BUTTONS)
        'If you change these icons, you MUST notify all programmers ASAP
        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"


        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"


        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        modGlobal.SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        modGlobal.SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' Any other selection adds no input control, and the form keeps its designer size.
        Select Case _ReportSelection
            Case "pcl100"
                With PCL100
                    .Left = 40
                    .Top = 80
                End With
                Me.Visible = False
                Me.Controls.Add(PCL100)
                Dim mySize As System.Drawing.Size = ucPCL100.MySize
                ' Adds margins for the control's offset at (40, 80) and the strips. A 600 x 400
                ' control gives a 700 x 570 form.
                Me.Size = New System.Drawing.Size(mySize.Width + 100, mySize.Height + 170)

                SetFormTitle("Estimated Payables Transactions (PCL100)")
                GetRequiredFields()

        End Select
        modGlobal.WindowMenu_Add(Me, Me.Description, False)

    End Sub

    Private Sub frmReport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Runs on every paint, and errors are caught so painting never throws.
        Try
            'Global utility used to setup the caption on forms
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description, modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
            'errors setting background image
        End Try
    End Sub

    Private Sub frmReport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'This only occurs the first time control is passed to the form
        Me.BringToFront()

    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Ctrl+H reaches the form even with focus in a field because KeyPreview is set in the
        ' designer.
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
        Dim controlsToWatch As Control() = PCL100.GetRequiredFields()


        RequiredFieldsHighlighter.RegisterForm(Me, controlsToWatch)


        ' Each load starts from the saved setting, whatever the last Ctrl+H toggle left in the
        ' shared flag.
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub


    Public Shared Sub LoadSelection(ByVal selectTree As String)

        _ReportSelection = selectTree

    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()

        Dim CmdHeader As String
        Dim cmdOption As String
        Dim dataLine As String = ""
        Dim timeX As TimeSpan
        ' Restarts the job-script index so a new job's lines are written from index 0.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)

        frmJobScript.RichTextBox1.Clear()
        Select Case _ReportSelection

            Case "pcl100"
                If Not CheckPCL100() Then Exit Sub

                DisplayMsg("")
                ucPCL100.Send(dataLine)

        End Select

        ' The header and option are the same for every selection; the second Select only repeats
        ' them for "pcl100".
        CmdHeader = "03" 'CmdHeader & CmdOpt - general header for monitor DB-to-PAF 
        cmdOption = "01" '2nd Level Command - Call Monitor - NNT Cmd02, Wksht03, 

        Select Case _ReportSelection
            Case "pcl100"
                CmdHeader = "03" 'CmdHeader & CmdOpt - general header for monitor DB-to-PAF 
                cmdOption = "01" '2nd Level Command - Call Monitor - NNT Cmd02, Wksht03, 

        End Select
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True

        _ReportMessage = ""
        _StatusMessage = ""

        ' Removing before adding keeps repeated submits from attaching ProcessReport or
        ' HandleTimeout twice.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo( _
                                    _SocketProxyJobMenu.TaskInfo, CmdHeader, cmdOption, "00", "Y", dataLine))


        ' Polls for up to 120 seconds while Application.DoEvents lets queued messages run.
        ' ProcessReport ends the wait by clearing _IsSearching, and HandleTimeout ends it when the
        ' limit is reached.
        Dim startTime As DateTime = Now()
        timeX = Now() - startTime
        While _IsSearching
            Application.DoEvents()
            timeX = Now() - startTime
            If timeX.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)

                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")


            End If

        End While

        ' This second wait ends only when _IsProcessing is cleared, by ProcessReport's closing
        ' branches or by HandleTimeout.
        While _IsProcessing
            Application.DoEvents()

        End While

        ' The prefixes "Error" and "Job launched: " must match the text ProcessReport sets, or no
        ' dialog is shown.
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

        ' Detaches both handlers after every submit, whatever the outcome, so replies meant for
        ' other forms are not handled here.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    Private Function CheckPCL100() As Boolean

        Dim RefFrom As Long
        Dim RefTo As Long
        Dim ok As Boolean = True

        With PCL100

            ' Checks the range only when either box has text. A failed conversion leaves the value
            ' unchanged, which is 0 here. For example, From "500" with a blank To gives 0 < 500
            ' and is rejected, while a blank From with To "300" passes.
            If Trim(.qtxtRefFrom.Text & .qtxtRefTo.Text) <> "" Then
                Try
                    RefFrom = .qtxtRefFrom.Text
                Catch ex As Exception

                End Try
                Try
                    RefTo = .qtxtRefTo.Text
                Catch ex As Exception
                End Try
                'RefFrom & To can be blanked out to specify All
                If (RefTo < RefFrom) Then
                    DisplayMsg("'From' PO must be before 'To' PO")
                    Try
                        .qtxtRefFrom.Focus()

                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If
            'check payables next
            If Trim(.qtxtPayFrom.Text & .qtxtPayTo.Text) <> "" Then
                ' Reset because RefFrom and RefTo still hold the PO values, which a failed
                ' conversion would otherwise keep.
                RefFrom = 0
                RefTo = 0
                Try
                    RefFrom = .qtxtPayFrom.Text
                Catch ex As Exception

                End Try
                Try
                    RefTo = .qtxtPayTo.Text
                Catch ex As Exception
                End Try
                'RefFrom & To can be blanked out to specify All
                If (RefTo < RefFrom) Then
                    DisplayMsg("'From' Payable must be before 'To' Payable")
                    Try
                        .qtxtPayFrom.Focus()

                    Catch ex As Exception

                    End Try
                    Return False
                End If
            End If

            ' Reached only if both range checks passed, since those return early, so only one
            ' message is shown.
            If .qcboSortBy.Text = "" Then
                ok = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception

                End Try

            End If

        End With


        Return ok

    End Function

    ''' <summary>
    ''' Clears both flags so both of Submit's wait loops end. Each handler removal is wrapped so one
    ''' failure does not stop the other.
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

        ' Moves Submit from its first wait loop into its second one. _IsSearching is cleared here
        ' so the 120-second timer stops once any reply arrives.
        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"

                            Case "01"

                            Case "02", "03"
                                ' The code joins command, option and status, so a status 02 reply
                                ' shows "Error launching Job! (code:010102)".
                                _StatusMessage = "Error launching Job! ("
                                _StatusMessage &= "code:" & MH.strCmd & MH.strOption &
                                    MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select

            Case "03"
                Select Case MH.strOption

                    Case "00"
                        ' A reply whose first 4 characters are blank carries no job number and
                        ' counts as a failed launch.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage

                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            ' The job number is the first 10 characters of the reply, trimmed.
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber

                        End If

                        booServerResponse = True
                    Case "01"
                        Select Case MH.strStatus

                            Case "01"

                            Case "02"
                                ' Status 02 carries a piece of job script, which is appended to
                                ' holdJobScript below.
                                GoTo processJobScript
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select

                End Select

        End Select

        ' Keeps every other reply from falling through into the job-script code below the label.
        Exit Sub

processJobScript:
        'append strInfo to string array
        Dim lngJobScriptEntries As Double

        Dim lngI As Double
        Dim strJobScriptLine As String

        Dim socketProxy As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = sender
        Dim jobScriptLineLength As Int32
        ' Script lines are fixed width: 72 characters when the server data type is "MPE", 128
        ' otherwise.
        If socketProxy.ServerDataType = "MPE" Then
            jobScriptLineLength = 72 'mpe
        Else
            jobScriptLineLength = 128
        End If

        ' An exact multiple gives its quotient, so 144 characters at width 72 give 2 lines. Any
        ' remainder adds one line for the partial last one.
        lngJobScriptEntries = ((strInfo.Length) \ jobScriptLineLength)

        If strInfo.Length Mod jobScriptLineLength <> 0 Then
            lngJobScriptEntries = lngJobScriptEntries + 1


        End If

        ' ReDim Preserve keeps the lines from earlier chunks of the same job. New lines go after
        ' index intJobScriptEntries, which Submit resets to 0.
        ReDim Preserve holdJobScript(CInt(lngJobScriptEntries) + intJobScriptEntries)


        For lngI = 1 To lngJobScriptEntries

            ' Mid is 1-based, so chunk n starts at 1 + (n - 1) * width. With width 72, chunk 2
            ' starts at character 73.
            strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(lngI) - 1) * jobScriptLineLength, jobScriptLineLength))
            holdJobScript(CInt(lngI - 1) + intJobScriptEntries) = strJobScriptLine
        Next
        intJobScriptEntries = intJobScriptEntries + CInt(lngJobScriptEntries)

    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim hold As String = ""

        'if line starts with PACT then the MPE line continues to the one before it (otherwise File Open)
        If Strings.Left(s1, 4) = "PACT" Then
            hold &= " !" & s1.Trim
        Else
            hold &= " " & s1.Trim & System.Environment.NewLine
        End If

        Return hold
    End Function


    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case _ReportSelection
            Case "pcl100"
                PCL100.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case _ReportSelection
            Case "pcl100"
                SavePCL100()

        End Select
    End Sub


    ''' <summary>
    ''' Preset layout: 0 report name, 1-2 PO range, 3-4 payable range, 5 sort index. RetrievePCL100
    ''' reads the same positions. The sort index is stored as text and is "-1" when nothing is
    ''' selected.
    ''' </summary>
    Public Sub SavePCL100()
        Dim dataHold(100) As String
        With PCL100


            dataHold(0) = .qtxtReportName.Text
            dataHold(1) = .qtxtRefFrom.Text
            dataHold(2) = .qtxtRefTo.Text
            dataHold(3) = .qtxtPayFrom.Text
            dataHold(4) = .qtxtPayTo.Text
            dataHold(5) = .qcboSortBy.SelectedIndex.ToString


        End With

        SaveData(dataHold)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case _ReportSelection
            Case "pcl100"
                RetrievePCL100()
                Me.BringToFront()
        End Select

    End Sub

    Private Sub RetrievePCL100()

        If RetrieveData() Is Nothing Then Exit Sub

        With PCL100
            ' Each RetrieveData() call runs GetUserPreset again, so six reads are made per
            ' retrieve.
            .qtxtReportName.Text = RetrieveData()(0)
            .qtxtRefFrom.Text = RetrieveData()(1)
            .qtxtRefTo.Text = RetrieveData()(2)
            .qtxtPayFrom.Text = RetrieveData()(3)
            .qtxtPayTo.Text = RetrieveData()(4)
            ' The stored index text is converted back to an Integer when it is assigned to
            ' SelectedIndex.
            .qcboSortBy.SelectedIndex = RetrieveData()(5)

        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case _ReportSelection
            Case "pcl100"
                SavePCL100()

        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case _ReportSelection
            Case "pcl100"
                PCL100.ClearField()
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
                ' Joined with no separator because each stored line already holds its own leading
                ' space and newline.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#Region "STATUS STRIP MANAGER"

    ''' <summary>
    ''' Helper function that is called from FormLoad event that syncs the TELTANOR Status Strip Manager
    ''' with the physical status strip on the form.  NOTE: Are using default settings and will 
    ''' do not do any special validation.  Two lines of code should be added to any form using a staus
    ''' strip so that we are sure OASJ is compliant.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.display)

    End Sub


#End Region

    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        Dim blnReturnValue As Boolean

        blnReturnValue = False

        ' True for empty or all-space text. Len(Nothing) is 0, so Nothing also counts as blank.
        If Len(RTrim(strValue)) < 1 Then
            blnReturnValue = True
        End If

        Return blnReturnValue

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)

        Dim lngSpaceWidth As Long     ' Width of spaces
        Dim strSpaces As String = ""  ' The variable-width string of spaces
        Dim lngCount As Long          ' Counter for FOR...NEXT loop
        Dim strSpecialTag As String   ' Special window tags at window title
        Dim strWindowTag As String = "TELTANOR/OASIS"   ' Window tag at window title

        strSpecialTag = "Year: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear & " Dist: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)

        ' Determine how many spaces are needed to position window
        ' tags at far right side of window.
        lngSpaceWidth = 120 - (Len(strTitle) + _
                                   Len(strWindowTag) + Len(strSpecialTag))

        lngSpaceWidth = lngSpaceWidth \ 2

        ' Build string of variable-width spaces.
        For lngCount = 1 To lngSpaceWidth
            strSpaces = strSpaces & " "
        Next lngCount

        ' Set window title, with proper spacing for all title
        ' bar elements. This temporary increase in spaces forces the
        ' strWindowTag to be positioned at the far right of window,
        ' regardless of the actual size of the window.
        Me.Text = strTitle & strSpaces & strSpecialTag & strSpaces & strWindowTag

    End Sub

    ''' <summary>
    ''' Saves the selected data array to the data field.
    ''' The selected array will be one of the ones in the structure passed into
    ''' this function. If the form contains a single report dataset type only then
    ''' you can remove the ReportSelection Select Statement and just call SaveData directly
    ''' as the logic will handle the correct array.
    '''
    ''' The purpose of SaveData() is to allow me set the data without having
    ''' to know which variable in the structure it should be assigned to. Data set
    ''' actions no longer need to be aware of the structure that holds the data
    ''' </summary>
    ''' <param name="x">The array that needs to be added to the data property</param>
    ''' <remarks>This routine can be called when you need to see the structure as Form[.reportName].data</remarks>
    Public Shared Sub SaveData(ByVal x() As String)
        ' Presets are saved per MasterFileID of _ReportForm's link node, and only for "pcl100".
        Select Case _ReportSelection
            Case "pcl100"
                dataPCL100 = x
                SaveUserPreset(_ReportForm.MyLinkNode.MasterFileID, dataPCL100)
        End Select

    End Sub

    ''' <summary>
    ''' All of the datasets used on this form are returned as a string array. This
    ''' helper function is used to shield the record locking in the background.
    ''' </summary>
    ''' <returns>Returns an array of strings with the data requested</returns>
    ''' <remarks></remarks>
    Public Shared Function RetrieveData() As String()

        Select Case _ReportSelection
            Case "pcl100"

                dataPCL100 = GetUserPreset(_ReportForm.MyLinkNode.MasterFileID)
                Return dataPCL100
        End Select

        ' Any selection other than "pcl100" returns Nothing.
        Return Nothing

    End Function

#Region "VARIABLE REPORT DESCRIPTION"

    Private _DEFAULTDESC As String = "Report"
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

#End Region

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub


End Class
