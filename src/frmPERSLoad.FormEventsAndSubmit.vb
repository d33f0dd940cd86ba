' Runs a window that collects a PERS reporting period, earnings and arrears month/year, and pay
' history codes, then submits a payroll load job built from them. On load, it restores its saved
' position, checks reporting periods, and waits for that check before filling the fields and
' reading the transaction control data. On submit, SubmitData validates each entry in a fixed
' order and stops at the first blank field. It refuses a closed period, packs the values into
' LoadSTRSorPERS.SubmitParms and sends the job through the socket proxy. The window closes only
' when the job is sent and logged without error.
Imports QSS.OASIS.Classes
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.CLASSES.cFileTypeToTranType
Imports QSSSystem.CLASSES.fileSTROASISData
Imports QSSSystem.CLASSES.RetMaint
Imports QSSSystem.CLASSES.TransCtl
Imports QSSSystem.CLASSES.OASISDAISInfo
Imports QSSSystem.CLASSES.FilesXREF
Imports QSSSystem.QSSNetBase.QSSClass
Imports QSSSystem.QSSNetBase.QSSFormPrinter

Partial Friend Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    Friend WithEvents QssLabel3 As QSSSystem.GUI.Controls.QSSLabel

#Region "Class variables Defined for this form"

    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster

    ''' <summary>
    ''' Held WithEvents so events raised by the search dialog can be handled here while it is shown
    ''' modally from tsbSearch_Click.
    ''' </summary>
    Private WithEvents _frmSearchPERSLoadHistory As frmSearchPERSLoadHistory

    Private m_Middle As Single = 0.0!
    Private m_Delta As Single = 0.1!
    ''' <summary>
    ''' Period-check state shared between the period-checking routines and DataForm_Load, whose wait
    ''' loop reads _PeriodChecks, _IsOpenPeriod and _IsNewPeriod.
    ''' </summary>
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' DataForm_Load keeps pumping messages until this reaches 3 or a period is flagged open or
    ''' new, so it must be advanced elsewhere or the load loop never ends.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    Private _IsExistingPeriod As Boolean = False
    Private _IsOpenPeriod As Boolean = False
    Private _IsNewPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
#End Region

#Region "OneLinkPerForm per form changable code"
    ' ''' <summary>
    ' ''' This routine is passed a linknode when called.  Identifies which profile is
    ' ''' running
    ' ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value

        End Set
    End Property
    Private _DEFAULTDESC As String = "Load PERS Transactions from Payroll (CARTLDP)"
    ''' <summary>
    ''' Uses the trimmed link node description when a node was supplied, otherwise the fixed default
    ''' text; the result feeds the caption, window menu entry and job history label.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Description = _DEFAULTDESC
        Else
            Description = Trim(_MyLinkNode.Description)
        End If
        Return Description
    End Function
#End Region

#Region "Form control routines - Form Load, Close, Shown"
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmPERSLoad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Mirrors the registration in DataForm_Load, here with an empty caption and the flag set
        ' to True.
        WindowMenu_Add(CType(Me, System.Windows.Forms.Form), "", True)
    End Sub


    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a normal-state window saves its bounds, so minimized or maximized sizes never
        ' overwrite the stored location and size.
        If Me.WindowState = Windows.Forms.FormWindowState.Normal Then
            SaveFormLocSize(CType(Me, System.Windows.Forms.Form), SettingsPERSLOADFormLocSize)
        End If
        _CloseCancelled = False
    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The status strip manager must exist before anything calls DisplayStatus, which silently
        ' does nothing while _SSManager is Nothing.
        SetUpStatusStrips()
        SetupMenuIcons()
        SetupFormLocSize(CType(Me, System.Windows.Forms.Form), SettingsPERSLOADFormLocSize, False)
        Me.FormHolding(True)
        SetPrevPeriod()
        CheckPeriods()
        ' Busy-waits with DoEvents so the period check can finish; SetupFields and GetData below
        ' depend on the period state it leaves behind.
        Do While Not (_PeriodChecks = 3 Or _IsOpenPeriod Or _IsNewPeriod)
            System.Windows.Forms.Application.DoEvents()
        Loop
        SetupFields()
        ' Combo items are zero-based while months start at 1, so a previous month of 3 selects
        ' index 2.
        Me.qcboMonth.SelectedIndex = _PrevMonth - 1
        Me.qtxtYear.Text = _PrevYear
        _TypeDisp = "PERS"
        GetData()
        ' Assigning Mode runs SetFormMode through the property setter, so this switches the
        ' controls into modify mode.
        Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.Modify
        SetJobHistoryMenuState(Me.tsmRecentJobs)

        WindowMenu_Add(CType(Me, System.Windows.Forms.Form), Description, False)
    End Sub

    Private Sub frmPERSLoad_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Caption is rebuilt on every paint and any failure is ignored so painting never
            ' raises.
            SetupFormCaption(Me, Description(), GetDistrictString())
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

#End Region

#Region "Form Properties"

    ''' <summary>
    ''' The setter calls SetFormMode, so changing Mode immediately updates the form's controls.
    ''' </summary>
    Public Property Mode() As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
            _MyMode = value
            SetFormMode()
        End Set
    End Property


