' Provides a search dialog that asks a server for STRS load-history file IDs between two numeric
' bounds, shows them in a checkbox grid and hands the checked IDs back to the caller through the
' _ResultsReturned event, or raises _Cancelled. Search builds the request, stores the reply in the
' shared _LoadHistoryRecords array, and LoadHistoryRecords fills the grid, deriving two sort keys
' per row with ParseFileid. Because the result array, the saved bounds and the sort flags are
' Shared, a reopened form shows the previous results and settings. Load must run SetUpStatusStrips
' before anything calls DisplayStatus or DoProgress.
Imports TELTANORSystem.QSSNETBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem


Public Class frmSearchSTRSLoadHistory

#Region "PRIVATE DATATYPES AND VARS"
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Shared so the last search result outlives this form instance and is redisplayed by Load in
    ''' the next one.
    ''' </summary>
    Private Shared _LoadHistoryRecords() As String
    ''' <summary>
    ''' 6 or 8, set in Load; it limits both bound text boxes and selects the layout branch in
    ''' ParseFileid.
    ''' </summary>
    Private IDLen As Integer
    Private UseSortOptions As Boolean

    ''' <summary>
    ''' Shared sort flags kept in step with the tsmJulian and tsmSort menu checks; true here means
    ''' rows sort on the colSortJulian column instead of colSort.
    ''' </summary>
    Private Shared Joolean As Boolean
    Private Shared SortON As Boolean

    Private Const _DEFAULTDESC As String = "Search STRS Load History"


#End Region


#Region "HELPERCLASSES AND CALL BACK METHODS"
    Friend Event _ResultsReturned(LoadHistoryRecords() As String)

    'HELPER CLASS CALLED TO CANCEL FORM
    Friend Event _Cancelled()

#End Region

#Region "FORM GUI PROPERTIES"
    ''' <summary>
    ''' The saved bounds are written only by the Return and Close buttons and are read back into the
    ''' text boxes by Load.
    ''' </summary>
    Private Shared _SavedStartDate As String = ""
    Friend Shared Property SavedStartDate() As String
        Get
            Return _SavedStartDate
        End Get
        Set(ByVal value As String)
            _SavedStartDate = value
        End Set
    End Property
    Private Shared _SavedEndDate As String = ""
    Friend Shared Property SavedEndDate() As String
        Get
            Return _SavedEndDate
        End Get
        Set(ByVal value As String)
            _SavedEndDate = value
        End Set
    End Property
#End Region


