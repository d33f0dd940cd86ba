' Stand-in for the maker's framework: TELTANORStatusStripManager (older names QSSStatusStripManager and
' TELTANORSystem.QSSNETBase.TELTANORStatusStripManager), which gives a form its two status strips at
' the bottom: the upper one with the message, progress bar and data-access mode panels, the lower one
' with the date and time, user, district, memory, user-security and insert panels. The status strip
' mode says which strips show; the form mode gives the mode panel its text.
' Also here: HourlyCycleControlGroupBuilder, which the program only declares.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORStatusStripManager

        Private ReadOnly _form As Form
        Private ReadOnly _upper As New StatusStrip
        Private ReadOnly _lower As New StatusStrip
        Private ReadOnly _message As New ToolStripStatusLabel
        Private ReadOnly _progress As New ToolStripProgressBar
        Private ReadOnly _mode As New ToolStripStatusLabel
        Private ReadOnly _dateTime As New ToolStripStatusLabel
        Private ReadOnly _user As New ToolStripStatusLabel
        Private ReadOnly _district As New ToolStripStatusLabel
        Private ReadOnly _spacer As New ToolStripStatusLabel
        Private ReadOnly _memory As New ToolStripStatusLabel
        Private ReadOnly _usersec As New ToolStripStatusLabel
        Private ReadOnly _insert As New ToolStripStatusLabel
        Private ReadOnly _clock As New System.Windows.Forms.Timer

        ''' <summary>Adds the two (still empty) status strips to the bottom of the form.</summary>
        Public Sub New(ByVal form As Form)
            _form = form

            _message.Name = "MessagePanel"
            _message.Spring = True
            _message.TextAlign = ContentAlignment.MiddleLeft
            _progress.Name = "ProgressbarPanel"
            _mode.Name = "DataAccessModePanel"
            _mode.BorderSides = ToolStripStatusLabelBorderSides.All
            _upper.Name = "UpperStatusStrip"
            _upper.SizingGrip = False
            ' A status bar's own height while its panels are still empty.
            _upper.MinimumSize = New Size(0, 22)
            _upper.Items.AddRange(New ToolStripItem() {_message, _progress, _mode})

            _dateTime.Name = "DateTimePanel"
            _user.Name = "UserPanel"
            _district.Name = "DistrictPanel"
            _spacer.Name = "SpacerPanel"
            _spacer.Spring = True
            _memory.Name = "MemoryPanel"
            _usersec.Name = "UsersecPanel"
            _insert.Name = "InsertPanel"
            _insert.Text = "INS"
            _lower.Name = "LowerStatusStrip"
            _lower.Items.AddRange(New ToolStripItem() {_dateTime, _user, _district, _spacer, _memory, _usersec, _insert})

            ' The strip added last docks at the very bottom.
            _form.Controls.Add(_upper)
            _form.Controls.Add(_lower)

            _clock.Interval = 1000
            AddHandler _clock.Tick, AddressOf ClockTick
            AddHandler _form.Disposed, AddressOf FormDisposed
        End Sub

        ''' <summary>
        ''' Adds the two status strips to the bottom of the form and shows them as the status
        ''' strip mode asks, with the form mode in the mode panel.
        ''' </summary>
        Public Sub New(ByVal form As Form, ByVal statusStripMode As TELTANORStatusStripMode, ByVal formMode As DATA_FORM_MODE)
            Me.New(form)
            ApplyModes(statusStripMode, formMode)
        End Sub

#Region "Panels"

        Public ReadOnly Property UpperStatusStrip() As StatusStrip
            Get
                Return _upper
            End Get
        End Property

        Public ReadOnly Property LowerStatusStrip() As StatusStrip
            Get
                Return _lower
            End Get
        End Property

        Public ReadOnly Property MessagePanel() As ToolStripStatusLabel
            Get
                Return _message
            End Get
        End Property

        Public ReadOnly Property ProgressbarPanel() As ToolStripProgressBar
            Get
                Return _progress
            End Get
        End Property

        Public ReadOnly Property DataAccessModePanel() As ToolStripStatusLabel
            Get
                Return _mode
            End Get
        End Property

        Public ReadOnly Property UsersecPanel() As ToolStripStatusLabel
            Get
                Return _usersec
            End Get
        End Property

#End Region

#Region "Set up"

        ''' <summary>
        ''' Shows the lower strip's panels as asked (the spacer pushes the following panels to the
        ''' right) and the progress bar, shows the strips that the status strip mode asks for and
        ''' puts the form mode into the mode panel. Search results and row position have no panel
        ''' in the stand-in.
        ''' </summary>
        Public Sub SetUpStatusStrips(ByVal blnShowDateAndTime As Boolean, ByVal blnShowUser As Boolean, ByVal blnShowDiNo As Boolean, ByVal blnShowSpacer As Boolean, ByVal blnShowProgressBar As Boolean, ByVal blnShowMemory As Boolean, ByVal blnShowSearchResults As Boolean, ByVal blnShowRowPosition As Boolean, ByVal blnShowInsertSwitch As Boolean, ByVal eStatusStripMode As TELTANORStatusStripMode, ByVal FormMode As DATA_FORM_MODE)
            _dateTime.Visible = blnShowDateAndTime
            _user.Visible = blnShowUser
            _district.Visible = blnShowDiNo
            _spacer.Visible = blnShowSpacer
            _progress.Visible = blnShowProgressBar
            _memory.Visible = blnShowMemory
            _insert.Visible = blnShowInsertSwitch
            ApplyModes(eStatusStripMode, FormMode)
        End Sub

        ''' <summary>
        ''' The same set-up under the framework's older parameter names, position by position (the
        ''' older names told of panels and buttons that these strips show as the panels above). The
        ''' modes may also come as other enumerations of the same values.
        ''' </summary>
        Public Sub SetUpStatusStrips(ByVal ShowLeftPanel As Boolean, ByVal ShowPanelMessage As Boolean, ByVal ShowSubstitution As Boolean, ByVal ShowRightPanel As Boolean, ByVal ShowCancelButton As Boolean, ByVal ShowPrintButton As Boolean, ByVal ShowSignOnButton As Boolean, ByVal ShowJobListButton As Boolean, ByVal ShowHelpButton As Boolean, ByVal StatusStripMode As Object, ByVal e_DataFormMode As Object)
            SetUpStatusStrips(ShowLeftPanel, ShowPanelMessage, ShowSubstitution, ShowRightPanel, ShowCancelButton, ShowPrintButton, ShowSignOnButton, ShowJobListButton, ShowHelpButton, CType(StatusStripMode, TELTANORStatusStripMode), CType(e_DataFormMode, DATA_FORM_MODE))
        End Sub

        Private Sub ApplyModes(ByVal stripMode As TELTANORStatusStripMode, ByVal formMode As DATA_FORM_MODE)
            _upper.Visible = (stripMode <> TELTANORStatusStripMode.AllOff)
            _lower.Visible = (stripMode = TELTANORStatusStripMode.Standard)
            Select Case formMode
                Case DATA_FORM_MODE.Add
                    _mode.Text = "Add"
                Case DATA_FORM_MODE.Edit
                    _mode.Text = "Change"
                Case DATA_FORM_MODE.View
                    _mode.Text = "Inquiry"
                Case DATA_FORM_MODE.SearchMode
                    _mode.Text = "Search"
                Case Else
                    _mode.Text = ""
            End Select
            _user.Text = TELTANORClass.UserName
            _district.Text = TELTANORClass.UserDiNo
            ClockTick(Nothing, EventArgs.Empty)
            _clock.Start()
        End Sub

