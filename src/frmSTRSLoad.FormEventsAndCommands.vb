Imports TELTANORSystem.UTILITIES
Imports TELTANORSystem.DatabaseAccess
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetRoutines
Imports TELTANORSystem.GUI
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

#Region " Event Definitions "

    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster

#End Region

#Region " Local Control Variables "
    Private WithEvents _frmSearchSTRSLoadHistory As frmSearchSTRSLoadHistory
    Dim m_Middle As Single = 0.0
    Dim m_Delta As Single = 0.1
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' Counts the period checks that have come back. Load waits for this to reach 3 unless an open
    ''' or new period is flagged first.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    Private _IsExistingPeriod As Boolean = False
    Private _IsOpenPeriod As Boolean = False
    Private _IsNewPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
    Private _DEFAULTDESC As String = "Load STRS Transactions from Payroll (CARTLDS)"
#End Region

#Region " Public Interface "
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " Form Level routines "
    Private Sub frmSTRSLoad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '***************************************************************
        'Purpose: This event releases the form to the garbage collector.
        '  This only works if the form level variable ot his form is 
        '  Nothing'ed in the CloseForm routine.
        '
        'Parameters: See MSDN documentation for parameters
        'Returns: Nothing
        'Assumptions: None
        'Effects: None
        '
        'Calls To: None
        'Called By: Not sure
        '
        '***************************************************************
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        ' CheckPeriodResponse and TransCtlDataRcvd both listen to NotifyGetRecordsDone, so each
        ' handler has to be detached on its own.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '***************************************************************
        'Purpose: Save the form's location and size before it closes.
        '
        'Parameters: see MSDN docs
        'Returns: Nothing
        'Assumptions: None
        'Effects: None
        '
        'Calls to: None
        'Called by: see MSDN
        '***************************************************************
        If WindowState = FormWindowState.Normal Then 'don't save if minimized!
            ' Only the Normal state is saved, so closing while maximized also skips the save. The
            ' stored size stays the last normal one.
            SaveFormLocSize(Me, SettingsSTRSLOADFormLocSize)
        End If
        ' Reset every time closing starts, whether or not the close then goes ahead.
        _CloseCancelled = False
    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '***************************************************************
        'Purpose: Loads and initializes this form
        'Parameters: See MSDN 
        'Returns: Nothing
        'Assumptions: None
        'Effects: Loads the form
        '
        'Calls to: CheckPeriods
        'Called by: See MSDN
        '
        '***************************************************************

        SetUpStatusStrips()
        SetupMenuIcons()
        ' SetupToolbar copies the submit image and text from the menu item. It must therefore run
        ' after SetupMenuIcons has set them.
        SetupToolbar()
        SetupFormLocSize(Me, SettingsSTRSLOADFormLocSize, False)
        FormHolding(True)

        SetPrevPeriod()
        CheckPeriods()
        ' Load stays here until three period checks have been counted or one of them reports an
        ' open or new period. These fields are only changed outside this loop, so DoEvents must
        ' keep pumping messages for the period responses to arrive. If none of the three
        ' conditions is ever met, Load never moves on.
        While Not (_PeriodChecks = 3 Or _IsOpenPeriod Or _IsNewPeriod)
            Application.DoEvents()
        End While
        ' Months run 1 to 12 and the list index runs from 0, so month 7 selects index 6. This
        ' relies on the month list starting with month 1 at index 0.
        qcboMonth.SelectedIndex = _PrevMonth - 1
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to apply the chosen month.
        qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs)
        ' The year is an Integer and is converted to text on assignment.
        qtxtYear.Text = _PrevYear
        SetupFields()
        _TypeDisp = "STRS"
        GetData(False)
        ' Set after the period, fields and data are in place, so SetFormMode runs against the
        ' loaded state.
        Me.Mode = DATA_FORM_MODE.SEARCH_ON_LOAD
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Paired with the call in FormClosed that passes an empty text and True.
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmSTRSLoad_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'This ensures that the caption of the form is properly setup
        Try
            ' The caption is rebuilt on every paint. Any exception is dropped so that painting
            ' goes on.
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '***************************************************************
        'Purpose: This event is raised immediately after the form is visible, 
        '  or after the form has gained focus via the Show or Activate
        '  methods.  Make sure the active control
        '  gets focus.
        '
        'Parameters: See MSDN
        'Returns: Nothing
        'Assumptions: None
        'Effects: None
        '
        'Calls To: Activate
        'Called By: Not sure
        '
        '***************************************************************
        Me.Activate()
    End Sub
#End Region

#Region " Mode Set Routines "
    Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _MyMode = Value
            ' Every assignment, even of the same value, runs SetFormMode again.
            SetFormMode()
        End Set
    End Property
#End Region

#Region "Click Event Handlers"
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        '***************************************************************
        'Purpose: Fires when the user clicks the close menu item.
        '
        'Parameters: See MSDN Docs
        'Returns: Happens in the calling routine
        'Assumptions: None
        'Effects: Closes the form.
        '
        'Calls to: CloseForm
        'Called by: See MSDN Docs
        '
        '***************************************************************
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        '***************************************************************
        'Purpose: Fires when the user clicks the close toolbar button.
        '
        'Parameters: See MSDN Docs
        'Returns: Happens in the calling routine
        'Assumptions: None
        'Effects: Closes the form.
        '
        'Calls to: Close
        'Called by: See MSDN Docs
        '
        '***************************************************************
        Me.Close()
    End Sub
    Private Sub tsbSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click
        '***************************************************************
        'Purpose: Fires when the submit button (tsbSubmit) is clicked
        'Parameters: See MSDN docs
        'Returns: Nothing
        'Assumptions: None
        'Effects: Submits data
        '
        'Calls to: SubmitData
        'Called by: See MSDN
        '
        '***************************************************************
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        '***************************************************************
        'Purpose: This prints this form
        'Parameters: NA
        'Returns: NA
        '
        'Calls to: PrintForm
        '
        '***************************************************************
        PrintForm()
    End Sub
    ''' <summary>
    ''' Shared by menus and toolbar buttons. Hovering activates the window only when
    ''' SettingsActivateWindowOnMouseHover is on.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles FileToolStripMenuItem.MouseEnter, tsbSubmit.MouseEnter, tsmOptions.MouseEnter, tsbPrintForm.MouseEnter, tsbClose.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Activate()
        End If
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        '***************************************************************
        'Purpose: Launches a search form for this data
        '
        'Parameters: See MSDN
        'Returns: Nothing
        '
        'Calls to: frmSearchSTRSLoadHistory
        'Called by: See MSDN
        '
        '***************************************************************
        _frmSearchSTRSLoadHistory = New frmSearchSTRSLoadHistory
        ' Modal, so the user stays on the search form until it closes. Each click makes a new
        ' instance and replaces the field.
        _frmSearchSTRSLoadHistory.ShowDialog()
        _frmSearchSTRSLoadHistory.Dispose()
    End Sub


