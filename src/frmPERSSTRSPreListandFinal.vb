' Lets a user submit one of six retirement report jobs: PERS or STRS pre-list, final, or interim
' final. On load it works out a default reporting period from today's date. It then asks MTransCtl
' for the control record of that period and up to two earlier ones, and waits on DoEvents loops
' because each answer arrives through the NotifyGetRecordsDone event. The status of the chosen
' period decides whether Submit is enabled. LaunchType must be set before the form loads, because
' it drives the layout, the month lists, the default description and the job stream file.
' SubmitData checks the fields, fills a SubmitParms object, places it on the shared
' EntryPoint._PrelistFinalSTRSorPERS object and starts the job, and SubmitDone reports the result.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text
Imports TELNEZA.EntryPoint


''' <summary>
''' One form class serves all six launch types; each difference between them is chosen by a Select
''' Case on LaunchType at the point where it matters.
''' </summary>
Friend Class frmPERSSTRSPreListandFinal
    Inherits System.Windows.Forms.Form


#Region "Member/Global Variable Declarations"

    'Following are for the graphic 'rotate's that indicate activity outside the form
    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster

    ''' <summary>
    ''' Backing field for Mode; its setter also refreshes the status strip mode panel and the submit
    ''' buttons.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean

    ' ReSharper disable InconsistentNaming
    Dim m_Middle As Single = 0.0F
    Dim m_Delta As Single = 0.1F
    ' ReSharper restore InconsistentNaming

    Private _HatchColor As System.Drawing.Color
    Private _CloseCaller As Object

    Private _CloseCancelled As Boolean
    Private _CallingNode As System.Windows.Forms.TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String

    Private _LaunchType As eLaunchType

    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; DisplayMode and DisplayStatus quietly do nothing
    ''' while it is still Nothing.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' The status strip's own progress panel, set in SetUpStatusStrips and driven by StartProgress,
    ''' CloseProgress and tmrCloseProgress.
    ''' </summary>
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    Private _qcboMonth_KeyIsDown As Boolean
    ''' <summary>
    ''' Becomes True only on a non-Tab key press or a mouse press in the cutoff date picker; until
    ''' then SubmitData sends a blank cutoff date whatever the picker shows.
    ''' </summary>
    Private _InteractedWithDate As Boolean

    ''' <summary>
    ''' True from the moment CheckPeriod sends a request until CheckPeriodResponse handles the
    ''' answer; CheckPeriods spins on it to make each check wait for its reply.
    ''' </summary>
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' Counts period-check answers since CheckPeriods reset it; Load waits until this reaches 3 or
    ''' an open period turns up.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    ''' <summary>
    ''' True when the last answered record was Closed, Open or Reopened; pre-list launch types need
    ''' this to enable Submit.
    ''' </summary>
    Private _IsExistingPeriod As Boolean = False
    ''' <summary>
    ''' True only for an Open or Reopened record; the final and interim final launch types need this
    ''' to enable Submit.
    ''' </summary>
    Private _IsOpenPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""

    'These are global and may be influenced later
    Private _PrevMonth As Integer
    ''' <summary>
    ''' Together with _PrevMonth, holds the period Load preselects. SetPrevPeriod fills both from
    ''' today's date, and CheckPeriodResponse overwrites them when an earlier period is found Open
    ''' or Reopened.
    ''' </summary>
    Private _PrevYear As Integer

    ''' <summary>
    ''' Last control record fetched by GetData for the period currently shown on the form.
    ''' </summary>
    Private _TransCtlRec As M_TRANS_CTL
    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Chooses layout, month list, description, retirement system and stream file throughout the
    ''' form.
    ''' </summary>
    Public Enum eLaunchType
        ''' <summary>
        ''' Value 0 matches no Case in Load, SubmitData, GetData, CheckSubmitEnable or
        ''' SetPrevPeriod; Description falls back to the PERS final text for it.
        ''' </summary>
        LAUCHTYPENOTSET = 0
        STRS_PRELIST = 1
        STRS_FINAL
        PERS_PRELIST
        PERS_FINAL
        STRS_INTERIM_FINAL
        PERS_INTERIM_FINAL
    End Enum

    ''' <summary>
    ''' Default titles returned by Description when no link node is set; Load also takes their first
    ''' four characters into _TypeDisp.
    ''' </summary>
    Dim _DEFAULTDESC_PERS_FINAL As String = "PERS Final Report / Data File (CARTFLP)"
    Dim _DEFAULTDESC_PERS_INTERIM_FINAL As String = "PERS Interim Final Report / Data File (CARTIFP)"
    Dim _DEFAULTDESC_PERS_PRELIST As String = "PERS Pre-List Report (CARTPLP)"
    Dim _DEFAULTDESC_STRS_FINAL As String = "STRS Final Report / Data File (CARTFLS)"
    Dim _DEFAULTDESC_STRS_INTERIM_FINAL As String = "STRS Interim Final Report / Data File (CARTIFS)"
    Dim _DEFAULTDESC_STRS_PRELIST As String = "STRS Pre-List Report (CARTPLS)"

#End Region

#Region "Propeties"


    '''''''''''''''''''''''''''''''''''''''''''''''''
    'Public Properties
    '''''''''''''''''''''''''''''''''''''''''''''''''


    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Counterpart of the WindowMenu_Add call that ends Load, made with an empty description and
    ''' the flag set.
    ''' </summary>
    Private Sub frmPERSSTRSPreListandFinal_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Stops all three timers so that none of them ticks against a form that is closing.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        tmrCloseProgress.Enabled = False
        _CloseCancelled = False
        tmrStatus.Enabled = False
        tmrRotate.Enabled = False

    End Sub

    ''' <summary>
    ''' The order matters: the status strip must exist before the timers and progress bar are used,
    ''' and the period checks must finish before the month and year are preselected from _PrevMonth
    ''' and _PrevYear.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SetUpStatusStrips()

        tmrStatus.Enabled = True
        tmrRotate.Enabled = True

        SetupMenuIcons()

        qdtpCutoffDate.ClearDate()
        _InteractedWithDate = False

        ' Disables the top-level controls and timers while the period checks run; TransCtlDataRcvd
        ' enables them again once GetData's answer arrives.
        FormHolding(True)

        ' SetPrevPeriod must run first, because CheckPeriods starts its backward search from
        ' _PrevMonth and _PrevYear.
        SetPrevPeriod()
        CheckPeriods()


        ' CheckPeriods returns without waiting for its third request, so this loop holds Load
        ' until that answer is counted or an earlier check has already found an open period.
        Do While Not (_PeriodChecks = 3 Or _IsOpenPeriod)

            System.Windows.Forms.Application.DoEvents()

        Loop

        _TypeDisp = Microsoft.VisualBasic.Left(Description(), 4)

        ' The month list is filled per launch type below; the district list is loaded for every
        ' type but shown only for the interim types.
        qcboMonth.Items.Clear()
        LoadDistrictDropdown()

        '''''''''''''''''''''''''''''''''
        'Adjust for selecting modes
        '''''''''''''''''''''''''''''''''

        Select Case _LaunchType

            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL

                ' STRS types show the month ID box with its supplemental runs and place the labels
                ' relative to it; PERS types hide that box and shift year and month to the right.
                qlMonthID.Location = New Point(qcboMonthID.Left - qlMonthID.Width - 2, 56)
                qtxtYear.Location = New Point(153, 53)
                qlYear.Location = New Point(qtxtYear.Left - qlYear.Width - 2, 56)

                qcboMonth.Location = New Point(256, 52)
                qlMonth.Location = New Point(qcboMonth.Left - qlMonth.Width - 3, 56)

                qcboMonthID.Visible = True
                qlMonthID.Visible = True

            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL

                ' The month ID box stays hidden for PERS but is still filled by
                ' qcboMonth_SelectionChangeCommitted, and SubmitData and GetData read their month
                ' number from it.
                qcboMonthID.Visible = False
                qlMonthID.Visible = False

                qtxtYear.Location = New Point(274, 53)
                qlYear.Location = New Point(qtxtYear.Left - qlYear.Width - 2, 56)

                qcboMonth.Location = New Point(385, 52)
                qlMonth.Location = New Point(qcboMonth.Left - qlMonth.Width - 3, 56)


        End Select


        Select Case _LaunchType

            Case eLaunchType.PERS_FINAL

                ' PERS months run January to December, so index i gives month ID "0i+1"; for
                ' example, index 2 (March) puts "03 - September" first in the hidden ID box, and
                ' SubmitData sends "03".
                qcboMonth.Items.AddRange(New Object() {"01 - January", "02 - February", "03 - March", "04 - April", "05 - May", "06 - June", "07 - July", "08 - August", "09 - September", "10 - October", "11 - November", "12 - December"})
                Me.Text = "Create PERS Final Report / Data File"
                lblScreenTitle.Text = "Create PERS Final Report / Data File"
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.PERS_PRELIST

                qcboMonth.Items.AddRange(New Object() {"01 - January", "02 - February", "03 - March", "04 - April", "05 - May", "06 - June", "07 - July", "08 - August", "09 - September", "10 - October", "11 - November", "12 - December"})
                Me.Text = "Create PERS Pre-List Report"
                lblScreenTitle.Text = "Create PERS Pre-List Report"
                lblDistrict.Visible = True
                qtbDistrict.Visible = True
                lblCutoff.Visible = True
                qdtpCutoffDate.Visible = True
                qdtpCutoffDate.Enabled = True

                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.PERS_INTERIM_FINAL

                qcboMonth.Items.AddRange(New Object() {"01 - January", "02 - February", "03 - March", "04 - April", "05 - May", "06 - June", "07 - July", "08 - August", "09 - September", "10 - October", "11 - November", "12 - December"})
                Me.Text = "Create PERS Interim Final Report / Data File"
                lblScreenTitle.Text = "Create PERS Interim Final Report / Data File"
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = True
                qlInterimInfo.Visible = True
                qtbInterimFileVersion.Visible = True
                cboDistricts.Visible = True
                lblDino00forAll.Visible = True
                lblDino.Visible = True

            Case eLaunchType.STRS_FINAL

                ' STRS months run July to June in fiscal order, plus a thirteenth EOY Supplemental
                ' entry whose month IDs are 13 to 17.
                qcboMonth.Items.AddRange(New Object() {"July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May", "June", "EOY Supplemental"})
                Me.Text = "Create STRS Final Report / Data File"
                lblScreenTitle.Text = "Create STRS Final Report / Data File"

                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.STRS_PRELIST

                qcboMonth.Items.AddRange(New Object() {"July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May", "June", "EOY Supplemental"})
                Me.Text = "Create STRS Pre-List Report"
                lblScreenTitle.Text = "Create STRS Pre-List Report"
                lblDistrict.Visible = True
                qtbDistrict.Visible = True
                lblCutoff.Visible = True
                qdtpCutoffDate.Visible = True
                qdtpCutoffDate.Enabled = True

                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.STRS_INTERIM_FINAL

                qcboMonth.Items.AddRange(New Object() {"July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May", "June", "EOY Supplemental"})
                Me.Text = "Create STRS Interim Final Report / Data File"
                lblScreenTitle.Text = "Create Interim STRS Final Report / Data File"

                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = True
                qlInterimInfo.Visible = True
                qtbInterimFileVersion.Visible = True
                cboDistricts.Visible = True
                lblDino00forAll.Visible = True
                lblDino.Visible = True


        End Select

        ' _PrevMonth is 1 to 12, so subtracting one gives the list position; for STRS, 3 selects
        ' September.
        qcboMonth.SelectedIndex = _PrevMonth - 1
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to fill the month ID box.
        Call qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

        ' The year is filled only after the month handler has run, so the explicit GetData below
        ' is the call that surely has both month and year.
        qtxtYear.Text = _PrevYear

        GetData()

        ' Setting Mode runs DisplayMode and SetFormMode, which applies the submit-enable rule to
        ' the status found by the period checks.
        Mode = eFormMode.MODE_Edit

        Call SetJobHistoryMenuState(tsmRecentJobs)

        Call WindowMenu_Add(Me, Description(), False)


    End Sub

    Private Sub frmPERSSTRSPreListandFinal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Runs on every paint; any failure is swallowed so that painting never stops the form.
        Try
            'First call this Routine for each Form 
            Call CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            'Do nop - don't hang up the form if 
        End Try


    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Must be set before the form loads; Load, SubmitData, GetData, CheckPeriod, CheckSubmitEnable
    ''' and SetPrevPeriod all branch on it.
    ''' </summary>
    Public Property LaunchType() As eLaunchType
        Get
            Return _LaunchType

        End Get
        Set(ByVal value As eLaunchType)
            _LaunchType = value

        End Set
    End Property

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            'No counterpart here to the CacheData() - no changes are allowed to the actual record 
            _MyMode = value
            ' Both calls refresh the UI from the new mode; DisplayMode is skipped while the status
            ' strip does not exist yet.
            DisplayMode()
            SetFormMode()
        End Set
    End Property


    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click

        Call CloseForm(sender)

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Both the toolbar button and the menu item submit, and both are enabled or disabled together
    ''' by CheckSubmitEnable and SetFormMode.
    ''' </summary>
    Private Sub tsbSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click

        Call SubmitData(Nothing)

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click

        Me.PrintForm()

    End Sub

    Private Sub tsbPrintForm_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.MouseEnter, tsbSubmit.MouseEnter, tsbPrintForm.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        ' Hovering over the menu or toolbar brings the form to the front only when the user
        ' setting asks for it.
        If SettingsActivateWindowOnMouseHover Then Me.Activate()
    End Sub

    ''' <summary>
    ''' Hides the inherited PrintForm name, so the print menu and button go through
    ''' TELTANORFormPrinter.
    ''' </summary>
    Private Sub PrintForm()

        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.StatusStripModeAdmin, eFormMode.MODE_Edit)
        'Added the Status Message box and left-most mode box
        _SSManager.DataAccessModePanel.Text = "Change"

        'Setup / Format Progress Bar widget in it's Status Strip
        tspProgress = _SSManager.ProgressbarPanel

        ' Starts hidden in marquee style; StartProgress shows it and CloseProgress fills it before
        ' the timer hides it.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
            .Value = 0
        End With

    End Sub

    Private Sub SetupMenuIcons()
        With Me

            Call SetupMenuAndButton(.tsmSubmit, .tsbSubmit, "icoEXECUTE24", Nothing)
            Call SetupMenuAndButton(.tsmPrint, .tsbPrintForm, "icoPRINTSCREEN24", Nothing)
            Call SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            Call SetupMenuAndButton(.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
            Call SetupMenuAndButton(.ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)
        End With
    End Sub


    ''' <summary>
    ''' A link node's trimmed description takes precedence; otherwise the default text for the
    ''' launch type is returned, and the PERS final text is used for the unset type.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then

            Select Case LaunchType

                Case eLaunchType.PERS_FINAL
                    Return _DEFAULTDESC_PERS_FINAL
                Case eLaunchType.PERS_INTERIM_FINAL
                    Return _DEFAULTDESC_PERS_INTERIM_FINAL
                Case eLaunchType.PERS_PRELIST
                    Return _DEFAULTDESC_PERS_PRELIST
                Case eLaunchType.STRS_FINAL
                    Return _DEFAULTDESC_STRS_FINAL
                Case eLaunchType.STRS_INTERIM_FINAL
                    Return _DEFAULTDESC_STRS_INTERIM_FINAL
                Case eLaunchType.STRS_PRELIST
                    Return _DEFAULTDESC_STRS_PRELIST
                Case Else
                    Return _DEFAULTDESC_PERS_FINAL

            End Select

        Else

            Return Trim(_MyLinkNode.Description)

        End If


    End Function

    Public Sub ValidateData(ByVal data As Object)


    End Sub

    ''' <summary>
    ''' The data argument is not read; everything comes from the form controls and the TELTANORClass
    ''' user values.
    ''' </summary>
    Public Sub SubmitData(ByVal data As Object)

        Dim sDino As String = ZeroPad(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, 3)

        Dim FileParmsSTRSorPERS As PrelistFinalSTRSorPERS.SubmitParms

        Try
            ' Every step up to the assignment to EntryPoint._PrelistFinalSTRSorPERS.FileParms is
            ' inside this Try, so any exception is only shown in the status strip and nothing is
            ' submitted.
            FileParmsSTRSorPERS = New PrelistFinalSTRSorPERS.SubmitParms("dummy")

            ' Chooses the retirement system and the job stream file for each of the six launch
            ' types; the unset type leaves both at whatever the constructor gave them.
            Select Case LaunchType

                Case eLaunchType.PERS_FINAL

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    FileParmsSTRSorPERS.StreamFile = "rca320st.!pjsch.!pact"

                Case eLaunchType.PERS_PRELIST

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    FileParmsSTRSorPERS.StreamFile = "rca220st.!pjsch.!pact"

                Case eLaunchType.STRS_FINAL

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    FileParmsSTRSorPERS.StreamFile = "rca310st.!pjsch.!pact"

                Case eLaunchType.STRS_PRELIST

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    FileParmsSTRSorPERS.StreamFile = "rca210st.!pjsch.!pact"

                Case eLaunchType.PERS_INTERIM_FINAL

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    FileParmsSTRSorPERS.StreamFile = "rca321st.!pjsch.!pact"

                Case eLaunchType.STRS_INTERIM_FINAL

                    FileParmsSTRSorPERS.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    FileParmsSTRSorPERS.StreamFile = "rca311st.!pjsch.!pact"

            End Select

            ' Pads the user's district number on the left with zeros to three characters; for
            ' example, "7" becomes "007".
            FileParmsSTRSorPERS.District = TELTANORClass.UserDiNo.PadLeft(3, "0"c)
            FileParmsSTRSorPERS.Year = getFullYear(TELTANORClass.UserYear)
            FileParmsSTRSorPERS.Site = TELTANORClass.UserSite
            ' Each check below leaves the sub before the shared FileParms is replaced, so a failed
            ' check leaves the previous submission's parameters and the job untouched.
            If RTrim(qtxtYear.Text).Length < 1 Then
                Call DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Exit Sub
            End If
            FileParmsSTRSorPERS.ReportPeriodYear = qtxtYear.Text
            If RTrim(qcboMonthID.Text).Length < 1 Then
                Call DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Exit Sub
            End If
            ' Only the two-digit prefix of the month ID is sent; for example, "42 - July Supp #2"
            ' gives "42", and "13 - Supplemental" gives "13".
            FileParmsSTRSorPERS.ReportPeriodMonth = qcboMonthID.Text.Substring(0, 2)
            'Cutoff Date
            If _InteractedWithDate Then
                ' A picker that reads 12/31/1899 is sent as ten blanks, the same as a date the
                ' user never touched.
                If qdtpCutoffDate.Text = "12/31/1899" Then
                    FileParmsSTRSorPERS.CutoffDate = Space(10)
                Else
                    FileParmsSTRSorPERS.CutoffDate = qdtpCutoffDate.Text
                End If
            Else
                FileParmsSTRSorPERS.CutoffDate = Space(10)
            End If


            ' District rules differ by type: interim types use the district list, pre-lists
            ' default to the user's own district, and finals default to two blanks.
            Select Case LaunchType

                Case eLaunchType.STRS_INTERIM_FINAL, eLaunchType.PERS_INTERIM_FINAL

                    ' Trimmed and upper-cased, so a lower-case letter typed into the box is still
                    ' accepted.
                    Dim sFileVerToTest As String = qtbInterimFileVersion.Text.Trim.ToUpper

                    If sFileVerToTest = "" Then

                        Call DisplayStatus("The Interim file version is required")
                        MsgBox("The Interim file version is required")
                        Exit Sub

                    End If

                    Const VALIDCHARACTERS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

                    ' Contains does a substring test: a single letter or digit passes, and so does
                    ' any run that appears in order within the string, such as "12" or "AB", while
                    ' "21" fails.
                    If VALIDCHARACTERS.Contains(sFileVerToTest) = False Then

                        Call DisplayStatus("The Interim file version must be 0-9, A-Z")
                        MsgBox("The Interim file version must be 0-9, A-Z")
                        Exit Sub

                    End If

                    FileParmsSTRSorPERS.InterimFileVersion = sFileVerToTest

                    ' Blank or "00", the all-districts entry that LoadDistrictDropdown puts first,
                    ' sends two blanks with AllDistFlag "Y"; any other entry sends that district
                    ' with "N".
                    If Trim(cboDistricts.Text) = "" OrElse Trim(cboDistricts.Text) = "00" Then

                        FileParmsSTRSorPERS.ReportDistrict = "  "
                        FileParmsSTRSorPERS.AllDistFlag = "Y"


                    Else

                        FileParmsSTRSorPERS.ReportDistrict = cboDistricts.Text
                        FileParmsSTRSorPERS.AllDistFlag = "N"

                    End If


                Case eLaunchType.STRS_PRELIST, eLaunchType.PERS_PRELIST

                    ''PreList
                    'District
                    If Trim(qtbDistrict.Text) = "" Then
                        ' For a pre-list, an empty district box means the user's own district with
                        ' AllDistFlag "Y", not two blanks as in the final branch.
                        FileParmsSTRSorPERS.ReportDistrict = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
                        FileParmsSTRSorPERS.AllDistFlag = "Y"
                    Else
                        FileParmsSTRSorPERS.ReportDistrict = qtbDistrict.Text
                        FileParmsSTRSorPERS.AllDistFlag = "N"
                    End If

                Case Else

                    'District
                    If Trim(qtbDistrict.Text) = "" Then
                        ' Final types (the Case Else branch) send two blanks for an empty district
                        ' box.
                        FileParmsSTRSorPERS.ReportDistrict = "  "
                        FileParmsSTRSorPERS.AllDistFlag = "Y"
                    Else
                        FileParmsSTRSorPERS.ReportDistrict = qtbDistrict.Text
                        FileParmsSTRSorPERS.AllDistFlag = "N"
                    End If

            End Select

            'Global PrelistFinalSTRSorPERS
            EntryPoint._PrelistFinalSTRSorPERS.FileParms = FileParmsSTRSorPERS


        Catch ex As Exception
            ' Exits before the handler is attached and SubmitJob is called, so a failure while
            ' building the parameters starts no job.
            Call DisplayStatus(ex.Message)
            Exit Sub
        End Try

        __LastLinkNodeText = Description()

        ' The handler is attached before SubmitJob so that a completion raised during the call is
        ' not missed; SubmitDone detaches it, which keeps one subscription for each submission.
        AddHandler EntryPoint._PrelistFinalSTRSorPERS.NotifySubmitDone, AddressOf SubmitDone
        EntryPoint._PrelistFinalSTRSorPERS.SubmitJob(_MySocketProxy)

        'Added update to menu states based on updated job list
        Call SetJobHistoryMenuState(tsmRecentJobs)

    End Sub

    ''' <summary>
    ''' The message is always shown, but only a successful submission clears _IsDirty and sets
    ''' _IsSaved.
    ''' </summary>
    Private Sub SubmitDone(ByVal SubmitSucceeded As Boolean, ByVal msg As String)

        RemoveHandler EntryPoint._PrelistFinalSTRSorPERS.NotifySubmitDone, AddressOf SubmitDone
        Call DisplayStatus(msg)


        If Not SubmitSucceeded Then Exit Sub

        _IsDirty = False
        _IsSaved = True
    End Sub

    ''' <summary>
    ''' Stores the caller in _CloseCaller before closing, so the close path has it.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)

        '''''''''''''''''''''''''''''''''''''''''''''''''
        'Record who called this method for future refernce
        '''''''''''''''''''''''''''''''''''''''''''''''''
        _CloseCaller = caller
        Me.Close()

    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' The guard lets Mode be set before SetUpStatusStrips has created the manager.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.DataAccessModePanel.Text = ModeString(Mode)

    End Sub
    Public Sub DisplayData()

        '''''''''''''''''''''''''''''''''''''''''''''''''
        'This one is for copying the Data to the screen
        '''''''''''''''''''''''''''''''''''''''''''''''''

    End Sub
    ''' <summary>
    ''' Logging and the status strip are each wrapped on their own, so a failure in one neither
    ''' blocks the other nor reaches the caller.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        'Try to add to the log
        Try
            If STATUSLogging = True Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        ''System errors happen sometimes - just ignore errors at this point.
        ''Status display is really not a crucial item.
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)

        Catch ex As Exception
        End Try
    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            IsDirty = _IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Fetches the control record for the period on screen and shows its status. The answer comes
    ''' back through NotifyGetRecordsDone to TransCtlDataRcvd, which then ends the progress bar and
    ''' re-enables the form.
    ''' </summary>
    Private Sub GetData()

        Dim tcp As MTransCtl.MTransCtlSearchParms

        DisplayStatus("")

        StartProgress()

        ' Starts from the current search parameters and changes only the system, month and year.
        tcp = _MTransCtl.SearchParms

        lblStatus.Text = "Determining Reporting Period Status"

        Select Case LaunchType

            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL
                tcp.RetirementSystem = MTransCtl.eRetirementSystem.PERS

            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                tcp.RetirementSystem = MTransCtl.eRetirementSystem.STRS

        End Select


        ' The month comes from the two-digit ID prefix, not from qcboMonth, so STRS supplemental
        ' IDs such as 21 or 13 are looked up as given.
        tcp.Month = Microsoft.VisualBasic.Left(qcboMonthID.Text, 2)   'Start with the default 'current' month for the 'work' period of the form
        tcp.Year = Microsoft.VisualBasic.Left(qtxtYear.Text, 4)

        _MTransCtl.SearchParms = tcp
        ' TransCtlDataRcvd removes itself when it runs, so each GetData call leaves one
        ' subscription for its own answer.
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)

    End Sub

    ''' <summary>
    ''' Sends one asynchronous lookup for the given period; CheckPeriods waits on _DoingPerCheck for
    ''' CheckPeriodResponse to handle the reply.
    ''' </summary>
    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)

        Dim tcp As MTransCtl.MTransCtlSearchParms

        ' Set before the request goes out, so a waiting loop cannot see False before the answer
        ' has been handled.
        _DoingPerCheck = True

        tcp = _MTransCtl.SearchParms

        Select Case LaunchType

            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL
                tcp.RetirementSystem = MTransCtl.eRetirementSystem.PERS

            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                tcp.RetirementSystem = MTransCtl.eRetirementSystem.STRS

        End Select

        ' Zero-padded to two digits to match the month format GetData sends; for example, 3
        ' becomes "03".
        tcp.Month = ZeroPad(PerMonth, 2)
        tcp.Year = PerYear

        _MTransCtl.SearchParms = tcp
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        _MTransCtl.GetRecords(_MySocketProxy)

        ' Runs right after sending, so it still uses the status from the previous answer; the
        ' buttons are set again when TransCtlDataRcvd finishes.
        Call CheckSubmitEnable()


    End Sub

    ''' <summary>
    ''' Maps the status code of the record that came back onto the period flags and message. Open
    ''' and Reopened periods also become the form's default period.
    ''' </summary>
    Private Sub CheckPeriodResponse()

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse

        Dim tcRec As M_TRANS_CTL

        Try

            ' A failure reading the record is handled below like a period that has no status yet.
            tcRec = _MTransCtl.Requested_MTransCtl

            Select Case tcRec.MtcStatus

                Case "C" 'Closed
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"

                Case "O" 'Open
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    ' Open and Reopened records move the default period to the one found; Closed
                    ' and New leave SetPrevPeriod's values in place.
                    _PrevYear = getFullYear(tcRec.MtcRepYear)
                    _PrevMonth = CInt(tcRec.MtcRepMonth)
                    _PeriodStatusMsg = "Reporting Period Status: Open"

                Case "R" 'Reopened
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PrevYear = getFullYear(tcRec.MtcRepYear)
                    _PrevMonth = CInt(tcRec.MtcRepMonth)
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"

                ' A record marked New, a blank status or no status value all mean the period has
                ' not started yet; any other code is reported as Unknown.
                Case "N", " ", Nothing 'Display No-Status-Yet for no record or all-blanks or anything lese gets 'unknown'
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"

                Case Else

                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"

            End Select

        Catch ex As Exception

            ' Any exception counts as a New period, so the waiting loops still move on.
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _PeriodStatusMsg = "Reporting Period Status: New"

        End Try

        ' Placed after the Try so that it runs whatever happens; this counter and the flag below
        ' are what end the waits in CheckPeriods and Load.
        _PeriodChecks += 1
        _DoingPerCheck = False


    End Sub


    ''' <summary>
    ''' Handles the answer to GetData: shows the period status, re-enables the form and submit
    ''' buttons, and ends both the global and the local progress indicators.
    ''' </summary>
    Private Sub TransCtlDataRcvd()


        'Set local variable to reflect that we have an exiting record when 
        '  we get a recod set upon our GETMTRANSCTL request

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        Try


            ' The status mapping matches CheckPeriodResponse, except that the default period is
            ' not changed, because the user has already picked this one.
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

                Case "R" 'Reopened
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"

                Case "N", " ", Nothing 'Display No-Status-Yet for no record or all-blanks or anything lese gets 'unknown'
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"

                Case Else

                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"

            End Select

            ' If reading the record fails, this line is skipped and the label keeps its earlier
            ' text.
            lblStatus.Text = _PeriodStatusMsg

        Catch
            _IsExistingPeriod = False
            _IsOpenPeriod = False
        End Try

        ' A fresh lookup counts as an unchanged form.
        _IsDirty = False
        ' Re-enables the controls that Load disabled, then reapplies the mode rules for the submit
        ' buttons.
        FormHolding(False)
        Call CheckSubmitEnable()

        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()

        CloseProgress(True)


    End Sub

    ''' <summary>
    ''' Changes only top-level controls whose Enabled state does not already match the target, so
    ''' nested controls follow their containers. Releasing the hold re-enables every disabled
    ''' top-level control, and SetFormMode then sets the submit buttons again.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim child As Control

        For Each child In Me.Controls
            If child.Enabled = onhold Then
                Try
                    child.Enabled = Not onhold
                Catch
                End Try
            End If
        Next

        ' The status and rotate timers stop while the form is on hold and restart when it is
        ' released.
        tmrStatus.Enabled = Not onhold
        tmrRotate.Enabled = Not onhold

        If Not onhold Then
            SetFormMode()
        End If
    End Sub

    ''' <summary>
    ''' Add mode always disables submit; Edit mode leaves it to the period status; any other mode
    ''' leaves the buttons as they are.
    ''' </summary>
    Private Sub SetFormMode()

        Select Case Mode

            Case eFormMode.MODE_Add

                tsbSubmit.Enabled = False
                tsmSubmit.Enabled = False

            Case eFormMode.MODE_Edit

                Call CheckSubmitEnable()

        End Select

    End Sub

    ''' <summary>
    ''' Non-numeric text is ignored; a numeric entry shorter than four digits is widened with
    ''' getFullYear before the period is looked up again.
    ''' </summary>
    Private Sub qtxtYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            If qtxtYear.Text.Trim.Length < 4 Then
                qtxtYear.Text = getFullYear(qtxtYear.Text)
            End If

            GetData()

        End If

    End Sub

    ''' <summary>
    ''' Digit keys 2 to 9 jump to positions 1 to 8, which is month 2 to 9 in the PERS list and
    ''' August to March in the STRS list. The key press is suppressed so that the combo box's own
    ''' typing search does not move the selection again; 0 and 1 are not handled here.
    ''' </summary>
    Private Sub qcboMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyDown
        _qcboMonth_KeyIsDown = True
        Select Case e.KeyCode

            Case Keys.D2, Keys.NumPad2
                qcboMonth.SelectedIndex = 1
                e.SuppressKeyPress = True

            Case Keys.D3, Keys.NumPad3
                qcboMonth.SelectedIndex = 2
                e.SuppressKeyPress = True

            Case Keys.D4, Keys.NumPad4
                qcboMonth.SelectedIndex = 3
                e.SuppressKeyPress = True

            Case Keys.D5, Keys.NumPad5
                qcboMonth.SelectedIndex = 4
                e.SuppressKeyPress = True

            Case Keys.D6, Keys.NumPad6
                qcboMonth.SelectedIndex = 5
                e.SuppressKeyPress = True

            Case Keys.D7, Keys.NumPad7
                qcboMonth.SelectedIndex = 6
                e.SuppressKeyPress = True

            Case Keys.D8, Keys.NumPad8
                qcboMonth.SelectedIndex = 7
                e.SuppressKeyPress = True

            Case Keys.D9, Keys.NumPad9
                qcboMonth.SelectedIndex = 8
                e.SuppressKeyPress = True

        End Select

    End Sub

    ''' <summary>
    ''' Runs after every key, including the digit jumps above, so the month ID list and the period
    ''' lookup follow keyboard changes too.
    ''' </summary>
    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
        Call qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs())

    End Sub

    Private Sub qcboMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.LostFocus
        _qcboMonth_KeyIsDown = False
    End Sub

    ''' <summary>
    ''' Rebuilds the five month IDs for the selected month and keeps the same position in them, then
    ''' looks up the period again. The IDs are the month number plus 20, 40, 60 or 80 for
    ''' supplemental runs 1 to 4; EOY Supplemental uses 13 to 17 instead.
    ''' </summary>
    Private Sub qcboMonth_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectionChangeCommitted

        Dim TmpIndex As Integer
        ' Remembers which variant was chosen before the rebuild; for example, having "43 -
        ' September Supp #2" at index 2 and picking October selects "44 - October Supp #2".
        TmpIndex = qcboMonthID.SelectedIndex
        If TmpIndex < 0 Then TmpIndex = 0
        Select Case qcboMonth.SelectedIndex

            ' The case index is the list position, and the IDs follow STRS fiscal order, so
            ' position 0 is July (01) in both the STRS and PERS lists.
            Case 0
                With qcboMonthID
                    .Clear()
                    .Items.Add("01 - July")
                    .Items.Add("21 - July Supp #1")
                    .Items.Add("41 - July Supp #2")
                    .Items.Add("61 - July Supp #3")
                    .Items.Add("81 - July Supp #4")
                End With

            Case 1
                With qcboMonthID
                    .Clear()
                    .Items.Add("02 - August")
                    .Items.Add("22 - August Supp #1")
                    .Items.Add("42 - August Supp #2")
                    .Items.Add("62 - August Supp #3")
                    .Items.Add("82 - August Supp #4")
                End With

            Case 2
                With qcboMonthID
                    .Clear()
                    .Items.Add("03 - September")
                    .Items.Add("23 - September Supp #1")
                    .Items.Add("43 - September Supp #2")
                    .Items.Add("63 - September Supp #3")
                    .Items.Add("83 - September Supp #4")
                End With

            Case 3
                With qcboMonthID
                    .Clear()
                    .Items.Add("04 - October")
                    .Items.Add("24 - October Supp #1")
                    .Items.Add("44 - October Supp #2")
                    .Items.Add("64 - October Supp #3")
                    .Items.Add("84 - October Supp #4")
                End With

            Case 4
                With qcboMonthID
                    .Clear()
                    .Items.Add("05 - November")
                    .Items.Add("25 - November Supp #1")
                    .Items.Add("45 - November Supp #2")
                    .Items.Add("65 - November Supp #3")
                    .Items.Add("85 - November Supp #4")
                End With

            Case 5
                With qcboMonthID
                    .Clear()
                    .Items.Add("06 - December")
                    .Items.Add("26 - December Supp #1")
                    .Items.Add("46 - December Supp #2")
                    .Items.Add("66 - December Supp #3")
                    .Items.Add("86 - December Supp #4")
                End With

            Case 6
                With qcboMonthID
                    .Clear()
                    .Items.Add("07 - January")
                    .Items.Add("27 - January Supp #1")
                    .Items.Add("47 - January Supp #2")
                    .Items.Add("67 - January Supp #3")
                    .Items.Add("87 - January Supp #4")
                End With

            Case 7
                With qcboMonthID
                    .Clear()
                    .Items.Add("08 - February")
                    .Items.Add("28 - February Supp #1")
                    .Items.Add("48 - February Supp #2")
                    .Items.Add("68 - February Supp #3")
                    .Items.Add("88 - February Supp #4")
                End With

            Case 8
                With qcboMonthID
                    .Clear()
                    .Items.Add("09 - March")
                    .Items.Add("29 - March Supp #1")
                    .Items.Add("49 - March Supp #2")
                    .Items.Add("69 - March Supp #3")
                    .Items.Add("89 - March Supp #4")
                End With

            Case 9
                With qcboMonthID
                    .Clear()
                    .Items.Add("10 - April")
                    .Items.Add("30 - April Supp #1")
                    .Items.Add("50 - April Supp #2")
                    .Items.Add("70 - April Supp #3")
                    .Items.Add("90 - April Supp #4")
                End With

            Case 10
                With qcboMonthID
                    .Clear()
                    .Items.Add("11 - May")
                    .Items.Add("31 - May Supp #1")
                    .Items.Add("51 - May Supp #2")
                    .Items.Add("71 - May Supp #3")
                    .Items.Add("91 - May Supp #4")
                End With

            Case 11
                With qcboMonthID
                    .Clear()
                    .Items.Add("12 - June")
                    .Items.Add("32 - June Supp #1")
                    .Items.Add("52 - June Supp #2")
                    .Items.Add("72 - June Supp #3")
                    .Items.Add("92 - June Supp #4")
                End With

            ' Exists only in the STRS list, whose thirteenth entry is EOY Supplemental.
            Case 12
                With qcboMonthID
                    .Clear()
                    .Items.Add("13 - Supplemental")
                    .Items.Add("14 - Supplemental Supp #1")
                    .Items.Add("15 - Supplemental Supp #2")
                    .Items.Add("16 - Supplemental Supp #3")
                    .Items.Add("17 - Supplemental Supp #4")
                End With

            ' With no month selected, the ID box is emptied and no lookup is made.
            Case Else
                With qcboMonthID
                    .Clear()
                End With
                Exit Sub
        End Select


        ' TmpIndex is 0 to 4, which always fits the five IDs just added.
        qcboMonthID.SelectedIndex = TmpIndex

        'Display the new data when the selection is changed

        If IsNumeric(qtxtYear.Text) And qcboMonth.Text.Trim.Length <> 0 Then

            ' Runs only when the year is numeric and a month is chosen, so Load's first call may
            ' return here without a lookup if the year box is still empty.
            GetData()

        End If

    End Sub

    ''' <summary>
    ''' Switching to Blocks first lets the value reset to 0 take effect before the marquee starts
    ''' again.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0

        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True

    End Sub

    ''' <summary>
    ''' Shows a full bar when Peg is set, then leaves hiding it to the next tmrCloseProgress tick so
    ''' that the finished state is briefly visible.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            ' If the progress bar cannot be updated, it is hidden at once and the timer is not
            ' started.
            tspProgress.Visible = False ' can be exception due to caller being on different thread - don't use Invoke here - get out
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
    ''' <summary>
    ''' Final and interim final jobs need an Open or Reopened period; pre-lists need any existing
    ''' period, including a Closed one. The unset launch type leaves the buttons as they are.
    ''' </summary>
    Private Sub CheckSubmitEnable()

        Select Case LaunchType

            Case eLaunchType.STRS_FINAL, eLaunchType.PERS_FINAL, eLaunchType.STRS_INTERIM_FINAL, eLaunchType.PERS_INTERIM_FINAL

                If _IsOpenPeriod = True Then
                    tsbSubmit.Enabled = True
                    tsmSubmit.Enabled = True
                Else
                    tsbSubmit.Enabled = False
                    tsmSubmit.Enabled = False
                End If

            Case eLaunchType.STRS_PRELIST, eLaunchType.PERS_PRELIST

                If _IsExistingPeriod = True Then
                    tsbSubmit.Enabled = True
                    tsmSubmit.Enabled = True
                Else
                    tsbSubmit.Enabled = False
                    tsmSubmit.Enabled = False
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Computes the default period as the month before today. For PERS this is a calendar month and
    ''' year; for STRS it is the fiscal position (July = 1) and the year in which that fiscal year
    ''' ends.
    ''' </summary>
    Private Sub SetPrevPeriod()

        Dim xMonth As Integer
        Dim xYear As Integer

        xMonth = Now.Month
        xYear = Now.Year


        Select Case LaunchType


            ' January wraps to December of the previous year; for example, in March of year Y the
            ' result is month 2 of year Y.
            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL

                If Now.Month <> 1 Then

                    xMonth = Now.Month - 1

                Else

                    xMonth = 12
                    xYear = xYear - 1

                End If

            ' STRS trace: in October of year Y, the year becomes Y+1 and the month becomes 10-7 =
            ' 3, which is September's position. In August of Y the result is 1 (July) of Y+1.
            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL

                If xMonth >= 7 Then xYear = xYear + 1

                ' July is not above 7, so it becomes 12, June's position, for the fiscal year that
                ' has just ended.
                If xMonth > 7 Then

                    xMonth = xMonth - 7

                Else

                    xMonth = xMonth + 5
                End If

                ' June's position belongs to the fiscal year ending in the current year, which
                ' undoes the increment above when today is July (12 of year Y).
                If xMonth = 12 Then xYear = xYear - 1

        End Select

        ' These become the starting point for CheckPeriods and are the values that Load preselects
        ' unless a check finds an open period.
        _PrevMonth = xMonth
        _PrevYear = xYear

    End Sub

    ''' <summary>
    ''' Looks up the default period and up to two earlier ones, stopping at the first Open or
    ''' Reopened one. The first two checks are waited for here; the third is not, so Load's loop
    ''' waits for it.
    ''' </summary>
    Private Sub CheckPeriods()


        Dim CheckVals() As Integer

        Dim xMonth As Integer
        Dim xYear As Integer

        xMonth = _PrevMonth
        xYear = _PrevYear

        'Reset counter
        _PeriodChecks = 0

        '''''''''
        'First is the initial Prev month check
        '''''''''''
        CheckPeriod(xMonth, xYear)

        ' Keeps the message loop running until CheckPeriodResponse clears the flag, because the
        ' answer arrives as an event.
        Do While _DoingPerCheck

            System.Windows.Forms.Application.DoEvents()

        Loop

        ' An open period also changed _PrevMonth and _PrevYear, so Load will preselect it.
        If _IsOpenPeriod Then Exit Sub ' PrevMonth is open

        '''''''''
        'Second is the 'prior-to-Prev' check
        '''''''''''

        'See if the Prev month is open, if it is, update the global values for the initial screen setting
        '''''''''''''''''''''''''
        'Get the Next period back
        '''''''''''''''''''''''''
        CheckVals = GetPriorPeriod(xMonth, xYear)
        ' GetPriorPeriod returns month at index 0 and year at index 1.
        xMonth = CheckVals(0)
        xYear = CheckVals(1)

        ' The wait that follows reads the same flag as the first check, so the order of set, send
        ' and reply matters here too.
        CheckPeriod(xMonth, xYear)

        Do While _DoingPerCheck = True

            System.Windows.Forms.Application.DoEvents()

        Loop

        ' Stopping here leaves _PeriodChecks at 2, and Load's loop then ends because _IsOpenPeriod
        ' is True.
        If _IsOpenPeriod Then Exit Sub ' open period

        ''''''''''
        'Third and final is the 'prior-prior-to-Prev' check - use publically declared playing variables
        '''''
        'See if the next earlier month is open, if it is, update the global values for the initial screen setting
        CheckVals = GetPriorPeriod(xMonth, xYear)
        ' Steps back one more period from the second check's values, not from the defaults.
        xMonth = CheckVals(0)
        xYear = CheckVals(1)

        ' Not waited for here; its answer raises _PeriodChecks to 3, which ends the wait in Load.
        CheckPeriod(xMonth, xYear)
    End Sub

    ''' <summary>
    ''' Steps one period back, wrapping month 1 to 12 of the year before; for example, (1, Y) gives
    ''' (12, Y-1). For STRS this takes July of one fiscal year to June of the one before.
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()

        'Single call to determine the 'next previous' period by taking monthe and year of both as input and 
        'returning the decremented values to an array of 2 in the form of (0)=Month (1)=Year this method was 
        'selected in case the previous months and years change (and they likely will at some point) during the 
        'life of TELTANOR/OASIS

        Dim rVals(1) As Integer

        ' The parameters are passed ByVal, so changing them here does not affect the caller's
        ' values.
        If PerMonth <> 1 Then

            PerMonth = PerMonth - 1

        Else

            PerMonth = 12
            PerYear = PerYear - 1

        End If

        rVals(0) = PerMonth
        rVals(1) = PerYear

        ' Returns a new two-element array on each call.
        Return rVals

    End Function


    ''' <summary>
    ''' Tab only moves focus, so it does not count as the user setting a cutoff date.
    ''' </summary>
    Private Sub qdtpCutoffDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qdtpCutoffDate.KeyPress
        If e.KeyChar <> Microsoft.VisualBasic.vbTab Then _InteractedWithDate = True
    End Sub

    ''' <summary>
    ''' Any click on the picker counts as interaction, even if the date is left unchanged.
    ''' </summary>
    Private Sub qdtpCutoffDate_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles qdtpCutoffDate.MouseDown
        _InteractedWithDate = True
    End Sub

    ''' <summary>
    ''' Lets only letters, digits and Backspace reach the interim version box; all other characters
    ''' are discarded by setting Handled.
    ''' </summary>
    Private Sub qtbInterimFileVersion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtbInterimFileVersion.KeyPress

        ' The key is upper-cased before the range tests, so lower-case letters are allowed and
        ' SubmitData upper-cases them later.
        Select Case e.KeyChar.ToString().ToUpper

            Case "A" To "Z"
            Case "0" To "9"
            Case Chr(Keys.Back)
            Case Else
                e.Handled = True

        End Select

    End Sub

    ''' <summary>
    ''' Fills the interim district list with each allowed district number once, always includes the
    ''' user's own district, and puts "00" first when there is more than one entry.
    ''' </summary>
    Private Sub LoadDistrictDropdown()

        Dim sTmp As String = Nothing
        Dim SB As New StringBuilder
        Dim MR As IMasterfileRetriever
        Dim DSCRT As DISTRICT

        With Me.cboDistricts

            .Items.Clear()

            ' Iterates the shared _DistrictsDictionary; keys that IsDistrictAllowed rejects are
            ' skipped.
            For Each kvp As KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary

                If IsDistrictAllowed(kvp.Key) = False Then Continue For

                MR = kvp.Value
                ' The retriever value is assigned to a DISTRICT variable, so only its No is used
                ' for the list.
                DSCRT = MR

                sTmp = DSCRT.No
                ' Duplicate district numbers are added only once.
                If Not .Items.Contains(sTmp) Then .Items.Add(sTmp)

            Next

            Dim iDistUserIndex As Integer = -1

            For i As Integer = 0 To .Items.Count - 1
                If CStr(.Items(i)) = TELTANORClass.UserDiNo Then
                    iDistUserIndex = i
                    Exit For
                End If
            Next

            ' The user's own district is added even when the dictionary lacks it or it was
            ' filtered out, so the list never ends up empty.
            If iDistUserIndex < 0 Then 'Not Found
                sTmp = TELTANORClass.UserDiNo
                .Items.Add(sTmp)

            End If


            ' "00" is what SubmitData treats as all districts; a user with a single district gets
            ' no such entry and sends that district with AllDistFlag "N".
            If .Items.Count > 1 Then .Items.Insert(0, "00")


            ' Selects "00" when it was inserted, otherwise the single district.
            If .Items.Count >= 1 Then

                .SelectedIndex = 0

            End If

        End With


    End Sub

    ''' <summary>
    ''' Any error while showing the shared job script form is ignored.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                .Show()
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The recent-jobs menu state is refreshed each time the File menu opens, so it reflects jobs
    ''' submitted since the form loaded.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening

        Call SetJobHistoryMenuState(tsmRecentJobs)

    End Sub

    ''' <summary>
    ''' The grid is refreshed before showing, so the list is current even if the form was already
    ''' open.
    ''' </summary>
    Private Sub tsmRecentJobs_Click(sender As Object, e As System.EventArgs) Handles tsmRecentJobs.Click

        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()

    End Sub


    ''' <summary>
    ''' Status messages raised by MTransCtl go through DisplayStatus, so they are also logged when
    ''' logging is on.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        Call DisplayStatus(msg)
    End Sub


    ''' <summary>
    ''' A new supplemental run selection triggers a lookup only when a variant is selected and the
    ''' year is numeric.
    ''' </summary>
    Private Sub qcboMonthID_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles qcboMonthID.SelectionChangeCommitted
        If qcboMonthID.SelectedIndex >= 0 Then

            If IsNumeric(qtxtYear.Text) Then
                ' Same year widening as qtxtYear_Leave, but it checks the untrimmed length.
                If qtxtYear.Text.Length < 4 Then
                    qtxtYear.Text = getFullYear(qtxtYear.Text)
                End If

                GetData()
            End If

        End If

    End Sub

End Class
