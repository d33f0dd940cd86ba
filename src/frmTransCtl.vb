' Lets the user look up and change the status of one reporting period, a year plus a month, for
' either the STRS or the PERS system, picked from the first four characters of Description.
' Changing the year or the month calls GetData, which asks _MTransCtl for the record;
' TransCtlDataRcvd then shows the status, the dates and the audit fields, stores the status code
' in _OrigStatus and renames the save buttons. Saving turns _OrigStatus into the next status in
' PopXferRecord, sends it through _MTransCtl.Update, and FinishedUpdating reports the result.
' FormHolding disables the controls while a server request is pending. Mode falls back to inquiry
' unless the link node grants "W" security.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports statements "



#End Region

''' <summary>
''' Form for managing reporting periods (open or closed)
''' </summary>
Friend Class frmTransCtl

#Region " Class Level Declarations "

    Private WithEvents _RetMaster As New RetMaster()
    ''' <summary>
    ''' Data object for the transaction-control records. Its status messages come in through
    ''' WithEvents. The completion events NotifyGetRecordsDone and NotifyRecordUpdated are attached
    ''' with AddHandler for each request and removed in the callback, so each request triggers its
    ''' handler once.
    ''' </summary>
    Private WithEvents _MTransCtl As New MTransCtl()

    '''--- StatusStrip Manager object
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    '''--- Form level fields
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1!
    Private _HatchColor As Color

    ' used to store a reference to the object that called the close method
    Private _CloseCaller As Object
    ''' <summary>
    ''' Cleared on every close in DataForm_FormClosing, so closing is never held back.
    ''' </summary>
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    ''' <summary>
    ''' True only for a save started from Save and Exit; FinishedUpdating reads it to close the form
    ''' after a successful save, then clears it.
    ''' </summary>
    Private _SaveClose As Boolean

    '''--- Field indicates PERS 
    Private _TypeDisp As String
    ''' <summary>
    ''' Status code of the period currently shown ("O", "C", "R", or "" when no record exists or
    ''' none has been fetched); PopXferRecord derives the next status from it.
    ''' </summary>
    Private _OrigStatus As String
    ''' <summary>
    ''' Record sent to the server by SaveData; PopXferRecord fills its system, year, month and new
    ''' status just before each update.
    ''' </summary>
    Private _XferRecord As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
    ''' <summary>
    ''' When True, DisplayStatus still logs but stops writing to the status bar, so the "Save
    ''' succeeded" message stays visible; SaveData clears it at the start of each save.
    ''' </summary>
    Private _KeepMsg As Boolean
    ''' <summary>
    ''' Supplies the form's description and the security flag that the Mode setter checks.
    ''' </summary>
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Used as the description when no link node is set and _TypeDisp is not "PERS".
    ''' </summary>
    Private _DEFAULTDESCSTRS As String = "STRS Reporting Period Control (CARTPCS)"
    Private _DEFAULTDESCPERS As String = "PERS Reporting Period Control (CARTPCP)"
#End Region

#Region " Constructor / Form Events "

    Private Sub frmTransCtl_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub


    ''' <summary>
    ''' Allows every close and saves the size only in the Normal window state, so minimized or
    ''' maximized dimensions are never stored as the form's size.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '''--- Save form sizes
        If Me.WindowState = FormWindowState.Normal Then
            Call SaveFormLocSize(Me, SettingsTRANSCTLFormLocSize)
        End If

        '''--- Next record -- allow form to close
        _CloseCancelled = False
        e.Cancel = False


        If (_MTransCtl IsNot Nothing) Then
        End If
    End Sub


    ''' <summary>
    ''' The order matters: status strips and toolbar first, then the controls are held while
    ''' defaults are filled, and setting Mode at the end re-enables the save buttons as the mode
    ''' allows.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '''--- Setup status strips
        Call SetUpStatusStrips()

        '''--- Set up Menu Icons
        Call SetupMenuIcons()

        '''--- Set up Toolbar
        Call SetupToolbar()

        '''--- Form Size & Locations
        Call SetupFormLocSize(Me, SettingsTRANSCTLFormLocSize, False)

        Dim factor As Integer

        '''--- Initialize Form
        Call FormHolding(True)


        '''--- Set fields to default values
        Me.qtxtYear.Text = getFullYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)

        '''--- Check if we are processing PERS or STRS
        _TypeDisp = Strings.Left(Me.Description, 4)

        '''--- Add Pers Month
        If _TypeDisp = "PERS" Then
            '''--- Add months 
            With Me.qcboMonth
                .Items.Clear()
                ' Index 0 is a blank entry so that index N means month N; ValidateData and the
                ' change handlers treat index 0 as no month selected.
                .Items.AddRange(New Object() {" ", _
                                      "01 - January", _
                                      "02 - February", _
                                      "03 - March", _
                                      "04 - April", _
                                      "05 - May", _
                                      "06 - June", _
                                      "07 - July", _
                                      "08 - August", _
                                      "09 - September", _
                                      "10 - October", _
                                      "11 - November", _
                                      "12 - December"})
                ' Because of the blank first entry, the current month number is also its list
                ' index, for example May selects index 5, "05 - May".
                .SelectedIndex = CInt(Date.Now.Month)

            End With

        Else
            '''--- Set Calendar reporting month
            factor = Date.Now.Month

            ' Shifts the current month by six places in the list: in August (8) the index becomes
            ' 2, and in March (3) it becomes 9.
            If Date.Now.Month > 6 Then
                factor = factor - 6
            Else
                factor = factor + 6
            End If

            Me.qcboMonth.SelectedIndex = factor
        End If


        '''--- Setup Form Mode
        Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.MAINTENANCE

        '''--- Put form in window menu 
        WindowMenu_Add(Me, Me.Description(), False)


    End Sub


    ''' <summary>
    ''' Runs on every repaint; any failure while building the caption is ignored so painting goes
    ''' on.
    ''' </summary>
    Private Sub frmTransCtl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try
            Call TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            ''' Skip this
        End Try

    End Sub

    Private Sub DataForm_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Me.Activate()

    End Sub
