' A dialog that takes a From/To file ID range, asks the server for matching PERS load history file
' IDs, lists them in a grid with a checkbox per row, and returns the checked IDs through
' _ResultsReturned or reports _Cancelled. Search builds the request and stores the reply in a
' shared array, and LoadHistoryRecords fills the grid from that array, using ParseFileid to give
' each row two sort keys. SortGrid orders rows by one of those keys, chosen by the Julian toggle.
' Load reads the sort choices from SettingsPERSorSTRSSORTMODE, and FormClosed writes them back.
' The shared fields keep the last results and range, so a reopened form shows the previous list.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY

Public Class frmSearchPERSLoadHistory

	Friend Event _ResultsReturned(ByVal LoadHistoryRecords() As String)	 ''Sends a list of the selected load history files to the event sink.
	Friend Event _Cancelled()

	''' <summary>
	''' Shared across instances, so Load can redraw the last search; it stays Nothing until the
	''' first Search, and LoadHistoryRecords then does nothing.
	''' </summary>
	Private Shared _LoadHistoryRecords() As String
	''' <summary>
	''' Set in Load to 6 when __MPE is on and to 8 otherwise; it caps the From/To boxes and picks
	''' the year handling in ParseFileid.
	''' </summary>
	Private IDLen As Integer

	Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
	Private tspProgress As ToolStripProgressBar
	Friend Shared Property SavedStartDate() As String = ""
	Friend Shared Property SavedEndDate() As String = ""
	Private UseSortOptions As Boolean

	' True = Sort by Julian YYMMDD
	' False = Sort by BS Date in file
	Private Shared Joolean As Boolean

	''' <summary>
	''' When True, the grid is sorted after each load and after each toggle of the Julian option.
	''' </summary>
	Private Shared SortON As Boolean

	Private Const _DEFAULTDESC As String = "Search PERS Load History"

	Private Sub frmSearchPERSLoadHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		' Packs both flags into a two-letter code, with J or D for Joolean first and Y or N for
		' SortON second. For example, Julian checked and sorting off gives "JN"; Load decodes the
		' same four codes.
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

	Private Sub frmSearchPERSLoadHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		SetUpStatusStrips()
		SetupIcons()

		' The flag is set just before the test, so the sort menu items are always shown.
		UseSortOptions = True
		If UseSortOptions Then
			tsbSepJoolean.Visible = True
			tsmJulian.Visible = True
			tsmSort.Visible = True
		End If

		' Setting Checked fires the CheckStateChanged handlers below when the value changes, and
		' they copy it into Joolean and SortON; an unknown code leaves both menus as they were.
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

		If __MPE Then
			IDLen = 6
		Else
			IDLen = 8
		End If

		qtbFrom.MaxLength = IDLen
		qtbTo.MaxLength = IDLen

		' Restores the range saved by Return or Close on an earlier instance, then redraws the
		' shared results.
		qtbFrom.Text = SavedStartDate
		qtbTo.Text = SavedEndDate
		LoadHistoryRecords()

		WindowMenu_Add(Me, Description(), False)
	End Sub

	Private Sub frmSearchPERSLoadHistory_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		Try
			' If the district lookup fails, the user's district name is tried, then "NO NAME"
			' is used.
			CoreRoutines.SetupFormCaption(Me, "Search for Files", TELTANORClass.UserDiNo & " - " & CType(_DistrictsDictionary(TELTANORClass.UserDiNo), DISTRICT).Name, "TELTANOR/OASIS")
		Catch ex As Exception
			Try
				CoreRoutines.SetupFormCaption(Me, "Search for Files", TELTANORClass.UserDiNo & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
			Catch ex1 As Exception
				CoreRoutines.SetupFormCaption(Me, "Search for Files", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
			End Try
		End Try
	End Sub

	''' <summary>
	''' Logging and the status strip are in separate Try blocks, so a logging failure still lets the
	''' message reach the strip, which is Nothing until SetUpStatusStrips runs.
	''' </summary>
	Private Sub DisplayStatus(status As String)
		Try
			If STATUSLogging Then
				AppendToSTATUSLog(status, Name)
			End If
		Catch ex As Exception
			'Trap and continue when an exception has occurred.
		End Try
		Try
			If _SSManager Is Nothing Then Exit Sub
			_SSManager.setStatusMessage(status)
		Catch ex As Exception
			'Trap and continue when an exception has occurred.
		End Try
	End Sub

	Private Sub PrintForm()
		TELTANORFormPrinter.PrintForm(Me, True, True)
	End Sub

	Protected Sub SetUpStatusStrips()
		_SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
		_SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.DBF, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.NONE)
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
	''' Start shows a marquee; stop fills the bar to 100 and arms tmrStopProgress, whose tick hides
	''' and resets it.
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
			'Icons for the top tool strip
			.tsmReturn.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap
			.tsbReturn.Image = .tsmReturn.Image
			.tsbReturn.ToolTipText = .tsmReturn.Text & " [" & .tsmReturn.ShortcutKeyDisplayString & "] "

			.tsmPrintForm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
			.tsbPrintForm.Image = .tsmPrintForm.Image
			.tsbPrintForm.ToolTipText = .tsmPrintForm.Text & " [" & .tsmPrintForm.ShortcutKeyDisplayString & "] "

			.tsmClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
			.tsbClose.Image = .tsmClose.Image
			.tsbClose.ToolTipText = .tsmClose.Text & " [" & .tsmClose.ShortcutKeyDisplayString & "] "

			.tsmSearch.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
			.tsbSearch.Image = .tsmSearch.Image
			.tsbSearch.ToolTipText = .tsmSearch.Text & " [" & .tsmSearch.ShortcutKeyDisplayString & "] "

			.tsmSelectAll.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
			.tsbSelectAll.Image = .tsmSelectAll.Image
			.tsbSelectAll.ToolTipText = .tsmSelectAll.Text & " [" & .tsmSelectAll.ShortcutKeyDisplayString & "] "

			.tsmSelectNone.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap
			.tsbSelectNone.Image = .tsmSelectNone.Image
			.tsbSelectNone.ToolTipText = .tsmSelectNone.Text & " [" & .tsmSelectNone.ShortcutKeyDisplayString & "] "

			.tsmSelectRange.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoSELECTRANGE24").ToBitmap
			.tsbSelectRange.Image = .tsmSelectRange.Image
			.tsbSelectRange.ToolTipText = .tsmSelectRange.Text & " [" & .tsmSelectRange.ShortcutKeyDisplayString & "] "
		End With
	End Sub

	Private Sub Search()
		' Leaves a one-element array holding Nothing, the shape LoadHistoryRecords reports as "no
		' records found" if the server call does not replace it.
		ReDim _LoadHistoryRecords(0)
		Dim From As String = qtbFrom.Text
		Dim [To] As String = qtbTo.Text
		Dim InterpDate As String = "Y"
		DisplayStatus("")
		' IsNumeric is False for empty text, so both boxes must be filled before anything is sent.
		If Not IsNumeric(From) OrElse Not IsNumeric([To]) Then
			DisplayStatus("From and To File ID's must be numeric")
			Exit Sub
		End If

		If Not qckDate.Checked Then
			InterpDate = "N"
		End If

		DoProgress()
		' The request is "PA", then From and To, each passed through GetFixedLengthString with
		' width 8 and a space fill, then Y or N from qckDate.
		Dim msg As String = "PA" & CoreRoutines.GetFixedLengthString(From, 8, " "c, True) & CoreRoutines.GetFixedLengthString([To], 8, " "c, True) & InterpDate
		_LoadHistoryRecords = GlobalServerCalls.CallForPERSLoadHistory(EntryPoint._MySocketProxy, msg)

		LoadHistoryRecords()

		tspProgress.Style = ProgressBarStyle.Blocks
		tspProgress.Value = 100

		DoProgress(False)
	End Sub

	''' <summary>
	''' Rebuilds the grid from the shared array: it clears the grid, adds enough rows for every
	''' array entry, and fills only non-Nothing entries. It then sorts if SortON is set and reports
	''' the count.
	''' </summary>
	Private Sub LoadHistoryRecords()
		If _LoadHistoryRecords Is Nothing Then Exit Sub
		Dim RowValue As Integer
		Dim msg, yyyymmdd, BSPortion As String
		Dim NoOfRecs As Integer

		With qgRecs
			.ClearGrid()
			' Both an empty array and a lone Nothing entry count as no results.
			If (_LoadHistoryRecords.Length = 0) OrElse ((_LoadHistoryRecords.Length = 1) AndAlso (_LoadHistoryRecords(0) Is Nothing)) Then
				DisplayStatus("no records found")
				Exit Sub
			End If

			yyyymmdd = ""
			BSPortion = ""

			NoOfRecs = .Rows.Count
			' The shortfall between array length and existing rows is added. For example, 5
			' records after a clear with 0 rows adds 5.
			.AddRow(_LoadHistoryRecords.Length - NoOfRecs)

			For Each msg In _LoadHistoryRecords
				If (msg IsNot Nothing) Then
					.SetCellValue(.Columns("colUseThisFile").Index, RowValue, False)
					.SetCellValue(.Columns("colFileID").Index, RowValue, msg)
					yyyymmdd = ""
					BSPortion = ""
					' ParseFileid's ByRef outputs feed the two hidden sort columns: the reordered
					' date goes to colSort and the zero-filled ID goes to colSortJulian.
					ParseFileid(msg, yyyymmdd, BSPortion)
					.SetCellValue(.Columns("colSort").Index, RowValue, yyyymmdd)
					.SetCellValue(.Columns("colSortJulian").Index, RowValue, BSPortion)
					RowValue += 1
				End If
			Next
			If SortON Then
				SortGrid()
				' After sorting, every row but the first is deselected and the first row is made
				' current, so the view starts at the top.
				For RowValue = 1 To .RowCount - 1
					.Rows(RowValue).Selected = False
				Next
				If (.RowCount > 0) Then
					.CurrentCell = .Rows(0).Cells(0)
					.Rows(0).Selected = True
				End If
			End If
			' Plural if more than one record found
			Dim s As String = "s"
			' The count uses the array length, so any Nothing entries skipped above are still
			' counted.
			If _LoadHistoryRecords.Length = 1 Then
				s = ""
			End If
			DisplayStatus(_LoadHistoryRecords.Length.ToString & " record" & s & " found")
		End With
	End Sub

	''' <summary>
	''' Makes two passes over the grid: the first counts checked rows that have a file ID, and the
	''' second fills an array of exactly that size. For example, checked rows 1 and 3 give a
	''' two-element array. When nothing qualifies it returns Nothing, which goes straight to
	''' _ResultsReturned.
	''' </summary>
	Private Function GetSelectedItems() As String()
		Dim NoOfRecs, c As Integer
		With qgRecs
			For c = 0 To .Rows.Count - 1 ' get number of elements
				If CBool(.GetCellValue(.Columns("colUseThisFile").Index, c)) = True Then
					If (.GetCellValue(.Columns("colFileID").Index, c) IsNot Nothing) Then
						NoOfRecs += 1
					End If
				End If
			Next
			If (NoOfRecs = 0) Then
				Return Nothing
			End If

			Dim s(NoOfRecs - 1) As String
			NoOfRecs = 0
			For c = 0 To .Rows.Count - 1
				If CBool(.GetCellValue(.Columns("colUseThisFile").Index, c)) = True Then
					If (.GetCellValue(.Columns("colFileID").Index, c) IsNot Nothing) Then
						s(NoOfRecs) = .GetCellValue(.Columns("colFileID").Index, c).ToString
						NoOfRecs += 1
					End If
				End If
			Next

			Return s
		End With
	End Function


	Private Sub SortGrid()
		With qgRecs
			' Only colSort is checked, and colSortJulian is assumed to exist with it.
			If .Columns("colSort") Is Nothing Then Exit Sub ' Exit the sub if the column has not been defined.
			If Joolean Then
				' With Joolean set, rows are ordered by the zero-filled ID text; otherwise they
				' are ordered by the reordered date text.
				.Sort(.Columns("colSortJulian"), System.ComponentModel.ListSortDirection.Ascending)
			Else
				.Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
			End If
		End With
	End Sub

	Private Sub ParseFileid(ByVal FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)
		Dim BSPortion As String = ""

		' A leading "PA" is dropped before the characters are indexed.
		If FileID.StartsWith("PA") Then FileID = Mid(FileID, 3)

		' The trimmed ID goes through GetFixedLengthString with width 8 and a '0' fill.
		JulianOut = CoreRoutines.GetFixedLengthString(Trim(FileID), 8, "0"c, False)

		' Six-character IDs, or any ID when IDLen is 6, take characters 5-6 through getFullYear
		' and then append characters 1-2 and 3-4.
		If (IDLen = 6) Then
			yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
		ElseIf (Trim(FileID).Length = 6) Then
			yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
		Else
			' Eight-character IDs are reordered as characters 5-8, then 1-2, then 3-4; for
			' example, "03152024" becomes "20240315".
			yyyymmddOut = Mid(FileID, 5, 4) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
		End If

	End Sub

	Private Function Description() As String
		Return _DEFAULTDESC
	End Function