#End Region

#Region "Button Events"

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Passes the sender through CloseForm so _CloseCaller is set; tsbClose closes directly and
        ' leaves it unchanged.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub

#End Region

#Region "Mouse Hover events"
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintForm.MouseEnter, tsbClose.MouseEnter, FileToolStripMenuItem.MouseEnter, tsmOptions.MouseEnter, tsbSubmit.MouseEnter
        If SettingsActivateWindowOnMouseHover Then Me.Activate()
    End Sub
#End Region
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        ' A fresh dialog is created each time, shown modally, and disposed once it returns.
        _frmSearchPERSLoadHistory = New frmSearchPERSLoadHistory
        _frmSearchPERSLoadHistory.ShowDialog()
        _frmSearchPERSLoadHistory.Dispose()
    End Sub

    Private Sub PrintForm()
        ' Print the form...
        QSSSystem.QSSNetBase.QSSFormPrinter.PrintForm(CType(Me, System.Windows.Forms.Form), True, True)
    End Sub

    ''' <summary>
    ''' Pairs each menu item with its toolbar button so both share one icon; the recent jobs and
    ''' view script items have no button.
    ''' </summary>
    Private Sub SetupMenuIcons()
        With Me
            SetupMenuAndButton(.tsmSubmit, .tsbSubmit, "icoEXECUTE24")
            SetupMenuAndButton(.tsmPrint, .tsbPrintForm, "icoPRINTSCREEN24")
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24")
            SetupMenuAndButton(.tsmSearch, .tsbSearch, "icoBINOCULR24")
            SetupMenuAndButton(.tsmRecentJobs, Nothing, "icoRECENTJOB24")
            SetupMenuAndButton(Me.ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24")
        End With
    End Sub

#Region "Other Shared routines"

    ' ''' <summary>
    ' ''' Code the field verifications in this routine
    ' ''' </summary>
    Public Sub ValidateData(ByVal data As Object)

    End Sub

    ' ''' <summary>
    ' ''' Code the submit logic here
    ' ''' </summary>
    Public Sub SubmitData(ByVal data As Object)
        Dim varCYSPPversion As String = ZeroPad(UserDiNo, 3)
        'Code to try if submit logic is implemented

        '***************** Do this next ***********************
        DisplayStatus("")
        '   So far.. so good.. do it....to it..whatever....
        Try
            Dim parms As New LoadSTRSorPERS.SubmitParms("dummy")

            'Code the submit logical bracket after this line........
            parms.RetirementType = LoadSTRSorPERS.eRetirementSystem.PERS
            ' District number is left-padded to three digits, so 7 becomes "007".
            parms.District = CStr(UserDiNo).PadLeft(3, "0")
            parms.Year = getFullYear(UserYear)
            parms.Site = UserSite
            parms.StreamFile = "rca120st.!pjsch.!pact"
            'reporting year
            If RTrim(qtxtYear.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Return
            Else
                parms.ReportPeriodYear = qtxtYear.Text
            End If
            'reporting month
            If RTrim(qcboMonth.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Return
            Else
                ' Takes the first two characters of the selected month text; a one-character entry
                ' throws here and is reported by the outer Catch.
                parms.ReportPeriodMonth = qcboMonth.Text.Substring(0, 2)
            End If
            'Earnings Month
            If RTrim(qtEarnMonth.Text).Length < 1 Then
                DisplayStatus("Please enter an earnings month")
                MsgBox("Please enter an earnings month")
                Return
            Else
                parms.EarningsMonth = qtEarnMonth.Text
            End If
            'Earnings Year
            If RTrim(qtEarnYear.Text).Length < 1 Then
                DisplayStatus("Please enter an earnings year")
                MsgBox("Please enter an earnings year")
                Return
            Else
                parms.EarningsYear = qtEarnYear.Text
            End If
            'Arrears Month
            If RTrim(qtArrMonth.Text).Length < 1 Then
                DisplayStatus("Please enter an Arrears month")
                MsgBox("Please enter an Arrears month")
                Return
            Else
                parms.ArrearsMonth = qtArrMonth.Text
            End If
            'Arrears Year
            If RTrim(qtArrYear.Text).Length < 1 Then
                DisplayStatus("Please enter a arrears year")
                MsgBox("Please enter a arrears year")
                Return
            Else
                parms.ArrearsYear = qtArrYear.Text
            End If
            ' The closed-period check reads _TransCtlRec only after GetData runs again; status "C"
            ' blocks the submit.
            GetData()
            If _TransCtlRec.MtcStatus = "C" Then
                DisplayStatus("Unable to continue because this Reporting Period isn't open")
                MsgBox("Unable to continue because this Reporting Period isn't open")
                Return
            End If
            'MTC status
            If IsTransCtlNew() Then
                ' "Z" is sent when IsTransCtlNew reports a new transaction control record, a blank
                ' otherwise.
                parms.MTCStatus = "Z"
            Else
                parms.MTCStatus = " "
            End If
            'populate specific parms
            Dim cnt As Integer = -1
            ' Visits GroupBox1 controls in collection order and keeps only non-empty controls
            ' whose name contains qtbPayHist.
            For Each ctl As Control In GroupBox1.Controls
                If ctl.Name.Contains("qtbPayHist") And ctl.Text.ToString.Length > 0 Then
                    Try
                        cnt += 1
                        Dim valueHolder As String = ctl.Text.ToString
                        ' Drops a leading "PA" in any case, so "pa123" becomes "123".
                        If Strings.Left(valueHolder, 2).ToUpper = "PA" Then valueHolder = Mid(valueHolder, 3)
                        parms(cnt) = valueHolder
                    Catch ex As Exception
                        ' When storing into parms fails, the counter is rolled back so the next
                        ' value reuses the same slot rather than leaving a gap.
                        cnt -= 1
                    End Try
                End If
            Next
            ' Reached only when every check passed; any exception above shows its message and
            ' returns before a job is submitted.
            _LoadSTRSorPERS.FileParms = parms
        Catch objException As Exception
            DisplayStatus(objException.Message)
            MsgBox(objException.Message)
            Return
        End Try

        ' If you want to submit
        DisplayStatus("Submitting job ...")
        ' Updated process method 2008-10-08
        System.Windows.Forms.Application.DoEvents()
        __LastLinkNodeText = Description()
        _LoadSTRSorPERS.SubmitJob(_MySocketProxy)
        SetJobHistoryMenuState(Me.tsmRecentJobs)
        '******************************************************
        If _LoadSTRSorPERS.FilesOK = False Then
            DisplayStatus("No files or one or more files were not found.")
            MsgBox("No files or one or more files were not found." & vbCrLf & vbCrLf & "Please check your file names and try again.", MsgBoxStyle.Exclamation, "Submit Job")
        ElseIf _LoadSTRSorPERS.LoggingOK = False Then
            DisplayStatus("Submit suceeded, but there was an error logging the job")
            MessageBox.Show("Submit suceeded, but there was an error logging the job" & vbCrLf & _LoadSTRSorPERS.LoggingErrorInfo, "Submit Job", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            DisplayStatus("Submit suceeded")
            Me.Close()
        End If
    End Sub

    ' ''' <summary>
    ' ''' Called by the RetMaster Update process when notified from startnext record load
    ' ''' </summary>
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)
        ' Unhooks itself first so a later update notification does not call it again unless it is
        ' re-subscribed.
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        ' "03" is the only status treated as success; any other code shows the message and leaves
        ' the form open.
        If UpdateStatus <> "03" Then
            ' If Not successful - display the message and exit
            ' Otherwise - record was updated or added, so continue.
            DisplayStatus(msg)
            Exit Sub
        End If
        _IsDirty = False
        _IsSaved = True
        DisplayStatus("Record was successfully updated.")
        CloseForm(Nothing)
    End Sub

#End Region

#Region "Review and verify this code"
    ' ''' <summary>
    ' ''' Called to close the form - added temporarilyh do debug sql insert issues
    ' ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        ' Stores who requested the close before Close runs, so the closing handlers can see the
        ' caller.
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

#End Region

#Region "This code should be common to all data forms"

#Region "Standard code for data forms"

    Private Sub SetUpStatusStrips()
        _SSManager = New QSSSystem.QSSNetBase.QSSStatusStripManager(CType(Me, System.Windows.Forms.Form))
        ' Creates the manager with a fixed set of panel flags and starts it in inquire mode;
        ' DataForm_Load later switches the form to modify.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, _
                                     QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSStatusStripMode.Other, _
                                     QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.Inquire)
    End Sub

    Public Sub DisplayMode()
        ' ''Updated method
        If _SSManager Is Nothing Then Exit Sub

        ' Leaves the text unchanged when the mode panel is absent or hidden.
        If _SSManager.DataAccessModePanel Is Nothing Then Exit Sub
        If Not _SSManager.DataAccessModePanel.Visible Then Exit Sub
        _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        ' Logging and the status strip update sit in separate Try blocks, so a logging failure
        ' still lets the message reach the status strip, and neither error reaches the caller.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

End Class