#Region "FORM GUI EVENTS"
    ''' <summary>
    ''' Encodes the two sort flags as a two-letter code: the first letter is J when Joolean is set,
    ''' otherwise D; the second is Y when sorting is on, otherwise N. For example, Julian order with
    ''' sorting off gives "JN".
    ''' </summary>
    Private Sub frmSearchSTRSLoadHistory_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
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
        ' Called with empty text and True on close, paired with the registration that Load makes
        ' with Description().
        WindowMenu_Add(Me, "", True)
    End Sub
    Private Sub frmSearchSTRSLoadHistory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        SetupIcons()
        UseSortOptions = True
        If UseSortOptions Then
            tsbSepJoolean.Visible = True
            tsmJulian.Visible = True
            tsmSort.Visible = True
        End If

        ' Setting Checked raises the CheckStateChanged handlers whenever the state changes, which
        ' updates the shared flags. With an unrecognised code, no case matches and the menu items
        ' keep their current state.
        Select Case SettingsPERSorSTRSSORTMODE
            Case "JY"
                tsmJulian.Checked = True
                tsmSort.Checked = True
            Case "JN"
                tsmJulian.Checked = True
                tsmSort.Checked = False
            Case "DY"
                tsmJulian.Checked = False
                tsmSort.Checked = True
            Case "DN"
                tsmJulian.Checked = False
                tsmSort.Checked = False
        End Select

        If __MPE Then IDLen = 6 Else IDLen = 8
        qtbFrom.MaxLength = IDLen
        qtbTo.MaxLength = IDLen
        qtbFrom.Text = SavedStartDate
        qtbTo.Text = SavedEndDate
        ' Redisplays whatever the shared array held from an earlier search; on a first open it is
        ' Nothing and the grid is left alone.
        LoadHistoryRecords()
        WindowMenu_Add(Me, Description(), False)
    End Sub
    Private Sub frmSearchSTRSLoadHistory_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Falls back in three steps: a district name from the dictionary, then UserDiName,
            ' then the literal NO NAME. Each later step runs only if the earlier one throws, for
            ' example on a missing key or a failed cast.
            SetupFormCaption(Me, "Search for Files", _
                             QSSNETBase.TELTANORClass.UserDiNo & " - " & _
                             CType(_DistrictsDictionary(QSSNETBase.TELTANORClass.UserDiNo), DISTRICT).Name, "TELTANOR/OASIS")
        Catch ex As Exception
            Try
                SetupFormCaption(Me, "Search for Files", _
                                  QSSNETBase.TELTANORClass.UserDiNo & _
                                  " - " & _
                                  QSSNETBase.TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch ex1 As Exception
                SetupFormCaption(Me, "Search for Files", _
                              QSSNETBase.TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try

        End Try
    End Sub

#End Region

#Region "GUI HELPER PROCEDURES"
    Private Sub DisplayStatus(ByVal status As String)
        ' Logging and the status strip each have their own Try, so a failure in one does not stop
        ' the other. Before SetUpStatusStrips has run, the message is only logged.
        Try
            If STATUSLOGGING Then AppendToSTATUSLog(status, Me.Name)
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(status)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Protected Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, TELTANORStatusStripMode.Minimum, DATA_FORM_MODE.FORMVIEWONLY)
        ' tspProgress is first assigned here, so DoProgress and the timer handler depend on this
        ' setup having run.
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
    ''' Start shows a marquee. Stop fills the bar and arms tmrStopProgress, whose Tick resets and
    ''' hides the bar later, so the full bar stays visible briefly.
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
            .tsmReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap
            .tsbReturn.Image = .tsmReturn.Image
            .tsbReturn.ToolTipText = .tsmReturn.Text & " [" & .tsmReturn.ShortcutKeyDisplayString & "] "

            .tsmPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
            .tsbPrintForm.Image = .tsmPrintForm.Image
            .tsbPrintForm.ToolTipText = .tsmPrintForm.Text & " [" & .tsmPrintForm.ShortcutKeyDisplayString & "] "

            .tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsbClose.Image = .tsmClose.Image
            .tsbClose.ToolTipText = .tsmClose.Text & " [" & .tsmClose.ShortcutKeyDisplayString & "] "

            .tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
            .tsbSearch.Image = .tsmSearch.Image
            .tsbSearch.ToolTipText = .tsmSearch.Text & " [" & .tsmSearch.ShortcutKeyDisplayString & "] "


            .tsmSelectAll.Image = TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
            .tsbSelectAll.Image = .tsmSelectAll.Image
            .tsbSelectAll.ToolTipText = .tsmSelectAll.Text & " [" & .tsmSelectAll.ShortcutKeyDisplayString & "] "


            .tsmSelectNone.Image = TELTANORGlobal.GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap
            .tsbSelectNone.Image = .tsmSelectNone.Image
            .tsbSelectNone.ToolTipText = .tsmSelectNone.Text & " [" & .tsmSelectNone.ShortcutKeyDisplayString & "] "

            .tsmSelectRange.Image = TELTANORGlobal.GetTELTANORIcon("icoSELECTRANGE24").ToBitmap
            .tsbSelectRange.Image = .tsmSelectRange.Image
            .tsbSelectRange.ToolTipText = .tsmSelectRange.Text & " [" & .tsmSelectRange.ShortcutKeyDisplayString & "] "

        End With

    End Sub

#End Region

#Region "MAIN PROCEDURES"
    Private Sub Search()
        Dim StartJulian As String
        Dim EndJulian As String
        Dim Dates As String

        ' Reset before validation, so a rejected search leaves one Nothing entry, which
        ' LoadHistoryRecords treats as no records.
        ReDim _LoadHistoryRecords(0)

        ''QUERY MPE
        StartJulian = Me.qtbFrom.Text

        EndJulian = Me.qtbTo.Text
        'multi purpose date switch to search the whole file or just the one day
        Dates = "Y"

        ''--------------------------------------------------
        DisplayStatus("")
        ' Empty bounds fail IsNumeric too, so no server call is made until both boxes hold
        ' numbers.
        If Not IsNumeric(StartJulian) OrElse Not IsNumeric(EndJulian) Then
            DisplayStatus("From and To File ID's must be numeric")
            Exit Sub
        End If
        ' The request flag stays Y when qckDate is checked and becomes N otherwise.
        If Me.qckDate.Checked = False Then Dates = "N"

        DoProgress()
        ' The request is "PA", then each bound passed through GetFixedLengthString with width 8
        ' and a space fill, then the Y/N flag. For example, bounds 010124 and 123124 with qckDate
        ' checked produce PA, both padded bounds, then Y.
        Dim CallString As String = ("PA" & GetFixedLengthString(StartJulian, 8, " "c, True) & GetFixedLengthString(EndJulian, 8, " "c, True) & Dates)
        _LoadHistoryRecords = GlobalServerCalls.CallForSTRSLoadHistory(_MySocketProxy, CallString)
        LoadHistoryRecords()

        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 100
        DoProgress(False)

    End Sub
    Private Sub LoadHistoryRecords()
        Dim RowIndex As Integer
        Dim DateText As String
        Dim JulianText As String
        Dim i As Integer

        ' Nothing means no search has run yet, and the grid keeps its current contents.
        If _LoadHistoryRecords Is Nothing Then Exit Sub
        With qgRecs
            .ClearGrid()
            Dim str As String
            If _LoadHistoryRecords.Length = 0 OrElse (_LoadHistoryRecords.Length = 1 AndAlso _LoadHistoryRecords(0) Is Nothing) Then
                DisplayStatus("no records found")
                Exit Sub
            End If

            'Add the rows all at once so the program doesn't reserve and release memory each time
            'a row is added. By far the biggest memory user.
            DateText = "" : JulianText = ""
            RowIndex = .Rows.Count
            ' Allocates the rows in one call. Nothing entries are skipped below and do not advance
            ' i, so the row filled for each record is the next free one.
            .AddRow(_LoadHistoryRecords.Length - RowIndex)
            For Each str In _LoadHistoryRecords
                If str IsNot Nothing Then
                    .SetCellValue(.Columns("colUseThisFile").Index, i, False)
                    .SetCellValue(.Columns("colFileID").Index, i, str) 'Always store the ID full length
                    DateText = ""
                    JulianText = ""
                    ' Fills the two hidden sort keys from the raw ID, while colFileID keeps the
                    ' unaltered text that GetSelectedItems returns.
                    ParseFileid(str, DateText, JulianText)
                    .SetCellValue(.Columns("colSort").Index, i, DateText)
                    .SetCellValue(.Columns("colSortJulian").Index, i, JulianText)
                    i += 1
                End If
            Next str
            ' After sorting, only row 0 is left selected and current, so Select Range acts on the
            ' top row until the user selects others.
            If SortON Then
                SortGrid()
                For i = 1 To .RowCount - 1
                    .Rows(i).Selected = False
                Next i
                If .RowCount > 0 Then
                    .CurrentCell = .Rows(0).Cells(0)
                    .Rows(0).Selected = True
                End If
            End If
            Dim s As String = "s"
            ' Pluralises the status text. One entry gives "1 record found"; any other count gets
            ' "records".
            If _LoadHistoryRecords.Length = 1 Then s = ""
            DisplayStatus(_LoadHistoryRecords.Length.ToString & " record" & s & " found")
        End With
    End Sub
    ''' <summary>
    ''' Uses two passes over the grid: the first counts the checked rows that have an ID, to size
    ''' the array exactly, and the second copies those IDs in grid order. It returns Nothing when no
    ''' row qualifies, and that Nothing is what the _ResultsReturned handler receives.
    ''' </summary>
    Private Function GetSelectedItems() As String()
        Dim SelectedCount As Integer
        Dim ReleaseAndAcctlines As String()

        Dim RowIndex As Integer
        With qgRecs
            For RowIndex = 0 To qgRecs.Rows.Count - 1
                If CType(.GetCellValue(.Columns("colUseThisFile").Index, RowIndex), Boolean) Then
                    If .GetCellValue(.Columns("colFileID").Index, RowIndex) IsNot Nothing Then
                        SelectedCount += 1
                    End If
                End If
            Next RowIndex
            If SelectedCount = 0 Then Return Nothing
            ReDim ReleaseAndAcctlines(SelectedCount - 1)
            SelectedCount = 0
            For RowIndex = 0 To qgRecs.Rows.Count - 1
                If CType(.GetCellValue(.Columns("colUseThisFile").Index, RowIndex), Boolean) Then
                    If .GetCellValue(.Columns("colFileID").Index, RowIndex) IsNot Nothing Then
                        ReleaseAndAcctlines(SelectedCount) = .GetCellValue(.Columns("colFileID").Index, RowIndex).ToString
                        SelectedCount += 1
                    End If
                End If
            Next RowIndex
        End With
        Return ReleaseAndAcctlines

    End Function
    Private Sub SortGrid()
        With qgRecs
            ' Both sorts are ascending text comparisons, so the order depends on the fixed digit
            ' layout that ParseFileid produces.
            If .Columns("colSort") Is Nothing Then Exit Sub
            If Joolean Then
                .Sort(.Columns("colSortJulian"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Drops a leading PA and then reorders digit groups as positions 5 onward, then 1 to 2, then 3
    ''' to 4. With IDLen 8, 12312024 gives 20241231. A six-character ID such as 123124 instead
    ''' passes its last two digits through getFullYear, followed by 12 and 31. JulianOut is the
    ''' trimmed ID passed through GetFixedLengthString with width 8 and a 0 fill.
    ''' </summary>
    Private Sub ParseFileid(ByVal FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)
        Dim JulianDate As String = ""

        If FileID.StartsWith("PA") Then FileID = Mid(FileID, 3)
        JulianOut = GetFixedLengthString(Trim(FileID), 8, "0"c, False)

        If IDLen = 6 Then
            yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        Else
            If Trim(FileID).Length = 6 Then
                yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
            Else
                yyyymmddOut = Mid(FileID, 5, 4) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
            End If
        End If
    End Sub
    Private Function Description() As String
        Return _DEFAULTDESC
    End Function

#End Region

#Region "RESPONSE TO USER INPUT EVENTS"
    Private Sub tsbReturn_Click(sender As System.Object, e As System.EventArgs) Handles tsmReturn.Click, tsbReturn.Click
        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text

        ' Commits a checkbox edit that is still in progress, so GetSelectedItems reads the value
        ' the user sees.
        qgRecs.EndEdit()
        RaiseEvent _ResultsReturned(GetSelectedItems())
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the bounds just as Return does, but raises _Cancelled instead of returning any IDs.
    ''' </summary>
    Private Sub tsbClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text

        RaiseEvent _Cancelled()
        Me.Close()
    End Sub
    Private Sub tsbPrintForm_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrintForm.Click, tsbPrintForm.Click
        PrintForm()
    End Sub
    Private Sub tsbSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        Search()
    End Sub
    Private Sub tsbSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles tsmSelectAll.Click, tsbSelectAll.Click
        Dim RowIndex As Integer
        Dim Focused As Boolean
        With qgRecs
            Focused = .Focused

            For RowIndex = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, RowIndex, True)
            Next RowIndex
            .EndEdit()
            ' When the grid had focus, focus passes through qtbFrom and then returns to the grid.
            If Focused Then Me.qtbFrom.Focus() : .Focus()
        End With
    End Sub
    Private Sub tsbSelectNone_Click(sender As System.Object, e As System.EventArgs) Handles tsmSelectNone.Click, tsbSelectNone.Click
        Dim RowIndex As Integer
        Dim Focused As Boolean
        With qgRecs
            Focused = .Focused
            For RowIndex = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, RowIndex, False)
            Next RowIndex
            .EndEdit()
            If Focused Then Me.qtbFrom.Focus() : .Focus()
        End With
    End Sub
    Private Sub tsbSelectRange_Click(sender As System.Object, e As System.EventArgs) Handles tsmSelectRange.Click, tsbSelectRange.Click
        Dim row As DataGridViewRow
        Dim IsChecked As Boolean
        Dim Focused As Boolean

        With qgRecs
            Focused = .Focused
            ' Toggles each selected row separately, reading cell 0 and writing through SetValues,
            ' which fills the first cell. This relies on the checkbox column being at index 0, so
            ' mixed selections flip row by row rather than all taking one value.
            For Each row In .SelectedRows
                IsChecked = Not CBool(row.Cells(0).Value)
                row.SetValues(IsChecked)
            Next row
            .EndEdit()
            If Focused Then Me.qtbFrom.Focus() : .Focus()
        End With
    End Sub

    Private Sub tsmJulian_CheckStateChanged(sender As Object, e As System.EventArgs) Handles tsmJulian.CheckStateChanged
        Joolean = tsmJulian.Checked
        ' Re-sorts immediately only while sorting is on. Otherwise the new key applies at the next
        ' sort.
        If SortON Then SortGrid()
    End Sub

    Private Sub tsmSort_CheckStateChanged(sender As Object, e As System.EventArgs) Handles tsmSort.CheckStateChanged
        SortON = tsmSort.Checked
        If SortON Then SortGrid()
    End Sub

    Private Sub tmrProgress_Tick(sender As Object, e As System.EventArgs) Handles tmrStopProgress.Tick
        ' Disables itself first so the reset runs once per DoProgress(False) call.
        tmrStopProgress.Enabled = False
        With tspProgress
            .Value = 0
            .Visible = False
        End With
    End Sub
    Private Sub qgRecs_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles qgRecs.KeyDown
        ' Horizontal arrow keys are swallowed. End and Ctrl+End both jump to the first cell of the
        ' last row, and Home jumps to row 0. Each jump is guarded against an empty grid.
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.End Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = (Keys.Control Or Keys.End) Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = Keys.Home Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(0).Cells(0)
            End If

        End If
    End Sub

#End Region


End Class
