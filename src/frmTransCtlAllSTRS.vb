' Shows, for one year, the status of every reporting period of one retirement system in a 65-row
' grid, and moves the ticked periods to their next status. GetData builds the search and hooks
' TransCtlDataRcvd, which rebuilds the grid and fills _OriginalDic with the records found.
' ShowRows then hides rows by status. On save, ValidateData turns each ticked row into a record in
' _ChangedDic with its next status. SaveData sends each one through _MTransCtl.Update, and
' FinishedUpdating reports back through _SaveSucceeded before the grid is fetched again.
' _GettingData keeps grid filling from marking the form dirty.
#Region "imports"

Imports TELTANORSystem.DataForm
Imports TELTANORSystem.StatusStrip
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases
Imports TELTANORSystem.CacheManagers
Imports TELTANORSystem.Utility
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
#End Region

Friend Class frmTransCtlAllSTRS


#Region "Props"
    Private WithEvents _RetMaster As New RetMaster

    Private WithEvents _MTransCtl As New MTransCtl

    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Set only through the Mode property, which can downgrade the requested mode to Display.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE

    ''' <summary>
    ''' Set at the end of the constructor; qgDetails_CellValueChanged ignores every change made
    ''' before then, such as those made while the designer builds the grid.
    ''' </summary>
    Private _IsInitialized As Boolean

    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean


#Region "For Resizing of TELTANORGridNET"
    Dim m_Middle As Single = 0
    Dim m_Delta As Single = 0.1
#End Region

    Private _HatchColor As Color
    ''' <summary>
    ''' The caller passed to CloseForm; it is stored here just before Close is called.
    ''' </summary>
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean

    ''' <summary>
    ''' True only while tsbSaveClose is running SaveData. It makes a save with no failures close the
    ''' form instead of fetching the data again.
    ''' </summary>
    Private _SaveClose As Boolean
    ''' <summary>
    ''' Written by FinishedUpdating during each Update call and read by SaveData right after it, so
    ''' it holds the result for one record at a time.
    ''' </summary>
    Private _SaveSucceeded As Boolean
    Private _SaveFailedMessage As String

    ''' <summary>
    ''' True while GetData fills the grid, so that qgDetails_CellValueChanged does not mark those
    ''' writes as user edits.
    ''' </summary>
    Private _GettingData As Boolean
    Private _OrigStatus As String
    ''' <summary>
    ''' The record being sent to _MTransCtl.Update; PopXferRecord fills in its system code and year
    ''' just before the call.
    ''' </summary>
    Private _XferRecord As M_TRANS_CTL

    ''' <summary>
    ''' Records returned by the last search, keyed by four-digit year followed by the two-digit
    ''' month id (for example, year 2024 and month 23 give "202423"). Only the first record for each
    ''' key is kept.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, RETSYS.M_TRANS_CTL)
    ''' <summary>
    ''' Rebuilt by every ValidateData call from the ticked grid rows, using the same keys as
    ''' _OriginalDic. Each value already carries the status it should be saved with.
    ''' </summary>
    Private _ChangedDic As Dictionary(Of String, RETSYS.M_TRANS_CTL)

    Public Property MyLinkNode As LinkNode

    ''' <summary>
    ''' Used as the description when no link node is set. Its first four letters make GetData and
    ''' PopXferRecord pick the STRS system.
    ''' </summary>
    Private _DEFAULTDESCSTRS As String = "STRS Reporting Period Control (New) (CARTPCS)"

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me._IsInitialized = True

    End Sub

    Private Sub frmTransCtlAll_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Mirrors the WindowMenu_Add call in DataForm_Load, this time passing an empty text and
        ' True as the form goes away.
        WindowMenu_Add(Me, "", True)

    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Column widths and the form's location and size are stored only in the Normal window
        ' state, so a maximized or minimized size is never saved as the form's normal size.
        If Me.WindowState = FormWindowState.Normal Then

            SaveColumnWidthsLocSize(Me, Me.qgDetails, SettingsTRANSCTLALLFormColWidths, SettingsTRANSCTLALLFormLocSize, Nothing, Nothing)

        End If

        Me._CloseCancelled = False

        e.Cancel = False

        If Me._MTransCtl Is Nothing Then Exit Sub

        ' The discard prompt appears only when the form is editable and has unsaved ticks.
        ' Declining it cancels the close and sets _CloseCancelled so callers can tell.
        If Me._Mode <> TELTANOREnumerations.DATA_FORM_MODE.Display AndAlso Me.IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Me.Description) Then
                e.Cancel = True
                Me._CloseCancelled = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The status strips must exist before Mode is set below, because IsDirty and DisplayStatus
        ' only update the strip when _SSManager is set.
        SetUpStatusStrips()

        SetupMenuIcons()

        SetupToolbar()

        SetupColumnsLocSize(Me, Me.qgDetails, SettingsTRANSCTLALLFormColWidths, SettingsTRANSCTLALLFormLocSize, Nothing, Nothing)

        MakeColumnsReadOnly()

        ' The search year starts as the user's working year, expanded by getFullYear; GetData
        ' later reads it from this box.
        Me.qtxtYear.Text = getFullYear(TELTANORClass.UserYear)

        Dim intCurrentMonth As Integer
        intCurrentMonth = DateTime.Now.Month

        If DateTime.Now.Month > 6 Then
            intCurrentMonth = intCurrentMonth - 6
        Else
            intCurrentMonth = intCurrentMonth + 6
        End If

        ' Requests Edit mode; the Mode setter drops it to Display when the user lacks write
        ' access.
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.Edit

        WindowMenu_Add(Me, Description(), False)

    End Sub

    Private Sub frmTransCtlAll_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Try
            ' The caption is rebuilt on every paint, and any failure here is ignored so that
            ' painting never throws.
            CoreRoutines.SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.Activate()

        ' The first search runs when the form is first shown rather than in Load, so the form is
        ' already visible while it retrieves.
        Me.GetData()

        If Me.qtxtYear.CanFocus Then
            Me.qtxtYear.Focus()
            Me.qtxtYear.SelectAll()
        End If

    End Sub

    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return Me._Mode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)

            ' Any mode other than Display needs a SecurityFlag of "W" on the link node; otherwise
            ' Display is forced. SetFormMode then disables saving and grid editing.
            If Value <> TELTANOREnumerations.DATA_FORM_MODE.Display AndAlso Me._MyLinkNode.SecurityFlag <> "W" Then
                Value = TELTANOREnumerations.DATA_FORM_MODE.Display
            End If

            Me._Mode = Value

            Me.DisplayMode()

            Me.SetFormMode()

        End Set
    End Property

#Region "Menu/Toolbar Stuff"

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click

        CloseForm(sender)

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The flag lets SaveData close the form only when every record saved; it is cleared again
    ''' whether or not the save ran.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click

        Me._SaveClose = True

        Me.SaveData(Nothing)

        Me._SaveClose = False

    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click

        Me.SaveData(Nothing)

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click

        Me.PrintForm()

    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click

        Me.PrintForm()

    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click

        Me.SaveData(Nothing)

    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click

        ' Unlike the toolbar button, this closes whether or not the save succeeded. If validation
        ' failed, the form stays dirty and FormClosing asks before it discards.
        Me.SaveData(Nothing)
        Me.Close()

    End Sub

