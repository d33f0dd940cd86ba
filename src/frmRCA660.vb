Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

Public Class frmRCA660

    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' Program reference to the form's user control
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Friend RCA660 As New ucRCA660
    ''' <summary>
    ''' Runs once for the class, so every instance follows global Pink Mode changes through the
    ''' Shared _PinkON.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    ' The following is used to retrieve a "snapshot file" from the server that may be used to preload the contents
    ' of the form.
    Friend snapshotFile As String()
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    ' A common Status Bar Manager object
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String

    Public Property MyLinkNode As LinkNode

    ' Selection must be set in order to set form fields
    Shared _ReportSelection As String

    ''' <summary>
    ''' Shared and grown by ProcessReport; it starts with two slots.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    Private Shared dataRCA660(-1 + 101) As String
    ''' <summary>
    ''' Global record of the "Pink Mode" status
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared _PinkON As Boolean

#Region "PROPERTIES"

    Friend Property ReportSelection() As String
        Get
            ' The value is stored upper-cased, so the "RCA660" cases match whatever casing
            ' LoadSelection received. The field is Shared, and reading it before any value is set
            ' fails on ToUpper.
            Return _ReportSelection.ToUpper()
        End Get
        Set(ByVal val As String)
            _ReportSelection = val.ToUpper()
        End Set
    End Property

#End Region

    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "STRS History Report (RCA660)"

    '
    ' **********************************************************************************************
    '   INITIALIZATION, OPENING, CLOSING, UNLOADING
    ' **********************************************************************************************
    '
    Private Sub frmRCA660_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Called with True here, while Load passes False along with the description.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA660_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

        ' Set up the file menu
        ' There is a common procedure for doing this
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Select Case _ReportSelection
            Case "RCA660"

                Dim PLRP_size As Size
                With RCA660
                    .Left = 40
                    .Top = 80
                End With

                ' The form stays hidden while the control is added and the form is resized.
                Me.Visible = False
                Me.Controls.Add(Me.RCA660)
                ' The form is sized to the control plus 100 by 170, so a 780 x 560 control gives
                ' an 880 x 730 form.
                PLRP_size = ucRCA660.MySize
                ' Added 100 to the width to compensate for the line number scrollbar of the Job Script richtextbox control
                Me.Size = New System.Drawing.Size(PLRP_size.Width + 100, PLRP_size.Height + 170)
                SetFormTitle("STRS History Report (RCA660)")
                ' Runs after the control is added, because it registers that control's required
                ' fields with this form.
                GetRequiredFields()
        End Select

        ' Make the recent jobs menu sensitive to the user database
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)

    End Sub

    Private Sub frmRCA660_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Any exception is ignored so that painting continues.
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA660_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.Control Then
            If e.KeyCode = Keys.H Then
                ' Ctrl+H reaches here from any child control because KeyPreview is set on the
                ' form.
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
        ' ask user control for fields that "must be complete" to execute a report.
        ' and pass these fields to the global RequiredFieldsHighlighter class
        Dim requiredFields() As Control = RCA660.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, requiredFields)

        ' set the global _PinkON flag based on the setting from the Settings database
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub
    Public Shared Sub LoadSelection(selectTree As String)
        ' Sets the Shared selection through the instance held by EntryPoint. Load, Submit and the
        ' preset actions act only when it equals "RCA660".
        EntryPoint._RCA660form.ReportSelection = selectTree
    End Sub
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub
    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' holdJobScript is cleared with this display; new lines are written from index 0 as they
    ''' arrive.
    ''' </summary>
    Private Sub Submit()
        ' This may need to change depending on the report selections
        Dim strParms As String = ""
        ' Reset the counter used for HISTORY and RECALL JOBSCRIPT
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        ' ----- Check Validity -

        Select Case ReportSelection
            Case "RCA660" : If Not CheckRCA660() Then Exit Sub
                ' ----- Build sending info -
                DisplayMsg("")
                ucRCA660.Send(strParms)
        End Select

        Dim cmd As String = "03"
        Dim opt As String = "01"


        Select Case _ReportSelection
            Case "RCA660" : cmd = "03" : opt = "01"
        End Select



        With EntryPoint._SCBJobMenu
            ._MyLocalName = "_SCBJobMenu"
            ._MyConsumerFormName = Me.Name
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
        End With
        ' _IsSearching and _IsProcessing are Shared, so every instance of this form waits on the
        ' same flags.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = Me.Description()

        ' Remove Handlers - This is needed because this event may be raised from another form 
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        ' Moved to here to handle report launch from system page
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' Removing before adding keeps exactly one subscription. RemoveHandler on a handler that
        ' is not attached does nothing, and a second Add would deliver each message twice.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        ' ----- Sending -
        DisplayMsg("Sending Request ...")

        EntryPoint._SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, cmd, opt, "00", "Y", strParms))

        Dim StartTime As Date = Now
        Dim spandif As TimeSpan = Now - StartTime

        ' This loop waits for the first reply. ProcessReport clears _IsSearching on any message.
        ' After 120 seconds HandleTimeout clears it, so the loop ends right after the timeout
        ' message. DoEvents keeps the form responsive meanwhile.
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
            spandif = Now - StartTime
            If spandif.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' This wait has no time limit. Only the ending branches of ProcessReport or HandleTimeout
        ' clear _IsProcessing, and a successful job-number reply leaves it set until a later job
        ' script message ends the exchange.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' A message box appears only for messages beginning "Error" or "Job launched: ". An empty
        ' message, as after a timeout, leaves only the status line.
        If _ReportMessage <> "" Then
            ' ----- Display last status and any report message
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If

        End If

        EntryPoint.CheckJobComplete()
        ' Make the recent jobs menu sensitive to the user database
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        ' remove notification handlers after ProcessReport returns
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' The success path of ProcessReport never unsubscribes, so both handlers are removed here.
        ' Later jobs sent through the shared EntryPoint._SCBJobMenu then do not call back into
        ' this form.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    Private Function CheckRCA660() As Boolean
        ' The following occurs on the 660 SEL screen.
        ' Verify all fields contain valid and allowed values

        CheckRCA660 = True

        Dim DateFrom As DateTime
        Dim disPer As Integer
        Dim iMonthFrom As Integer
        Dim iYearFrom As Integer
        Dim CheckPeriodFrom As Boolean

        Dim DateTo As DateTime
        Dim iMonthTo As Integer
        Dim iYearTo As Integer
        Dim CheckPeriodTo As Boolean

        Dim strValue As String

        With RCA660

            ' Changes to allow empty date field
            strValue = Trim(.qtbReportingPeriodFrom.Text)
            ' A non-numeric or empty field skips the period and leaves CheckPeriodFrom False; the
            ' both-or-neither rule below then decides.
            If IsNumeric(strValue) Then

                ' Temporary patch to deal with leading zeros dropped off in the textbox
                strValue = GetFixedLengthString(strValue, 4, "0"c, False)
                ' The four characters are read as two pairs. Characters 1-2 go through getFullYear
                ' as the year, and characters 3-4 are the month checked below. The year pair is
                ' passed as an integer string, so "0507" sends "5" for the year and 7 for the
                ' month.
                Integer.TryParse(strValue.Substring(0, 2), iMonthFrom)
                Integer.TryParse(strValue.Substring(2, 2), disPer)
                iYearFrom = CInt(getFullYear(iMonthFrom.ToString()))
                ' The month is checked before the DateTime is built, because a month outside 1-12
                ' would make the constructor throw.
                If disPer < 1 OrElse disPer > 12 Then
                    DisplayMsg("Reporting Period From month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodFrom.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If

                CheckPeriodFrom = True
                ' The day is fixed at 1, so From and To compare by year and month only.
                DateFrom = New DateTime(iYearFrom, disPer, 1)
            End If

            strValue = Trim(.qtbReportingPeriodTo.Text)
            If IsNumeric(strValue) Then
                strValue = GetFixedLengthString(strValue, 4, "0"c, False)
                Integer.TryParse(strValue.Substring(0, 2), iMonthTo)
                Integer.TryParse(strValue.Substring(2, 2), disPer)
                iYearTo = CInt(getFullYear(iMonthTo.ToString()))
                If disPer < 1 OrElse disPer > 12 Then
                    DisplayMsg("Reporting Period To month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If

                CheckPeriodTo = True
                DateTo = New DateTime(iYearTo, disPer, 1)
            End If

            ' Date fields are not required
            If CheckPeriodFrom And CheckPeriodTo = False OrElse CheckPeriodTo And CheckPeriodFrom = False Then
                ' Error
                DisplayMsg("Reporting Period From and To must both be entered or both be blank.")
                ' Focus goes to the To field whichever of the two is missing.
                Try
                    .qtbReportingPeriodTo.Focus()
                Catch ex As Exception

                End Try
                Return False
            End If

            ' When neither period is entered, no range check is made and the function keeps its
            ' True result.
            If CheckPeriodFrom = True And CheckPeriodTo = True Then
                ' Start <= end

                If DateFrom > DateTo Then
                    ' Error
                    DisplayMsg("Reporting Period To must not be earlier than From.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If

            End If
        End With
    End Function

    Private Sub HandleTimeout(ByVal sender As Object)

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

    ''' <summary>
    '''     Susbcription to the ProcessReport Event. 
    '''     We will receive response commands here. To avoid extra threads, 
    '''     process them here. This is the initial request for the job number and then one for the
    '''     screen data.  Keep it simple.  
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) ' used to deliver partial or complete report  
        '  This is triggered once for each record from the socket comm.

        _IsProcessing = True
        ' Any reply ends the first wait in Submit. _IsProcessing then holds the second wait until
        ' one of the branches below clears it.
        _IsSearching = False
        ' ----- Process the data depending on the Command and Options
        Select Case MH.strCmd

                '
                ' ===== Launch Status
                '
            Case "01" '==== Command is 01 Launc Job and Information
                Select Case MH.strOption
                    Case "01" ' Status - Job & Info- Should not see this as no job gets launched.
                        ' The job is placed in the print queue.
                        Select Case MH.strStatus
                            Case "00"
                                ' NOTHING HERE
                            Case "01"
                                ' Entity_ALREADY_EXISTS - Already getting exclusive access to this entity
                                ' NOTHING HERE
                            Case "02", "03" ' Error_Starting_Task/Error Launching Job! & Delay
                                ' Command, option and status are joined into the code, giving
                                ' "010102" for status 02.
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                ' ----- Have message - Don't need more
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                _IsProcessing = False
                        End Select
                End Select

                '
                ' ===== Receive Request
                '
            Case "03" '=== Command is 03 receive output
                Select Case MH.strOption

                    Case "00" ' Status - Info about job, tempfile and # of records written
                        ' Blank first four characters mean there is no temp file. Otherwise the
                        ' first ten characters, trimmed, are the job number.
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then ' No tempfile
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage

                            ' ----- Have message - Don't need more
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                            _IsProcessing = False
                        Else
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        End If
                        ' We can do some stuff here allowing the socket to go back to connect if needed
                        EntryPoint.booServerResponse = True

                    Case "01" '==== Job Script
                        Select Case MH.strStatus

                            ' Partial blocks are not stored; script lines are taken only from the
                            ' completed transfer in status 02.
                            Case "01" ' Transfer_In_Progress  - block by block transfer of the data  (5 columns)
                                ' nothing here...just wait
                                Return

                            Case "02" ' Transfer_Complete
                                Dim iNumLines As Double
                                Dim strOut As String
                                Dim strTemp As String
                                Dim lngJSline As Double
                                Dim lngJSPosition As Double
                                Dim iLineLen As Integer
                                Dim ss As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy = CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)

                                ' MPE server data is cut into 72-character lines, and all other
                                ' data into 128-character lines.
                                If ss.ServerDataType = "MPE" Then
                                    iLineLen = 72
                                Else
                                    iLineLen = 128
                                End If
                                ' A partial last line adds one. For 256 characters at 128 this
                                ' gives two lines, stored at intJobScriptEntries and
                                ' intJobScriptEntries + 1.
                                iNumLines = strInfo.Length \ iLineLen
                                If strInfo.Length Mod iLineLen <> 0 Then iNumLines += 1
                                ' Grows the shared buffer past the lines already stored; Preserve
                                ' keeps the earlier blocks.
                                ReDim Preserve holdJobScript(CInt(iNumLines) + intJobScriptEntries)
                                For lngJSline = 1 To iNumLines
                                    ' ----- Call a function to remove a lot of blanks
                                    strTemp = Mid(strInfo, 1 + (CInt(lngJSline) - 1) * iLineLen, iLineLen)
                                    strOut = getJobScriptLine(strTemp)
                                    lngJSPosition = lngJSline - 1 + intJobScriptEntries
                                    holdJobScript(CInt(lngJSPosition)) = strOut
                                Next lngJSline
                                ' Advances the write position so the next completed block is
                                ' appended after this one.
                                intJobScriptEntries += CInt(iNumLines)

                                ' ----- Clean up
                                Return

                            Case "03" ' Transfer_Failed
                                ' No More data to look for.  We are done.
                                ' ----- Don't need more
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                ' Clearing the flag here is what releases the second wait in
                                ' Submit.
                                _IsProcessing = False

                            Case Else

                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                _IsProcessing = False
                        End Select
                End Select
        End Select

    End Sub
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        ' The comparison is exact and untrimmed. Only a slice that is exactly "PACT" becomes "
        ' !PACT" with no line break. Every other slice is trimmed, prefixed with a space and ends
        ' with a line break.
        If s1 = "PACT" Then
            getJobScriptLine = getJobScriptLine & " " & "!" & s1.Trim()
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim() & Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA660" : RCA660.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub


    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA660" : SaveRCA660()

        End Select
    End Sub

    Private Sub SaveRCA660()
        ' The upper bound of 100 matches dataRCA660. Only indexes 0 to 21 are filled, and their
        ' order must match RetrieveRCA660.
        Dim x(-1 + 101) As String
        ' Always save the report name as the 1st record in the array
        With RCA660
            x(0) = Trim(.qtxtReportName.Text)
            ' Only the first character of the sort and status choices is kept, so neither combo
            ' may have empty Text when saving.
            x(1) = .qcboSortBy.Text.Substring(0, 1)
            x(2) = .qcbDistricts.Text
            x(3) = Trim(.qtbReportingPeriodFrom.Text)
            x(4) = Trim(.qtbReportingPeriodTo.Text)
            x(5) = .qcbStatus.Text.Substring(0, 1)
            x(6) = Trim(.qtbSTRSMembershipCode1.Text)
            x(7) = Trim(.qtbSTRSMembershipCode2.Text)
            x(8) = Trim(.qtbSTRSMembershipCode3.Text)
            x(9) = Trim(.qtbSTRSMembershipCode4.Text)
            x(10) = Trim(.qtbSTRSMembershipCode5.Text)
            x(11) = Trim(.qtbSTRSAccountCode1.Text)
            x(12) = Trim(.qtbSTRSAccountCode2.Text)
            x(13) = Trim(.qtbSTRSAccountCode3.Text)
            x(14) = Trim(.qtbSTRSAccountCode4.Text)
            x(15) = Trim(.qtbSTRSAccountCode5.Text)
            x(16) = Trim(.mskSSN1.Text)
            x(17) = Trim(.mskSSN2.Text)
            x(18) = Trim(.mskSSN3.Text)
            x(19) = Trim(.mskSSN4.Text)
            x(20) = Trim(.mskSSN5.Text)
            x(21) = BooleanToHPYesNo(.qchkEmpNewPage.Checked)


        End With
        SaveData(x)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA660" : RetrieveRCA660()
                ' Send the form to the front
                Me.BringToFront()
        End Select

    End Sub

    Private Sub RetrieveRCA660()
        Dim y() As String

        y = RetrieveData()
        ' Check for nothing and blanks for one or all fields
        If y Is Nothing Then Return
        If y.Length = 0 Then Return
        If y(0) Is Nothing Then Return

        ' Now retrieve all fields
        With RCA660
            .qtxtReportName.Text = Trim(y(0))
            SelectItemByString(.qcboSortBy, Trim(y(1)), True, True, -1)
            SelectItemByString(.qcbDistricts, Trim(y(2)), True, True, -1)
            .qtbReportingPeriodFrom.Text = Trim(y(3))
            .qtbReportingPeriodTo.Text = Trim(y(4))
            SelectItemByString(.qcbStatus, Trim(y(5)), True, True, -1)
            .qtbSTRSMembershipCode1.Text = Trim(y(6))
            .qtbSTRSMembershipCode2.Text = Trim(y(7))
            .qtbSTRSMembershipCode3.Text = Trim(y(8))
            .qtbSTRSMembershipCode4.Text = Trim(y(9))
            .qtbSTRSMembershipCode5.Text = Trim(y(10))
            .qtbSTRSAccountCode1.Text = Trim(y(11))
            .qtbSTRSAccountCode2.Text = Trim(y(12))
            .qtbSTRSAccountCode3.Text = Trim(y(13))
            .qtbSTRSAccountCode4.Text = Trim(y(14))
            .qtbSTRSAccountCode5.Text = Trim(y(15))
            .mskSSN1.Text = Trim(y(16))
            .mskSSN2.Text = Trim(y(17))
            .mskSSN3.Text = Trim(y(18))
            .mskSSN4.Text = Trim(y(19))
            .mskSSN5.Text = Trim(y(20))
            .qchkEmpNewPage.Checked = HPYesNoToBoolean(Trim(y(21)))
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA660" : SaveRCA660()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA660" : RCA660.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            ' Lines already end with their own line breaks, so they are joined with no separator.
            ' Unfilled slots hold Nothing and add no text.
            With EntryPoint.JobScriptForm
                ' Load the richtextbox and show the form
                ' If the job is still running, the record is truncated at this point
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub


    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.NoMode, DATA_FORM_MODE.DM_UNDEFINED)

    End Sub


    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        ' Returns True for Nothing, an empty string, or text made only of spaces.
        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True
    End Function


    ''' <summary>
    ''' Set the user's name to Form's Caption
    ''' </summary>
    ''' <param name="strTitle"></param>
    ''' <remarks>
    ''' name is a ByVal variable using the SetupFormCaption function
    ''' </remarks>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strProductLine As String = "TELTANOR/OASIS"
        Dim strDis As String
        Dim lngLoop As Long
        Dim lngTotLen As Long
        Dim strSpaces As String

        strDis = "Year: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear & " Dist: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)

        ' Centres the district text in a 120-character caption. With a 28-character title, a
        ' 14-character product line and a 40-character district part, (120 - 82) \ 2 = 19 spaces
        ' go on each side. If the parts exceed 120, the count is negative and no spaces are added.
        lngTotLen = 120
        lngTotLen = lngTotLen - (Len(strTitle) + Len(strProductLine) + Len(strDis))
        lngTotLen = lngTotLen \ 2
        strSpaces = ""
        For lngLoop = 1 To lngTotLen
            strSpaces = strSpaces & " "
        Next lngLoop
        '
        Me.Text = strTitle & strSpaces & strDis & strSpaces & strProductLine

    End Sub


    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._RCA660form.ReportSelection
            Case "RCA660"
                ' Keeps the saved preset in the Shared array and stores it under the link node's
                ' MasterFileID, so MyLinkNode must be set on EntryPoint._RCA660form.
                dataRCA660 = x
                SaveUserPreset(EntryPoint._RCA660form.MyLinkNode.MasterFileID, dataRCA660)
        End Select

    End Sub


    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._RCA660form.ReportSelection
            Case "RCA660"
                ' Overwrites the Shared copy with whatever the store returns, including Nothing.
                dataRCA660 = GetUserPreset(EntryPoint._RCA660form.MyLinkNode.MasterFileID)
                Return dataRCA660
        End Select
        ' Any other selection returns Nothing, which RetrieveRCA660 treats as no preset.
        Return Nothing
    End Function


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub


    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click

        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()

    End Sub


    Private Function Description() As String

        If MyLinkNode Is Nothing Then
            ' This default serves the caption, the window menu and the job history text when no
            ' link node was assigned.
            Return _DEFAULTDESC
        Else
            Return Trim(MyLinkNode.Description)
        End If

    End Function

End Class
