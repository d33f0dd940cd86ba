' Looks up PERS reporting-period status records through _MTransCtl, updates the status label,
' period fields and submit buttons from them, and fills the 25 pay-history boxes. Each lookup sets
' SearchParms, subscribes a one-shot handler to NotifyGetRecordsDone, and calls GetRecords; the
' handler removes itself when the records arrive. GetData serves the month and year the user picks
' and ends in TransCtlDataRcvd, which re-enables the form. CheckPeriods walks back from
' _PrevMonth/_PrevYear, waiting on _DoingPerCheck between requests. It leaves its result in
' _IsOpenPeriod, _IsNewPeriod and _PrevMonth/_PrevYear, which SetupFields and CheckSubmitEnable
' later read.
Imports TELTANORSystem.TELTANORNetBase, TELTANORSystem.ConstantsAndStructures, TELTANORSystem.Databases, TELTANORSystem.Databases.RETSYS, TELTANORSystem.GUI.Controls

Partial Friend Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Forwards the string only when the manager exists and its usersec panel exists and is
    ''' visible; in every other case the text is silently dropped.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal us As String)
        If IsNothing(_SSManager) Then Exit Sub
        If _SSManager.UsersecPanel Is Nothing Then Exit Sub
        If Not _SSManager.UsersecPanel.Visible Then Exit Sub
        _SSManager.setUsersecString(us)
    End Sub

    ''' <summary>
    ''' Relays status messages raised by the transaction-control object to the form's own status
    ''' display.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        Me.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' TransCtlDataRcvd resets the backing flag to False after each load.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#Region "Data Retrieval"
    Private Sub GetData()

        ' The parameters are read from SearchParms, changed, and then assigned back on a later
        ' line, so the search uses them whether the property returns a copy or not.
        Dim localParms As MTransCtl.MTransCtlSearchParms = Me._MTransCtl.SearchParms
        Me.lblStatus.Text = "Determining Reporting Period Status"

        'Variables for static values that we need: Month, Reporting Period, retirement system type, etc.
        localParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        ' Only the first two characters of the month text and the first four of the year text are
        ' used; for example, month text beginning "03" gives "03".
        localParms.Month = Microsoft.VisualBasic.Left(qcboMonth.Text, 2)
        localParms.Year = Microsoft.VisualBasic.Left(qtxtYear.Text, 4)
        Me._MTransCtl.SearchParms = localParms

        'Fetch transaction control file
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        ' The handler is attached before the request so that the completion event cannot be
        ' missed; TransCtlDataRcvd detaches it again, pairing each request with one completion.
        Me._MTransCtl.GetRecords(EntryPoint._MySocketProxy)

    End Sub

    ''' <summary>
    ''' Treats a missing status, a single space or "N" as a new record, the same three cases
    ''' TransCtlDataRcvd labels New.
    ''' </summary>
    Private Function IsTransCtlNew() As Boolean
        Dim NewRec As Boolean = False
        If _TransCtlRec.MtcStatus Is Nothing = True Then
            NewRec = True
        ElseIf CStr(_TransCtlRec.MtcStatus) = " " Then
            NewRec = True
        ElseIf CStr(_TransCtlRec.MtcStatus) = "N" Then
            NewRec = True
        End If
        Return NewRec
    End Function

    ''' <summary>
    ''' Completion handler for GetData. It stores the returned record, shows its status, refreshes
    ''' the period fields and submit state, clears the dirty flag and re-enables the form.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        'Fill the status box with information from the transaction control file
        Try
            ' The record is kept in _TransCtlRec for later use. If reading it throws, the empty
            ' Catch leaves the label at its earlier text, and the steps after the Try still run.
            _TransCtlRec = Me._MTransCtl.Requested_MTransCtl
            lblStatus.Text = "Reporting Period Status:"
            ' "C", "O" and "R" map to Closed, Open and Reopened. A missing status, "N" and a
            ' single space all show New, and any other code shows Unknown.
            Select Case _TransCtlRec.MtcStatus
                Case "C"
                    lblStatus.Text = "Reporting Period Status: Closed"
                Case "O"
                    lblStatus.Text = "Reporting Period Status: Open"
                Case "R"
                    lblStatus.Text = "Reporting Period Status: Reopened"
                Case Is = "N"
                    lblStatus.Text = "Reporting Period Status: New"
                Case " "
                    lblStatus.Text = "Reporting Period Status: New"
                Case Nothing
                    lblStatus.Text = "Reporting Period Status: New"
                Case Else
                    lblStatus.Text = "Reporting Period Status: Unknown"
            End Select
        Catch ex As Exception
        End Try

        ' CheckSubmitEnable reads the flags set by CheckPeriodResponse, not this record's status.
        ' The submit buttons therefore reflect the last period check, not the month just selected.
        Me.SetupFields()
        Me.CheckSubmitEnable()
        _IsDirty = False

        ' Re-enabling the form also calls SetFormMode, which can override the submit state set
        ' just above when the form is in read-only or update mode.
        Me.FormHolding(False)
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
    End Sub

    ''' <summary>
    ''' Flips only the top-level controls whose Enabled state equals onhold, so each call moves
    ''' every control to Not onhold. Controls that cannot change are skipped by the empty Catch.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        For Each c As Control In Me.Controls
            If c.Enabled = onhold Then
                Try
                    c.Enabled = Not (onhold)
                Catch ex As Exception
                End Try
            End If
        Next
        ' Mode rules are reapplied only when releasing the hold, so the submit buttons end up
        ' matching Mode.
        If Not onhold Then
            Me.SetFormMode()
        End If
    End Sub