#End Region

#Region "Misc Functions"


    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.MouseEnter, tsbSave.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter

        ' The form is activated on hover only when the user setting asks for it.
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()

            'otherwise, the default handling will work for us here.
        End If

    End Sub


    Private Sub SetUpStatusStrips()

        Me._SSManager = New TELTANORStatusStripManager(Me)

        Me._SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Horizontal, TELTANOREnumerations.DATA_FORM_MODE.Edit)

        ' An empty panel means not dirty; IsDirty shows "*" here while ticks are unsaved.
        Me._SSManager.DataAccessModePanel.Text = ""


    End Sub

    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

#End Region


#Region "GUI Setup"


    Private Sub SetupMenuIcons()

        With Me

            .tsmSave.ToolTipText = "Save"
            .tsmSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

            .tsmSaveClose.ToolTipText = "Save and Close"
            .tsmSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

            .tsmPrint.ToolTipText = "Print this Form"
            .tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

            .tsmClose.ToolTipText = "Close this Form"
            .tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        End With

        ' The search menu item and toolbar button share one icon through SetupMenuAndButton; the
        ' click handler serves both.
        SetupMenuAndButton(Me.tsmSearch, Me.tsbSearch, "icoBINOCULR24", Nothing)

    End Sub

    Private Sub SetupToolbar()

        With Me

            .tsbSave.ToolTipText = "Save [F9]"
            .tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

            .tsbClose.ToolTipText = "Close [F12]"
            .tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

            .tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
            .tsbSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

            .tsbPrintForm.ToolTipText = "Print this Form [F11]"
            .tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        End With

    End Sub

#End Region

