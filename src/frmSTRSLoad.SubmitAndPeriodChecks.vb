Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

#Region "local variables for form state"

#End Region

#Region "Submit Job"

    Public Sub SubmitData(ByVal data As Object)
        Dim sDiNo As String = modGlobal.ZeroPad(TELTANORNetBase.TELTANORClass.UserDiNo, 3)
        Try
            Dim FileParms As New LoadSTRSorPERS.SubmitParms("dummy")

            FileParms.RetirementType = LoadSTRSorPERS.eRetirementSystem.STRS
            ' District is left-padded to three digits, so "7" becomes "007".
            FileParms.District = TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(3, "0"c)
            FileParms.Year = modGlobal.getFullYear(CStr(TELTANORNetBase.TELTANORClass.UserYear))
            FileParms.Site = TELTANORNetBase.TELTANORClass.UserSite

            'Are these in the Comat database or any other one? They are used for various file naming 
            'conventions that need to be determined before submitting like STRS_CONT.019.005, PER_TEFA.007.002

            FileParms.StreamFile = "rca110st.!pjsch.!pact"

            ' Any numeric text passes here. qtxtYear_Leave expands short years to four digits when
            ' the box loses focus.
            If IsNumeric(qtxtYear.Text) Then
                FileParms.ReportPeriodYear = qtxtYear.Text
            Else
                DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Return
            End If

            If RTrim(qcboMonth.Text).Length >= 1 AndAlso RTrim(qcboMonthID.Text).Length >= 2 Then
                ' A month and its code must both be chosen. The code sent is the first two
                ' characters of qcboMonthID, e.g. "21" from "21 - July (Supp #1)".
                FileParms.ReportPeriodMonth = CStr(qcboMonthID.Text.Substring(0, 2))
            Else
                DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Return
            End If

            'Add the base data
            GetData(True) 'keepdates = True

            ' This reads whatever TransCtlDataRcvd last stored in _TransCtlRec. A closed period
            ' stops the submit before any parameters from the date fields are set.
            If _TransCtlRec.MtcStatus = "C" Then
                DisplayStatus("Unable to continue because this Reporting Period isn't open")
                MsgBox("Unable to continue because this Reporting Period isn't open")
                Return
            End If

            ' "Z" is sent for a fresh control record (status Nothing, " " or "N"). A single space
            ' is sent for every other status.
            If IsTransCtlNew() Then FileParms.MTCStatus = "Z" Else FileParms.MTCStatus = " "

            Dim dDate As Date
            dDate = dtpEarningsFrom.DateOnScreen
            ' 12/31/1899 is treated as an empty date and sent as six spaces. That keeps the field
            ' the same width as the MMddyy form, which is always six digits.
            If dDate.CompareTo(CDate("12/31/1899")) = 0 Then
                FileParms.EarningsDateFrom = Space(6)
            Else
                FileParms.EarningsDateFrom = dDate.ToString("MMddyy")
            End If

            dDate = dtpEarningsTo.DateOnScreen
            If dDate.CompareTo(CDate("12/31/1899")) = 0 Then
                FileParms.EarningsDateTo = Space(6)
            Else
                FileParms.EarningsDateTo = dDate.ToString("MMddyy")
            End If

            dDate = dtpArrearsFrom.DateOnScreen
            If dDate.CompareTo(CDate("12/31/1899")) = 0 Then
                FileParms.ArrearsDateFrom = Space(6)
            Else
                FileParms.ArrearsDateFrom = dDate.ToString("MMddyy")
            End If

            dDate = dtpArrearsTo.DateOnScreen
            If dDate.CompareTo(CDate("12/31/1899")) = 0 Then
                FileParms.ArrearsDateTo = Space(6)
            Else
                FileParms.ArrearsDateTo = dDate.ToString("MMddyy")
            End If

            'tXX fields
            Dim gctrl As Control, sval As String, i As Integer = -1
            ' i starts at -1 and is raised before use, so the first filled box goes to slot 0.
            ' Empty boxes are skipped, so slots are packed in the order of GroupBox1.Controls, not
            ' by the box number. A failed assignment steps i back so no slot is left unused.
            For Each gctrl In GroupBox1.Controls
                If gctrl.Name.Contains("qtbPayHist") AndAlso gctrl.Text.ToString.Length > 0 Then
                    Try
                        i = i + 1
                        sval = gctrl.Text.ToString
                        ' A leading "PA" in either case is dropped, so "PA12" is sent as "12".
                        If Strings.Left(sval, 2).ToUpper = "PA" Then sval = Mid(sval, 3)
                        FileParms.POST_DATE_AMT_STRING(i) = sval
                    Catch
                        i = i - 1
                    End Try
                End If
            Next

            EntryPoint._LoadSTRSorPERS.FileParms = FileParms
        Catch ex As Exception
        End Try

        DisplayStatus("Submitting Job ...")
        ' DoEvents lets the status text paint before SubmitJob is called.
        Application.DoEvents()
        __LastLinkNodeText = Me.Description
        _LoadSTRSorPERS.SubmitJob(_MySocketProxy)
        SetJobHistoryMenuState(tsmRecentJobs)

        ' File problems are reported before logging problems. The form closes only when both
        ' checks pass, and otherwise stays open so the entries can be corrected and resubmitted.
        If Not _LoadSTRSorPERS.FilesOK Then
            DisplayStatus("No files or one or more files were not found.")
            MsgBox("No files or one or more files were not found." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Please check your file names and try again.", _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                   "Submit Job")
        ElseIf Not _LoadSTRSorPERS.LoggingOK Then
            DisplayStatus("Submit suceeded, but there was an error logging the job")
            MessageBox.Show("Submit suceeded, but there was an error logging the job" & Chr(13) & Chr(10) & _
                            _LoadSTRSorPERS.LoggingErrorInfo, _
                   "Submit Job", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, _
                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                    ContentAlignment.TopLeft, ImageLayout.Center)
        Else
            Me.Close()
        End If
    End Sub

#End Region

#Region "ISaveable"
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)
        ' Detached first so a later update notification does not run this again.
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        ' "03" is the only status treated as a successful update. Any other status just shows the
        ' returned message.
        If UpdateStatus <> "03" Then
            DisplayStatus(msg)
        Else
            _IsDirty = False
            _IsSaved = True
            DisplayStatus("Record was successfully updated.")
            ' close now that an update was successful
            Me.CloseForm(Nothing)
        End If
    End Sub
    Public Sub CloseForm(ByVal caller As Object)
        ' The caller is kept before closing so the close handling can tell who requested it.
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        ' this form does not track changes, so actions 
        ' such as this are meaningless
        _IsDirty = False
    End Sub

    Public Sub DisplayData()
    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property
