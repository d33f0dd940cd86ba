' Lists the XML payroll files stored on the server and hands a chosen one to a download dialog. A
' Live, Test or Pre-Payroll option plus a two-digit year or a district forms a search key for
' GlobalServerCalls.GetPERSXMLs. The returned records are cached per option and drawn into
' qgDetails by DisplayData, with one row per month or per code. Switching options only redraws the
' cached set, so the server is queried only through Show Files. A click, Ctrl+Enter or Save on a
' row that has a filename runs DownloadFile, which opens frmXMLDownloadFile as a modal dialog.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures


Public Class frmXMLDownload
    ''' <summary>
    ''' The order must match the order of qgDetails.Columns in the designer, because DisplayData
    ''' and DownloadFile use these values as column indexes.
    ''' </summary>
    Private Enum col
        'set the order as it appears in the grid
        MM
        ''' <summary>
        ''' Holds the reporting period, built by DisplayData from FileInfo characters 92-93 and
        ''' 94-95 joined by "/".
        ''' </summary>
        ReportingPeriod
        D
        S
        E
        F
        X
        ''' <summary>
        ''' Set only from an "F" record. Its presence decides whether a row reacts to clicks, keys
        ''' and the hand cursor.
        ''' </summary>
        Filename
        CreationDate
        Filtered
        Test
        ''' <summary>
        ''' Set only from an "X" record, using the record's Filename field rather than FileInfo.
        ''' </summary>
        XFilename
    End Enum

#Region "variables"
    Friend errorMsg As String
    ''' <summary>
    ''' Shared by every instance of the form and updated through HandlePinkModeChange, whichever
    ''' form is open.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _MyLinkNode As LinkNode
    Private tspProgress As ToolStripProgressBar
    Private _MyID As String
    Private _CallingNode As LinkNode
    Private Shared _InstanceCount As Integer = 0
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' The record set DisplayData draws. It points at one of the three per-option caches below, or
    ''' at a fresh server result.
    ''' </summary>
    Private _PersXmlRecords() As GlobalServerCalls.PERSXML
    ''' <summary>
    ''' Keeps the last server result for each option so that toggling options can redraw without
    ''' another server call.
    ''' </summary>
    Private _PersXmlLiveRecords() As GlobalServerCalls.PERSXML
    Private _PersXmlTestRecords() As GlobalServerCalls.PERSXML
    Private _PersXmlPrePayrollRecords() As GlobalServerCalls.PERSXML
    ''' <summary>
    ''' The year or district used for the last fetch of each option. DisplayData restores it into
    ''' the year box or district list so the input matches the rows shown.
    ''' </summary>
    Private _PersXmlLiveRecordsYear As String
    Private _PersXmlTestRecordsYear As String
    Private _PersXmlPrePayrollRecordsDi As String
#End Region


    ''' <summary>
    ''' Runs once for the type, not per form. The shared handler is subscribed a single time and
    ''' stays attached for the life of the application.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)

        _PinkON = pinkOn

    End Sub

    Public Property MyLinkNode() As LinkNode

        Get

            Return _MyLinkNode

        End Get
        Set(ByVal value As LinkNode)

            _MyLinkNode = value

        End Set

    End Property

    Private _DEFAULTDESC As String = "PERS Download Test/Live my|CalPERS XML File (CARTXDP)" 'Used if _MyLinkNode is Nothing

    ''' <summary>
    ''' Supplies the text used for the window menu entry and the caption. It falls back to the
    ''' built-in default when no link node was assigned.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