#End Region

#Region "Form Mode"
    ''' <summary>
    ''' Read-only mode disables both submit items, and update-existing mode enables them. Any other
    ''' mode leaves them as they were.
    ''' </summary>
    Private Sub SetFormMode()
        Select Case Me.Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.[READ_ONLY]
                Me.tsbSubmit.Enabled = False
                Me.tsmSubmit.Enabled = False
            Case TELTANOREnumerations.DATA_FORM_MODE.UPDATE_EXISTING
                Me.tsbSubmit.Enabled = True
                Me.tsmSubmit.Enabled = True
        End Select
    End Sub
#End Region


#Region "Control Events"
    ''' <summary>
    ''' A lookup runs only for numeric year text. Years shorter than four characters are first
    ''' passed through getFullYear, and non-numeric text triggers no lookup at all.
    ''' </summary>
    Private Sub qtxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            If Me.qtxtYear.Text.Trim.Length < 4 Then
                Me.qtxtYear.Text = getFullYear(Me.qtxtYear.Text)
            End If
            GetData()
        End If
    End Sub

    ''' <summary>
    ''' A lookup runs only when the year box is not blank; its text is not checked for being numeric
    ''' here.
    ''' </summary>
    Private Sub qcboMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectionChangeCommitted
        If Trim(qtxtYear.Text) <> "" Then
            GetData()
        End If
    End Sub

    Private Sub PayHist_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles qtbPayHist01.KeyPress,
                qtbPayHist02.KeyPress,
                qtbPayHist03.KeyPress,
                qtbPayHist04.KeyPress,
                qtbPayHist05.KeyPress,
                qtbPayHist06.KeyPress,
                qtbPayHist07.KeyPress,
                qtbPayHist08.KeyPress,
                qtbPayHist09.KeyPress,
                qtbPayHist10.KeyPress,
                qtbPayHist11.KeyPress,
                qtbPayHist12.KeyPress,
                qtbPayHist13.KeyPress,
                qtbPayHist14.KeyPress,
                qtbPayHist15.KeyPress,
                qtbPayHist16.KeyPress,
                qtbPayHist17.KeyPress,
                qtbPayHist18.KeyPress,
                qtbPayHist19.KeyPress,
                qtbPayHist20.KeyPress,
                qtbPayHist21.KeyPress,
                qtbPayHist22.KeyPress,
                qtbPayHist23.KeyPress,
                qtbPayHist24.KeyPress,
                qtbPayHist25.KeyPress
        ' Lowercase letters are shifted by 32 to uppercase; for example, "b" (98) becomes "B"
        ' (66). Any other key that is not A-Z, 0-9 or backspace (8) is discarded by setting
        ' Handled.
        If e.KeyChar >= "a" And e.KeyChar <= "z" Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        ElseIf (e.KeyChar < "A" Or e.KeyChar > "Z") And _
            (e.KeyChar < "0" Or e.KeyChar > "9") And _
            Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    Private Sub PayHist_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles qtbPayHist01.GotFocus,
                qtbPayHist02.GotFocus,
                qtbPayHist03.GotFocus,
                qtbPayHist04.GotFocus,
                qtbPayHist05.GotFocus,
                qtbPayHist06.GotFocus,
                qtbPayHist07.GotFocus,
                qtbPayHist08.GotFocus,
                qtbPayHist09.GotFocus,
                qtbPayHist10.GotFocus,
                qtbPayHist11.GotFocus,
                qtbPayHist12.GotFocus,
                qtbPayHist13.GotFocus,
                qtbPayHist14.GotFocus,
                qtbPayHist15.GotFocus,
                qtbPayHist16.GotFocus,
                qtbPayHist17.GotFocus,
                qtbPayHist18.GotFocus,
                qtbPayHist19.GotFocus,
                qtbPayHist20.GotFocus,
                qtbPayHist21.GotFocus,
                qtbPayHist22.GotFocus,
                qtbPayHist23.GotFocus,
                qtbPayHist24.GotFocus,
                qtbPayHist25.GotFocus
        ' Places the selection at the start of the box when it gains focus. A sender that is not a
        ' TELTANORTextBox makes the cast throw, which the empty Catch absorbs.
        Try
            Dim qtb As TELTANORTextBox = CType(sender, TELTANORTextBox)
            qtb.SelectionStart = 0
            qtb.SelectionLength = qtbPayHist13.ToString.Length
        Catch ex As System.Exception
        End Try
    End Sub