#Region "Shared Event Handlers"
	''' <summary>
	''' The range is saved for the next instance, and EndEdit commits a pending checkbox edit so
	''' GetSelectedItems sees it.
	''' </summary>
	Private Sub tsbReturn_Click(sender As Object, e As EventArgs) Handles tsmReturn.Click, tsbReturn.Click
		SavedStartDate = qtbFrom.Text
		SavedEndDate = qtbTo.Text

		qgRecs.EndEdit()
		RaiseEvent _ResultsReturned(GetSelectedItems())
		Me.Close()
	End Sub

	''' <summary>
	''' Saves the range just as Return does but raises _Cancelled without any selection.
	''' </summary>
	Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
		SavedStartDate = qtbFrom.Text
		SavedEndDate = qtbTo.Text

		RaiseEvent _Cancelled()
		Me.Close()
	End Sub

	Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsmPrintForm.Click, tsbPrintForm.Click
		PrintForm()
	End Sub

	Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
		Search()
	End Sub

	Private Sub tsbSelectAll_Click(sender As Object, e As EventArgs) Handles tsmSelectAll.Click, tsbSelectAll.Click
		Dim c As Integer
		With qgRecs
			Dim HasFocusOrg As Boolean = .Focused
			' Checks every row; like Select None and Select Range, it moves focus away and back to
			' the grid if the grid had focus before the click.
			For c = 0 To .Rows.Count - 1
				.SetCellValue(.Columns("colUseThisFile").Index, c, True)
			Next
			.EndEdit()
			If HasFocusOrg Then
				' Reset object's focus if 
				' mnu's click has set focus elsewhere
				qtbFrom.Focus()
				.Focus()
			End If
		End With
	End Sub

	Private Sub tsbSelectNone_Click(sender As Object, e As EventArgs) Handles tsmSelectNone.Click, tsbSelectNone.Click
		Dim c As Integer
		With qgRecs
			Dim HasFocusOrg As Boolean = .Focused

			For c = 0 To .Rows.Count - 1
				.SetCellValue(.Columns("colUseThisFile").Index, c, False)
			Next
			.EndEdit()
			If HasFocusOrg Then
				' Reset object's focus if 
				' mnu's click has set focus elsewhere
				qtbFrom.Focus()
				.Focus()
			End If
		End With
	End Sub

	Private Sub tsbSelectRange_Click(sender As Object, e As EventArgs) Handles tsmSelectRange.Click, tsbSelectRange.Click
		Dim row As DataGridViewRow
		With qgRecs
			Dim HasFocusOrg As Boolean = .Focused

			' Flips the value in the first cell of each selected row, because SetValues with a
			' one-element array sets only that cell.
			For Each row In .SelectedRows
				Dim Temp As Boolean = CBool(row.Cells(0).Value)
				row.SetValues(New Object() {Not Temp})
			Next
			.EndEdit()
			If HasFocusOrg Then
				' Reset object's focus if 
				' mnu's click has set focus elsewhere
				qtbFrom.Focus()
				.Focus()
			End If
		End With
	End Sub

	Private Sub tsmJulian_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tsmJulian.CheckStateChanged
		Joolean = tsmJulian.Checked
		' Changing the key re-sorts only when sorting is on.
		If SortON Then
			SortGrid()
		End If
	End Sub

	Private Sub tsmSort_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSort.CheckStateChanged
		SortON = tsmSort.Checked
		' Unchecking sort leaves the current row order in place.
		If SortON Then
			SortGrid()
		End If
	End Sub

	Private Sub tmrProgress_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStopProgress.Tick
		' Disables itself so the timer acts as a one-shot that hides the bar after
		' DoProgress(False).
		tmrStopProgress.Enabled = False
		With tspProgress
			.Value = 0
			.Visible = False
		End With
	End Sub

	Private Sub qgRecs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgRecs.KeyDown
		' Left and Right are swallowed; End and Ctrl+End jump to the first cell of the last row,
		' and Home jumps to the first cell of the first row, each only when rows exist.
		If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
			e.SuppressKeyPress = True
		ElseIf e.KeyData = Keys.End Then
			e.SuppressKeyPress = True
			If qgRecs.RowCount > 0 Then qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
		ElseIf e.KeyData = (Keys.End Or Keys.Control) Then
			e.SuppressKeyPress = True
			If qgRecs.RowCount > 0 Then qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
		ElseIf e.KeyData = Keys.Home Then
			e.SuppressKeyPress = True
			If qgRecs.RowCount > 0 Then qgRecs.CurrentCell = qgRecs.Rows(0).Cells(0)
		End If
	End Sub
#End Region
End Class