#End Region

#Region "data source routines (re-written to )"

    Private Sub GetData(Optional ByVal keepdates As Boolean = False)
        ' make sure these globals are in a correct state 
        ' in the event that the department was re-selected
        _keepdates = keepdates

        'Get QWERTY data for display
        ' this form manages data using its own logic 
        ' so bypass the .requeryxxx() methods
        'objects to contain the data nd the table or tables to query
        'assign the source objects to the controls on this form

        'load the transaction control table data
        'process the data request
        Dim searchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With searchParms
            lblStatus.Text = "Determining Reporting Period Status"
            .RetirementSystem = MTransCtl.eRetirementSystem.STRS
            ' Only the first two characters of the month entry and the first four of the year are
            ' used as the search key.
            .Month = Strings.Left(qcboMonthID.Text, 2)
            .Year = Strings.Left(qtxtYear.Text, 4)
        End With
        _MTransCtl.SearchParms = searchParms
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)

        _keepdates = False
    End Sub

    'are we working with a fresh transaction control record?
    Private Function IsTransCtlNew() As Boolean
        ' Falls through to the default False for every other status.
        If _TransCtlRec.MtcStatus Is Nothing Then Return True
        If _TransCtlRec.MtcStatus = " " Then Return True
        If _TransCtlRec.MtcStatus = "N" Then Return True
        'implicitly return false
    End Function

    'get information about the Retirement transaction control status
    'this must always be loaded before other data
    Private Sub TransCtlDataRcvd()
        ' GetData and CheckPeriod share NotifyGetRecordsDone on _MTransCtl. Each handler detaches
        ' itself first so a later query is not routed to it as well.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        'with the returned rowset ...
        Try
            _TransCtlRec = _MTransCtl.Requested_MTransCtl
            lblStatus.Text = "Reporting Period Status:"

            Select Case _TransCtlRec.MtcStatus
                Case "C"
                    lblStatus.Text = "Reporting Period Status: Closed"
                Case "O"
                    lblStatus.Text = "Reporting Period Status: Open"
                Case "R"
                    lblStatus.Text = "Reporting Period Status: Reopened"
                ' In a VB string comparison Nothing equals "", so an empty status is also shown as
                ' New.
                Case "N", " ", Nothing ' fresh record, new reporting period
                    lblStatus.Text = "Reporting Period Status: New"
                Case Else
                    lblStatus.Text = "Reporting Period Status: Unknown"
            End Select

        Catch
        End Try
        SetupFields()

        ' Submit is enabled from _IsOpenPeriod and _IsNewPeriod, which CheckPeriodResponse sets,
        ' not from the record just loaded.
        CheckSubmitEnable()

        ' this form does not track changes, so dirty 
        ' should be false at this point
        _IsDirty = False

        ' FormHolding(False) ends in SetFormMode. In EDIT or UNDEFINED mode that sets the submit
        ' buttons again and replaces what CheckSubmitEnable chose.
        Me.FormHolding(False)
        TELTANORNetBase.TELTANORGlobal.CloseProgress()
    End Sub

    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ' Only controls whose state differs are touched. The loop covers top-level controls
            ' only, so children of GroupBox1 follow their container.
            If ctrl.Enabled = onhold Then
                Try
                    ctrl.Enabled = Not onhold
                Catch
                    'readonly properties will throw an exception here
                End Try
            End If
        Next
        If Not onhold Then SetFormMode()
    End Sub