#Region "the Form's events"

    Private Sub frmXMLDownload_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate

    End Sub

    ''' <summary>
    ''' Calls WindowMenu_Add with an empty caption and True, unlike the Load call, which passes the
    ''' description and False.
    ''' </summary>
    Private Sub frmXMLDownload_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        WindowMenu_Add(Me, "", True)

    End Sub

    ''' <summary>
    ''' Bounds are saved only in the Normal state, so a maximized or minimized size never becomes
    ''' the stored size. Column widths are saved on every close.
    ''' </summary>
    Private Sub frmXMLDownload_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        tmrCloseProgress.Enabled = False

        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)
        End If

        SaveColumnWidths()

    End Sub

    ''' <summary>
    ''' Status strips are created first so that later DisplayStatus and DisplayUsersec calls have a
    ''' manager to write to. GetSettings then restores size and column widths before the grid
    ''' headers are set up.
    ''' </summary>
    Private Sub frmXMLDownload_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        SetUpStatusStrips()

        SetupIcons()

        GetSettings()

        SetupGridColumnHeaders(Me.qgDetails)

        If Not __MPE Then
            colD.ToolTipText = "this column shows the file size in bytes of the PERD file (version L)."
            colS.ToolTipText = "this column shows the file size in bytes of the PERS file (version L)."
            colE.ToolTipText = "this column shows the file size in bytes of the PERE file (version L)."
            colF.ToolTipText = "this column shows the file size in bytes of the PERF file (version L)."
            colX.ToolTipText = "this column shows the file size in bytes of the PERX file (version L)."
        End If

        ' Calls the district handler directly to fill the district name label for the initial
        ' selection. A failure here is ignored and leaves the list as it is.
        Try
            'load NOW, whether or not the focus enters Name
            LoadDistrictDropdown(Me.qcbDistricts, False)
            qcbDistricts_SelectionChangeCommitted(Nothing, New System.EventArgs)

        Catch ex As Exception
        End Try

        ' Takes the last two digits of the current year, for example 2024 becomes "24".
        qtbYr.Text = Now.Year.ToString.Substring(2, 2)

        ' The options stay disabled until Shown applies the user's permissions. Show Files and
        ' Save stay disabled until an option is chosen and rows exist.
        optLive.Enabled = False
        optTest.Enabled = False
        optPrePayroll.Enabled = False

        qlYr.Visible = True
        qtbYr.Visible = True
        lblDistrict.Visible = False
        qlDiName.Visible = False
        qcbDistricts.Visible = False
        tsmShowFiles.Enabled = False
        tsbShowFiles.Enabled = False
        tsmSaveAndStay.Enabled = False
        tsbSaveAndStay.Enabled = False

        WindowMenu_Add(Me, Description(), False)

    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint so it follows the current district string. Errors are
    ''' swallowed so painting never fails.
    ''' </summary>
    Private Sub frmXMLDownload_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint

        Try
            SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Size is saved only in the Normal state, for the same reason as on closing.
    ''' </summary>
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd

        If Me.WindowState <> FormWindowState.Normal Then Exit Sub

        SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)

    End Sub

    Private Sub frm_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Move

        If Me.WindowState = FormWindowState.Normal Then
            ' Skips moves that happen while the form is still being created or is hidden, so
            ' startup positioning does not overwrite the saved location.
            If Not Me.Visible OrElse Not Me.Created Then Exit Sub

            SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)

        End If

    End Sub

    ''' <summary>
    ''' DoEvents lets the status strip paint the permission text before the options are enabled.
    ''' Each option is enabled only if the user's security record allows it, and focus goes to the
    ''' first enabled one.
    ''' </summary>
    Private Sub frmXMLDownload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.BringToFront()

        DisplayUsersec("CAPDLXML: " & EntryPoint.__Usersec_CAPDLXML.Buffer)
        Application.DoEvents()

        optLive.Enabled = EntryPoint.__Usersec_CAPDLXML.CanSelectLive
        optTest.Enabled = EntryPoint.__Usersec_CAPDLXML.CanSelectTest
        optPrePayroll.Enabled = EntryPoint.__Usersec_CAPDLXML.CanAccessPrePayroll
        qcbDistricts.Enabled = EntryPoint.__Usersec_CAPDLXML.CanChangeDistrict

        If optLive.Enabled = True Then
            optLive.Focus()
        ElseIf optTest.Enabled = True Then
            optTest.Focus()
        ElseIf optPrePayroll.Enabled = True Then
            optPrePayroll.Focus()
        End If

        ' All three options are unchecked last, so the user must pick one. With none checked, Show
        ' Files stays disabled.
        optLive.Checked = False
        optTest.Checked = False
        optPrePayroll.Checked = False

    End Sub

#End Region

    ''' <summary>
    ''' Writes to the status log when logging is on, then to the status strip. Each step has its own
    ''' Try so a logging failure does not stop the message. Nothing is shown if the strip manager
    ''' was never created.
    ''' </summary>
    Private Sub DisplayStatus(ByVal msg As String)

        Try
            If STATUSLogging Then
                AppendToSTATUSLog(msg, Me.Name)
            End If
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub

            _SSManager.setStatusMessage(msg)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub DisplayUsersec(ByVal msg As String)

        If _SSManager Is Nothing Then Exit Sub

        _SSManager.setUsersecString(msg)

    End Sub

    Private Sub SetupIcons()

        With Me
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmSaveAndStay, .tsbSaveAndStay, "icoQSSPERDOWNLOADER24", Nothing)
            SetupMenuAndButton(.tsmShowFiles, .tsbShowFiles, "icoBINOCULR24", Nothing)
            SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmGridOutput, .tsbGridOutput, "icoGRIDOUTPUT24", Nothing)
        End With

    End Sub

    ''' <summary>
    ''' The progress bar is set up hidden in marquee style. Minimum, Maximum and Step therefore only
    ''' matter if the style is changed.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.KIOSK, TELTANOREnumerations.DATA_FORM_MODE.DATA_ENTRY)

        'ProgressBar
        tspProgress = _SSManager.ProgressbarPanel

        With tspProgress
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100   'You may add percentage amount to complete task
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

    End Sub

    Private Sub GetSettings()

        SetupFormLocSize(Me, SettingsXMLDownloadFormLocSize, False)

        SetGridColumnWidths()

    End Sub

    ''' <summary>
    ''' Stores the column count and each width as strings in the settings. The arrays are
    ''' redimensioned to the current column count, replacing any earlier values.
    ''' </summary>
    Private Sub SaveColumnWidths()

        SettingsXMLDownloadFormColCount = qgDetails.Columns.Count.ToString()
        ReDim SettingsXMLDownloadFormColWidths(qgDetails.Columns.Count - 1)

        For i As Integer = 0 To qgDetails.Columns.Count - 1
            SettingsXMLDownloadFormColWidths(i) = qgDetails.Columns(i).Width.ToString()
        Next

    End Sub

    ''' <summary>
    ''' A saved count of zero means widths were never stored, so the designer widths are saved as
    ''' the baseline. Otherwise each saved width is applied by position. An entry past the saved
    ''' array or one that is not numeric is skipped, and that column keeps its designer width. For
    ''' example, 10 saved widths on 12 columns leave the last two unchanged.
    ''' </summary>
    Private Sub SetGridColumnWidths()

        Dim iColCount As Integer = CInt(SettingsXMLDownloadFormColCount)

        If iColCount > 0 Then
            'column count was greater than 0. This indicates some widths were previously saved.
            For i As Integer = 0 To qgDetails.Columns.Count - 1

                If i <= SettingsXMLDownloadFormColWidths.Length - 1 AndAlso IsNumeric(SettingsXMLDownloadFormColWidths(i)) Then
                    qgDetails.Columns(i).Width = CType(SettingsXMLDownloadFormColWidths(i), Integer)
                End If

            Next

        Else
            'no columns exist. Widths have never been saved. This section is only for not-previously-saved settings.
            SaveColumnWidths()
        End If

    End Sub

    ''' <summary>
    ''' These widths take effect at once but are written to the settings only when the form closes.
    ''' </summary>
    Private Sub SetDefaultColumnWidths()

        colMM.Width = 40
        colReportingPeriod.Width = 50
        colD.Width = 75
        colS.Width = 75
        colE.Width = 75
        colF.Width = 75
        colX.Width = 75
        colFilename.Width = 200
        colCreationDate.Width = 101
        colFiltered.Width = 55
        colTest.Width = 43
        colXFilename.Width = 75

    End Sub

    ''' <summary>
    ''' Validates the input before any server call. The year is normalized to two characters padded
    ''' with "0" and written back to the box. Pre-Payroll skips the year check because it searches
    ''' by district instead.
    ''' </summary>
    Private Sub tsmShowFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbShowFiles.Click, tsmShowFiles.Click

        DisplayStatus("") 'clear previous statuses
        Dim Year As String = qtbYr.Text.Trim

        If IsNumeric(Year) Then
            Year = GetFixedLengthString(Year, 2, "0"c, False)
            qtbYr.Text = Year
        End If

        If optLive.Checked = False _
       AndAlso optTest.Checked = False _
       AndAlso optPrePayroll.Checked = False _
    Then
            DisplayStatus("Please select Live, Test, or Pre-Payroll")
            Exit Sub
        End If

        If optPrePayroll.Checked = True Then
        ElseIf IsNumeric(Year) = False Then
            DisplayStatus("Please enter the year")
            Exit Sub
        End If

        GetFiles()

    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click, _
                                                                                        tsmClose.Click

        Me.Close()

    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        Me.qgDetails.OutputGrid()
    End Sub

    Private Sub tsmPrintScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintScreen.Click, _
                                                                                          tsmPrintScreen.Click

        PrintForm(Me)

    End Sub

    ''' <summary>
    ''' Clears the status first. It then shows either the success text or whatever message
    ''' DownloadFile put in errMsg.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSaveAndStay.Click, _
                                                                                         tsmSaveAndStay.Click

        Dim errMsg As String = ""

        DisplayStatus(errMsg)

        If DownloadFile(errMsg) = True Then
            Dim msg As String = "Download was successful"
            DisplayStatus(msg)
            Exit Sub
        Else
            DisplayStatus(errMsg)
        End If

    End Sub

    ''' <summary>
    ''' Requires rows, a current row, a non-blank "F" filename and a checked option, in that order.
    ''' Each failed check sets Result for the caller to display. The download type letter passed to
    ''' the dialog matches the FileType letter used by GetFiles.
    ''' </summary>
    Private Function DownloadFile(ByRef Result As String) As Boolean

        If Me.qgDetails.RowCount = 0 Then
            Result = "Nothing to select"
            Return False
        End If

        If qgDetails.CurrentRow Is Nothing Then
            Result = "No selection"
            Return False
        End If

        ' The local filename comes only from the "F" record of the row.
        Dim tmp As Object = qgDetails.GetCellValue(col.Filename, qgDetails.CurrentRow.Index)

        If tmp Is Nothing Then
            Result = "No filename"
            Return False
        End If

        Dim Filename As String = tmp.ToString.Trim

        If Filename = "" Then
            Result = "No filename"
            Return False
        End If

        If optLive.Checked = False _
       AndAlso optTest.Checked = False _
       AndAlso optPrePayroll.Checked = False _
    Then
            Result = "Please select an option"
            ' Leaves with the function's default return value of False, with Result already set.
            Exit Function
        End If

        Dim F As frmXMLDownloadFile
        Dim DownloadType As String = " "
        If optLive.Checked = True Then
            DownloadType = "L"
        ElseIf optTest.Checked = True Then
            DownloadType = "T"
        ElseIf optPrePayroll.Checked = True Then
            DownloadType = "P"
        End If

        Dim XFilename As String = ""
        ' XFilename is the hidden column filled only from the "X" record. A row without an "X"
        ' record cannot be downloaded.
        tmp = qgDetails.GetCellValue(col.XFilename, qgDetails.CurrentRow.Index)
        If tmp Is Nothing Then
            Result = "the XFilename is missing"
            Return False
        End If

        XFilename = tmp.ToString.Trim

        ' The dialog is modal. It receives the grid filename as the proposed name, the type letter
        ' and the "X" filename, and it is disposed as soon as it closes.
        F = New frmXMLDownloadFile(Filename, DownloadType, XFilename)
        F.ShowDialog()
        F.Dispose()

        Return False

    End Function

#Region "downloading"

    ''' <summary>
    ''' Builds the search key from the checked option. YrOrDi carries the year for Live and Test and
    ''' the district text for Pre-Payroll. The value is recorded for that option so DisplayData can
    ''' restore the input later.
    ''' </summary>
    Private Sub GetFiles()

        DisplayStatus("Getting records ...")

        Dim Key As New GlobalServerCalls.PERSXMLSearchParms

        With Key
            Dim txt = qtbYr.Text.Trim
            If optLive.Checked = True Then
                .FileType = "L"
                .YrOrDi = txt
                _PersXmlLiveRecordsYear = .YrOrDi

            ElseIf optTest.Checked = True Then
                .FileType = "T"
                .YrOrDi = txt
                _PersXmlTestRecordsYear = .YrOrDi

            ElseIf optPrePayroll.Checked = True Then
                .FileType = "P"
                .YrOrDi = qcbDistricts.Text
                _PersXmlPrePayrollRecordsDi = .YrOrDi

            End If

            ' The result is stored both as the current set and in the cache for its FileType. A
            ' later option switch can then show it again without another call.
            _PersXmlRecords = GlobalServerCalls.GetPERSXMLs(EntryPoint._MySocketProxy, Key)

            Select Case .FileType
                Case "L"
                    _PersXmlLiveRecords = _PersXmlRecords
                Case "T"
                    _PersXmlTestRecords = _PersXmlRecords
                Case "P"
                    _PersXmlPrePayrollRecords = _PersXmlRecords

            End Select

        End With 'Key

        DisplayData()

        DisplayStatus("")


    End Sub
    ''' <summary>
    ''' Always clears the grid, then redraws from _PersXmlRecords for whichever option is checked
    ''' first. Headers are relabelled per option. Live and Test show a fixed grid of twelve month
    ''' rows. Pre-Payroll shows one row per code, added in the order codes first appear. Any
    ''' exception is swallowed and leaves the grid as far as it got.
    ''' </summary>
    Private Sub DisplayData()

        Dim grd = qgDetails

        grd.Rows.Clear()

        Select Case True

            Case optLive.Checked, optTest.Checked

                Try
                    grd.Columns(col.MM).HeaderText = "MM"
                    grd.Columns(col.D).HeaderText = "PERDyymm"
                    grd.Columns(col.S).HeaderText = "PERSyymm"
                    grd.Columns(col.S).Visible = True

                    grd.Columns(col.E).HeaderText = "PEREyymm"
                    grd.Columns(col.F).HeaderText = "PERFyymm"
                    grd.Columns(col.X).HeaderText = "PERXyymm"

                    ' With no fetched records the grid stays empty, which later disables Save.
                    If _PersXmlRecords Is Nothing Then Exit Try

                    grd.AddRow(12)

                    Dim i As Integer
                    For i = 0 To 11
                        ' Prefills month codes "01" through "12" so that every month shows, even
                        ' one with no files.
                        grd.SetCellValue(col.MM, i, GetFixedLengthString((i + 1).ToString, 2, "0"c, False))
                    Next

                    ' Restores the year box to the year these records were fetched for, since the
                    ' user may have edited it after fetching.
                    If optLive.Checked = True Then

                        If Not _PersXmlLiveRecordsYear = "" Then
                            qtbYr.Text = _PersXmlLiveRecordsYear

                        End If
                    Else
                        If Not _PersXmlTestRecordsYear = "" Then
                            qtbYr.Text = _PersXmlTestRecordsYear

                        End If

                    End If

                    For Each rec As GlobalServerCalls.PERSXML In _PersXmlRecords

                        ' Null entries and records with a blank FileID are skipped, because FileID
                        ' decides which column gets the size.
                        If rec Is Nothing Then
                            Continue For
                        End If

                        If rec.FileID.Trim = "" Then
                            Continue For
                        End If

                        ' Looks for a row whose first cell matches the month text exactly and
                        ' appends a row if none does.
                        i = GetGridRowIndex(rec.FileMonth)

                        If i = -1 Then
                            grd.AddRow()
                            i = grd.Rows.Count - 1
                        End If

                        ' The target row comes from the numeric month. For example, FileMonth "03"
                        ' parses to 3 and is placed in row 2. Text that does not parse gives 0,
                        ' and that record is skipped.
                        Integer.TryParse(rec.FileMonth, i)

                        If i = 0 Then
                            Continue For
                        End If

                        i -= 1  'reduce by 1 because the grid rows are zero-based

                        grd.SetCellValue(col.MM, i, rec.FileMonth)

                        Select Case rec.FileID
                            Case "D"
                                ' Leading zeros are removed from the size, so "0004096" shows as
                                ' "4096". A size made only of zeros shows as blank.
                                grd.SetCellValue(col.D, i, rec.FileSize.TrimStart("0"c))
                            Case "S"
                                grd.SetCellValue(col.S, i, rec.FileSize.TrimStart("0"c))
                            Case "E"
                                grd.SetCellValue(col.E, i, rec.FileSize.TrimStart("0"c))
                            Case "F"
                                grd.SetCellValue(col.F, i, rec.FileSize.TrimStart("0"c))
                                ' FileInfo is read as fixed-width fields using 1-based Mid
                                ' positions. Characters 1-70 hold the filename, 71-86 the creation
                                ' date, 90 the filtered flag, 91 the test flag, and 92-93 with
                                ' 94-95 the reporting period.
                                grd.SetCellValue(col.Filename, i, (Trim(Mid(rec.FileInfo, 1, 70))))
                                grd.SetCellValue(col.CreationDate, i, Trim(Mid(rec.FileInfo, 71, 16)))
                                grd.SetCellValue(col.Filtered, i, Trim(Mid(rec.FileInfo, 90, 1)))
                                grd.SetCellValue(col.Test, i, Trim(Mid(rec.FileInfo, 91, 1)))

                                ' The reporting period is written only when its first part is
                                ' non-blank, so it never shows as a bare "/".
                                If Trim(Mid(rec.FileInfo, 92, 2)) <> "" Then
                                    grd.SetCellValue(col.ReportingPeriod, i, Trim(Mid(rec.FileInfo, 92, 2)) & "/" & Trim(Mid(rec.FileInfo, 94, 2)))
                                End If

                            Case "X"
                                grd.SetCellValue(col.X, i, rec.FileSize.TrimStart("0"c))
                                grd.SetCellValue(col.XFilename, i, rec.Filename.Trim)
                        End Select

                    Next

                Catch ex As Exception
                End Try

            Case optPrePayroll.Checked

                Try
                    grd.Columns(col.MM).HeaderText = "Code"
                    grd.Columns(col.D).HeaderText = "PPERDdix"
                    grd.Columns(col.S).HeaderText = "PPERSdix"
                    ' The S column is hidden for Pre-Payroll, though an "S" record would still
                    ' fill it.
                    grd.Columns(col.S).Visible = False
                    grd.Columns(col.E).HeaderText = "PPEREdix"
                    grd.Columns(col.F).HeaderText = "PPERFdix"
                    grd.Columns(col.X).HeaderText = "PPERXdix"

                    If _PersXmlRecords Is Nothing Then Exit Try

                    ' Reselects the district the records were fetched for, but only for users
                    ' allowed to change districts. Other users keep their fixed selection.
                    If Not _PersXmlPrePayrollRecordsDi = "" AndAlso EntryPoint.__Usersec_CAPDLXML.CanChangeDistrict Then
                        SelectItemByString(qcbDistricts, _PersXmlPrePayrollRecordsDi, True, True, -1)
                    End If

                    Dim i As Integer

                    For Each rec As GlobalServerCalls.PERSXML In _PersXmlRecords

                        If rec Is Nothing Then
                            Continue For
                        End If

                        If rec.FileID.Trim = "" Then
                            Continue For
                        End If

                        ' Rows are keyed by the code text. The first record for a code appends a
                        ' row and writes the code, and later records with the same code fill that
                        ' row.
                        i = GetGridRowIndex(rec.FileMonth)

                        If i = -1 Then
                            grd.AddRow()
                            i = grd.Rows.Count - 1
                            grd.SetCellValue(col.MM, i, rec.FileMonth)
                        End If

                        Select Case rec.FileID
                            Case "D"
                                grd.SetCellValue(col.D, i, rec.FileSize.TrimStart("0"c))
                            Case "S"
                                grd.SetCellValue(col.S, i, rec.FileSize.TrimStart("0"c))
                            Case "E"
                                grd.SetCellValue(col.E, i, rec.FileSize.TrimStart("0"c))
                            Case "F"
                                grd.SetCellValue(col.F, i, rec.FileSize.TrimStart("0"c))
                                grd.SetCellValue(col.Filename, i, (Trim(Mid(rec.FileInfo, 1, 70))))
                                grd.SetCellValue(col.CreationDate, i, Trim(Mid(rec.FileInfo, 71, 16)))
                                grd.SetCellValue(col.Filtered, i, Trim(Mid(rec.FileInfo, 90, 1)))
                                grd.SetCellValue(col.Test, i, Trim(Mid(rec.FileInfo, 91, 1)))

                                If Trim(Mid(rec.FileInfo, 92, 2)) <> "" Then
                                    grd.SetCellValue(col.ReportingPeriod, i, Trim(Mid(rec.FileInfo, 92, 2)) & "/" & Trim(Mid(rec.FileInfo, 94, 2)))
                                End If
                            Case "X"
                                grd.SetCellValue(col.X, i, rec.FileSize.TrimStart("0"c))
                                grd.SetCellValue(col.XFilename, i, rec.Filename.Trim)
                        End Select

                    Next

                Catch ex As Exception
                End Try

        End Select

        ' Save is enabled only when rows exist. For Live and Test this means whenever records were
        ' fetched, since twelve rows are always added.
        If grd.Rows.Count = 0 Then
            tsmSaveAndStay.Enabled = False
            tsbSaveAndStay.Enabled = False
            Exit Sub
        Else
            tsmSaveAndStay.Enabled = True
            tsbSaveAndStay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' RowIndex is -1 for the header, which is ignored. Only rows with an "F" filename trigger a
    ''' download, and PerformClick sends it through the same path as the Save button.
    ''' </summary>
    Private Sub qgDetails_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles qgDetails.CellMouseUp

        If e.RowIndex < 0 Then Exit Sub

        With qgDetails

            If .CurrentRow Is Nothing Then Exit Sub

            Dim tmp = .GetCellValue(col.Filename, .CurrentRow.Index)

            If tmp Is Nothing Then Exit Sub

            Dim Filename = tmp.ToString.Trim

            If Filename = "" Then Exit Sub

        End With

        'OK, something is on the clicked row, and the column is the column clicked plus the row has a value.
        tsmSaveAndStay.PerformClick()

    End Sub

    ''' <summary>
    ''' Runs the same filename check as a click. It starts the download only for Ctrl+Enter, not for
    ''' plain Enter or other keys.
    ''' </summary>
    Private Sub qgDetails_KeyUp(sender As Object, e As KeyEventArgs) Handles qgDetails.KeyUp

        With qgDetails

            If .CurrentRow Is Nothing Then Exit Sub

            Dim tmp = .GetCellValue(col.Filename, .CurrentRow.Index)

            If tmp Is Nothing Then Exit Sub

            Dim Filename = tmp.ToString.Trim

            If Filename = "" Then Exit Sub

        End With

        'OK, something is on the clicked row, and the column is the column clicked plus the row has a value.
        If e.Control = True Then
            If e.KeyCode <> Keys.Enter Then Exit Sub
            tsmSaveAndStay.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Shows a hand cursor over rows that have a filename, to match the rows a click will download.
    ''' HitTest gives -1 outside the rows, so the default cursor is restored there.
    ''' </summary>
    Private Sub qgDetails_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseMove

        Try
            With qgDetails.HitTest(e.X, e.Y)

                If .RowIndex >= 0 Then

                    Dim tmp = qgDetails.GetCellValue(col.Filename, .RowIndex)

                    If Not tmp Is Nothing Then
                        If Not tmp.ToString.Trim = "" Then
                            'in the range AND there is a value here
                            Me.qgDetails.Cursor = Cursors.Hand
                            Exit Sub
                        End If
                    End If

                End If

                Me.qgDetails.Cursor = Cursors.Default

            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds the usage text and shows it in a wide message box with a single OK choice.
    ''' </summary>
    Private Sub tsmShowHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowHelp.Click

        Dim Msg As New StringBuilder(200)

        Msg.AppendLine("Required fields are 'Year' and either the 'Live' or 'Test' option.")
        Msg.AppendLine("When the required fields are filled in, you can get a list of available files with F3 or by clicking:")
        Msg.AppendLine("'Show Files' under the Options menu,")
        Msg.AppendLine("the binoculars on the toolbar, or")
        Msg.AppendLine("the 'Show Files' button on the form.")
        Msg.AppendLine("")
        Msg.AppendLine("Any file displayed in the grid that has a filename can be selected for download.")
        Msg.AppendLine("")
        Msg.AppendLine("Download can begin by")
        Msg.AppendLine("pressing 'F9', or by ")
        Msg.AppendLine("clicking the desired row, or by ")
        Msg.AppendLine("pressing Ctrl+Enter when the grid has the focus and the desired row is highlighted.")
        Msg.AppendLine("")
        Msg.AppendLine("A separate form will be displayed where you can choose a folder and filename for the download.")
        Msg.AppendLine("The filename will be preset to the filename displayed in the grid, but you can change it if you want.")
        Msg.AppendLine("")
        Msg.AppendLine("A list of folders you choose will be saved with the most recent one at the head of the list.")

        MessageBox.Show(Msg.ToString, "How to download a file", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 700, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

    End Sub

#End Region

    ''' <summary>
    ''' Searches the first column, which is col.MM, for an exact text match, so "3" does not match
    ''' "03". It returns the row's index, or -1 when no row matches.
    ''' </summary>
    Private Function GetGridRowIndex(ByVal MM As String) As Integer

        Try

            With qgDetails

                For Each row As DataGridViewRow In .Rows

                    ' Rows with no cell or no value in the first column are passed over instead of
                    ' failing on ToString.
                    If row.Cells(0) Is Nothing Then
                        Continue For
                    End If

                    If row.Cells(0).Value Is Nothing Then
                        Continue For
                    End If

                    If row.Cells(0).Value.ToString = MM Then
                        Return row.Index
                    End If

                Next

            End With

            Return -1

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Handles all three options. CheckedChanged fires for both the button being cleared and the
    ''' one being set, so the current checked state is examined rather than the sender. Each case
    ''' swaps the labels and inputs shown, then redraws from that option's cache without a server
    ''' call.
    ''' </summary>
    Private Sub optPrePayroll_CheckedChanged(sender As Object, e As EventArgs) Handles optLive.CheckedChanged, _
                                                                                       optTest.CheckedChanged, _
                                                                                       optPrePayroll.CheckedChanged

        Dim rb As RadioButton = TryCast(sender, RadioButton)
        If rb Is Nothing Then Exit Sub

        Select Case True

            Case optLive.Checked
                qlYr.Visible = True
                qtbYr.Visible = True
                lblDistrict.Visible = False
                qlDiName.Visible = False
                qcbDistricts.Visible = False
                tsmShowFiles.Enabled = True
                tsbShowFiles.Enabled = True

                _PersXmlRecords = _PersXmlLiveRecords
                DisplayData()

            Case optTest.Checked
                qlYr.Visible = True
                qtbYr.Visible = True
                lblDistrict.Visible = False
                qlDiName.Visible = False
                qcbDistricts.Visible = False
                tsmShowFiles.Enabled = True
                tsbShowFiles.Enabled = True

                _PersXmlRecords = _PersXmlTestRecords
                DisplayData()

            Case optPrePayroll.Checked
                qlYr.Visible = False
                qtbYr.Visible = False
                lblDistrict.Visible = True
                qlDiName.Visible = True
                qcbDistricts.Visible = True
                tsmShowFiles.Enabled = True
                tsbShowFiles.Enabled = True

                _PersXmlRecords = _PersXmlPrePayrollRecords
                DisplayData()


            ' No option is checked, as after Shown clears them. Show Files is disabled and the
            ' grid is redrawn from whatever set is current.
            Case Else
                qlYr.Visible = True
                qtbYr.Visible = True
                lblDistrict.Visible = False
                qlDiName.Visible = False
                qcbDistricts.Visible = False
                tsmShowFiles.Enabled = False
                tsbShowFiles.Enabled = False
                DisplayData()

        End Select

    End Sub

    ''' <summary>
    ''' Updates the district name label from the typed or selected code. A blank code clears the
    ''' label instead of looking up a name.
    ''' </summary>
    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted

        Dim di As String = Trim(qcbDistricts.Text)

        If di = "" Then
            qlDiName.Text = ""
        Else
            qlDiName.Text = GetDistrictName(di)
        End If

    End Sub

    ''' <summary>
    ''' Sizes every column to its content. The new widths are saved only when the form closes.
    ''' </summary>
    Private Sub csmAutosizeColumns_Click(sender As Object, e As EventArgs) Handles csmAutosizeColumns.Click

        qgDetails.AutoResizeColumns()

    End Sub

    Private Sub csmDefaultWidths_Click(sender As Object, e As EventArgs) Handles csmDefaultWidths.Click

        SetDefaultColumnWidths()

    End Sub

End Class