#Region "Validate data stuff"


    ''' <summary>
    ''' Builds a display name as last name, comma, space and first name, then a space and the
    ''' trimmed middle initial, with each part trimmed.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String

        Dim bldrName As New System.Text.StringBuilder

        bldrName.Append(Trim(emp.LastName))
        bldrName.Append(",")
        bldrName.Append(Space(1))
        bldrName.Append(Trim(emp.FirstName))

        If Trim(emp.MiddleInitial) IsNot Nothing Then
            bldrName.Append(Space(1))
            bldrName.Append(Trim(emp.MiddleInitial))
        End If


        Return bldrName.ToString

    End Function

    Private Sub qtxtYear_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtxtYear.Enter
        Me.qtxtYear.SelectAll()
    End Sub

#End Region

#Region "Save stuff"



    Public Function ValidateData() As Boolean

        ' Commits any cell still being edited, so a tick the user just made is included in the
        ' scan below.
        Me.qgDetails.EndEdit()

        ' The loop runs at most twice: a non-numeric year stops validation, and a year shorter
        ' than four characters is expanded by getFullYear and then checked again.
        While True
            If IsNumeric(Me.qtxtYear.Text) = False Then
                Me.DisplayStatus("You must enter a valid Year before saving.")
                Try
                    Me.qtxtYear.Focus()
                    Me.qtxtYear.SelectAll()
                Catch ex As Exception

                End Try
                Return False
            End If

            If Len(Me.qtxtYear.Text) >= 4 Then
                Exit While
            Else
                Me.qtxtYear.Text = getFullYear(Me.qtxtYear.Text)
            End If

        End While


        Dim strYear As String = Me.qtxtYear.Text
        ' Row 0 holds the year the grid was built for. If the user has since typed another year,
        ' saving would pair the grid's periods with the wrong year, so the user is asked to search
        ' again.
        Dim bDatesChanged As Boolean = (Me.qgDetails.Rows(0).Cells("colYear").Value.ToString <> strYear)

        If bDatesChanged Then
            Me.DisplayStatus("the periods in the grid are not in year " & strYear & ".  Please do a new search to get the correct periods")
            Return False
        End If

        Me._ChangedDic = New Dictionary(Of String, RETSYS.M_TRANS_CTL)

        For Each rowX As DataGridViewRow In Me.qgDetails.Rows

            Dim bCheckStatus As Boolean = False

            ' Only rows whose colChangeStatus cell holds True take part; rows with an empty or
            ' False cell are skipped.
            If rowX.Cells("colChangeStatus").Value Is Nothing Then
                GoTo getNextGridRow
            Else
                bCheckStatus = CBool(rowX.Cells("colChangeStatus").Value)
            End If

            If Not bCheckStatus Then
                GoTo getNextGridRow
            End If

            Dim transctlOrig As New M_TRANS_CTL()
            Dim strOrigStatus As String = ""
            Dim strNewStatus As String = ""

            If rowX.Cells("colMonthID").Value IsNot Nothing AndAlso Trim(rowX.Cells("colMonthID").Value.ToString).Length <> 0 Then

                ' The first two characters of the month id are the period number. For example, "23
                ' - September (Supp #1)" gives "23", and with year 2024 the key is "202423".
                Dim strMonth As String = rowX.Cells("colMonthID").Value.ToString.Substring(0, 2)

                Dim strTransCtlKey As String = strYear & strMonth

                If Me._OriginalDic IsNot Nothing AndAlso Me._OriginalDic.ContainsKey(strTransCtlKey) Then
                    transctlOrig = Me._OriginalDic(strTransCtlKey)
                    strOrigStatus = Trim(transctlOrig.MtcStatus)
                End If

                ' Status moves one step: new or blank becomes Open, Open or Reopened becomes
                ' Closed, and Closed becomes Reopened. Any other stored letter leaves the new
                ' status blank.
                Select Case strOrigStatus
                    Case "", "N"
                        strNewStatus = "O" 'changing from new to open

                    Case "O", "R"
                        strNewStatus = "C" 'changing from open/reopened to closed

                    Case "C"
                        strNewStatus = "R" ' changing from "closed to reopend

                End Select

                ' Add throws on a duplicate key, so any earlier entry for the same period is
                ' removed and the last row wins.
                If Me._ChangedDic.ContainsKey(strTransCtlKey) Then
                    Me._ChangedDic.Remove(strTransCtlKey)
                End If

                ' A period with no stored record keeps the default instance; a new record is then
                ' built with the month and the last two digits of the year (for example, "2024"
                ' gives "24").
                If transctlOrig.MtcAuditId Is Nothing Then
                    transctlOrig = New M_TRANS_CTL("")
                    transctlOrig.MtcRepMonth = strMonth
                    transctlOrig.MtcRepYear = strYear.Substring(2, 2)
                End If

                transctlOrig.MtcStatus = strNewStatus

                Me._ChangedDic.Add(strTransCtlKey, transctlOrig)

            End If

getNextGridRow:
        Next

        ' True means validation passed, even when no row was ticked; SaveData checks separately
        ' whether _ChangedDic is empty.
        Return True

    End Function

    Public Sub SaveData(ByVal data As Object)


        Me.DisplayStatus("Validating ...")

        Dim bValid As Boolean = Me.ValidateData()

        If Not bValid Then Exit Sub

        ' Only ticked rows count as changes, so this also covers a dirty form whose ticks were all
        ' cleared again.
        If Me._ChangedDic Is Nothing OrElse Me._ChangedDic.Count = 0 Then
            Me.DisplayStatus("No changes have been made")
            Exit Sub
        End If

        If Me._ChangedDic.Count = 1 Then

            Me.DisplayStatus("Saving 1 record ...")

        Else

            Me.DisplayStatus("Saving " & Me._ChangedDic.Count.ToString & " records ...")
        End If


        ' Menus, toolbar and inputs stay disabled for the whole loop, so nothing can start a
        ' second save or a search.
        Me.FormHolding(True)

        Dim strSuccessfullySaved As String = ZeroPad(TELTANORClass.UserDiNo, 3)

        Dim intSavedCount As Integer = 0I
        Dim intFailedToSaveCount As Integer = 0I

        Dim strMonth As String = ""

        Dim strMsg As String = ""

        ' Records are sent one at a time. A failure is noted and the loop moves on, so one bad
        ' period does not stop the others.
        For Each kvpItem As KeyValuePair(Of String, M_TRANS_CTL) In Me._ChangedDic

            Me._SaveSucceeded = False
            Me._SaveFailedMessage = ""

            Me._XferRecord = kvpItem.Value

            Me.PopXferRecord()

            strMonth = Me._XferRecord.MtcRepMonth

            ' Removing before adding leaves exactly one subscription, even if an earlier
            ' FinishedUpdating never ran to remove its own.
            RemoveHandler Me._MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
            AddHandler Me._MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating

            Me._MTransCtl.Update(EntryPoint._MySocketProxy, Me._XferRecord)

            ' This relies on FinishedUpdating having run before Update returns; otherwise the
            ' values from the reset just above would count the record as failed.
            If Me._SaveSucceeded Then
                intSavedCount += 1I
            Else
                intFailedToSaveCount += 1I
                ' Each failure adds a line such as "Month ID 23 September (Supp #1): " followed by
                ' the message returned for that record.
                strMsg &= "Month ID " & strMonth & " " & MonthName(strMonth, True) & ": " & Me._SaveFailedMessage & vbNewLine
            End If
        Next

        ' The form is marked clean even when some records failed; the fetch below reloads the real
        ' statuses.
        Me.ResetDirtyFlag()
        Me._IsSaved = (intSavedCount > 0)

        Me.FormHolding(False)

        Dim strTitle As String = ""

        If intSavedCount = 1 Then
            strTitle = "Saved " & intSavedCount.ToString & " record"
        Else
            strTitle = "Saved: " & intSavedCount.ToString & " records"
        End If

        If intFailedToSaveCount > 0 Then

            MessageBox.Show(strTitle & vbCrLf & vbCrLf & "Failed to save:" & vbCrLf & strMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

        Else

            MessageBox.Show(strTitle, "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

        End If

        ' Closing happens only for Save and Close with no failures. In every other case the grid
        ' is fetched again so it shows the stored statuses and the ticks are cleared.
        If intFailedToSaveCount = 0 AndAlso Me._SaveClose = True Then
            Me._SaveClose = False
            Me.CloseForm(Nothing)
        Else
            Try
                Me.GetData()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub PopXferRecord()

        'XFER THE DATA FROM THE FORM TO THE XFERRECORD


        Try

            'Just in case
            If Microsoft.VisualBasic.Left(Me.Description(), 4) = "STRS" Then
                Me._XferRecord.MtcRetSystem = "01"
            Else
                Me._XferRecord.MtcRetSystem = "02"
            End If

            ' This overwrites the year on every record sent, including the two-digit year that
            ' ValidateData set on new records, with the year box as typed.
            Me._XferRecord.MtcRepYear = Me.qtxtYear.Text

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Called back by _MTransCtl when an update finishes. It unsubscribes itself first, so the
    ''' handler that SaveData attached serves a single record.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal success As Boolean, ByVal msg As String)

        'manage the object fired event.
        RemoveHandler Me._MTransCtl.NotifyRecordUpdated, AddressOf Me.FinishedUpdating


        'set the status message.
        If success Then
            Me.DisplayStatus(msg)
        Else
            Me.DisplayStatus(msg)
        End If

        ' Read by SaveData immediately after Update returns, to count this record as saved or
        ' failed.
        Me._SaveSucceeded = success
        Me._SaveFailedMessage = msg

    End Sub

    Public Sub CloseForm(ByVal caller As Object)

        Me._CloseCaller = caller

        Me.Close()

    End Sub

    Public Sub ResetDirtyFlag()
        Me.IsDirty = False
    End Sub


