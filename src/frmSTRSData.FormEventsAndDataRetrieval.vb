' Loads and displays one employee's retirement master data and the master transaction-control
' record for a chosen year and month, and handles the form's open, close, move and key events.
' Load sets up the grid, menus, gender list and preset date, takes the employee selected on the
' main form and shows the transaction-control status; closing asks before discarding changes,
' remembers a preset date and saves the window layout. Both fetches set search parameters, attach
' a completion handler, call GetRecords through the socket proxy, then pump messages until the
' handler clears _IsSearching and _IsProcessing. Because both fetches share those two flags, a new
' search is refused while either is set.
Imports System.ComponentModel
Imports System.Text
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Global
Imports TELTANORSystem.Security.Global
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.SharedStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
''' <summary>
''' This Class encompasses the functionality necessary to view, add, edit, and/or delete
''' information on the master STRS information displayed on the main form. Primary table
''' is the retirement master table (Ret_Master).
''' </summary>
''' <remarks></remarks>
Partial Friend Class frmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all instances of the form: Load adds one and FormClosing subtracts one, but only
    ''' for a close that is not cancelled.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0

#Region "Private class variables and properties"
    '_RetMaster will be the class variable used here. 
    Private WithEvents _RetMaster As New RetMaster
    ' Purpose: Setup the class for MTRANSCtl table (master transaction control table)
    '          This is shared data for all transaction edit modules that make current only
    '          after complete.
    Private WithEvents _MTransCtl As New MTransCtl
    ''' <summary>
    ''' Used by LoadEmpFields to fill two caption strings that follow the employee name in the
    ''' header.
    ''' </summary>
    Private _SSNClass As New SSNClass
    Private m_Middle As Single = 0.0F
    Private m_Delta As Single = 0.1F
#End Region
#Region "Public standard class properties"
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property
#End Region
#Region "Public form class methods"
    Public Sub New()

        _DEFAULTDESC = "STRS Data (CARTRS)"
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
#Region "Private form methods"


    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Not sender Is Nothing Then
            End If
            TELTANORGlobal.CloseProgress()  ' ensure that the close progress is false when this form is called.   
            ' Lets pending window messages, such as the progress display closing, be handled
            ' before the form is raised.
            System.Windows.Forms.Application.DoEvents()
            BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSTRSData_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Reset on every close attempt, so it reflects only the current attempt.
        _CloseCancelled = False
        e.Cancel = False
        ' Only editable modes with unsaved changes prompt; if the user declines, the method exits
        ' before the preset date, instance count and layout are touched.
        If Not Mode = TELTANOREnumerations.DATA_FORM_MODE.DISPLAY_ONLY Then
            If Me.IsDirty Then
                Me.BringToFront()
                Me.Focus()
                If Not ConfirmClose(Me.Description) Then
                    e.Cancel = True
                    _CloseCancelled = True
                    Exit Sub
                End If
            End If
        End If

        ' The preset date is stored only when the year box is numeric, and the month is clamped to
        ' 1 to 13; DateSerial rolls month 13 into January of the next year, so year 2024 with
        ' month 13 gives 1 January 2025.
        If IsNumeric(qtxtYear.Text) Then
            Dim iYear As Integer = CType(getFullYear(qtxtYear.Text), Integer)
            Dim iMonth As Integer = Month()
            If iMonth < 1 Then
                iMonth = 1
            ElseIf iMonth > 13 Then
                iMonth = 13
            End If

            _STRSPresetDate = DateSerial(iYear, iMonth, 1)
        End If

        ' Stops the timer so it cannot fire against a closed form.
        tmrCloseProgress.Enabled = False
        _InstanceCount -= 1

        ' Bounds are saved only in the Normal state, so maximized or minimized sizes are never
        ' stored.
        If Me.WindowState = FormWindowState.Normal Then SaveFormLocSize(Me, SettingsSTRSLocSize)
        SaveColumnWidths()
    End Sub
    Private Sub frmSTRSData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
            End If

            Dim PickerControl As TELTANORNullableCalendarEditingControl

            ' Only the nullable calendar editor is handled; focus in any other control leaves the
            ' key alone.
            PickerControl = TryCast(Me.ActiveControl, TELTANORNullableCalendarEditingControl)
            If PickerControl Is Nothing Then Exit Sub

            ' And binds tighter than OrElse, so this matches Enter alone or Alt together with
            ' Down.
            If e.KeyCode = Keys.Enter OrElse e.Alt And e.KeyCode = Keys.Down Then
                ' An empty picker or one still showing its placeholder text starts from today's
                ' date.
                If PickerControl.Value Is Nothing OrElse PickerControl.Value.ToString = "<Select Date>" Then
                    PickerControl.Value = Today.ToShortDateString
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These three columns stay in the grid but are hidden from the user.
        qgRetTrans.Columns.Item("colSeqNo").Visible = False
        qgRetTrans.Columns.Item("colSort").Visible = False
        qgRetTrans.Columns.Item("colRowNumber").Visible = False
        btnRegressPeriod.Visible = False
        _MTransCtl = New MTransCtl
        qlRTStatus.Text = ""
        qlRetSys.Text = "(RS: 01) *"
        Me.SetUpStatusStrips()
        SetupMenuIcons()
        SetupGender()
        SetGridColumnWidths()
        _IsRegressing = True ' Next call is going to regress the preset date.
        SetupPresetDate(False)
        _IsRegressing = False 'Disable regressing calls for more business
        _InstanceCount = _InstanceCount + 1
        _IsLoaded = True

        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        SetupFormLocSize(Me, SettingsSTRSLocSize, False)
        ' Runs last, after the employee and the preset date are both in place.
        ShowMTRANSCTLStatus()
    End Sub
    Private Sub frmSTRSData_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' The caption is rebuilt on every repaint; any error is swallowed so painting is never
            ' interrupted.
            CoreRoutines.SetupFormCaption(Me, Description, modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Not Me.WindowState = FormWindowState.Normal Then Exit Sub
        SaveFormLocSize(Me, SettingsSTRSLocSize)
    End Sub
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Not Me.WindowState = FormWindowState.Normal Then Exit Sub
        ' Moves during construction or while hidden are not saved, which keeps startup positioning
        ' from overwriting the stored location.
        If Not Me.Visible OrElse Not Me.Created Then Exit Sub
        SaveFormLocSize(Me, SettingsSTRSLocSize)
    End Sub
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Activate()
        BringToFront()
    End Sub
#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Fills _RetMasters with the records for the current employee's SSN and district. The caller
    ''' is held in a DoEvents loop until RetMasterDataRcvd clears both flags; on an exception the
    ''' handler is detached and the flags are reset, and CloseProgress(True) still runs afterwards
    ''' because execution continues past the Catch.
    ''' </summary>
    Private Sub GetRetMaster()
        Dim rw As New RetMaster
        ' Guards against re-entry, since the wait loops below pump messages and other events can
        ' try to start a search.
        If _IsSearching Or _IsProcessing Then Exit Sub
        Dim sp As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        sp.SSN = _CurrentEmployee.SSN
        sp.District = _CurrentEmployee.District

        sp.Status = "  "  'blank status

        _RetMaster.SearchParms = sp
        Try
            ' The handler is attached before GetRecords, so a completion raised during the call is
            ' not missed.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
            CloseProgress(False)
        End Try
        CloseProgress(True)
    End Sub
    Private Sub RetMasterDataRcvd()
        ' Detaches itself so the handler runs once per request; it sets _IsProcessing before
        ' clearing _IsSearching, so the waiting loop keeps spinning until parsing ends.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False
        Try
            ' If this read fails, the previous contents of _RetMasterRecs are kept and parsed
            ' again.
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch
        End Try
        Dim x As Integer = 0
        ' Sized Count - 1, so three strings fill indices 0 to 2 and an empty list gives a
        ' zero-length array.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        Dim rmRec As D_RET_MASTER
        Dim rstr As String
        For Each rstr In _RetMasterRecs
            rmRec = New D_RET_MASTER("")
            ' Each string is decoded using the server's data type reported by the socket proxy.
            rmRec = rmRec.FromString(rstr, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(x) = rmRec
            x = x + 1
        Next
        ' Freshly loaded data counts as unchanged.
        _IsDirty = False
        _IsProcessing = False
    End Sub
    Private Sub LoadEmpFields()

        StartProgress()
        ' The header text is the display name, five spaces, then the two trimmed captions joined
        ' by one space.
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        Dim Captions(1) As String
        Dim sb As New StringBuilder
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))
        Captions(0) = ""
        Captions(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, Captions)
        sb.Append(Trim(Captions(0)))
        sb.Append(Space(1))
        sb.Append(Trim(Captions(1)))
        DisplayEmployeeName(sb.ToString)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        ' The combo index follows the item order of SetupGender: 0 unknown, 1 female, 2 male. Any
        ' other value leaves the current selection unchanged.
        Select Case _CurrentEmployee.Gender

            Case GENDERINFO.MALE
                qcboGender.SelectedIndex = 2

            Case GENDERINFO.FEMALE
                qcboGender.SelectedIndex = 1
            Case GENDERINFO.UNKNOWN
                qcboGender.SelectedIndex = 0
        End Select
        Dim RetireeName As String = ""
        ' Takes the first record whose status is "A"; if none matches, the box is cleared. An
        ' empty middle initial leaves two spaces between the names.
        For Each rmr As D_RET_MASTER In _RetMasters
            If rmr.DrmStatus = "A" Then
                RetireeName = rmr.DrmFirstName & " " & rmr.DrmMidInit _
                    & " " & rmr.DrmLastName
                Exit For
            End If
        Next
        qtxtRetireName.Text = RetireeName
        CloseProgress(True)
    End Sub

#End Region
#Region "Private retrieval methods"

#End Region
#Region "MTRANSCTL Private methods"
    'Class Purpose: Class awaits nudge to start searching for MTransCtl records.
    'The nudge comes from Monthid combobox for selection.
    Private Function GetMTRANSCTL() As Boolean
        ' The record is replaced before validation, so even a failed call leaves a new empty
        ' record in place.
        _MTransCtlRec = New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Dim sp As MTransCtl.MTransCtlSearchParms
        sp = New MTransCtl.MTransCtlSearchParms
        ' Pickup forced year and convert to full year if necessary
        Select Case Trim(qtxtYear.Text).Length
            Case 0
                DisplayStatus("Year and Month are required for search")
                Return False
            Case 1, 2
                sp.Year = CoreRoutines.getFullYear(CoreRoutines.GetFixedLengthString(Trim(qtxtYear.Text), 2, "0"c, False))
            Case 3
                DisplayStatus("Year should be 1, 2, or 4 digits")
                Return False
            Case 4
                sp.Year = Trim(qtxtYear.Text)
        End Select
        ' Pickup forced month (which is selected in MONTHID box and should be in
        ' xx ISA mm ssss format.

        sp.Month = Trim(MonthID)

        sp.RetirementSystem = MTransCtl.eRetirementSystem.STRS  'Force STRS MTrans
        ' Checked after the year validation, so year errors are still reported while a search is
        ' pending.
        If _IsSearching Or _IsProcessing Then Return False
        ' instruct the server to go search for the record
        _MTransCtl.SearchParms = sp
        Try
            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            ' The cancel button is available only while waiting; MTransCtlDataRcvd reads
            ' _StopSearching_Clicked when the result arrives.
            ToggleCancelButton(True)
            _MTransCtl.GetRecords(EntryPoint._MySocketProxy)
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            _IsSearching = False
            _IsProcessing = False
            ' On failure the progress strip is hidden and the result is False. True means only
            ' that the wait ended without an exception, not that a record was found.
            tspProgress.Visible = False
            ToggleCancelButton(False)
            CloseProgress(False)
            Return False
        End Try
        ToggleCancelButton(False)
        CloseProgress(True)
        Return True
    End Function
    Private Sub MTransCtlDataRcvd()
        ' Same pattern as RetMasterDataRcvd: detach, then mark processing until the record is
        ' stored.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        _IsProcessing = True
        _IsSearching = False
        Try
            _MTransCtlRec = _MTransCtl.Requested_MTransCtl
        Catch
        End Try
        _IsProcessing = False
        ' A cancelled search still stores whatever record arrived; only the flag is reset and the
        ' status line reports the cancellation.
        If _StopSearching_Clicked Then
            _StopSearching_Clicked = False
            qlRTStatus.Text = "the search was cancelled"
        End If
    End Sub


#End Region

End Class 'Partial Friend Class frmSTRSData
