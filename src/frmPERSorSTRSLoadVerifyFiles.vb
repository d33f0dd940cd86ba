' Shows a grid of previously loaded files so the user can tick which ones may be loaded again,
' then hands the updated array back to the caller. The constructor receives the LoggedFiles array,
' and Load fills the grid from it, merging repeated filenames into one multi-line row. Return
' copies each row's check box into every array entry with that filename and raises
' _ResultsReturned, while Close raises _Cancelled. The Julian and Sort menu choices live in shared
' fields, so they carry over between instances. They are also saved as a two-letter code in
' SettingsPERSorSTRSSORTMODE when the form closes and read back on the next Load.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

Public Class frmPERSorSTRSLoadVerifyFiles
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so the designer controls exist before the array is
    ''' stored. Without this overload _LoggedFiles stays Nothing and the grid is left empty.
    ''' </summary>
    Public Sub New(ByVal LoggedFiles() As LoadSTRSorPERS.LoggedFiles)
        Me.New()
        _LoggedFiles = LoggedFiles
    End Sub

    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar

    ''' <summary>
    ''' The caller's array itself. VerifyLoggedFiles writes OKtoLoad into it, and the same reference
    ''' is passed back through _ResultsReturned.
    ''' </summary>
    Private _LoggedFiles() As LoadSTRSorPERS.LoggedFiles
    Private Shared _LoadLoggedFiles() As String
    ''' <summary>
    ''' Set to 6 or 8 on Load. It picks the date layout ParseFileid reads from a file ID.
    ''' </summary>
    Private IDLen As Integer
    Private UseSortOptions As Boolean
    ''' <summary>
    ''' Shared, so a sort choice survives between instances of the form. Joolean selects the
    ''' colSortJulian column, and SortON turns sorting on at load and when the options change.
    ''' </summary>
    Private Shared Joolean As Boolean
    Private Shared SortON As Boolean

#Region " EVENTS "

    ''' <summary>
    ''' Raised only from the Return button or menu. Closing the window by other means raises neither
    ''' event.
    ''' </summary>
    Friend Event _ResultsReturned(ByVal LoggedFiles() As LoadSTRSorPERS.LoggedFiles)
    Friend Event _Cancelled()

#End Region

#Region " GENERIC FORM UTILITIES "

    ''' <summary>
    ''' Encodes the two shared flags as two letters: J or D for Joolean, then Y or N for SortON. For
    ''' example, Julian on and sort off saves "JN", which Load decodes back into the menu check
    ''' states.
    ''' </summary>
    Private Sub frmPERSorSTRSLoadVerifyFiles_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Save Last User-Settings
        If SortON Then
            If Joolean Then
                SettingsPERSorSTRSSORTMODE = "JY"
            Else
                SettingsPERSorSTRSSORTMODE = "DY"
            End If
        Else
            If Joolean Then
                SettingsPERSorSTRSSORTMODE = "JN"
            Else
                SettingsPERSorSTRSSORTMODE = "DN"
            End If
        End If

        WindowMenu_Add(Me, "", True)


    End Sub

    Private Sub frmPERSorSTRSLoadVerifyFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Moves the helper text box just past the left edge, so it can still take focus without
        ' being seen. The select handlers bounce focus through it.
        Me.qtbFocus.Left = 0 - Me.qtbFocus.Width

        SetUpStatusStrips()

        SetupIcons()

        UseSortOptions = True
        If UseSortOptions Then
            Me.tsbSepJoolean.Visible = True
            Me.tsmJulian.Visible = True
            Me.tsmSort.Visible = True
        End If

        ' Setting Checked fires the CheckStateChanged handlers whenever the state actually
        ' changes, and those handlers refresh Joolean and SortON. A code outside these four leaves
        ' the menu items as designed.
        Select Case SettingsPERSorSTRSSORTMODE
            Case "JY"
                Me.tsmJulian.Checked = True
                Me.tsmSort.Checked = True
            Case "JN"
                Me.tsmJulian.Checked = True
                Me.tsmSort.Checked = False
            Case "DY"
                Me.tsmJulian.Checked = False
                Me.tsmSort.Checked = True
            Case "DN"
                Me.tsmJulian.Checked = False
                Me.tsmSort.Checked = False
        End Select

        If __MPE Then
            IDLen = 6
        Else
            IDLen = 8
        End If

        ' Must run after IDLen is set, because ParseFileid uses IDLen to build the sort keys.
        Call LoadLoggedFiles()

        'Add this form to the open windows list in the Window menu.
        WindowMenu_Add(Me, Me.Description)

    End Sub

    Private Sub frmPERSorSTRSLoadVerifyFiles_Paint(ByVal sender As Object, ByVal e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Paint runs often, so each fallback keeps a lookup failure from breaking the caption.
            ' If neither district name can be read, the caption ends in "NO NAME".
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Verify Load Files", TELTANORClass.UserDiNo & " - " & CType(_DistrictsDictionary.Item(TELTANORClass.UserDiNo), TELTANORSystem.Databases.PERPAY.DISTRICT).Name, "TELTANOR/OASIS")
        Catch ex As System.Exception
            Try
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Verify Load Files", TELTANORClass.UserDiNo & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch ex2 As System.Exception
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Verify Load Files", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End Try

    End Sub

#Region " STATUS STRIP ROUTINES "

    ''' <summary>
    ''' Logging and the status strip sit in separate Try blocks, so a failure in one does not stop
    ''' the other. Before SetUpStatusStrips runs, the message is only logged.
    ''' </summary>
    Private Sub DisplayStatus(ByVal status As String)

        Try
            If STATUSLogging Then
                AppendToSTATUSLog(status, Name)
            End If
        Catch ex As System.Exception
            'do nothing
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(status)
        Catch ex As System.Exception
            'do nothing
        End Try
    End Sub

#End Region

    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Protected Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Select_Delete, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.View_Mode)

        ' The progress bar belongs to the status strip manager. It starts in Blocks style at zero
        ' over a range of 0 to 100, and DoProgress switches it between styles.
        tspProgress = _SSManager.ProgressbarPanel

        With tspProgress
            .Minimum = 0
            .Maximum = 100
            .MarqueeAnimationSpeed = 50
            .Style = ProgressBarStyle.Blocks
            .Value = 0
        End With
    End Sub

    ''' <summary>
    ''' Start shows a moving marquee. Stop fills the bar to 100 and arms tmrStopProgress, whose tick
    ''' resets and hides the bar, so a finished bar stays visible for one timer interval.
    ''' </summary>
    Private Sub DoProgress(Optional ByVal Start As Boolean = True)
        If Start Then
            With tspProgress
                .Style = ProgressBarStyle.Marquee
                .Visible = True
            End With
        Else
            With tspProgress
                .Style = ProgressBarStyle.Blocks
                .Value = 100
                tmrStopProgress.Enabled = True
            End With
        End If
    End Sub

    Private Sub SetupIcons()

        With Me
            SetupMenuAndButton(.tsmReturn, .tsbReturn, "icoRETURN_SELECTED_24", Nothing)
            SetupMenuAndButton(.tsmPrintForm, .tsbPrintForm, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmSearch, .tsbSearch, "icoBINOCULR24", Nothing)
            SetupMenuAndButton(.tsmSelectAll, .tsbSelectAll, "icoCHECK24", Nothing)
            SetupMenuAndButton(.tsmSelectNone, .tsbSelectNone, "icoCOMMON_PROPERTIES_DOC24UNCHECK", Nothing)
            SetupMenuAndButton(.tsmSelectRange, .tsbSelectRange, "icoSELECTRANGE24", Nothing)
        End With

    End Sub

    ''' <summary>
    ''' A Nothing array exits before ClearGrid, so the grid keeps whatever it held. A single entry
    ''' with no Filename counts as an empty list.
    ''' </summary>
    Private Sub LoadLoggedFiles()

        Dim index As Integer
        Dim iRow As Integer
        Dim curProcess As String = ""
        If _LoggedFiles Is Nothing Then Exit Sub

        With qgRecs
            .ClearGrid()

            If _LoggedFiles.Length = 0 OrElse (_LoggedFiles.Length = 1 AndAlso _LoggedFiles(0).Filename Is Nothing) Then
                Me.DisplayStatus("no records found")
                Exit Sub
            End If

            Dim sVal As String = ""
            Dim jVal As String = ""

            For Each LgFile As LoadSTRSorPERS.LoggedFiles In _LoggedFiles
                If LgFile.Filename Is Nothing Then
                    Continue For
                End If
                ' Each entry is looked up with a linear scan of the grid, so every filename gets
                ' exactly one row and later entries for it are merged in.
                index = FileIndex(LgFile.Filename)

                If index = -1 Then
                    .AddRow()
                    iRow = .RowCount - 1

                    ' New rows always start unchecked, so the user must opt in to reloading each
                    ' file.
                    .SetCellValue(.Columns("colOKtoLoad").Index, iRow, False)
                    .SetCellValue(.Columns("colFileID").Index, iRow, LgFile.Filename)
                    .SetCellValue(.Columns("colProcess").Index, iRow, LgFile.Process)
                    .SetCellValue(.Columns("colAuditID").Index, iRow, LgFile.AuditID)
                    .SetCellValue(.Columns("colAuditDate").Index, iRow, LgFile.AuditDate.ToShortDateString)
                    .SetCellValue(.Columns("colAuditTime").Index, iRow, LgFile.AuditTime)

                    sVal = ""
                    jVal = ""
                    ParseFileid(LgFile.Filename, sVal, jVal)

                    .SetCellValue(.Columns("colSort").Index, iRow, sVal)
                    .SetCellValue(.Columns("colSortJulian").Index, iRow, jVal)
                Else
                    iRow = index
                    ' Each merged entry adds another line of text, so the row grows by one grid
                    ' row height less the margins to keep all lines visible.
                    .Rows(iRow).Height = .Rows(iRow).Height + .RowHeight - .Margin.Top - .Margin.Bottom
                    curProcess = .GetCellValue(.Columns("colProcess").Index, iRow).ToString
                    ' Process, audit ID, date and time are each appended after a CR LF, so line n
                    ' of every column belongs to the same log entry.
                    curProcess = curProcess & Chr(13) & Chr(10) & LgFile.Process
                    .SetCellValue(.Columns("colProcess").Index, iRow, curProcess)
                    curProcess = .GetCellValue(.Columns("colAuditID").Index, iRow).ToString
                    curProcess = curProcess & Chr(13) & Chr(10) & LgFile.AuditID
                    .SetCellValue(.Columns("colAuditID").Index, iRow, curProcess)
                    curProcess = .GetCellValue(.Columns("colAuditDate").Index, iRow).ToString
                    curProcess = curProcess & Chr(13) & Chr(10) & LgFile.AuditDate.ToShortDateString
                    .SetCellValue(.Columns("colAuditDate").Index, iRow, curProcess)
                    curProcess = .GetCellValue(.Columns("colAuditTime").Index, iRow).ToString
                    curProcess = curProcess & Chr(13) & Chr(10) & LgFile.AuditTime
                    .SetCellValue(.Columns("colAuditTime").Index, iRow, curProcess)
                End If

            Next

            If SortON Then
                Me.SortGrid()

                ' After sorting, only the first row stays selected and becomes current.
                For iRow = 1 To .RowCount - 1
                    .Rows(iRow).Selected = False
                Next

                If .RowCount > 0 Then
                    .CurrentCell = .Rows(0).Cells(0)
                    .Rows(0).Selected = True
                End If
            End If

            'write status message
            Dim plural As String = "s"
            ' Counts entries in the array, not grid rows. Merged duplicates and entries without a
            ' Filename are all included in the number.
            If _LoggedFiles.Length = 1 Then plural = ""
            DisplayStatus(_LoggedFiles.Length.ToString & " file" & plural & " already loaded")

        End With         'qgRecs

    End Sub

    ''' <summary>
    ''' Returns the first row whose colFileID text equals Fileid, using an exact case-sensitive
    ''' comparison, or -1 when no row matches.
    ''' </summary>
    Private Function FileIndex(ByVal Fileid As String) As Integer
        Dim index As Integer
        Dim sFid As String

        With qgRecs

            For index = 0 To .RowCount - 1
                sFid = .GetCellValue(.Columns("colFileID").Index, index).ToString
                If sFid = Fileid Then
                    Return index
                End If
            Next

        End With    'qgRecs

        Return -1

    End Function

    ''' <summary>
    ''' Both sort columns hold strings and sort ascending. A yyyymmdd key therefore orders by date:
    ''' "20240101" sorts before "20241231".
    ''' </summary>
    Private Sub SortGrid()

        Dim cmFileName As DataGridViewColumn
        With qgRecs
            cmFileName = .Columns("colSort")
            If cmFileName Is Nothing Then Exit Sub
            If Joolean Then
                .Sort(.Columns("colSortJulian"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Every array entry whose Filename matches a row receives that row's flag. Duplicate entries
    ''' merged into one row therefore all get the same value. Rows whose file ID formats to an empty
    ''' string are skipped.
    ''' </summary>
    Private Sub VerifyLoggedFiles()

        Dim fid As String
        Dim isOK As Boolean
        Dim j As Integer

        With qgRecs
            isOK = False
            For i As Integer = 0 To qgRecs.Rows.Count - 1
                fid = Format(.GetCellValue(.Columns("colFileID").Index, i), "")
                If fid = "" Then Continue For
                isOK = CBool(.GetCellValue(.Columns("colOKtoLoad").Index, i))
                For j = 0 To _LoggedFiles.Length - 1
                    If fid = _LoggedFiles(j).Filename Then
                        _LoggedFiles(j).OKtoLoad = isOK
                    End If
                Next
            Next
        End With

    End Sub

    ''' <summary>
    ''' Two passes: the first counts checked rows that have a file ID to size the array exactly, and
    ''' the second fills it. It returns Nothing rather than an empty array when no row qualifies.
    ''' </summary>
    Private Function GetSelectedItems() As String()

        Dim itemCount As Integer
        Dim sAry() As String

        With qgRecs

            For index1 As Integer = 0 To qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, index1)) AndAlso .GetCellValue(.Columns("colFileID").Index, index1) IsNot Nothing Then
                    itemCount = itemCount + 1
                End If
            Next

            If itemCount = 0 Then
                Return Nothing
            Else
                ReDim sAry(itemCount - 1)
            End If

            itemCount = 0
            For index1 As Integer = 0 To qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, index1)) AndAlso .GetCellValue(.Columns("colFileID").Index, index1) IsNot Nothing Then
                    sAry(itemCount) = .GetCellValue(.Columns("colFileID").Index, index1).ToString
                    itemCount = itemCount + 1
                End If
            Next

        End With

        Return sAry
    End Function

    ''' <summary>
    ''' The complement of GetSelectedItems. The empty Then branch passes over qualifying rows, and
    ''' the Else branch counts or collects every other row.
    ''' </summary>
    Private Function GetUnSelectedItems() As String()

        Dim itemCount As Integer
        Dim sAry() As String

        With qgRecs

            For index1 As Integer = 0 To qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, index1)) AndAlso .GetCellValue(.Columns("colFileID").Index, index1) IsNot Nothing Then
                Else
                    itemCount = itemCount + 1
                End If
            Next

            If itemCount = 0 Then
                Return Nothing
            Else
                ReDim sAry(itemCount - 1)
            End If

            itemCount = 0
            For index1 As Integer = 0 To qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, index1)) AndAlso .GetCellValue(.Columns("colFileID").Index, index1) IsNot Nothing Then
                Else
                    sAry(itemCount) = .GetCellValue(.Columns("colFileID").Index, index1).ToString
                    itemCount = itemCount + 1
                End If
            Next

        End With

        Return sAry
    End Function

    ''' <summary>
    ''' Removes a leading "PA" and builds two sort keys. For an 8-character ID such as "12312024",
    ''' yyyymmddOut becomes "2024" &amp; "12" &amp; "31" = "20241231". In the 6-character layout,
    ''' the two year digits at positions 5 and 6 go through getFullYear instead.
    ''' </summary>
    Private Sub ParseFileid(ByVal FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)

        Dim retval As String = ""

        If FileID.StartsWith("PA") Then FileID = Mid(FileID, 3)

        ' The Julian key is the ID after the prefix is removed, passed to GetFixedLengthString
        ' with a length of 8 and "0" as the fill character.
        JulianOut = CoreRoutines.GetFixedLengthString(FileID, 8, "0"c, False)

        If IDLen = 6 Then
            yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        Else
            yyyymmddOut = Mid(FileID, 5, 4) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        End If

    End Sub

    ''' <summary>
    ''' Supplies the text WindowMenu_Add shows for this form, and it matches the caption title.
    ''' </summary>
    Private Function Description() As String
        Return "Verify Load Files"
    End Function


#End Region

#Region " BUTTON EVENTS "

    Private Sub tsbReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsbReturn.Click, tsmReturn.Click

        ' Commits a pending check box edit first. Otherwise the cell just clicked could still
        ' report its old value to VerifyLoggedFiles.
        qgRecs.EndEdit()
        Call VerifyLoggedFiles()
        RaiseEvent _ResultsReturned(_LoggedFiles)
        Me.Close()

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbClose.Click, tsmClose.Click

        RaiseEvent _Cancelled()
        Me.Close()

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tsbPrintForm.Click, tsmPrintForm.Click

        PrintForm()

    End Sub

    ''' <summary>
    ''' Setting the cell value changes the check state, and EndEdit commits it. If the grid had
    ''' focus, focus moves to the hidden box and back so the grid leaves and re-enters edit
    ''' handling.
    ''' </summary>
    Private Sub tsbSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectAll.Click, tsmSelectAll.Click

        Dim hadFocus As Boolean
        With qgRecs
            hadFocus = .Focused
            For iRow As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colOKtoLoad").Index, iRow, True)
            Next
            .EndEdit()
            If hadFocus Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With

    End Sub

    Private Sub tsbSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectNone.Click, tsmSelectNone.Click

        Dim hadFocus As Boolean
        With qgRecs
            hadFocus = .Focused
            For iRow As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colOKtoLoad").Index, iRow, False)
            Next
            .EndEdit()
            If hadFocus Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Toggles the check state of each highlighted row. This assumes the check box is the first
    ''' column, since it reads Cells(0), and SetValues with one value writes only that first cell.
    ''' </summary>
    Private Sub tsbSelectRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectRange.Click, tsmSelectRange.Click

        Dim hadFocus As Boolean
        With qgRecs
            Dim flag As Boolean
            hadFocus = .Focused
            For Each row As DataGridViewRow In .SelectedRows
                flag = Not CBool(row.Cells(0).Value)
                row.SetValues(New Object() {flag})
            Next
            .EndEdit()
            If hadFocus Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Runs both from the user and from Load setting Checked. The grid re-sorts only when sorting
    ''' is on.
    ''' </summary>
    Private Sub tsmJulian_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmJulian.CheckStateChanged

        Joolean = tsmJulian.Checked
        If SortON Then SortGrid()

    End Sub

    ''' <summary>
    ''' Turning sorting off leaves the current order as it is, and nothing is re-sorted back.
    ''' </summary>
    Private Sub tsmSort_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSort.CheckStateChanged

        SortON = tsmSort.Checked
        If SortON Then SortGrid()

    End Sub

    ''' <summary>
    ''' Fires once after DoProgress(False). Disabling the timer first keeps it from firing again.
    ''' </summary>
    Private Sub tmrProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStopProgress.Tick

        tmrStopProgress.Enabled = False
        With tspProgress
            .Value = 0
            .Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Left and Right are swallowed, so the current cell stays in the first column. Home jumps to
    ''' the first row, and End or Ctrl+End jumps to the last row, and both are guarded against an
    ''' empty grid.
    ''' </summary>
    Private Sub qgRecs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgRecs.KeyDown
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.End Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(Me.qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = (Keys.Control Or Keys.End) Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(Me.qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = Keys.Home Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(0).Cells(0)
            End If
        End If
    End Sub

#End Region

End Class