#End Region

#Region "Display Stuff"


    Protected Friend Sub DisplayStatus(ByVal message As String)

        Try
            ' Logging is optional and any failure in it is ignored, so the status message is still
            ' shown.
            If STATUSLogging = True Then
                AppendToSTATUSLog(message, Me.Name)
            End If

        Catch ex As Exception

        End Try

        Try
            'only way this happens is if form hits display status after it's been closed.
            If Me._SSManager Is Nothing Then Exit Sub
            Me._SSManager.setStatusMessage(message)

        Catch ex As Exception

        End Try

    End Sub

    Public Sub DisplayMode()

    End Sub

    Public Sub DisplayData()



    End Sub


    Public Property IsDirty() As Boolean
        Get

            Return Me._IsDirty

        End Get
        Set(ByVal value As Boolean)

            ' The flag is stored even when the status strip is gone, so close and search prompts
            ' still see it after the strip is torn down.
            Me._IsDirty = value

            If Me._SSManager Is Nothing Then
                Exit Property
            End If

            'only way this happens is if form hits display status after it's been closed.
            If Me._SSManager.DataAccessModePanel Is Nothing Then Exit Property

            If value Then
                Me._SSManager.DataAccessModePanel.Text = "*"
            Else
                Me._SSManager.DataAccessModePanel.Text = ""
            End If

        End Set
    End Property


#End Region

#Region "Get/Send TransCtl stuff"

    Private Sub GetData()