#End Region

#Region "Texts"

        ''' <summary>
        ''' Shows the message in the message panel (no message empties it); a message is also kept in
        ''' the framework's status log (TELTANORGlobal.ShowStatus).
        ''' </summary>
        Public Sub SetStatusMessage(Optional ByVal message As String = "")
            _message.Text = message
            If Not String.IsNullOrEmpty(message) Then TELTANORGlobal.AddStatus(0, message)
        End Sub

        ''' <summary>Shows the user's security string for the form.</summary>
        Public Sub setUsersecString(ByVal usersec As String)
            _usersec.Text = usersec
        End Sub

        Private Sub ClockTick(ByVal sender As Object, ByVal e As EventArgs)
            _dateTime.Text = Date.Now.ToString("MM/dd/yyyy hh:mm tt")
            _memory.Text = (GC.GetTotalMemory(False) \ 1024).ToString("N0") & " KB"
        End Sub

        Private Sub FormDisposed(ByVal sender As Object, ByVal e As EventArgs)
            _clock.Stop()
            _clock.Dispose()
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The framework's builder of hourly-cycle control groups. The program only declares one and
    ''' never makes or uses it.
    ''' </summary>
    Public Class HourlyCycleControlGroupBuilder
    End Class

End Namespace

Namespace QSSSystem.QSSNetBase

    ''' <summary>The older name of TELTANORStatusStripManager.</summary>
    Public Class QSSStatusStripManager
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

        Public Sub New(ByVal form As Form)
            MyBase.New(form)
        End Sub

    End Class

End Namespace

Namespace TELTANORSystem.QSSNETBase

    ''' <summary>TELTANORStatusStripManager under the QSSNETBase namespace.</summary>
    Public Class TELTANORStatusStripManager
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

        Public Sub New(ByVal form As Form)
            MyBase.New(form)
        End Sub

    End Class

End Namespace
