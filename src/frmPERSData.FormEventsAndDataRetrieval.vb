' Provides the PERS data form's lifecycle handlers and its two server lookups, along with filling
' the employee header. Load hides the grid's helper columns, sets up the status strips, menus,
' gender list and preset date, then takes the employee selected on the main form. Closing asks
' before discarding dirty data, then keeps the chosen year and month as the preset date and saves
' the window bounds and column widths. GetRetMaster and GetMTRANSCTL each attach a completion
' handler, start a request through the socket proxy and pump messages until that handler clears
' the shared _IsSearching and _IsProcessing flags. While either flag is set, neither lookup will
' start a new request. LoadEmpFields reads the _RetMasters array that GetRetMaster fills.
Imports TELTANORSystem
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Constants
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Imports PayrollRef.PayrollRef


Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region " Class level variables "

    ''' <summary>
    ''' Shared by every instance of the form. Load raises it, and FormClosing lowers it only when
    ''' the close goes ahead, so a cancelled close leaves the count unchanged.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0

#End Region

    Private WithEvents _RetMaster As New RetMaster
    Private WithEvents _MTransCtl As New MTransCtl
    ''' <summary>
    ''' MTransCtlDataRcvd sets this when reading the result throws. GetMTRANSCTL checks it after its
    ''' wait loop to decide between True and False.
    ''' </summary>
    Private _MTransCtlFailed As Boolean = False


#Region " Class level Constructor "

    Public Sub New()

        '-- Add any initialization after the InitializeComponent() call.

        InitializeComponent()

    End Sub

#End Region

#Region "Show starting screen when form is opened"

    Public Property MyLinkNode() As LinkNode


    ''' <summary>
    ''' Pumping messages after closing the progress dialogs lets them disappear before the form is
    ''' raised. Any exception here is ignored.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            If Not sender Is Nothing Then
                '-- dummy code to avoid compiler warning
            End If

            '-- close the progress dialogs
            TELTANORGlobal.CloseProgress()
            System.Windows.Forms.Application.DoEvents()

            '-- show the data input screen
            Me.BringToFront()

        Catch ex As Exception

        End Try


    End Sub


#End Region

#Region "Event handlers for creation, activation, closing and resizing events for this form instance"


    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '-- default cancel property
        _CloseCancelled = False
        e.Cancel = False

        '-- if we're on an actual record, and data has changed since our last save, give the user a chance to save it
        If Me.Mode <> DATA_FORM_MODE.None AndAlso IsDirty Then

            '-- make sure we're visible to the user
            Me.BringToFront()

            '-- make sure we have focus
            Me.Focus()

            ' When the user declines, the close is cancelled and the method returns early. The
            ' preset date, instance count, bounds and column widths are then left untouched.
            If Not ConfirmClose(Description) Then

                e.Cancel = True
                _CloseCancelled = True
                Return

            End If

        End If

        'save preset date
        If IsNumeric(qtxtYear.Text) Then
            Dim wyear As Integer = getFullYear(qtxtYear.Text)
            Dim wmonth As Integer = CInt(Month())
            ' A month outside 1 to 12 is clamped to the nearest end, so 0 becomes January and 13
            ' becomes December. The preset date is always the first day of that month.
            If wmonth < 1 Then
                wmonth = 1
            ElseIf wmonth > 12 Then
                wmonth = 12
            End If
            _PERSPresetDate = DateSerial(wyear, wmonth, 1)
        End If

        '-- close the progress dialog
        tmrCloseProgress.Enabled = False

        'save column widths to CURRENT DIVISION/USER REGISTRY settings
        _InstanceCount -= 1

        ' Bounds are stored only in the normal window state, so maximized or minimized sizes are
        ' never saved.
        If Me.WindowState = FormWindowState.Normal Then SaveFormLocSize(Me, SettingsPERSLocSize)
        SaveColumnWidths()
    End Sub

    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '*** load can't cancel close operation ***

        'hide columns
        qgRetTrans.Columns("colRowNumber").Visible = False
        qgRetTrans.Columns("colSeqNo").Visible = False
        qgRetTrans.Columns("colSort").Visible = False

        btnRegressPeriod.Visible = False

        _MTransCtl = New MTransCtl
        qlRTStatus.Text = ""
        qlRetSys.Text = "(RS: 02) *"

        SetUpStatusStrips()
        SetupMenuIcons()
        SetupGender()

        'set gridcolumnwidths
        SetGridColumnWidths()

        ' _IsRegressing is set only while SetupPresetDate(False) runs and is cleared straight
        ' after.
        _IsRegressing = True
        SetupPresetDate(False)
        _IsRegressing = False

        _InstanceCount += 1
        _IsLoaded = True
        ' The form always starts on the employee currently selected on the main form.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        SetupFormLocSize(Me, SettingsPERSLocSize, False)

        ShowMTRANSCTLStatus()

    End Sub

    Private Sub frmPERSData_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every paint, so the caption follows any change to Description. Errors are
            ' ignored.
            Call SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        'save form resize
        If Not Me.WindowState = FormWindowState.Normal Then Exit Sub
        SaveFormLocSize(Me, SettingsPERSLocSize)
    End Sub

    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        'save form move
        If Not Me.WindowState = FormWindowState.Normal Then Exit Sub
        ' Move events fire while the form is still being created or is hidden, and those positions
        ' are skipped.
        If Not Me.Visible OrElse Not Me.Created Then Exit Sub
        SaveFormLocSize(Me, SettingsPERSLocSize)
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
        Me.BringToFront()
    End Sub