' Re-entered after a short year is expanded, so the expanded text is checked for being numeric
' again before the search runs.
Look_For_Valid_Year:
        Try

            If Not IsNumeric(Me.qtxtYear.Text) Then
                'if not a number, ask them to enter an integer
                Me.DisplayStatus("Please enter the year")
                If Me.qtxtYear.CanFocus Then
                    Me.qtxtYear.Focus()
                    Me.qtxtYear.SelectAll()
                End If
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        ' A year shorter than four characters, such as "24", is expanded by getFullYear before the
        ' search; the expanded value is checked again above.
        If Me.qtxtYear.Text.Length < 4 Then
            Me.qtxtYear.Text = getFullYear(Me.qtxtYear.Text)
            GoTo Look_For_Valid_Year

        End If

        Me.DisplayStatus("Retrieving data ...")

        ' Lets the status message paint before the search starts.
        System.Windows.Forms.Application.DoEvents()

        Dim parms As MTransCtl.MTransCtlSearchMultipleParms = Me._MTransCtl.SearchMultipleParms

        If Microsoft.VisualBasic.Left(Me.Description(), 4) = "STRS" Then
            parms.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        Else
            parms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        End If

        ' Only the first four characters of the year box are used, and every other filter is
        ' cleared, so all periods of that year and system come back.
        parms.Year = Microsoft.VisualBasic.Left(Me.qtxtYear.Text, 4)
        parms.Month = ""
        parms.Status = ""
        parms.DateOpenStartValue = Nothing
        parms.DateOpenEndValue = Nothing
        parms.DateClosedStartValue = Nothing
        parms.DateClosedEndValue = Nothing
        parms.DateReopenedStartValue = Nothing
        parms.DateReopenedEndValue = Nothing

        Me._MTransCtl.SearchMultipleParms = parms

        Me.ClearFields()
        ' Attached before the request; TransCtlDataRcvd removes it once it has handled the
        ' results.
        AddHandler Me._MTransCtl.NotifyGetRecordsDone, AddressOf Me.TransCtlDataRcvd
        ' Grid writes made while the results arrive must not mark the form dirty; the flag is
        ' cleared again once the rows are shown.
        Me._GettingData = True

        Me._MTransCtl.GetMultipleRecords(EntryPoint._MySocketProxy)

        ' Reapplies the status checkbox filters to the freshly filled rows.
        Me.ShowRows()

        Me.DisplayStatus("Displaying data for " & parms.Year)

        Me._GettingData = False
        ' Loading the data does not count as an edit, so the form always ends a search clean.
        Me.ResetDirtyFlag()

    End Sub

    Private Sub ClearFields()
        Me.DisplayStatus("")

    End Sub

    ''' <summary>
    ''' Handles the results of GetMultipleRecords. It always rebuilds the grid and _OriginalDic from
    ''' scratch, then fills the status, dates and audit columns of the row whose month id matches
    ''' each record.
    ''' </summary>
    Private Sub TransCtlDataRcvd()

        Dim bRequestedRecordFound As Boolean = False

        Me._OriginalDic = New Dictionary(Of String, RETSYS.M_TRANS_CTL)
        Me._OrigStatus = ""
        RemoveHandler Me._MTransCtl.NotifyGetRecordsDone, AddressOf Me.TransCtlDataRcvd

        ' The grid is rebuilt before the results are read, so an empty or failed search still
        ' leaves all 65 periods listed with blank status, and every row then counts as new.
        Me.InitializeGrid()

        Dim retArray As M_TRANS_CTL()

        Try
            retArray = Me._MTransCtl.Requested_MTransCtlMultipleData
        Catch ex As Exception
            GoTo nothingFound
        End Try

        If retArray Is Nothing OrElse retArray.Length = 0 Then
            GoTo nothingFound
        End If

        Dim intRowCount As Integer = 0

        For Each transctlX As RETSYS.M_TRANS_CTL In retArray

            ' Records with a blank year or month cannot form a key and are skipped.
            If Trim(transctlX.MtcRepYear) = "" OrElse Trim(transctlX.MtcRepMonth) = "" Then
                Continue For
            End If

            ' The stored year is expanded by getFullYear so that the key matches the four-digit
            ' year ValidateData builds from the year box.
            Dim strYear As String = getFullYear(transctlX.MtcRepYear)
            Dim strMonth As String = transctlX.MtcRepMonth
            Dim strKey As String = strYear & strMonth

            If Not Me._OriginalDic.ContainsKey(strKey) Then
                Me._OriginalDic.Add(strKey, transctlX)
            End If

            ' Records whose month id matches no grid row stay in _OriginalDic but are not shown.
            Dim intSaveGridRow As Integer = Me.GetGridRow(strMonth)

            If intSaveGridRow = -1 Then
                Continue For
            End If

            bRequestedRecordFound = True

            Try

                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colStatus").Index, intSaveGridRow, Me.GetStatusString(transctlX.MtcStatus))

                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colDateOpened").Index, intSaveGridRow, FormatTELTANORDateString(transctlX.MtcDateOpened, False))
                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colDateClosed").Index, intSaveGridRow, FormatTELTANORDateString(transctlX.MtcDateClosed, False))
                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colDateReopened").Index, intSaveGridRow, FormatTELTANORDateString(transctlX.MtcDateReopened, False))

                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colAuditID").Index, intSaveGridRow, Trim(transctlX.MtcAuditId))

                Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colAuditDate").Index, intSaveGridRow, FormatTELTANORDateString(transctlX.MtcAuditDate, False))

                '14140 - modified columns grid "Audit Date" and "Audit Time" to display as blank instead of zero date values
                If Not isZeroDate(transctlX.MtcAuditDate) Then

                    Dim strTime As String = HPTimetoStrMulti(transctlX.MtcAuditTime, "HH:mm:ss")

                    Me.qgDetails.SetCellValue(Me.qgDetails.Columns("colAuditTime").Index, intSaveGridRow, strTime)

                End If
                intRowCount += 1I

            Catch ex As Exception

            End Try

        Next

' Reached on a normal finish and also when there is nothing to show; in both cases the form is
' made clean and usable again.
nothingFound:

        Me.ResetDirtyFlag()
        Me.FormHolding(False)

        TELTANORGlobal.CloseProgress()

    End Sub

    ''' <summary>
    ''' Disables input while work is in progress. On release, SetFormMode runs again so that
    ''' re-enabling the toolbar does not undo the Display mode restrictions.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)

        If onhold Then
            Me.mnuMain.Enabled = False
            Me.ToolStrip1.Enabled = False
            Me.GroupBox1.Enabled = False
        Else

            Me.mnuMain.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.GroupBox1.Enabled = True

            Me.SetFormMode()

            ' Lets pending messages run before focus goes back to the year box.
            System.Windows.Forms.Application.DoEvents()

            If Me.qtxtYear.CanFocus Then
                Me.qtxtYear.Focus()
                Me.qtxtYear.SelectAll()
            End If
        End If

    End Sub

    Private Sub SetFormMode()

        ' Only Display and Edit change the controls; any other mode leaves them as they are.
        Select Case Me._Mode

            Case TELTANOREnumerations.DATA_FORM_MODE.Display
                Me.tsbSave.Enabled = False
                Me.tsbSaveClose.Enabled = False
                Me.tsmSave.Enabled = False
                Me.tsmSaveClose.Enabled = False
                qgDetails.Editable = False
            Case TELTANOREnumerations.DATA_FORM_MODE.Edit
                Me.tsbSave.Enabled = True
                Me.tsbSaveClose.Enabled = True
                Me.tsmSave.Enabled = True
                Me.tsmSaveClose.Enabled = True
                qgDetails.Editable = True

        End Select

    End Sub