#End Region

#Region "Menu Events"
#End Region

#Region "Security"
    ''' <summary>
    ''' Both submit items start disabled and are enabled only when the last period check found an
    ''' open or new period.
    ''' </summary>
    Private Sub CheckSubmitEnable()
        tsbSubmit.Enabled = False
        tsmSubmit.Enabled = False
        If _IsOpenPeriod Or _IsNewPeriod Then
            tsbSubmit.Enabled = True
            tsmSubmit.Enabled = True
        End If
    End Sub
#End Region

#Region "Period Status Checking"
    ''' <summary>
    ''' Sets the starting point for CheckPeriods to the month before the current one. Month 7 of
    ''' year N gives 6 of N, and month 1 of N gives 12 of N-1.
    ''' </summary>
    Private Sub SetPrevPeriod()
        Dim PerMonth As Integer = Now.Month
        Dim PerYear As Integer = Now.Year

        If Now.Month <> 1 Then ' Periods not january, previous period is just month - 1
            PerMonth = Now.Month - 1
        Else ' Period is january, must roll back the year a notch
            PerMonth = 12
            PerYear = PerYear - 1
        End If

        _PrevMonth = PerMonth
        _PrevYear = PerYear
    End Sub

    ''' <summary>
    ''' Checks up to three periods in turn: the starting one, then one and two months earlier. It
    ''' stops as soon as one is open or new; for example, a start at month 5 checks 5, then 4 if 5
    ''' is closed, then 3.
    ''' </summary>
    Private Sub CheckPeriods()
        Dim PerMonth, PerYear As Integer
        Dim DateArray() As Integer
        'We will check the software status in cycles
        'Cycle 1: Check the prior month
        PerMonth = _PrevMonth
        PerYear = _PrevYear
        ' The counter restarts here and is incremented once for each response received.
        _PeriodChecks = 0

        CheckPeriod(PerMonth, PerYear)
        'If a new period (with nothing in the t_ files) Is determined, Then default to it becomes the current period.
        'If an open period Is detected at a prior month, the program must prevent the addition of new work, Or even changes to the prior data.

        'Wait for period completion.
        While _DoingPerCheck = True
            ' The loop pumps window messages until CheckPeriodResponse clears _DoingPerCheck, so
            ' other form events can run while waiting.
            System.Windows.Forms.Application.DoEvents()
        End While
        If _IsOpenPeriod = True Or _IsNewPeriod = True Then Exit Sub

        'If a new period Is found To be the current one, do nothing because the status has been set correctly.
        'Cycle 2: Check the month before that
        DateArray = GetPriorPeriod(PerMonth, PerYear)
        PerMonth = DateArray(0)
        PerYear = DateArray(1)
        CheckPeriod(PerMonth, PerYear)
        'Wait for completion.
        While _DoingPerCheck = True
            System.Windows.Forms.Application.DoEvents()
        End While
        If _IsOpenPeriod = True Or _IsNewPeriod = True Then Exit Sub

        'Cycle 3: Check the month before that
        DateArray = GetPriorPeriod(PerMonth, PerYear)
        PerMonth = DateArray(0)
        PerYear = DateArray(1)
        ' After the third request no wait follows; the method returns while _DoingPerCheck is
        ' still True, and the response updates the flags later.
        CheckPeriod(PerMonth, PerYear)
    End Sub

    ''' <summary>
    ''' Returns a two-element array {month, year} one month earlier; (6, N) gives (5, N) and (1, N)
    ''' gives (12, N-1). The month is not range-checked, so 0 gives -1.
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()
        Dim rArray(1) As Integer
        If PerMonth <> 1 Then 'Periods not january, previous period is just month - 1
            PerMonth = PerMonth - 1
        Else 'Period is january, must roll back the year a notch
            PerMonth = 12
            PerYear = PerYear - 1
        End If
        rArray(0) = PerMonth
        rArray(1) = PerYear
        Return rArray
    End Function

    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)
        ' The busy flag is set before the request so the wait loop in CheckPeriods blocks until
        ' the response clears it.
        _DoingPerCheck = True
        ' The checked month and year are kept so the response handler can adopt them when the
        ' period turns out to be new.
        _CheckMonth = PerMonth
        _CheckYear = PerYear

        'Variables for static values that we need: Month, Reporting Period, retirement system type, etc.
        Dim localParms As MTransCtl.MTransCtlSearchParms = Me._MTransCtl.SearchParms
        localParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        ' Unlike GetData, the month is formatted with ZeroPad to two places, and the year is
        ' passed as the integer.
        localParms.Month = ZeroPad(PerMonth, 2)
        localParms.Year = PerYear
        Me._MTransCtl.SearchParms = localParms
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        Me._MTransCtl.GetRecords(EntryPoint._MySocketProxy)
    End Sub

    ''' <summary>
    ''' For "O" and "R" the record's own reporting month and year are adopted, with the year passed
    ''' through getFullYear. For the three new-period cases the checked month and year are adopted
    ''' instead. Closed or unknown codes leave _PrevMonth/_PrevYear unchanged, so the walk in
    ''' CheckPeriods continues from its own locals.
    ''' </summary>
    Private Sub CheckPeriodResponse()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        Dim tmpTransCtlRec As M_TRANS_CTL
        Try
            tmpTransCtlRec = Me._MTransCtl.Requested_MTransCtl

            Select Case tmpTransCtlRec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = getFullYear(tmpTransCtlRec.MtcRepYear)
                    _PrevMonth = tmpTransCtlRec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = getFullYear(tmpTransCtlRec.MtcRepYear)
                    _PrevMonth = tmpTransCtlRec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "N"
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case " "
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Nothing
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsNewPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select
        Catch ex As Exception
            ' Any failure reading the record is treated as a new period for the checked month.
            ' This sets _IsNewPeriod and so allows submit.
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _IsNewPeriod = True
            _PrevMonth = _CheckMonth
            _PrevYear = _CheckYear
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try
        _PeriodChecks += 1
        ' The busy flag is cleared last, after every flag is set, so the wait loop sees the final
        ' values.
        _DoingPerCheck = False
    End Sub
