' Implements the developer PERS Data form's lifecycle handlers and the two server fetches behind
' it: the retirement master records for the current employee, and the PERS transaction control
' record for the chosen year and month. Each fetch has the same shape. It fills search parameters,
' attaches a completion handler, sets _IsSearching and calls GetRecords on the shared socket
' proxy, then pumps Application.DoEvents until the handler clears _IsSearching and _IsProcessing.
' The handler detaches itself so that each request gets exactly one callback. Closing the form
' saves the displayed period into _PERSPresetDate and lowers the shared instance count that Load
' raised.
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase.LinkNode
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.RETSYS.D_RET_MASTER
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

    Private WithEvents _RetMaster As New RetMaster
    Private WithEvents _MTransCtl As New MTransCtl
    Private _SSNClass As New SSNClass

    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1

    ''' <summary>
    ''' Shared by every instance of the form. Load adds one and FormClosing subtracts one.
    ''' </summary>
    Private Shared _InstanceCount As Int32 = 0

    Private _DEFAULTDESC As String = "PERS Data (CARTRP)"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property MyLinkNode As LinkNode

#Region " Data Form Event Handlers "
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Any failure while closing the progress display is swallowed, so activating the form
            ' never throws.
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim YearString As String
        Dim YearInt As Integer
        Dim MonthInt As Integer

        ' This is reset on every close attempt, so it is set only when the user chooses Cancel in
        ' the dialog below.
        _CloseCancelled = False
        ' The save prompt appears only when the form is in a mode and holds unsaved edits.
        If ((Mode <> DATA_FORM_MODE.NOMODE) AndAlso (IsDirty = True)) Then
            Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                        "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                        0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Case Is = System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    _CloseCancelled = True
                    ' Leaving here also skips the preset update and the instance-count decrement,
                    ' because the form stays open.
                    Exit Sub

                Case Is = System.Windows.Forms.DialogResult.Yes
                    SaveData(Nothing)

            End Select

        End If

        'Update PERS Data Preset period with form period
        'this will send the PERS Data form to the same pay period when opened 
        YearString = qtxtYear.Text
        ' A non-numeric year leaves _PERSPresetDate unchanged.
        If IsNumeric(YearString) Then
            YearInt = getFullYear(qtxtYear.Text)
            MonthInt = Month()
            ' Month() is clamped into 1..12 so DateSerial always gets a valid month. For example,
            ' 0 becomes 1 and 13 becomes 12, giving the first day of that month in the year
            ' returned by getFullYear.
            If (MonthInt < 1) Then MonthInt = 1
            If (MonthInt > 12) Then MonthInt = 12
            _PERSPresetDate = DateSerial(YearInt, MonthInt, 1)

        End If

        tmrCloseProgress.Enabled = False
        tmrRotate.Enabled = False
        _InstanceCount -= 1

    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Hide Hidden Columns
        qgRetTrans.Columns("colSeqNo").Visible = False
        qgRetTrans.Columns("colSort").Visible = False
        qgRetTrans.Columns("colRowNumber").Visible = False
        btnRegressPeriod.Visible = False

        ' Replaces the instance created by the field initializer, so event wiring made later
        ' applies to this new object.
        _MTransCtl = New MTransCtl
        qlRTStatus.Text = ""
        qlRetSys.Text = "(RS: 02) " & "*"
        SetUpStatusStrips()
        SetupMenuIcons()
        SetupGender()
        SetGridColumnWidths()

        ' The flag is raised only while SetupPresetDate runs, so any code that checks
        ' _IsRegressing sees true during preset setup and false afterwards.
        _IsRegressing = True
        SetupPresetDate(False)
        _IsRegressing = False

        _InstanceCount += 1

        ' The form opens on whichever employee is selected on the main form at load time.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        Me.Location = New Point(0, 0)
        Me.Height = 1080
        Me.Width = 1357

        ShowMTRANSCTLStatus()

    End Sub

    Private Sub frmPERSData_Developer_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every repaint so the caption follows the current Description(). Errors are
            ' ignored so painting cannot fail.
            CoreRoutines.SetupFormCaption(Me, Description() + " DEVELOPER", modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
            'ignore 
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'call to bring app to front and set focus
        Me.Activate()
    End Sub

#End Region

    Private Sub GetRetMaster()
        Dim newRetMaster As New RetMaster

        ' Returns silently if another request is still running, because the two fetches share the
        ' same busy flags.
        If (_IsSearching Or _IsProcessing) Then Exit Sub

        Dim RetMasterSP As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With RetMasterSP
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            ' The status sent is two spaces, passed as it stands.
            .Status = "  "

        End With
        _RetMaster.SearchParms = RetMasterSP

        Try

            ' Attached per request and removed by RetMasterDataRcvd, or by the catch block if
            ' GetRecords throws.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

            _IsSearching = True
            _IsProcessing = False

            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            ' Blocks this method while still processing UI messages. The loop ends only when
            ' RetMasterDataRcvd resets both flags.
            While (_IsSearching Or _IsProcessing)
                Application.DoEvents()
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
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
        End Try

        Dim RecNo As Integer = 0
        ' One slot per returned record string. An empty result gives ReDim (-1), which makes a
        ' zero-length array.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        Dim ClassInstance As D_RET_MASTER
        For Each RecX As String In _RetMasterRecs
            ClassInstance = New D_RET_MASTER("")
            ' Each record string is parsed according to the server data type reported by the
            ' socket proxy.
            ClassInstance = ClassInstance.FromString(RecX, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(RecNo) = ClassInstance
            RecNo += 1

        Next

        ' Freshly loaded data counts as unmodified.
        _IsDirty = False
        _IsProcessing = False

    End Sub

    Private Function GetMTRANSCTL() As Boolean
        Dim MTransCtlSP As MTransCtl.MTransCtlSearchParms

        Dim RetYear As Integer
        Dim MonthNdx As Integer
        Dim RetYearStr As String

        ' Example: "2023" parses and "23" parses, and both go on to getFullYear. "250" falls in
        ' 100..999 and is rejected. "abc" fails to parse.
        If (Not Integer.TryParse(qtxtYear.Text, RetYear)) Then
            DisplayStatus("Year is required for search")
            Return False

        ElseIf ((RetYear > 99) AndAlso (RetYear < 1000)) Then
            DisplayStatus("Invalid year")
            Return False

        Else
            RetYearStr = getFullYear(RetYear.ToString)

        End If

        'the month is base on the cbo box and the index of the combobox
        '    is added by 1.  
        MonthNdx = qcboMonth.SelectedIndex + 1

        ' Unless a search is forced, a request for the same year and month as the last fetch
        ' returns True without contacting the server.
        If (Not _ForceMTRANSCtlSearch) Then
            'avoid refresh with same data
            If (IsNumeric(_MTransCtlMth) AndAlso IsNumeric(_MTransCtlYear)) _
                  AndAlso (RetYearStr = _MTransCtlYear) Then

                If _MTransCtlMth = Month() Then Return True

            End If

        End If


        If (_IsSearching Or _IsProcessing) Then Return False

        _MTransCtlYear = RetYearStr
        _MTransCtlMth = Month()

        ' The year box is rewritten with the getFullYear form of the year that was just searched.
        qtxtYear.Text = _MTransCtlYear

        _StopSearching_Clicked = False

        _MTransCtlRec = New M_TRANS_CTL

        'it has to know the timeframe
        MTransCtlSP = New MTransCtl.MTransCtlSearchParms
        MTransCtlSP.Year = RetYearStr
        MTransCtlSP.Month = _MTransCtlMth
        ' The search always targets the PERS retirement system.
        MTransCtlSP.RetirementSystem = MTransCtl.eRetirementSystem.PERS


        If (_IsSearching Or _IsProcessing) Then Return False

        _MTransCtl.SearchParms = MTransCtlSP

        Try

            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd

            _IsSearching = True
            _IsProcessing = False

            StartProgress()
            ' The cancel button is shown only while the request is outstanding and is hidden again
            ' on both the success path and the failure path.
            ToggleCancelButton(True)
            _MTransCtl.GetRecords(EntryPoint._MySocketProxy)

            ' Same message-pumping wait as GetRetMaster. MTransCtlDataRcvd ends it by clearing
            ' both flags.
            While (_IsSearching Or _IsProcessing)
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

        ToggleCancelButton(False)
        CloseProgress(True)
        Return True

    End Function


    Private Sub MTransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        _IsProcessing = True
        _IsSearching = False

        Try
            ' If reading the result throws, _MTransCtlRec keeps the empty M_TRANS_CTL created
            ' before the request.
            _MTransCtlRec = _MTransCtl.Requested_MTransCtl
        Catch ex As Exception
        End Try


        ' Clearing this flag releases the wait loop in GetMTRANSCTL.
        _IsProcessing = False

    End Sub

End Class