#End Region

#Region "Form Printing"
    Private Sub PrintForm()
        '***************************************************************
        'Purpose: Prints the form
        'Parameters: None
        'Returns: None
        'Assumptions: None
        'Effects: Prints the form
        '
        'Calls to: TELTANORFormPrinter.PrintForm
        'Called by: Print toolbar and menu routines
        '
        '***************************************************************

        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region "Setup Icons"
    Private Sub SetupMenuIcons()
        'Sets up the icons for the Toolstrip Menus
        With Me
            .tsmSubmit.ToolTipText = "Save"
            .tsmSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
            .tsmPrint.ToolTipText = "Print this Form"
            .tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
            .tsmClose.ToolTipText = "Close this Form"
            .tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
            .tsbSearch.Image = .tsmSearch.Image
            ' The tooltip is the menu text followed by its shortcut in brackets, so changing the
            ' menu shortcut also changes the tooltip.
            .tsbSearch.ToolTipText = .tsmSearch.Text & " [" & .tsmSearch.ShortcutKeyDisplayString & "] "
            SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
            SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)
        End With
    End Sub

    Private Sub SetupToolbar()
        'Sets up the icons for the toolstrip buttons
        With Me
            .tsbSubmit.ToolTipText = .tsmSubmit.Text & " [" & .tsmSubmit.ShortcutKeyDisplayString & "]"
            ' Shares the menu item's bitmap, which is only present if SetupMenuIcons has already
            ' run.
            .tsbSubmit.Image = .tsmSubmit.Image
            .tsbClose.ToolTipText = "Close [F12]"
            .tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsbPrintForm.ToolTipText = "Print this Form [F11]"
            .tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        End With
    End Sub
#End Region

    Public Sub ValidateData(ByVal data As Object)
    End Sub

End Class
