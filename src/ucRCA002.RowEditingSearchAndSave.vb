' Lets a user browse and edit an employee's monthly detail records in the qgDetails grid. The
' records are kept in the shared _Details array, whose slot order matches the grid's row order.
' Search fetches the records from the server by a nine-digit SSN, SortDetails orders them newest
' month first, and LoadGrid copies them into grid rows through LoadGridRow. AddRow, UpdateRow,
' RemoveRow and DeleteAll change _Details from the edit fields, reload the grid, mark the data
' unsaved and enable Save. SaveData then sends the array to the server and resets each record's
' UpdateType, while grid row changes recheck the buttons against a 36-row cap.
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region " CONTROLS "

#End Region

#Region " EVENTS "

#End Region

#Region " CONSTANTS "

#End Region

#Region " MEMBER VARIABLES "

#End Region

#Region " EVENT HANDLERS "

    ''' <summary>
    ''' The context menu opens from either the right-button key code or the Apps key. When opened
    ''' from the keyboard it is anchored at the top centre of the grid, because there is no pointer
    ''' position to use. Ctrl+Enter loads the current row into the edit fields.
    ''' </summary>
    Private Sub qgDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgDetails.KeyUp

        ' Handle the right-click menu
        If e.KeyCode = Windows.Forms.Keys.RButton OrElse e.KeyCode = Keys.Apps Then
            ContextMenuStrip1.Show(qgDetails, New Point(CInt(qgDetails.Width / 2), 0))
        ElseIf e.Control Then
            Select Case e.KeyCode
                Case Keys.Enter
                    EditCurrentRow()
            End Select
        End If
    End Sub

    Private Sub qgDetails_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseUp

        ' Handle the right-click menu
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' See if we need to change the active row
            Try
                ' The row under the pointer is made current before the menu opens, so menu actions
                ' such as delete or update apply to the row that was right-clicked. A failed hit
                ' test only leaves the current row as it was.
                With qgDetails
                    Dim oCoordinates As DataGridView.HitTestInfo = .HitTest(e.X, e.Y)
                    If oCoordinates.RowIndex >= 0 Then
                        .GoToRow(oCoordinates.RowIndex)
                    End If
                End With
            Catch ex As Exception
                'no big deal
            End Try
            ContextMenuStrip1.Show(qgDetails, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' The grid row index is used directly as the _Details index, so this relies on LoadGrid having
    ''' kept grid rows and array slots in the same order.
    ''' </summary>
    Public Sub EditCurrentRow()
        If qgDetails.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim Ndx As Integer = qgDetails.CurrentRow.Index
        SetItemData(_Details(Ndx), Ndx)
    End Sub

    ''' <summary>
    ''' LoadGrid adds rows one at a time, so this runs once per added row and the button states,
    ''' status text and row numbers are recomputed each time. Adding stays possible only while
    ''' required fields are filled and fewer than 36 rows exist.
    ''' </summary>
    Private Sub TeltanorGridNET1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgDetails.RowsAdded
        RaiseEvent EnableAddRowButton(RequiredOK() AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableEditRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableDeleteRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableUpdateRowButton(RequiredOK() AndAlso qgDetails.Rows.Count > 0)
        If qgDetails.Rows.Count >= 36 Then
            DisplayStatus("The maximum of 36 rows has been reached")
        Else
            DisplayStatus()
        End If
        RenumberRows()
    End Sub

    ''' <summary>
    ''' Mirrors the RowsAdded handler so removals, including the Rows.Clear at the start of
    ''' LoadGrid, refresh the same button states and row numbers.
    ''' </summary>
    Private Sub TeltanorGridNET1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles qgDetails.RowsRemoved
        RaiseEvent EnableAddRowButton(RequiredOK() AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableEditRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableDeleteRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableUpdateRowButton(RequiredOK() AndAlso qgDetails.Rows.Count > 0)
        If qgDetails.Rows.Count >= 36 Then
            DisplayStatus("The maximum of 36 rows has been reached")
        Else
            DisplayStatus()
        End If
        RenumberRows()
    End Sub

    Private Sub RenumberRows()
        With qgDetails
            ' Renumber all the rows
            For Each oRow As DataGridViewRow In .Rows
                ' The header cell shows a 1-based number, matching the row numbers quoted in the
                ' duplicate and delete messages.
                oRow.HeaderCell.Value = (oRow.Index + 1).ToString
            Next
        End With
    End Sub

    ''' <summary>
    ''' A linear scan that returns the first slot whose month and year strings are exactly equal to
    ''' the item's, skipping Nothing slots, or -1 when no slot matches. For example, with March 2020
    ''' already in slot 2, a new March 2020 item returns 2.
    ''' </summary>
    Private Function RepMMYYIndex(ByVal detail As GlobalServerCalls.DMasterPERS) As Integer

        For i As Integer = 0 To _Details.Length - 1
            If Not (_Details(i) Is Nothing) Then
                If _Details(i).Value.RmpRepMonth = detail.Value.RmpRepMonth Then
                    If _Details(i).Value.RmpRepYear = detail.Value.RmpRepYear Then
                        Return i
                    End If
                End If
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Runs the focused text box's validating handler before the fields are read, so a value still
    ''' being typed is checked the same way it would be on leaving the box. Controls that are not
    ''' TELTANORTextBox instances are left alone.
    ''' </summary>
    Private Sub ValidateActiveControl()
        Try
            If Not ActiveControl Is Nothing Then
                Dim tb As TELTANORTextBox = TryCast(ActiveControl, TELTANORTextBox)
                If tb Is Nothing Then Exit Sub
                Dim eventArgs As New CancelEventArgs
                Select Case tb.ContentSpec
                    Case TELTANOREnumerations.TELTANORTextSpec.Text
                        Textbox_Validating(tb, eventArgs)
                    Case TELTANOREnumerations.TELTANORTextSpec.Integer
                        NumericTextBox_Validating(tb, New CancelEventArgs)
                End Select
                tb.SelectAll()
                If eventArgs.Cancel Then Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the edit fields, rejects invalid items or an already-used month and year, and then
    ''' appends the item. It re-sorts and reloads the grid, and finally selects the new row wherever
    ''' sorting placed it.
    ''' </summary>
    Public Sub AddRow()
        Try
            Dim Ndx As Integer

            ' clear original status messages
            DisplayStatus()
            ValidateActiveControl()

            ' Get the new item
            Dim oItem As GlobalServerCalls.DMasterPERS = GetItemData()
            If Not ValidateItem(oItem) Then Exit Sub

            ' check for duplicate dates -- puke if found
            oItem.UpdateType = "A"

            Ndx = RepMMYYIndex(oItem)
            If Ndx >= 0 Then
                ' Already exist
                DisplayStatus("Cannot add because the Effective month and year already exist in row " & (Ndx + 1).ToString)
                Exit Sub
            End If

            ' OK, must have been a good entry.
            If _Details Is Nothing OrElse _Details.Length = 0 Then
                ' An empty single slot, like the one DeleteAll leaves, is filled in place
                ' instead of growing the array.
                ReDim _Details(0)
            ElseIf _Details(0) IsNot Nothing OrElse _Details.Length > 1 Then
                ' Grows the array by one slot at the end. For example, length 3 becomes length 4,
                ' and the new item goes into index 3.
                ReDim Preserve _Details(_Details.Length)
            End If
            _Details(_Details.Length - 1) = oItem

            ' Sorting moves the new item into its date position, which is why its index is looked
            ' up again below rather than reusing the last slot.
            SortDetails()
            LoadGrid()

            ' go to current row so editing is possible immediately
            Ndx = RepMMYYIndex(oItem)
            qgDetails.GoToRow(Ndx)

            ' Notify the Form that changes have been made.
            DisplayUsersec(UNSAVED)
            RaiseEvent EnableSaveButton(True)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation shows a two-digit year, so "2019" is displayed as 19. The chosen record is
    ''' then dropped from a copy of the array.
    ''' </summary>
    Public Sub RemoveRow()
        Dim sMesg As String
        Dim NewDs() As GlobalServerCalls.DMasterPERS
        Dim i, j, Ndx As Integer

        Try
            ' Blank the status bar
            DisplayStatus()

            ' Make sure there is a current row
            If qgDetails.CurrentRow Is Nothing Then
                Exit Sub
            End If

            ' Get the current row index.
            Ndx = qgDetails.CurrentRow.Index
            If Ndx < 0 Then
                Exit Sub
            End If

            ' Get the confirmation message text.
            sMesg = ""
            With _Details(Ndx).Value
                Dim FullYear As String = .RmpRepYear
                If FullYear.Length = 4 Then FullYear = Mid(FullYear, 3, 2)
                sMesg = "Delete row " & ((Ndx) + 1).ToString & "?" & vbCrLf &
                        .RmpRepMonth & "/" & FullYear & " " &
                        Trim(.RmpLastName) & ", " & Trim(.RmpFirstName) & " " & Trim(.RmpMid)
            End With

            ' Confirm the deletion with the user.
            If MessageBox.Show(sMesg, "Delete Selected Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

            ' The new array is one slot shorter and copies every slot except Ndx in order. For
            ' example, length 3 with Ndx 1 gives a length-2 array holding old slots 0 and 2. Order
            ' is preserved, so no re-sort is needed before LoadGrid.
            ReDim NewDs(_Details.Length - 2)
            For i = 0 To _Details.Length - 1
                If i <> Ndx Then
                    NewDs(j) = _Details(i)
                    j += 1
                End If
            Next
            _Details = NewDs

            ' Re-display the main information.
            LoadGrid()

            ' Notify the Form that changes have been made.
            DisplayUsersec(UNSAVED)
            _Saved = False
            RaiseEvent EnableSaveButton(True)

        Catch ex As Exception
        End Try
    End Sub

    Public Sub UpdateRow()
        Dim Ndx, i As Integer
        Dim oItem As GlobalServerCalls.DMasterPERS
        Dim OriginalDetail As GlobalServerCalls.DMasterPERS

        Try
            ' clear original status messages
            DisplayStatus()
            ValidateActiveControl()

            ' Make sure there is a current row. Should be.
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            ' Multiple selected rows are refused, because only the current row's slot is replaced.
            If Not (qgDetails.SelectedRows Is Nothing) AndAlso qgDetails.SelectedRows.Count > 1 Then DisplayStatus("Please select a single row to be updated") : Exit Sub

            ' Get the current row index.
            Ndx = qgDetails.CurrentRow.Index
            If Ndx < 0 Then
                ' Must have been a bad row.
                Exit Sub
            End If

            ' Get the updated item
            oItem = GetItemData()
            If Not ValidateItem(oItem) Then Exit Sub

            ' check for duplicate dates -- puke if found in anther row -- since can't edit them here.
            i = RepMMYYIndex(oItem)
            ' A match on the row being edited is allowed, so saving a row without changing its
            ' month and year is not treated as a duplicate.
            If i >= 0 AndAlso i <> Ndx Then
                DisplayStatus("Cannot update the current row because the Effective month and year already exist in row " & (i + 1).ToString)
                Exit Sub
            End If

            ' Replace the item in the original array
            OriginalDetail = Nothing
            Try
                OriginalDetail = _Details(Ndx)
            Catch ex As Exception
            End Try
            ' A record that is unchanged since load or save (" ") becomes "U". One already
            ' flagged, such as an unsaved add with "A", keeps its flag.
            If OriginalDetail Is Nothing OrElse OriginalDetail.UpdateType = " " Then
                oItem.UpdateType = "U"
            Else
                oItem.UpdateType = OriginalDetail.UpdateType
            End If
            ' Only this slot and its grid row are refreshed; the array is not re-sorted here, so a
            ' changed month or year stays in the current position until the next sort.
            _Details(Ndx) = oItem

            ' Replace the item in the grid
            LoadGridRow(Ndx)

            ' renumber all the rows
            RenumberRows()

            ' Notify the Form that changes have been made.
            DisplayUsersec(UNSAVED)
            RaiseEvent EnableSaveButton(True)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then replaces the whole list with a single Nothing slot.
    ''' </summary>
    Public Sub DeleteAll()

        ' Blank the status bar
        DisplayStatus()

        ' Confirm the deletion with the user.
        If MessageBox.Show("Are you sure you want to delete all rows?", _
                           "Delete All", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        ' "Delete" all rows.
        ReDim _Details(0)

        LoadGrid()

        ' Notify the Form that changes have been made.
        DisplayUsersec(UNSAVED)
        _Saved = False
        RaiseEvent EnableSaveButton(True)

    End Sub

    ''' <summary>
    ''' Highlights whichever of the four retiree-flag check boxes has focus; the LostFocus handler
    ''' below restores the system colour.
    ''' </summary>
    Private Sub qchkRetireeFlag1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkRetireeFlag2.GotFocus, qchkRetireeFlag1.GotFocus, qchkRetireeFlag3.GotFocus, qchkRetireeFlag4.GotFocus
        Dim BakColor As System.Windows.Forms.CheckBox
        BakColor = TryCast(sender, System.Windows.Forms.CheckBox)
        If BakColor Is Nothing Then Return
        BakColor.BackColor = Color.Green
    End Sub

    Private Sub qchkRetireeFlag1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkRetireeFlag2.LostFocus, qchkRetireeFlag1.LostFocus, qchkRetireeFlag3.LostFocus, qchkRetireeFlag4.LostFocus
        Dim BakColor As System.Windows.Forms.CheckBox
        BakColor = TryCast(sender, System.Windows.Forms.CheckBox)
        If BakColor Is Nothing Then Return
        BakColor.BackColor = SystemColors.Control
    End Sub

#End Region

#Region " PUBLIC METHODS "

    ''' <summary>
    ''' A supplied SSN overrides the current employee's. Anything that is not numeric or not nine
    ''' characters after trimming ends the search with Save still disabled.
    ''' </summary>
    Public Sub Search(Optional ByVal empssn As String = "")
        Dim Ssn As String

        Try
            RaiseEvent EnableSaveButton(False)
            RaiseEvent SearchEnabled(False)

            DisplayStatus()
            DisplayUsersec("")

            Ssn = _CurrentEmployee.SSN
            If empssn <> "" Then
                Ssn = empssn
            End If

            ' Search is re-enabled before leaving, because it was disabled at the start of this
            ' method.
            If Not IsNumeric(Ssn) OrElse Ssn.Trim.Length <> 9 Then
                RaiseEvent SearchEnabled(True)
                Exit Sub
            End If

            qgDetails.ClearGrid()
            _OriginalDetails = Nothing

            RaiseEvent StartProgression()
            _Details = GlobalServerCalls.GetDMasterPERSs(EntryPoint._MySocketProxy, Ssn)
            ' A freshly loaded list counts as saved, and it is sorted before being recorded as the
            ' original details and shown.
            _Saved = True
            SortDetails()
            _OriginalDetails = _Details
            LoadGrid()

        Catch ex As Exception
        End Try

        ' These steps sit outside the Try, so the name list is refreshed and the progress display
        ' is closed even when the server call throws.
        PopulateAvailableNames()

        ' Notify the parent that we are finished.
        RaiseEvent CloseProgression()
        RaiseEvent SearchEnabled(True)

    End Sub

    ''' <summary>
    ''' Rebuilds _Details holding only records that are not Nothing and have an SSN, ordered newest
    ''' month first. The key is the full year followed by the month, for example "2019" and "01"
    ''' give "201901". When two records share a key, the first one met is kept and later ones are
    ''' dropped.
    ''' </summary>
    Private Sub SortDetails()
        Dim Value As KeyValuePair(Of String, GlobalServerCalls.DMasterPERS)
        Dim tmpDetails() As GlobalServerCalls.DMasterPERS
        Dim key As String
        Dim i As Integer
        Dim Enumerator As IEnumerator

        Try
            Dim sl As New SortedList(Of String, GlobalServerCalls.DMasterPERS)
            For Each tmpDetail As GlobalServerCalls.DMasterPERS In _Details
                If tmpDetail IsNot Nothing AndAlso tmpDetail.Value.RmpSsn IsNot Nothing Then
                    key = modGlobal.getFullYear(tmpDetail.Value.RmpRepYear) & tmpDetail.Value.RmpRepMonth
                    If Not sl.ContainsKey(key) Then
                        sl.Add(key, tmpDetail)
                    End If
                End If
            Next

            ' Now get the sorted array
            ReDim tmpDetails(sl.Count - 1)

            Enumerator = sl.GetEnumerator
            ' The array is filled from the end backwards, so the newest month lands in the last
            ' slot listed first by the enumerator. For example, 201901 and 202003 give
            ' slot 1 = 201901 and slot 0 = 202003. The array holds only the kept entries, so
            ' skipped entries leave no Nothing slots.
            i = sl.Count - 1
            While Enumerator.MoveNext
                Value = Enumerator.Current
                tmpDetails(i) = Value.Value
                i -= 1
            End While

            ' Hand it back!
            _Details = tmpDetails
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Row auto-sizing is turned off while rows are added, so rows are not re-measured on each
    ''' insert, and it is restored once at the end.
    ''' </summary>
    Private Sub LoadGrid()
        With qgDetails
            ' Clear the grid
            .Rows.Clear()
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            For Each Detail As GlobalServerCalls.DMasterPERS In _Details
                If Detail IsNot Nothing Then
                    ' Add the row
                    .AddRow()
                    ' The new row's grid index is used to read _Details. This only lines up
                    ' because sorted arrays contain no Nothing slots ahead of filled ones.
                    LoadGridRow(.Rows.Count - 1)
                End If
            Next
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        End With
    End Sub

    ''' <summary>
    ''' Fills the grid cells for one row. Column 0 holds the month and column 1 a two-digit year,
    ''' followed by three name columns. Four groups of four columns starting at 5, 9, 13 and 17 each
    ''' hold a flag, a coverage code and two two-character pieces of the matching RmpRetireeEffRp
    ''' entry. Columns 21 to 23 hold the audit id, date and time.
    ''' </summary>
    Private Sub LoadGridRow(ByVal rowindex As Integer)
        Dim Detail As GlobalServerCalls.DMasterPERS
        Dim repYear As String

        If rowindex < 0 Then Exit Sub
        Detail = _Details(rowindex)

        With qgDetails
            Try
                ' Load the main part of the row
                .SetCellValue(0, rowindex, Trim(Detail.Value.RmpRepMonth))

                ' cannot edit full year -- just read from db
                repYear = Detail.Value.RmpRepYear
                If repYear.Length = 4 Then repYear = Mid(repYear, 3, 2)
                .SetCellValue(1, rowindex, Trim(repYear))
                .SetCellValue(2, rowindex, Trim(Detail.Value.RmpLastName))
                .SetCellValue(3, rowindex, Trim(Detail.Value.RmpFirstName))
                .SetCellValue(4, rowindex, Trim(Detail.Value.RmpMid))

                .SetCellValue(5, rowindex, Trim(Detail.Value.RmpRetireeFlag(0)))
                .SetCellValue(6, rowindex, Trim(Detail.Value.RmpRetireeCovCode(0)))
                ' __MPE chooses which characters become the two pieces. For a value "ABCDEF", True
                ' gives column 7 "CD" and column 8 "AB", while False gives "EF" and "CD".
                If __MPE = True Then
                    .SetCellValue(7, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(0), 3, 2)))
                    .SetCellValue(8, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(0), 1, 2)))
                Else
                    .SetCellValue(7, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(0), 5, 2)))
                    .SetCellValue(8, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(0), 3, 2)))
                End If

                .SetCellValue(9, rowindex, Trim(Detail.Value.RmpRetireeFlag(1)))
                .SetCellValue(10, rowindex, Trim(Detail.Value.RmpRetireeCovCode(1)))
                If __MPE = True Then
                    .SetCellValue(11, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(1), 3, 2)))
                    .SetCellValue(12, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(1), 1, 2)))
                Else
                    .SetCellValue(11, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(1), 5, 2)))
                    .SetCellValue(12, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(1), 3, 2)))
                End If

                .SetCellValue(13, rowindex, Trim(Detail.Value.RmpRetireeFlag(2)))
                .SetCellValue(14, rowindex, Trim(Detail.Value.RmpRetireeCovCode(2)))
                If __MPE = True Then
                    .SetCellValue(15, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(2), 3, 2)))
                    .SetCellValue(16, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(2), 1, 2)))
                Else
                    .SetCellValue(15, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(2), 5, 2)))
                    .SetCellValue(16, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(2), 3, 2)))
                End If

                .SetCellValue(17, rowindex, Trim(Detail.Value.RmpRetireeFlag(3)))
                .SetCellValue(18, rowindex, Trim(Detail.Value.RmpRetireeCovCode(3)))
                If __MPE = True Then
                    .SetCellValue(19, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(3), 3, 2)))
                    .SetCellValue(20, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(3), 1, 2)))
                Else
                    .SetCellValue(19, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(3), 5, 2)))
                    .SetCellValue(20, rowindex, Trim(Mid(Detail.Value.RmpRetireeEffRp(3), 3, 2)))
                End If

                .SetCellValue(21, rowindex, Trim(Detail.Value.RmpAuditId))
                .SetCellValue(22, rowindex, Detail.RMP_AUDIT_DATE_AS_QSSDATESTRING)
                ' The audit time is shown only when the audit date is not a zero date, so a zero
                ' date leaves column 23 as it was.
                If Not isZeroDate(Detail.Value.RmpAuditDate) Then .SetCellValue(23, rowindex, Detail.RMP_AUDIT_TIME_AS_TIMESTRING)

            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Sends the whole array, including any Nothing slots, together with a count of slots that hold
    ''' a record with an SSN. The return value comes from the server call, and exceptions from that
    ''' call are not caught here.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim Ct As Integer
        Dim Ok As Boolean
        Dim Detail As GlobalServerCalls.DMasterPERS
        Dim i, j As Integer

        ' Count the number of VALID rows
        If Not (_Details Is Nothing) Then
            For i = 0 To _Details.Length - 1
                Detail = _Details(i)
                If Not Detail Is Nothing Then
                    If Not (Detail.Value.RmpSsn Is Nothing) Then
                        Ct = Ct + 1
                    End If
                End If
            Next
        End If

        ' save to the database

        Ok = GlobalServerCalls.UpdateDMasterPERSs(EntryPoint._MySocketProxy, _CurrentEmployee.SSN, Ct, _Details)

        ' Let the application know if we saved OK!
        _Saved = Ok

        ' clear update types
        If (Ok) AndAlso Not (_Details Is Nothing) Then
            ' After a successful save, every flag is reset to " ", so the next UpdateRow on that
            ' record marks it "U" again.
            For j = 0 To _Details.Length - 1
                If _Details(j) IsNot Nothing Then
                    If _Details(j).UpdateType <> " " Then _Details(j).UpdateType = " "
                End If
            Next j
        End If

        Return Ok

    End Function

    Private Sub qgDetails_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles qgDetails.CellClick

        Try

            ' A header click has row index -1 and is ignored; any other cell click loads its row
            ' into the edit fields.
            If e.RowIndex < 0 Then Exit Sub  ' click is on a header cell not the actual cell
            EditCurrentRow()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub qgDetails_MouseMove(sender As Object, e As MouseEventArgs) Handles qgDetails.MouseMove
        Try
            With qgDetails
                Dim oCoordinates As DataGridView.HitTestInfo = .HitTest(e.X, e.Y)
                If oCoordinates.RowIndex >= 0 Then
                    ' A hand cursor shows only over data rows, where a click will load the row for
                    ' editing.
                    .Cursor = Cursors.Hand
                Else
                    .Cursor = Cursors.Default
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the last name or the effective month or year marks the data unsaved. It also
    ''' rechecks the required fields, and the status shows whatever RequiredOK reports as missing.
    ''' </summary>
    Private Sub Required_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbLastName.TextChanged, _
        qtbEffYY.TextChanged, _
        qtbEffMM.TextChanged

        _Saved = False
        Dim OK As Boolean
        Dim MissingFields As String = ""
        OK = RequiredOK(MissingFields)
        ' Uses the same 36-row cap and row-count rules as the RowsAdded and RowsRemoved handlers.
        RaiseEvent EnableAddRowButton(OK AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableUpdateRowButton(OK AndAlso qgDetails.Rows.Count > 0)
        DisplayStatus(MissingFields)

    End Sub

#End Region

End Class