#End Region

#Region " Data retrieval operations "

    Private Sub GetRetMaster()

        Dim retm As New RetMaster

        ' Returns quietly when another lookup is still waiting or processing.
        If _IsSearching Or _IsProcessing Then Exit Sub

        ' The parameters are read into a local, changed and assigned back, so the changes reach
        ' _RetMaster only through the assignment below.
        Dim searchparms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        searchparms.SSN = _CurrentEmployee.SSN
        searchparms.District = _CurrentEmployee.District
        searchparms.Status = "  "
        _RetMaster.SearchParms = searchparms

        Try

            ' The handler is added for each search and removed in RetMasterDataRcvd or when the
            ' request fails, so repeated searches never stack handlers.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ' Both flags stay set until RetMasterDataRcvd clears them, and that is what ends the
            ' wait loop below.
            _IsSearching = True
            _IsProcessing = False

            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            While _IsSearching Or _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While

        Catch ex As Exception
            _IsSearching = False
            _IsProcessing = False
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            CloseProgress(False)
        End Try

        CloseProgress(True)
    End Sub

    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' _IsProcessing is raised before _IsSearching is lowered, so the waiting loop never sees
        ' both flags false partway through.
        _IsProcessing = True
        _IsSearching = False

        Try
            ' If this throws, no records are kept from the previous search.
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            ' On failure the array becomes empty, so LoadEmpFields finds no active record and
            ' leaves the retirement name blank.
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Return
        End Try

        '--store returned data in a more convenient place
        Dim i As Integer = 0
        Dim record As String
        Dim item As D_RET_MASTER

        ' The array is sized to the record count, so three records fill indexes 0 to 2 in the
        ' order they were returned.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each record In _RetMasterRecs
            item = New D_RET_MASTER("")
            item = item.FromString(record, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(i) = item
            i += 1
        Next

        ' Freshly loaded data counts as unsaved-change free.
        _IsDirty = False

        _IsProcessing = False

    End Sub

    Private Function GetMTRANSCTL() As Boolean

        _MTransCtlRec = New M_TRANS_CTL
        Dim searchparms As New MTransCtl.MTransCtlSearchParms

        ' A blank year or a three-digit year stops the search with a status message. A one- or
        ' two-digit year is made two characters with "0" fill and passed to getFullYear, and a
        ' four-digit year is used as typed.
        Select Case Trim(qtxtYear.Text).Length
            Case 0
                DisplayStatus("Year is required for search")
                Return False

            Case 1, 2
                searchparms.Year = CoreRoutines.getFullYear(CoreRoutines.GetFixedLengthString(Trim(qtxtYear.Text), 2, "0"c, False))
            Case 3
                DisplayStatus("Year should be 1, 2, or 4 digits")
                Return False

            Case 4
                searchparms.Year = Trim(qtxtYear.Text)
        End Select
        searchparms.Month = Month()

        searchparms.RetirementSystem = MTransCtl.eRetirementSystem.PERS

        ' This guard comes after the year check, so a bad year is reported even while another
        ' request is running.
        If _IsSearching Or _IsProcessing Then Exit Function
        _MTransCtl.SearchParms = searchparms

        Try

            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            _IsSearching = True
            _IsProcessing = False
            ' The flag is cleared before each request, so a failure from an earlier search cannot
            ' make this one return False.
            _MTransCtlFailed = False

            StartProgress()
            ' The cancel button stays enabled only while the request is running, and every exit
            ' path below turns it off again.
            ToggleCancelButton(True)
            _MTransCtl.GetRecords(EntryPoint._MySocketProxy)

            While _IsSearching Or _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While

        Catch ex As Exception
            _IsSearching = False
            _IsProcessing = False
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            ToggleCancelButton(False)
            CloseProgress(False)
            Return False
        End Try
        ' The request finished, but reading its result failed in MTransCtlDataRcvd, so this is
        ' reported as a failed lookup.
        If _MTransCtlFailed Then
            ToggleCancelButton(False)
            CloseProgress(False)
            Return False
        End If
        ToggleCancelButton(False)
        CloseProgress(True)

        Return True

    End Function

    Private Sub MTransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        ' The flags are switched in the same order as in RetMasterDataRcvd, for the same reason.
        _IsProcessing = True
        _IsSearching = False

        Try
            _MTransCtlRec = _MTransCtl.Requested_MTransCtl
        Catch ex As Exception
            _MTransCtlFailed = True
        End Try

        _IsProcessing = False
        ' The stop flag is reset once its message has been shown, so the next search starts
        ' uncancelled.
        If _StopSearching_Clicked Then
            _StopSearching_Clicked = False
            qlRTStatus.Text = "the search was cancelled"
        End If
    End Sub

#End Region


    Private Sub LoadEmpFields()
        Dim extendfields(1) As String
        Dim namestring As New System.Text.StringBuilder

        StartProgress()
        'It is assumed that the SSN has already been validated.  So in this RTN just put the drop the space after the 3rd digit
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        '----------------------------------
        'setup employee name and externded data
        '----------------------------------

        namestring.Append(Employee.getDisplayedName(_CurrentEmployee))
        ' The header reads as the displayed name, five spaces, then the two trimmed extended
        ' fields joined by one space. For example, "DOE JOHN" with fields "12 " and "34" gives
        ' "DOE JOHN     12 34".
        namestring.Append(Space(5))
        extendfields(0) = "" : extendfields(1) = ""

        ' Both slots start empty, so any field GetSSN_ExtRef leaves unset adds nothing visible
        ' after trimming.
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, extendfields)

        Dim _firstnumberfields As String = extendfields(0)
        Dim _secondnumbers As String = extendfields(1)

        namestring.Append(Trim(_firstnumberfields))
        namestring.Append(Space(1))
        namestring.Append(Trim(_secondnumbers))
        DisplayEmployeeName(namestring.ToString)

        '----------------------------------
        'employee information
        '----------------------------------
        qtxtDistrict.Text = _CurrentEmployee.District()
        qtxtEmpType.Text = _CurrentEmployee.EmpType()


        '----------------------------------
        'gender
        '----------------------------------
        'NOTE:  this is setup in frmPERSdata as it is the same for all data forms
        Select Case CInt(_CurrentEmployee.Gender)
            ' The combo order of SetupGender is 0 unknown, 1 female, 2 male. Any other gender value
            ' leaves the selection as it was.
            Case CInt(GENDERINFO.MALE) : qcboGender.SelectedIndex = 2
            Case CInt(GENDERINFO.FEMALE) : qcboGender.SelectedIndex = 1
            Case CInt(GENDERINFO.UNKNOWN) : qcboGender.SelectedIndex = 0
        End Select

        Dim junk As String

        junk = ""
        Dim obj As D_RET_MASTER
        ' Only the first record with status "A" supplies the retirement name. With no such record,
        ' or an empty array, the box is cleared.
        For Each obj In _RetMasters
            If obj.DrmStatus = "A" Then
                junk = obj.DrmFirstName & " " & obj.DrmMidInit & " " & obj.DrmLastName
                Exit For
            End If
        Next
        qtxtRetireName.Text = junk


        CloseProgress(True)

    End Sub


End Class