#End Region

#Region "Setup Controls"
    ''' <summary>
    ''' Uses the month and year boxes when both are filled, reading the month from the first two
    ''' characters; otherwise it uses _PrevMonth/_PrevYear. Non-numeric text makes CInt throw.
    ''' </summary>
    Private Sub SetupFields()
        Dim datArr(1) As Integer
        Dim rptMonth As Integer
        Dim rptYear As Integer

        If Trim(qtxtYear.Text) <> "" And Trim(qcboMonth.Text) <> "" Then
            rptMonth = CInt(qcboMonth.Text.Substring(0, 2))
            rptYear = CInt(qtxtYear.Text)
        Else
            rptMonth = _PrevMonth
            rptYear = _PrevYear
        End If

        qtEarnMonth.Text = ZeroPad(rptMonth, 2)
        qtEarnYear.Text = rptYear

        ' Arrears are one month before earnings; earnings 01/2020 give arrears 12/2019.
        datArr = GetPriorPeriod(rptMonth, rptYear)
        rptMonth = datArr(0)
        rptYear = datArr(1)

        qtArrMonth.Text = ZeroPad(rptMonth, 2)
        qtArrYear.Text = rptYear

    End Sub

#End Region


    ''' <summary>
    ''' Cancelling the search leaves the pay-history boxes unchanged.
    ''' </summary>
    Private Sub _frmSearchPERSLoadHistory__Cancelled() Handles _frmSearchPERSLoadHistory._Cancelled

    End Sub

    Private Sub _frmSearchPERSLoadHistory__ResultsReturned(ByVal LoadHistoryRecords As String()) Handles _frmSearchPERSLoadHistory._ResultsReturned
        PopulateBoxes(LoadHistoryRecords)
    End Sub

    ''' <summary>
    ''' Clears all boxes first so a shorter result list leaves no stale text. Element i goes to box
    ''' i+1, elements beyond the 25th are ignored, and Nothing leaves every box blank. Text set here
    ''' bypasses the KeyPress filter, so it is not forced to uppercase.
    ''' </summary>
    Private Sub PopulateBoxes(ByVal LoadHistoryRecords As String())
        ClearBoxes()
        If LoadHistoryRecords Is Nothing Then Exit Sub

        If LoadHistoryRecords.Length >= 1 Then
            qtbPayHist01.Text = LoadHistoryRecords(0)
        End If
        If LoadHistoryRecords.Length >= 2 Then
            qtbPayHist02.Text = LoadHistoryRecords(1)
        End If
        If LoadHistoryRecords.Length >= 3 Then
            qtbPayHist03.Text = LoadHistoryRecords(2)
        End If
        If LoadHistoryRecords.Length >= 4 Then
            qtbPayHist04.Text = LoadHistoryRecords(3)
        End If
        If LoadHistoryRecords.Length >= 5 Then
            qtbPayHist05.Text = LoadHistoryRecords(4)
        End If
        If LoadHistoryRecords.Length >= 6 Then
            qtbPayHist06.Text = LoadHistoryRecords(5)
        End If
        If LoadHistoryRecords.Length >= 7 Then
            qtbPayHist07.Text = LoadHistoryRecords(6)
        End If
        If LoadHistoryRecords.Length >= 8 Then
            qtbPayHist08.Text = LoadHistoryRecords(7)
        End If
        If LoadHistoryRecords.Length >= 9 Then
            qtbPayHist09.Text = LoadHistoryRecords(8)
        End If
        If LoadHistoryRecords.Length >= 10 Then
            qtbPayHist10.Text = LoadHistoryRecords(9)
        End If
        If LoadHistoryRecords.Length >= 11 Then
            qtbPayHist11.Text = LoadHistoryRecords(10)
        End If
        If LoadHistoryRecords.Length >= 12 Then
            qtbPayHist12.Text = LoadHistoryRecords(11)
        End If
        If LoadHistoryRecords.Length >= 13 Then
            qtbPayHist13.Text = LoadHistoryRecords(12)
        End If
        If LoadHistoryRecords.Length >= 14 Then
            qtbPayHist14.Text = LoadHistoryRecords(13)
        End If
        If LoadHistoryRecords.Length >= 15 Then
            qtbPayHist15.Text = LoadHistoryRecords(14)
        End If
        If LoadHistoryRecords.Length >= 16 Then
            qtbPayHist16.Text = LoadHistoryRecords(15)
        End If
        If LoadHistoryRecords.Length >= 17 Then
            qtbPayHist17.Text = LoadHistoryRecords(16)
        End If
        If LoadHistoryRecords.Length >= 18 Then
            qtbPayHist18.Text = LoadHistoryRecords(17)
        End If
        If LoadHistoryRecords.Length >= 19 Then
            qtbPayHist19.Text = LoadHistoryRecords(18)
        End If
        If LoadHistoryRecords.Length >= 20 Then
            qtbPayHist20.Text = LoadHistoryRecords(19)
        End If
        If LoadHistoryRecords.Length >= 21 Then
            qtbPayHist21.Text = LoadHistoryRecords(20)
        End If
        If LoadHistoryRecords.Length >= 22 Then
            qtbPayHist22.Text = LoadHistoryRecords(21)
        End If
        If LoadHistoryRecords.Length >= 23 Then
            qtbPayHist23.Text = LoadHistoryRecords(22)
        End If
        If LoadHistoryRecords.Length >= 24 Then
            qtbPayHist24.Text = LoadHistoryRecords(23)
        End If
        If LoadHistoryRecords.Length >= 25 Then
            qtbPayHist25.Text = LoadHistoryRecords(24)
        End If
    End Sub

    ''' <summary>
    ''' Blanks all 25 pay-history boxes; PopulateBoxes relies on this before filling them.
    ''' </summary>
    Private Sub ClearBoxes()
        qtbPayHist01.Text = ""
        qtbPayHist02.Text = ""
        qtbPayHist03.Text = ""
        qtbPayHist04.Text = ""
        qtbPayHist05.Text = ""
        qtbPayHist06.Text = ""
        qtbPayHist07.Text = ""
        qtbPayHist08.Text = ""
        qtbPayHist09.Text = ""
        qtbPayHist10.Text = ""
        qtbPayHist11.Text = ""
        qtbPayHist12.Text = ""
        qtbPayHist13.Text = ""
        qtbPayHist14.Text = ""
        qtbPayHist15.Text = ""
        qtbPayHist16.Text = ""
        qtbPayHist17.Text = ""
        qtbPayHist18.Text = ""
        qtbPayHist19.Text = ""
        qtbPayHist20.Text = ""
        qtbPayHist21.Text = ""
        qtbPayHist22.Text = ""
        qtbPayHist23.Text = ""
        qtbPayHist24.Text = ""
        qtbPayHist25.Text = ""
    End Sub

#Region "FileMenu"

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        ' Shows the shared job-script form; any error while showing it is swallowed.
        Try
            With EntryPoint.JobScriptForm
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' The recent-jobs item's state is recomputed each time the File menu opens.
        EntryPoint.SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is refreshed before the form is shown, so it lists current jobs.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

#End Region

End Class