#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Set the form mode used by this form
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get

        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            '''--- Inquiry Only Can Not Change Mode
            If (Value <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INQUIRY) AndAlso _
               (_MyLinkNode Is Nothing OrElse _MyLinkNode.SecurityFlag <> "W") Then
                Value = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INQUIRY
            End If

            _MyMode = Value
            Me.DisplayMode()
            ' Applies the stored mode to the enabled state of the save buttons and menu items.
            Me.SetFormMode()
        End Set

    End Property

#End Region

#Region " Toolbar "

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbClose.Click, tsmClose.Click

        Me.CloseForm(sender)

    End Sub

    ''' <summary>
    ''' Sets the flag before saving so that FinishedUpdating knows to close the form once the update
    ''' succeeds.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbSaveClose.Click, tsmSaveClose.Click

        _SaveClose = True
        Me.SaveData(Nothing)

    End Sub


    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbSave.Click, tsmSave.Click

        _SaveClose = False
        Me.SaveData(Nothing)

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbPrintForm.Click, tsmPrint.Click

        Call Me.PrintForm()

    End Sub


    Private Sub tsbPrintForm_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbPrintForm.MouseEnter, tsbSave.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, _
        tsmFile.MouseEnter, tsmOptions.MouseEnter

        '''--- Activate window when mouse enters if Option set
        If SettingsActivateWindowOnMouseHover Then Me.Activate()

    End Sub

    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        ' Passes a fixed set of positional options to the status strip manager, with managed mode
        ' and inquiry as the starting form mode.
        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Managed, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INQUIRY)

    End Sub


    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub


    Private Sub SetupMenuIcons()
        With Me
            .tsmSave.ToolTipText = "Save"
            .tsmSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
            .tsmSaveClose.ToolTipText = "Save and Exit"
            .tsmSaveClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
            .tsmPrint.ToolTipText = "Print this Form"
            .tsmPrint.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

            .tsmClose.Text = "Exit"
            .tsmClose.ToolTipText = "Close this Form"
            .tsmClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        End With

    End Sub

    Private Sub SetupToolbar()

        With Me
            .tsbSave.ToolTipText = "Save [F9]"
            .tsbSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
            .tsbClose.Text = "Exit"
            .tsbClose.ToolTipText = "Close this Form [F12]"
            .tsbClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsbSaveClose.ToolTipText = "Save and Exit [Ctrl + F9]"
            .tsbSaveClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
            .tsbPrintForm.ToolTipText = "Print this Form [F11]"
            .tsbPrintForm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        End With

    End Sub


#End Region

#Region "Generic Forms Routines"

    ''' <summary>
    ''' Builds "Last, First M" from trimmed name parts, for example "Smith, Jane Q".
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim bld As New Text.StringBuilder

        bld.Append(Trim(emp.LastName))
        bld.Append(",")
        bld.Append(Space(1))
        bld.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) IsNot Nothing Then
            bld.Append(Space(1))
            bld.Append(Trim(emp.MiddleInitial))
        End If

        Return bld.ToString

    End Function
    ''' <summary>
    ''' Swallows every key outside "0" to "9" (codes 48 to 57), then lets backspace (8) through
    ''' again, so the year box takes only digits and deletions; text pasted in is not filtered.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles qtxtYear.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' Validate form data prior to commit
    ''' </summary>
    ''' <returns></returns>
    Public Function ValidateData() As Boolean
        Dim result As Boolean = True

        If Len(Me.qtxtYear.Text) < 4 Or Not IsNumeric(Me.qtxtYear.Text) Then
            Me.DisplayStatus("You must enter a valid Year before saving.")
            Try
                Me.qtxtYear.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        If Me.qcboMonth.SelectedIndex < 1 Then
            Me.DisplayStatus("You must select a Month before saving.")
            Try
                Me.qcboMonth.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Matches the trimmed, upper-cased code, so " o" gives "Open"; anything unknown, including an
    ''' empty code, gives "New".
    ''' </summary>
    Private Function GetStatusString(ByVal Status As String) As String
        Dim Rtn As String = " "

        Try
            Select Case Trim(Status).ToUpper

                Case "O"
                    Rtn = "Open"
                Case "C"
                    Rtn = "Closed"
                Case "R"
                    Rtn = "Reopened"
                Case Else
                    Rtn = "New"
            End Select
        Catch ex As Exception

        End Try

        Return Rtn

    End Function
    ''' <summary>
    ''' Saves form data to database
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)

        _KeepMsg = False

        '''--- Validate
        If Not ValidateData() Then
            '''--- Do not save
            Exit Sub
        End If

        Call FormHolding(True)


        Dim opid As String = ZeroPad(UserDiNo, 3)


        '''---- Save data
        Call PopXferRecord()
        ' The completion handler is attached before Update is called, so the notification is not
        ' missed; FinishedUpdating detaches it again.
        AddHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
        _MTransCtl.Update(_MySocketProxy, _XferRecord)

        ' Added to get the audit information on status 
        Call qcboMonth_SelectedIndexChanged(Nothing, New System.EventArgs)

        _KeepMsg = False

        If _TypeDisp = "PERS" Then
            '''--- Check is PERS is open
            If (_PERSDataForm IsNot Nothing) AndAlso (Not _PERSDataForm.IsDisposed AndAlso _
                       _PERSDataForm.Visible) Then
                If IsNumeric(Strings.Left(Me.qcboMonth.Text, 2)) Then
                    ' The month number is the first two characters of the combo text, for example
                    ' "07 - July" gives 7; non-numeric text such as the blank entry skips the
                    ' notification.
                    _PERSDataForm.ReportingPeriodWasUpdated(CInt(CoreRoutines.getFullYear(Me.qtxtYear.Text)), CInt(Strings.Left(Me.qcboMonth.Text, 2)))

                End If
            End If

        ElseIf _TypeDisp = "STRS" Then
            '''--- Check is STRS is open
            If (_STRSDataForm IsNot Nothing) AndAlso (Not _STRSDataForm.IsDisposed AndAlso _
                       _STRSDataForm.Visible) Then
                If IsNumeric(Strings.Left(Me.qcboMonth.Text, 2)) Then
                    _STRSDataForm.ReportingPeriodWasUpdated(CInt(CoreRoutines.getFullYear(Me.qtxtYear.Text)), CInt(Strings.Left(Me.qcboMonth.Text, 2)))

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' The system code is "01" for STRS and "02" otherwise. Any error while filling the record is
    ''' swallowed, so Update is still called with whatever the record holds.
    ''' </summary>
    Private Sub PopXferRecord()

        Try
            '''--- Set fields on the transfer record
            If Strings.Left(Me.Description, 4) = "STRS" Then
                _XferRecord.MtcRetSystem = "01"
            Else
                _XferRecord.MtcRetSystem = "02"
            End If

            _XferRecord.MtcRepYear = Me.qtxtYear.Text
            _XferRecord.MtcRepMonth = Strings.Left(Me.qcboMonth.Text, 2)


            ' Transition table: Open becomes Closed, Closed becomes Reopened, Reopened becomes
            ' Closed, and no record becomes Open. Each code is padded with a trailing space to two
            ' characters.
            Select Case _OrigStatus

                Case "O"
                    _XferRecord.MtcStatus = "C "
                Case "C"
                    _XferRecord.MtcStatus = "R "
                Case "R"
                    _XferRecord.MtcStatus = "C "
                Case Else
                    _XferRecord.MtcStatus = "O "
            End Select

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs when the server reports the update. It detaches itself, releases the form, then either
    ''' closes the form after a Save and Exit, shows a status message that _KeepMsg protects, or
    ''' shows an error box with the server's message.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal success As Boolean, ByVal msg As String)

        _IsDirty = False
        _IsSaved = True

        ''' Remove Event Handler
        RemoveHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
        Call FormHolding(False)

        If success AndAlso _SaveClose Then
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            _SaveClose = False
            CloseForm(Nothing)
        ElseIf success Then
            Me.DisplayStatus("Save succeeded")
            _KeepMsg = True
        ElseIf Not success Then
            MessageBox.Show("Save Failed" & ControlChars.NewLine & msg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        End If
    End Sub

    ''' <summary>
    ''' Close this form
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reset the form dirty flag
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' Display status message 
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Protected Friend Sub DisplayStatus(ByVal message As String)

        '''--- Log Status if requested
        Try
            ' Logging happens before the _KeepMsg check, so kept messages still reach the status
            ' log.
            If STATUSLogging Then Call AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try

        '''--- Exit if called to keep the message on the screen
        If _KeepMsg = True Then Exit Sub

        '''--- Otherwise set the text in the status bar
        Try
            If _SSManager Is Nothing Then Exit Sub

            '''--- Display the status message in the window
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Displays data appropriate to Mode of current form. 
    ''' </summary>
    Public Sub DisplayMode()
    End Sub

    ''' <summary>
    ''' Go get data to display on forms
    ''' </summary>
    Public Sub DisplayData()
    End Sub

    ''' <summary>
    ''' Flag with the form data changed
    ''' </summary>
    ''' <remarks>
    ''' Access public flag to check to see if form data was changed by the user prior to closing.
    ''' </remarks>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Fills the search parameters from the system prefix, the two-character month and the first
    ''' four characters of the year, clears the shown fields, attaches the completion handler and
    ''' starts the request. The result arrives in TransCtlDataRcvd.
    ''' </summary>
    Private Sub GetData()
        ''' Note - no static data on this form
        ''--- Prep for requested data
        Dim RtnRec As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms

        ''' Set fieldnames on Read Record with form values
        If Strings.Left(Me.Description, 4) = "STRS" Then
            RtnRec.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        Else
            RtnRec.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        End If
        RtnRec.Month = Strings.Left(Me.qcboMonth.Text, 2)
        RtnRec.Year = Strings.Left(Me.qtxtYear.Text, 4)
        _MTransCtl.SearchParms = RtnRec

        ''' Make labels informative
        Call ClearFields()
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        ''' Request data from server
        _MTransCtl.GetRecords(_MySocketProxy)
    End Sub

    Private Sub ClearFields()
        Me.DisplayStatus("")
        Me.qtxtDateOpened.Clear()
        Me.qtxtDateClosed.Clear()
        Me.qtxtDateReopened.Clear()

        Me.qtxtAuditDate.Clear()
        Me.qtxtAuditTime.Clear()
        Me.qtxtAuditID.Clear()

    End Sub

    ''' <summary>
    ''' Resets _OrigStatus first, so a failed or empty fetch leaves the period treated as new. If
    ''' reading the requested record throws, the display steps are skipped and the form is still
    ''' released at EnableForm.
    ''' </summary>
    Private Sub TransCtlDataRcvd()

        Dim HasMtc As Boolean = False
        Dim TmpRec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Dim BtnText As String = ""
        _OrigStatus = ""

        ''' Remove Handler
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        Try
            TmpRec = _MTransCtl.Requested_MTransCtl
        Catch
            GoTo EnableForm
        End Try

        ' A blank year on the returned record means no record exists for this period, so the else
        ' branch shows "New" and offers to open it.
        If Trim(TmpRec.MtcRepYear) <> "" Then
            ''' --- Clear and update transaction control labels
            HasMtc = True

            'Display the Txt button message
            Try
                ' Each status sets both _OrigStatus and the label for the next action on the
                ' buttons, following the same transitions that PopXferRecord applies on save.
                Select Case Trim(TmpRec.MtcStatus)

                    Case "O"
                        _OrigStatus = "O"
                        Me.qlStatus.Text = GetStatusString(_OrigStatus)

                        BtnText = "Close this reporting period"

                    Case "C"
                        _OrigStatus = "C"
                        Me.qlStatus.Text = GetStatusString(_OrigStatus)

                        BtnText = "Reopen this reporting period"
                    Case "R"
                        _OrigStatus = "R"
                        Me.qlStatus.Text = GetStatusString(_OrigStatus)

                        BtnText = "Close this reporting period"
                    Case Else
                        _OrigStatus = ""
                        Me.qlStatus.Text = GetStatusString(_OrigStatus)

                        BtnText = "Open this reporting period"
                End Select

                Me.tsbSave.Text = BtnText
                Me.tsmSave.Text = BtnText
                Me.tsbSaveClose.Text = BtnText & " and Exit"
                Me.tsmSaveClose.Text = BtnText & " and Exit"

            Catch ex As Exception
            End Try

            ' A date is shown only when isZeroDate reports it as set; otherwise the box is blanked
            ' so that values from an earlier period do not linger.
            If Not isZeroDate(TmpRec.MtcDateClosed) Then
                Me.qtxtDateClosed.Text = FormatTELTANORDateString(TmpRec.MtcDateClosed, False)
            Else
                Me.qtxtDateClosed.Text = ""
            End If
            If Not isZeroDate(TmpRec.MtcDateOpened) Then
                Me.qtxtDateOpened.Text = FormatTELTANORDateString(TmpRec.MtcDateOpened, False)
            Else
                Me.qtxtDateOpened.Text = ""
            End If
            If Not isZeroDate(TmpRec.MtcDateReopened) Then
                Me.qtxtDateReopened.Text = FormatTELTANORDateString(TmpRec.MtcDateReopened, False)
            Else
                Me.qtxtDateReopened.Text = ""
            End If

            Try
                If Not isZeroDate(TmpRec.MtcAuditDate) Then
                    Me.qtxtAuditDate.Text = FormatTELTANORDateString(TmpRec.MtcAuditDate, False)
                Else
                    Me.qtxtAuditDate.Text = ""
                End If
                ' Audit time is formatted as HH:mm:ss only when positive; zero or less leaves the
                ' box empty.
                If TmpRec.MtcAuditTime > 0 Then
                    Me.qtxtAuditTime.Text = HPTimetoStrMulti(TmpRec.MtcAuditTime, "HH:mm:ss")
                Else
                    Me.qtxtAuditTime.Text = ""
                End If
                Me.qtxtAuditID.Text = TmpRec.MtcAuditId

            Catch
            End Try
        Else

            Me.qlStatus.Text = GetStatusString(_OrigStatus)

            BtnText = "Open this reporting period"
            Me.tsbSave.Text = BtnText
            Me.tsmSave.Text = BtnText
            Me.tsbSaveClose.Text = BtnText & " and Exit"
            Me.tsmSaveClose.Text = BtnText & " and Exit"
        End If

EnableForm:
        '''--- Enable items on the form
        _IsDirty = False
        Call FormHolding(False)


        '''--- Close Progress Bar if open
        Call CloseProgress()
    End Sub
#End Region

#Region " Form Code & Logic "

    ''' <summary>
    ''' Changes only controls whose Enabled value equals onhold, so holding disables the enabled
    ''' ones and releasing enables the disabled ones. On release, SetFormMode then sets the save
    ''' buttons and menu items from Mode.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim ctl As Control
        For Each ctl In Me.Controls
            If ctl.Enabled = onhold Then
                Try
                    ctl.Enabled = Not onhold
                Catch
                End Try
            End If
        Next ctl
        If onhold = False Then
            SetFormMode()
        End If
    End Sub

    ''' <summary>
    ''' Modes other than INQUIRY and MAINTENANCE leave the buttons as they are.
    ''' </summary>
    Private Sub SetFormMode()

        Select Case Me.Mode
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INQUIRY   ' Inquiry Mode

                Me.tsbSave.Enabled = False
                Me.tsbSaveClose.Enabled = False
                Me.tsmSave.Enabled = False
                Me.tsmSaveClose.Enabled = False

            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.MAINTENANCE   ' Maintenance Mode

                Me.tsbSave.Enabled = True
                Me.tsbSaveClose.Enabled = True
                Me.tsmSave.Enabled = True
                Me.tsmSaveClose.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Fetches the period when leaving the year box with a non-blank year and a real month
    ''' selected.
    ''' </summary>
    Private Sub qtxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Leave

        Me.DisplayStatus("")

        If Trim(Me.qtxtYear.Text) <> "" And Me.qcboMonth.SelectedIndex > 0 Then
            Call GetData()
        End If

    End Sub


    ''' <summary>
    ''' Repeats the change handling on every key release in the month box, so typing a selection
    ''' also triggers a fetch.
    ''' </summary>
    Private Sub qcboMonth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
        Call qcboMonth_SelectedIndexChanged(Nothing, New System.EventArgs)
    End Sub


    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectedIndexChanged

        Me.DisplayStatus("")
        ' Without a numeric year and a month, the form forgets the old status and puts the generic
        ' Save captions back on the buttons.
        If IsNumeric(Me.qtxtYear.Text) And Me.qcboMonth.SelectedIndex > 0 Then
            Call GetData()
        Else
            _OrigStatus = ""
            Me.qlStatus.Text = ""
            Me.tsbSave.Text = "Save"
            Me.tsmSave.Text = "Save"
            Me.tsbSaveClose.Text = "Save and Exit"
            Me.tsmSaveClose.Text = "Save and Exit"
        End If

    End Sub
    Private Sub qcboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DisplayStatus("")
        _IsDirty = True

    End Sub

#End Region

#Region " Enums "
#End Region

#Region " Properties "

    ''' <summary>
    ''' Get / Set link node.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    ''' This property holds a link to the underlying data used to populate and drive business logic in the form.
    ''' </remarks>
    Public Property MyLinkNode() As LinkNode
        ' Get the value of the private variable.
        Get
            ' Return the value of the private variable.
            Return _MyLinkNode
        End Get
        ' Set the value of the private variable.
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property
#End Region

#Region " Methods "

    ''' <summary>
    ''' Falls back to the default PERS or STRS text, chosen by _TypeDisp, when no link node is set;
    ''' otherwise returns the link node's trimmed description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            If (_TypeDisp = "PERS") Then
                Return _DEFAULTDESCPERS
            Else
                Return _DEFAULTDESCSTRS
            End If
        End If

        Return Trim(_MyLinkNode.Description)

    End Function

#End Region

#Region " Events "

    ''' <summary>
    ''' Passes status messages raised by the data object to the form's status bar and log.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As System.String) Handles _MTransCtl.DisplayStatusMessage
        Me.DisplayStatus(msg)
    End Sub
#End Region

End Class