#End Region

#Region "Object ID Stuff"

    Private Sub qtxtYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtxtYear.Leave
        ' A short year is expanded when focus leaves the box. For example, "24" becomes whatever
        ' getFullYear gives for it, so the box shows four digits before a search or save.
        If Me.qtxtYear.Text.Length >= 4 Then
            Exit Sub
        Else
            Me.qtxtYear.Text = getFullYear(Me.qtxtYear.Text)
        End If

    End Sub

    ''' <summary>
    ''' The trimmed link node description, or the STRS default when no node is set. Its first four
    ''' letters decide the retirement system used to search and save.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESCSTRS
        End If

        Return Trim(Me._MyLinkNode.Description)

    End Function

#End Region

    ''' <summary>
    ''' Passes status messages raised by _MTransCtl to the status strip and log.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage

        Me.DisplayStatus(msg)

    End Sub


    ''' <summary>
    ''' Builds 65 rows in 13 blocks of five, one block for each month and a final block for the year
    ''' end. Every row gets the year and the block's two-digit month; the month id depends on the
    ''' row's place in its block.
    ''' </summary>
    Private Sub InitializeGrid()


        With Me.qgDetails

            Dim strYear As String = getFullYear(Me.qtxtYear.Text)

            .Rows.Clear()
            .AddRow(65)

            Dim intMonth As Integer = 0

            Try

                ' Outer steps 0, 5, …, 60 give intMonth 1 to 13. Row intGridRow + intInnerGridRow
                ' is the inner slot within that month's block.
                For intGridRow As Integer = 0 To 64 Step 5

                    intMonth = intMonth + 1

                    Dim strRowMonth As String = CoreRoutines.GetFixedLengthString(intMonth, 2, "0"c, False)

                    For intInnerGridRow As Integer = 0 To 4

                        .SetCellValue(Me.qgDetails.Columns("colYear").Index, intGridRow + intInnerGridRow, strYear)
                        .SetCellValue(Me.qgDetails.Columns("colMonth").Index, intGridRow + intInnerGridRow, strRowMonth)

                        Select Case intMonth

                            ' The year-end block numbers its rows 13 to 17 (inner slot plus 13).
                            ' For example, slot 2 gives "15 - EOY (Supp #2)".
                            Case 13
                                .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intInnerGridRow + intMonth, 2, "0"c, False) & "" & " - " & MonthName((intMonth + intInnerGridRow).ToString, True))
                            Case Else
                                Select Case intInnerGridRow

                                    ' Ordinary months add 0, 20, 40, 60 or 80 for slots 0 to 4.
                                    ' For example, month 3 in slot 2 sits on row 12 as "43 -
                                    ' September (Supp #2)".
                                    Case 0 ' normal month
                                        .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intMonth, 2, "0"c, False) & " - " & MonthName(intMonth.ToString, True))
                                    Case 1 ' Supp #1
                                        .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intMonth + 20, 2, "0"c, False) & "" & " - " & MonthName((intMonth + 20).ToString, True))
                                    Case 2 ' Supp #2
                                        .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intMonth + 40, 2, "0"c, False) & "" & " - " & MonthName((intMonth + 40).ToString, True))
                                    Case 3 ' Supp #3
                                        .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intMonth + 60, 2, "0"c, False) & "" & " - " & MonthName((intMonth + 60).ToString, True))
                                    Case 4 ' Supp #4
                                        .SetCellValue(Me.qgDetails.Columns("colMonthID").Index, intGridRow + intInnerGridRow, CoreRoutines.GetFixedLengthString(intMonth + 80, 2, "0"c, False) & "" & " - " & MonthName((intMonth + 80).ToString, True))

                                End Select

                        End Select

                    Next

                Next

            Catch ex As Exception

            End Try


        End With

        Try
            ' Applies the checkbox filters directly, since rebuilding the rows raises no checkbox
            ' event.
            Me.qchkShowOpen_CheckedChanged(Nothing, New System.EventArgs())
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Maps a period number to its label, with 1 as July through 12 as June. Adding 20, 40, 60 or
    ''' 80 marks supplements 1 to 4, and 13 to 17 are the year-end entries. Non-numeric or unmatched
    ''' ids give an empty string.
    ''' </summary>
    Private Function MonthName(ByVal MonthID As String, Optional ParenthesizeSupp As Boolean = False) As String

        Dim strMonth As String = ""

        If IsNumeric(MonthID) = False Then
            Return strMonth
        End If

        Dim strSupp1 As String = "Supp #1"
        Dim strSupp2 As String = "Supp #2"
        Dim strSupp3 As String = "Supp #3"
        Dim strSupp4 As String = "Supp #4"

        ' With the flag set, supplement labels are wrapped in brackets, for example "July (Supp
        ' #1)" instead of "July Supp #1".
        If ParenthesizeSupp Then
            strSupp1 = "(" & strSupp1 & ")"
            strSupp2 = "(" & strSupp2 & ")"
            strSupp3 = "(" & strSupp3 & ")"
            strSupp4 = "(" & strSupp4 & ")"
        End If

        Try

            Select Case CInt(MonthID)

                Case 1
                    strMonth = "July"
                Case 21
                    strMonth = "July " & strSupp1
                Case 41
                    strMonth = "July " & strSupp2
                Case 61
                    strMonth = "July " & strSupp3
                Case 81
                    strMonth = "July " & strSupp4

                Case 2
                    strMonth = "August"
                Case 22
                    strMonth = "August " & strSupp1
                Case 42
                    strMonth = "August " & strSupp2
                Case 62
                    strMonth = "August " & strSupp3
                Case 82
                    strMonth = "August " & strSupp4

                Case 3
                    strMonth = "September"
                Case 23
                    strMonth = "September " & strSupp1
                Case 43
                    strMonth = "September " & strSupp2
                Case 63
                    strMonth = "September " & strSupp3
                Case 83
                    strMonth = "September " & strSupp4

                Case 4
                    strMonth = "October"
                Case 24
                    strMonth = "October " & strSupp1
                Case 44
                    strMonth = "October " & strSupp2
                Case 64
                    strMonth = "October " & strSupp3
                Case 84
                    strMonth = "October " & strSupp4

                Case 5
                    strMonth = "November"
                Case 25
                    strMonth = "November " & strSupp1
                Case 45
                    strMonth = "November " & strSupp2
                Case 65
                    strMonth = "November " & strSupp3
                Case 85
                    strMonth = "November " & strSupp4

                Case 6
                    strMonth = "December"
                Case 26
                    strMonth = "December " & strSupp1
                Case 46
                    strMonth = "December " & strSupp2
                Case 66
                    strMonth = "December " & strSupp3
                Case 86
                    strMonth = "December " & strSupp4

                Case 7
                    strMonth = "January"
                Case 27
                    strMonth = "January " & strSupp1
                Case 47
                    strMonth = "January " & strSupp2
                Case 67
                    strMonth = "January " & strSupp3
                Case 87
                    strMonth = "January " & strSupp4

                Case 8
                    strMonth = "February"
                Case 28
                    strMonth = "February " & strSupp1
                Case 48
                    strMonth = "February " & strSupp2
                Case 68
                    strMonth = "February " & strSupp3
                Case 88
                    strMonth = "February " & strSupp4

                Case 9
                    strMonth = "March"
                Case 29
                    strMonth = "March " & strSupp1
                Case 49
                    strMonth = "March " & strSupp2
                Case 69
                    strMonth = "March " & strSupp3
                Case 89
                    strMonth = "March " & strSupp4

                Case 10
                    strMonth = "April"
                Case 30
                    strMonth = "April " & strSupp1
                Case 50
                    strMonth = "April " & strSupp2
                Case 70
                    strMonth = "April " & strSupp3
                Case 90
                    strMonth = "April " & strSupp4

                Case 11
                    strMonth = "May"
                Case 31
                    strMonth = "May " & strSupp1
                Case 51
                    strMonth = "May " & strSupp2
                Case 71
                    strMonth = "May " & strSupp3
                Case 91
                    strMonth = "May " & strSupp4

                Case 12
                    strMonth = "June"
                Case 32
                    strMonth = "June " & strSupp1
                Case 52
                    strMonth = "June " & strSupp2
                Case 72
                    strMonth = "June " & strSupp3
                Case 92
                    strMonth = "June " & strSupp4
                Case 13
                    strMonth = "EOY Supplemental"
                Case 14
                    strMonth = "EOY " & strSupp1
                Case 15
                    strMonth = "EOY " & strSupp2
                Case 16
                    strMonth = "EOY " & strSupp3
                Case 17
                    strMonth = "EOY " & strSupp4
            End Select

        Catch ex As Exception

        End Try

        Return strMonth

    End Function

    ''' <summary>
    ''' Returns the index of the first row whose trimmed month id starts with the given two
    ''' characters, for example "23" matches "23 - September (Supp #1)". Returns -1 when no row
    ''' matches or the scan throws.
    ''' </summary>
    Private Function GetGridRow(ByVal monthid As String) As Integer

        Dim rowInd As Integer = -1
        Dim rowColMonthID As String

        Try

            For Each row As DataGridViewRow In Me.qgDetails.Rows

                If row.Cells("colMonthID").Value IsNot Nothing AndAlso Trim(row.Cells("colMonthID").Value.ToString).Length > 1 Then

                    rowColMonthID = row.Cells("colMonthID").Value.ToString.Trim.Substring(0, 2)

                    If rowColMonthID = monthid Then
                        rowInd = row.Index
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        Return rowInd

    End Function

    Private Sub MakeColumnsReadOnly()

    End Sub

    ''' <summary>
    ''' Turns a stored status letter, in either case and with surrounding blanks, into its display
    ''' word. Any other value gives a single space, which ShowRows treats as a new period.
    ''' </summary>
    Private Function GetStatusString(ByVal Status As String) As String

        Dim StatusString As String = " "

        Try
            Select Case Trim(Status).ToUpper

                Case "O"
                    StatusString = "Open"
                Case "C"
                    StatusString = "Closed"
                Case "R"
                    StatusString = "Reopened"
                Case Else
                    StatusString = " "

            End Select

        Catch ex As Exception

        End Try

        Return StatusString

    End Function

    Private Sub tsmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click

        Try
            Me.qgDetails.EndEdit()

            ' Searching rebuilds the grid and drops unsaved ticks, so a dirty editable form asks
            ' first. OK discards the ticks, and Cancel stops the search.
            If Me.Mode <> TELTANOREnumerations.DATA_FORM_MODE.Display AndAlso Me.IsDirty Then
                Me.BringToFront()
                Me.Focus()
                Dim strMsg As String = "This data has been changed." & ControlChars.NewLine & _
                                       "Do you wish to discard the changes or cancel the search so you can save or edit your changes?"
                Dim dr As DialogResult = MessageBox.Show(strMsg, "Confirm Search Request", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "Discard the changes", "Yes", "No", "Cancel the search request", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                If dr = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            GetData()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub qgDetails_CancelRowEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles qgDetails.CancelRowEdit

        Dim pause As Boolean = e.Response

    End Sub

    Private Sub qgDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDetails.CellValueChanged

        Static intChangesBeforeInit As Integer

        ' Changes made before the constructor finishes only raise a counter and never set the
        ' dirty flag.
        If Not Me._IsInitialized Then
            intChangesBeforeInit += 1
            Exit Sub
        End If

        If Me._GettingData Then Exit Sub

        Me.IsDirty = True

    End Sub

    ''' <summary>
    ''' All status checkboxes share this handler, so changing any of them refilters the rows.
    ''' </summary>
    Private Sub qchkShowOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qchkShowOpen.CheckedChanged, qchkNew.CheckedChanged, qchkShowClosed.CheckedChanged, qchkShowReopened.CheckedChanged, qchkNew.CheckedChanged

        Me.ShowRows()

    End Sub

    ''' <summary>
    ''' Shows or hides each row by the first letter of its status text. "Open", "Closed" and
    ''' "Reopened" use their own checkboxes, while a blank or empty status trims to nothing and
    ''' follows the New checkbox.
    ''' </summary>
    Private Sub ShowRows()


        Dim bShowOpen As Boolean = Me.qchkShowOpen.Checked
        Dim bShowClosed As Boolean = Me.qchkShowClosed.Checked
        Dim bShowReopened As Boolean = Me.qchkShowReopened.Checked
        Dim bShowNew As Boolean = Me.qchkNew.Checked
        Dim strStatus As String

        Try

            With Me.qgDetails

                For Each dgrX As DataGridViewRow In .Rows

                    If dgrX.Cells("colStatus").Value IsNot Nothing Then

                        strStatus = Trim(Mid(dgrX.Cells("colStatus").Value.ToString, 1, 1))

                        Select Case strStatus

                            Case "O"
                                dgrX.Visible = bShowOpen

                            Case "C"
                                dgrX.Visible = bShowClosed

                            Case "R"
                                dgrX.Visible = bShowReopened

                            Case Else
                                dgrX.Visible = bShowNew

                        End Select

                    Else


                        dgrX.Visible = bShowNew


                    End If


                Next

            End With

        Catch ex As Exception

        End Try

    End Sub


    Private Sub qgDetails_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

    End Sub

    Private Sub qgDetails_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

      End Sub


End Class