#End Region

#Region "Form Navigation"

    Private Sub SetFormMode()
        Select Case Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.UNDEFINED
                'maintenance request - disable edit features
                tsbSubmit.Enabled = False
                tsmSubmit.Enabled = False
            Case TELTANOREnumerations.DATA_FORM_MODE.EDIT
                'data entry - all features enabled
                tsbSubmit.Enabled = True
                tsmSubmit.Enabled = True
        End Select
    End Sub

    'guarantee that the year has been expanded to four digits
    Private Sub qtxtYear_Leave(sender As Object, e As EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            ' Only years shorter than four characters are expanded. The period is requeried every
            ' time a numeric year is left.
            If qtxtYear.Text.Trim.Length < 4 Then qtxtYear.Text = modGlobal.getFullYear(qtxtYear.Text)

            GetData()
        End If
    End Sub

    Private Sub qcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
        ' The position in the month list is kept across month changes. For example, July Supp #2
        ' (index 2, "41") becomes "43 - September (Supp #2)" when September is picked. Each
        ' supplement adds 20 to the month code. A list with no selection (-1) falls back to the
        ' first entry.
        Dim iOldIndex As Integer = qcboMonthID.SelectedIndex
        If iOldIndex < 0 Then iOldIndex = 0
        Select Case qcboMonth.SelectedIndex
            Case 0 'July
                With qcboMonthID
                    .Clear()
                    .Items.Add("01 - July")
                    .Items.Add("21 - July (Supp #1)")
                    .Items.Add("41 - July (Supp #2)")
                    .Items.Add("61 - July (Supp #3)")
                    .Items.Add("81 - July (Supp #4)")
                End With
            Case 1 'AUG
                With qcboMonthID
                    .Clear()
                    .Items.Add("02 - August")
                    .Items.Add("22 - August (Supp #1)")
                    .Items.Add("42 - August (Supp #2)")
                    .Items.Add("62 - August (Supp #3)")
                    .Items.Add("82 - August (Supp #4)")
                End With
            Case 2 'SEP
                With qcboMonthID
                    .Clear()
                    .Items.Add("03 - September")
                    .Items.Add("23 - September (Supp #1)")
                    .Items.Add("43 - September (Supp #2)")
                    .Items.Add("63 - September (Supp #3)")
                    .Items.Add("83 - September (Supp #4)")
                End With
            Case 3 'OCT
                With qcboMonthID
                    .Clear()
                    .Items.Add("04 - October")
                    .Items.Add("24 - October (Supp #1)")
                    .Items.Add("44 - October (Supp #2)")
                    .Items.Add("64 - October (Supp #3)")
                    .Items.Add("84 - October (Supp #4)")
                End With
            Case 4 'NOV
                With qcboMonthID
                    .Clear()
                    .Items.Add("05 - November")
                    .Items.Add("25 - November (Supp #1)")
                    .Items.Add("45 - November (Supp #2)")
                    .Items.Add("65 - November (Supp #3)")
                    .Items.Add("85 - November (Supp #4)")
                End With
            Case 5 'DEC
                With qcboMonthID
                    .Clear()
                    .Items.Add("06 - December")
                    .Items.Add("26 - December (Supp #1)")
                    .Items.Add("46 - December (Supp #2)")
                    .Items.Add("66 - December (Supp #3)")
                    .Items.Add("86 - December (Supp #4)")
                End With
            Case 6 'JAN
                With qcboMonthID
                    .Clear()
                    .Items.Add("07 - January")
                    .Items.Add("27 - January (Supp #1)")
                    .Items.Add("47 - January (Supp #2)")
                    .Items.Add("67 - January (Supp #3)")
                    .Items.Add("87 - January (Supp #4)")
                End With
            Case 7 'FEB
                With qcboMonthID
                    .Clear()
                    .Items.Add("08 - February")
                    .Items.Add("28 - February (Supp #1)")
                    .Items.Add("48 - February (Supp #2)")
                    .Items.Add("68 - February (Supp #3)")
                    .Items.Add("88 - February (Supp #4)")
                End With
            Case 8 'MAR
                With qcboMonthID
                    .Clear()
                    .Items.Add("09 - March")
                    .Items.Add("29 - March (Supp #1)")
                    .Items.Add("49 - March (Supp #2)")
                    .Items.Add("69 - March (Supp #3)")
                    .Items.Add("89 - March (Supp #4)")
                End With
            Case 9 'APR
                With qcboMonthID
                    .Clear()
                    .Items.Add("10 - April")
                    .Items.Add("30 - April (Supp #1)")
                    .Items.Add("50 - April (Supp #2)")
                    .Items.Add("70 - April (Supp #3)")
                    .Items.Add("90 - April (Supp #4)")
                End With
            Case 10 'MAY
                With qcboMonthID
                    .Clear()
                    .Items.Add("11 - May")
                    .Items.Add("31 - May (Supp #1)")
                    .Items.Add("51 - May (Supp #2)")
                    .Items.Add("71 - May (Supp #3)")
                    .Items.Add("91 - May (Supp #4)")
                End With
            Case 11 'JUN
                With qcboMonthID
                    .Clear()
                    .Items.Add("12 - June")
                    .Items.Add("32 - June (Supp #1)")
                    .Items.Add("52 - June (Supp #2)")
                    .Items.Add("72 - June (Supp #3)")
                    .Items.Add("92 - June (Supp #4)")
                End With
            Case 12 'SUPP
                With qcboMonthID
                    .Clear()
                    .Items.Add("13 - Supplemental")
                    .Items.Add("14 - Supplemental #1")
                    .Items.Add("15 - Supplemental #2")
                    .Items.Add("16 - Supplemental #3")
                    .Items.Add("17 - Supplemental #4")
                End With
            ' An unknown month position clears the list and returns before the follow-up handler
            ' runs.
            Case Else
                With qcboMonthID
                    .Clear()
                End With
                Exit Sub
        End Select
        qcboMonthID.SelectedIndex = iOldIndex
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        ' is called directly to pass the new month code on.
        qcboMonthID_SelectionChangeCommitted(Nothing, New EventArgs)
    End Sub

#End Region


#Region "PayHist object methods"

    Private Sub PayHist_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtbPayHist03.KeyPress, qtbPayHist02.KeyPress, qtbPayHist01.KeyPress, qtbPayHist25.KeyPress, qtbPayHist24.KeyPress, qtbPayHist23.KeyPress, qtbPayHist22.KeyPress, qtbPayHist21.KeyPress, qtbPayHist20.KeyPress, qtbPayHist19.KeyPress, qtbPayHist18.KeyPress, qtbPayHist17.KeyPress, qtbPayHist16.KeyPress, qtbPayHist15.KeyPress, qtbPayHist14.KeyPress, qtbPayHist13.KeyPress, qtbPayHist12.KeyPress, qtbPayHist11.KeyPress, qtbPayHist10.KeyPress, qtbPayHist09.KeyPress, qtbPayHist08.KeyPress, qtbPayHist07.KeyPress, qtbPayHist06.KeyPress, qtbPayHist05.KeyPress, qtbPayHist04.KeyPress
        ' Lower-case letters are shifted up by 32 to their upper-case form, so pay history codes
        ' are always entered in capitals.
        If CStr(e.KeyChar) >= "a" And CStr(e.KeyChar) <= "z" Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        ElseIf (CStr(e.KeyChar) < "A" Or CStr(e.KeyChar) > "Z") And (CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9") And Asc(e.KeyChar) <> 8 Then
            ' Anything but A-Z, 0-9 or backspace... just ignore the keypress as if it had never happened...
            ' see http://support.microsoft.com/kb/555354
            e.Handled = True
        End If
    End Sub

    Private Sub PayHist_GotFocus(sender As Object, e As EventArgs) Handles qtbPayHist03.GotFocus, qtbPayHist02.GotFocus, qtbPayHist01.GotFocus, qtbPayHist25.GotFocus, qtbPayHist24.GotFocus, qtbPayHist23.GotFocus, qtbPayHist22.GotFocus, qtbPayHist21.GotFocus, qtbPayHist20.GotFocus, qtbPayHist19.GotFocus, qtbPayHist18.GotFocus, qtbPayHist17.GotFocus, qtbPayHist16.GotFocus, qtbPayHist15.GotFocus, qtbPayHist14.GotFocus, qtbPayHist13.GotFocus, qtbPayHist12.GotFocus, qtbPayHist11.GotFocus, qtbPayHist10.GotFocus, qtbPayHist09.GotFocus, qtbPayHist08.GotFocus, qtbPayHist07.GotFocus, qtbPayHist06.GotFocus, qtbPayHist05.GotFocus, qtbPayHist04.GotFocus
        Try
            Dim qCtl As TELTANORTextBox
            qCtl = sender
            ' Focus selects from the start of the box so typing replaces the existing code.
            qCtl.SelectionStart = 0
            qCtl.SelectionLength = qtbPayHist13.ToString.Length
        Catch ex As Exception
        End Try
        'the rest of the time the control needs to behave normally
    End Sub

#End Region

#Region "general routines"

    Private Sub CheckSubmitEnable()
        ' Both submit controls are disabled first and re-enabled only for an open or new period.
        tsbSubmit.Enabled = False
        tsmSubmit.Enabled = False
        If _IsOpenPeriod Or _IsNewPeriod Then
            tsbSubmit.Enabled = True
            tsmSubmit.Enabled = True
        End If
    End Sub


    ' A new Reporting Period month cannot be entered unless the previous
    ' Reporting Period month has been closed for the selected District, 
    ' site, Reporting year, and file. 
    ' If the previous Reporting Period has not been closed, the system will 
    ' display an error message and reject the entry.
    Private Sub SetPrevPeriod()
        ' Maps the previous calendar month to a period number that starts at July = 1, matching
        ' the codes in qcboMonthID. Run in April: March is 3, and 3 + 6 = 9 with the year
        ' unchanged. Run in September: August is 8, and 8 - 6 = 2 with the year raised by one.
        Dim tePerMonth As Integer = Now.Month - 1
        Dim tePerYear As Integer = Now.Year

        Select Case tePerMonth
            Case 0
                tePerMonth = 6 'December, year unchanged
            Case 1, 2, 3, 4, 5, 6 'January - June
                tePerMonth = tePerMonth + 6 'Force to July - December of prior year
            Case 7, 8, 9, 10, 11, 12 'July - December
                tePerMonth = tePerMonth - 6 'Force to January - June of current year
                tePerYear = tePerYear + 1   'Bump year up
        End Select

        _PrevMonth = tePerMonth
        _PrevYear = tePerYear
    End Sub

    ''' <summary>
    ''' Checks up to three periods, newest first, and stops at the first one found open or new. Each
    ''' check waits on _DoingPerCheck, which only CheckPeriodResponse clears. The third check is not
    ''' waited for, so its flags land whenever CheckPeriodResponse runs.
    ''' </summary>
    Private Sub CheckPeriods()
        Dim tePeriodMonth As Integer = _PrevMonth
        Dim tePeriodYear As Integer = _PrevYear
        Dim tePriorPeriod As Integer()
        _PeriodChecks = 0

        CheckPeriod(tePeriodMonth, tePeriodYear)

        'wait for the check to complete
        While _DoingPerCheck
            Application.DoEvents()
        End While

        If _IsOpenPeriod Or _IsNewPeriod Then
            'Got a positive response on either the previous or
            'current period, no need to check prior ones
            Exit Sub
        End If

        'Got a negative response on the current period, check the prior two, get one...
        tePriorPeriod = GetPriorPeriod(tePeriodMonth, tePeriodYear)
        tePeriodMonth = tePriorPeriod(0)
        tePeriodYear = tePriorPeriod(1)

        CheckPeriod(tePeriodMonth, tePeriodYear)

        'wait for the check to complete
        While _DoingPerCheck
            Application.DoEvents()
        End While

        If _IsOpenPeriod Or _IsNewPeriod Then
            'Got a positive response on either the previous two
            'or current periods, no need to check prior one
            Exit Sub
        End If

        'Got a negative response on the prior one, get one more...
        tePriorPeriod = GetPriorPeriod(tePeriodMonth, tePeriodYear)
        tePeriodMonth = tePriorPeriod(0)
        tePeriodYear = tePriorPeriod(1)

        CheckPeriod(tePeriodMonth, tePeriodYear)
    End Sub

    ''' <summary>
    ''' Returns {month, year} for the period before the given one. Month 1 wraps to 12 of the year
    ''' before, so (1, Y) gives (12, Y - 1).
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()
        Dim PriorPeriod(1) As Integer

        If PerMonth <> 1 Then
            PerMonth = PerMonth - 1
        Else
            PerMonth = 12
            PerYear = PerYear - 1
        End If

        PriorPeriod(0) = PerMonth
        PriorPeriod(1) = PerYear

        Return PriorPeriod
    End Function

    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)
        ' The busy flag is set before GetRecords so the wait loop in CheckPeriods still waits if
        ' the response arrives before GetRecords returns.
        _DoingPerCheck = True
        _CheckMonth = PerMonth
        _CheckYear = PerYear

        Dim searchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With searchParms
            .RetirementSystem = MTransCtl.eRetirementSystem.STRS
            ' The month is zero-padded to two characters, so 3 becomes "03", the same width as the
            ' codes taken from qcboMonthID.
            .Month = modGlobal.ZeroPad(CStr(PerMonth), 2)
            .Year = CStr(PerYear)
        End With
        _MTransCtl.SearchParms = searchParms

        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        _MTransCtl.GetRecords(_MySocketProxy)
    End Sub

    Private Sub CheckPeriodResponse()
        ' Detached first so the next CheckPeriod in the chain is answered by only one handler.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        'by the failure to find or cause an exception on attempting to load
        'the transaction control record, the fact that it should be 
        'created is implicitly flagged.
        'for any other case, then set _IsExisting = true
        'if the record's retirement status is "O" then set _IsOpen = true
        'if the record's retirement status is anything else then set _IsOpen = false
        'note - we should only be getting a row if one exists, which is
        'why the knowledge that no row returned implies a new record
        Try
            Dim qTransCtlRec As M_TRANS_CTL
            qTransCtlRec = _MTransCtl.Requested_MTransCtl
            Select Case qTransCtlRec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    ' An open or reopened record replaces the start period with the record's own
                    ' period, with its year expanded by getFullYear. A new period keeps the period
                    ' just checked.
                    _PrevYear = modGlobal.getFullYear(qTransCtlRec.MtcRepYear)
                    _PrevMonth = qTransCtlRec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = modGlobal.getFullYear(qTransCtlRec.MtcRepYear)
                    _PrevMonth = qTransCtlRec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "N", " ", Nothing ' fresh record, new reporting period
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select

        Catch ex As Exception
            ' Any failure to read the record counts as a new period, using the period that was
            ' being checked.
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _IsNewPeriod = True
            _PrevMonth = _CheckMonth
            _PrevYear = _CheckYear
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try

        ' _DoingPerCheck is cleared last so the wait loop never resumes before the period flags
        ' and message are set.
        _PeriodChecks += 1
        _DoingPerCheck = False
    End Sub

#End Region

End Class
