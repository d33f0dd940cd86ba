' Works out the earnings and arrears date ranges from the chosen month and year, fills the 25
' pay-history boxes, and routes status, mode and user messages to the form's status strip.
' SetupFields reads qcboMonth and qtxtYear and writes the four date pickers, using
' GetLastDayInMonth for each range's end. Records returned by the history search pass through
' PopulateBoxes, which always clears the boxes first. SetUpStatusStrips must run before the
' Display methods show anything, since each of them does nothing while _SSManager is Nothing.
Imports QSSSystem.QSSDatabaseBase
Imports QSSSystem.Databases
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.CodedExceptions
Imports QSSSystem.CommonDialogs
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Shared_Functions
Imports QSSSystem.GUI.Controls
Imports QSSSystem.GUI.Shared_Constants
Imports QSSSystem.GUI.Forms.MDI
Imports QSSSystem.GUI.Forms
Imports QSSSystem.Shared_Functions
Imports QSSSystem.Shared_Constants
Imports TELNEZA.QSSNETEMPLib
Imports QSSSystem.QSSDatabaseException
Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Leaves the date pickers alone when _keepdates is set. Otherwise the year comes from qtxtYear
    ''' and falls back to _PrevYear when the text is not numeric or getFullYear throws. The earnings
    ''' range is the selected month. The arrears range is the month before it, or the same June for
    ''' "EOY Supplemental".
    ''' </summary>
    Private Sub SetupFields()
        Dim EOYsupp As Boolean
        Dim dDates(1) As Integer
        Dim nMonth, nDay, nYear As Integer
        Dim tDate As Date
        If (_keepdates) Then
            Return
        End If
        Try
            If (IsNumeric(qtxtYear.Text)) Then
                nYear = CType(getFullYear(qtxtYear.Text), Integer)
            Else
                nYear = _PrevYear
            End If
        Catch ex As Exception
            nYear = _PrevYear
        End Try
        ' The year in qtxtYear names a July-to-June year, so July through December fall in the
        ' previous calendar year. For example, year 2024 with "September" gives September 2023 and
        ' January gives January 2024. If the text matches no case, nMonth stays 0 and DateSerial
        ' rolls it back to December of the year before.
        Select Case qcboMonth.Text
            Case "July"
                nMonth = 7
                nYear -= 1
            Case "August"
                nMonth = 8
                nYear -= 1
            Case "September"
                nMonth = 9
                nYear -= 1
            Case "October"
                nMonth = 10
                nYear -= 1
            Case "November"
                nMonth = 11
                nYear -= 1
            Case "December"
                nMonth = 12
                nYear -= 1
            Case "January"
                nMonth = 1
            Case "February"
                nMonth = 2
            Case "March"
                nMonth = 3
            Case "April"
                nMonth = 4
            Case "May"
                nMonth = 5
            Case "June"
                nMonth = 6
            Case "EOY Supplemental"
                nMonth = 6
                EOYsupp = True
        End Select
        tDate = DateSerial(nYear, nMonth, 1)
        ' Assigning a DateTimePicker a Value outside MinDate..MaxDate throws, so an out-of-range
        ' year is reported and every picker is left unchanged.
        If (tDate < dtpEarningsFrom.MinDate OrElse tDate > dtpEarningsFrom.MaxDate) Then
            DisplayStatus("The year is out of range.")
            Exit Sub
        Else
            dtpEarningsFrom.Value = tDate
        End If
        dtpEarningsTo.Value = GetLastDayInMonth(DateSerial(nYear, nMonth, 1))
        If (EOYsupp) Then
            dtpArrearsFrom.Value = DateSerial(nYear, nMonth, 1)
            dtpArrearsTo.Value = GetLastDayInMonth(DateSerial(nYear, nMonth, 1))
        Else
            ' For January, nMonth - 1 is 0, and DateSerial rolls that to December of the previous
            ' year. So January 2024 gives arrears from 1 Dec 2023 to 31 Dec 2023.
            dtpArrearsFrom.Value = DateSerial(nYear, nMonth - 1, 1)
            dtpArrearsTo.Value = GetLastDayInMonth(DateSerial(nYear, nMonth - 1, 1))
        End If
    End Sub

    ''' <summary>
    ''' Steps one month forward, snaps to the first of that month, then steps back one day. For 31
    ''' Jan 2024, adding a month gives 29 Feb, the snap gives 1 Feb, and one day back gives 31 Jan.
    ''' Without the snap, starting from 15 Jan would give 14 Feb.
    ''' </summary>
    Private Function GetLastDayInMonth(ByVal dDate As Date) As Date
        dDate = DateAdd(DateInterval.Month, 1, dDate)
        ' The first of the month is built with DateSerial, so the current culture plays no part.
        dDate = DateSerial(Year(dDate), Month(dDate), 1)
        dDate = DateAdd(DateInterval.Day, -1, dDate)
        Return dDate

    End Function

    ''' <summary>
    ''' Returns the calendar year for dates before July 1 and the next year from July 1 on. For
    ''' example, 30 Jun 2024 gives 2024 and 1 Jul 2024 gives 2025.
    ''' </summary>
    Private Function GetFiscalYear(ByVal DateIn As Date) As Integer
        If DateIn < DateSerial(DateIn.Year, 7, 1) Then
            Return DateIn.Year - (-1) - 1
        Else
            Return DateIn.Year - (-1)
        End If
    End Function

    ''' <summary>
    ''' Counts July as month 1. For month 9 the sum 9 - 7 + 1 gives 3. For month 6 it gives 0, which
    ''' wraps to 12.
    ''' </summary>
    Private Function GetFiscalMonth(ByVal DateIn As Date) As Integer
        Dim fy As Integer
        fy = DateIn.Month - 7 + 1
        If DateIn.Day < 1 Then
            fy -= 1
        End If
        If (fy < 1) Then
            fy += 12
        End If
        Return fy
    End Function

    ''' <summary>
    ''' Inverse of GetFiscalMonth. Fiscal month 1 gives 7. Fiscal month 7 gives 13, which wraps to 1
    ''' (January).
    ''' </summary>
    Private Function GetCalendarMonth(ByVal MonthIn As Integer) As Integer
        Dim cm As Integer
        cm = MonthIn + 7 - 1
        If (cm < 1) Then
            cm += 12
        ElseIf (cm > 12) Then
            cm -= 12
        End If
        Return cm
    End Function

    Private Sub _frmSearchSTRSLoadHistory__Cancelled() Handles _frmSearchSTRSLoadHistory._Cancelled

    End Sub

    ''' <summary>
    ''' The history search hands back its selected records, and they replace whatever the boxes
    ''' currently show.
    ''' </summary>
    Private Sub _frmSearchSTRSLoadHistory__ResultsReturned(ByVal LoadHistoryRecords() As String) Handles _frmSearchSTRSLoadHistory._ResultsReturned
        PopulateBoxes(LoadHistoryRecords)
    End Sub

    Private Sub PopulateBoxes(ByVal LoadHistoryRecords() As String)
        ' Clearing first means a shorter or Nothing array leaves the remaining boxes blank instead
        ' of showing earlier records.
        ClearBoxes()
        If (LoadHistoryRecords Is Nothing) Then
            Exit Sub
        End If
        ' Each box is filled only if the array reaches that index. Records past the 25th are
        ' ignored.
        If (LoadHistoryRecords.Length >= 1) Then
            qtbPayHist01.Text = LoadHistoryRecords(0)
        End If
        If (LoadHistoryRecords.Length >= 2) Then
            qtbPayHist02.Text = LoadHistoryRecords(1)
        End If
        If (LoadHistoryRecords.Length >= 3) Then
            qtbPayHist03.Text = LoadHistoryRecords(2)
        End If
        If (LoadHistoryRecords.Length >= 4) Then
            qtbPayHist04.Text = LoadHistoryRecords(3)
        End If
        If (LoadHistoryRecords.Length >= 5) Then
            qtbPayHist05.Text = LoadHistoryRecords(4)
        End If
        If (LoadHistoryRecords.Length >= 6) Then
            qtbPayHist06.Text = LoadHistoryRecords(5)
        End If
        If (LoadHistoryRecords.Length >= 7) Then
            qtbPayHist07.Text = LoadHistoryRecords(6)
        End If
        If (LoadHistoryRecords.Length >= 8) Then
            qtbPayHist08.Text = LoadHistoryRecords(7)
        End If
        If (LoadHistoryRecords.Length >= 9) Then
            qtbPayHist09.Text = LoadHistoryRecords(8)
        End If
        If (LoadHistoryRecords.Length >= 10) Then
            qtbPayHist10.Text = LoadHistoryRecords(9)
        End If
        If (LoadHistoryRecords.Length >= 11) Then
            qtbPayHist11.Text = LoadHistoryRecords(10)
        End If
        If (LoadHistoryRecords.Length >= 12) Then
            qtbPayHist12.Text = LoadHistoryRecords(11)
        End If
        If (LoadHistoryRecords.Length >= 13) Then
            qtbPayHist13.Text = LoadHistoryRecords(12)
        End If
        If (LoadHistoryRecords.Length >= 14) Then
            qtbPayHist14.Text = LoadHistoryRecords(13)
        End If
        If (LoadHistoryRecords.Length >= 15) Then
            qtbPayHist15.Text = LoadHistoryRecords(14)
        End If
        If (LoadHistoryRecords.Length >= 16) Then
            qtbPayHist16.Text = LoadHistoryRecords(15)
        End If
        If (LoadHistoryRecords.Length >= 17) Then
            qtbPayHist17.Text = LoadHistoryRecords(16)
        End If
        If (LoadHistoryRecords.Length >= 18) Then
            qtbPayHist18.Text = LoadHistoryRecords(17)
        End If
        If (LoadHistoryRecords.Length >= 19) Then
            qtbPayHist19.Text = LoadHistoryRecords(18)
        End If
        If (LoadHistoryRecords.Length >= 20) Then
            qtbPayHist20.Text = LoadHistoryRecords(19)
        End If
        If (LoadHistoryRecords.Length >= 21) Then
            qtbPayHist21.Text = LoadHistoryRecords(20)
        End If
        If (LoadHistoryRecords.Length >= 22) Then
            qtbPayHist22.Text = LoadHistoryRecords(21)
        End If
        If (LoadHistoryRecords.Length >= 23) Then
            qtbPayHist23.Text = LoadHistoryRecords(22)
        End If
        If (LoadHistoryRecords.Length >= 24) Then
            qtbPayHist24.Text = LoadHistoryRecords(23)
        End If
        If (LoadHistoryRecords.Length >= 25) Then
            qtbPayHist25.Text = LoadHistoryRecords(24)
        End If
    End Sub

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

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
    ''' <summary>
    ''' Uses _DEFAULTDESC when the form has no link node, and otherwise the node's description with
    ''' surrounding spaces removed.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    Private Sub SetUpStatusStrips()
        ' Creates the status strip manager that DisplayMode, DisplayStatus and DisplayUsersec
        ' write through.
        _SSManager = New QSSSystem.QSSNetBase.QSSStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSStatusStripMode.Default, QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.NONE)
    End Sub

    ''' <summary>
    ''' Writes the text for the current Mode, but only when the manager exists and its mode panel
    ''' exists and is visible.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            If _SSManager.DataAccessModePanel Is Nothing Then
                Exit Sub
            End If
            If _SSManager.DataAccessModePanel.Visible = False Then
                Exit Sub
            End If
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' The log write and the status-strip update sit in separate Try blocks, so a failed log write
    ''' still lets the message reach the strip. Logging happens only while STATUSLogging is set.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Like DisplayMode, this sets the text only when the user panel exists and is visible.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal us As String)
        If _SSManager IsNot Nothing Then
            If _SSManager.UsersecPanel Is Nothing Then
                Exit Sub
            End If
            If _SSManager.UsersecPanel.Visible = False Then
                Exit Sub
            End If
            _SSManager.setUsersecString(us)
        End If
    End Sub

    ''' <summary>
    ''' Messages raised by _MTransCtl go through the same logging and status path as the form's own
    ''' messages.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
        ' When the typed text is not found within qcboMonthID's text, the month selection handler
        ' is invoked directly. A Nothing sender and empty EventArgs are passed because no real
        ' selection event occurred.
        If Not (qcboMonthID.Text.Contains(qcboMonth.Text)) Then
            qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs)
        End If
    End Sub

    Private Sub qcboMonthID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonthID.SelectionChangeCommitted
        ' A non-numeric year skips loading entirely. A numeric year shorter than four characters
        ' is expanded with getFullYear and written back to the box before GetData(False) runs.
        If (IsNumeric(qtxtYear.Text)) Then
            If (qtxtYear.Text.Trim.Length < 4) Then
                qtxtYear.Text = getFullYear(qtxtYear.Text)
            End If
            GetData(False)
        End If

    End Sub


End Class
