' Shows the entries of EntryPoint.__JobHistory as rows in a grid and provides menu and toolbar
' commands to export the grid, print the form, clear the history or close. UpdateGrid rebuilds the
' grid from scratch each time, and nothing in this class calls it. Load restores the saved window
' bounds and column layout before it sets _FormLoaded, so only later moves and resizes save the
' layout. Closing the form also saves it. Column widths and display positions are stored as
' comma-separated lists ordered by column index.
Imports TELTANORSystem.TELTANORNetBase

Public Class frmRecentJobs
    ''' <summary>
    ''' These values are the column indexes passed to SetCellValue, so their order must match the
    ''' grid's columns: JobNumber is 0 and Dates is 3.
    ''' </summary>
    Private Enum cols
        JobNumber
        Desc
        Stream
        Dates
    End Enum


    Private Sub tsmGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        Me.TeltanorGridNET1.OutputGrid()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrint.Click
        PrintForm(Me)
    End Sub

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsmClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClear.Click, tsbClear.Click
        ' The history is cleared before the caption is recomputed, so GetJobHistoryMenuText sees
        ' the emptied history.
        Me.TeltanorGridNET1.ClearGrid()
        EntryPoint.ClearJobHistory()
        Me.Text = EntryPoint.GetJobHistoryMenuText()
    End Sub

   
    Public Sub UpdateGrid()

        Dim x As TELTANORSystem.GUI.Controls.TELTANORGridNET
        ' The caption is refreshed even when there is no history to show.
        Me.Text = EntryPoint.GetJobHistoryMenuText()
        x = Me.TeltanorGridNET1
        x.ClearGrid()

        If EntryPoint.__JobHistory Is Nothing Then Exit Sub
        ' An exception stops the fill, and the rows already added stay in the grid.
        Try
            For Each rec As EntryPoint.JobHistoryItem In EntryPoint.__JobHistory
                ' Entries without a job number are skipped, so the grid can have fewer rows than
                ' the history has entries.
                If rec.Jobnum Is Nothing Then Continue For
                x.AddRow()
                ' RowCount - 1 addresses the row that AddRow just appended.
                x.SetCellValue(cols.JobNumber, x.RowCount - 1, rec.Jobnum)
                x.SetCellValue(cols.Desc, x.RowCount - 1, rec.Desc)
                x.SetCellValue(cols.Stream, x.RowCount - 1, rec.StreamName)
                x.SetCellValue(cols.Dates, x.RowCount - 1, FormatTELTANORDateString(rec.RanAt, True))
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmRecentJobs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRecentJobs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadIcons()
        Me.Text = EntryPoint.GetJobHistoryMenuText()
        SetWindowLocationAndSize()
        WindowMenu_Add(Me, Description, False)
        ' This is set last, so location changes made while SetWindowLocationAndSize restores the
        ' bounds do not trigger saves.
        _FormLoaded = True
    End Sub

    Private Sub frmRecentJobs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SaveLocSize()
    End Sub
    Private _FormLoaded As Boolean
    Private Sub frmRecentJobs_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If _FormLoaded = False Then Exit Sub
        ' LocationChanged also fires while the form is hidden, so those moves are ignored.
        If Me.Visible = False Then Exit Sub
        SaveLocSize()
    End Sub
    Private Sub frmRecentJobs_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If _FormLoaded = False Then Exit Sub
        Call SaveLocSize()
    End Sub
    Private Sub SaveLocSize()
        Dim qGridColWidths As String
        Dim qGridColPositions As String
        Dim i As Int32
        ' Bounds are saved only in the Normal state, so maximized or minimized bounds never
        ' overwrite them. The column layout is saved in every state.
        If Me.WindowState = FormWindowState.Normal Then SaveFormLocSize(Me, SettingsRecentJobsFormLocSize)
        qGridColWidths = ""
        qGridColPositions = ""
        For i = 0 To Me.TeltanorGridNET1.ColumnCount - 1
            qGridColWidths = qGridColWidths + CStr(Me.TeltanorGridNET1.Columns(i).Width) + ","
            qGridColPositions = qGridColPositions + CStr(Me.TeltanorGridNET1.Columns(i).DisplayIndex) + ","
        Next
        ' For example, widths 100, 200, 80 and 120 build "100,200,80,120," and trimming the
        ' trailing comma stores "100,200,80,120".
        qGridColWidths = qGridColWidths.TrimEnd(","c)
        qGridColPositions = qGridColPositions.TrimEnd(","c)
        SettingsRecentJobsFormColWidths = qGridColWidths
        SettingsRecentJobsFormColPositions = qGridColPositions
    End Sub
    Private Sub SetWindowLocationAndSize()
        Dim ex As Exception
        Try
            ' A failure to restore the bounds is ignored, so the column layout is still applied.
            Call SetupFormLocSize(Me, SettingsRecentJobsFormLocSize, False)
        Catch ex
        End Try
        Try
            Dim F As String = SettingsRecentJobsFormColWidths
            Dim fi As String = SettingsRecentJobsFormColPositions
            Dim i As Int32
            ' An empty setting leaves the designer's widths unchanged. Entries beyond the grid's
            ' column count are ignored.
            If F <> "" Then
                Dim qSizes As String()
                qSizes = Split(F, ",")
                For i = 0 To qSizes.Length - 1
                    If Me.TeltanorGridNET1.Columns.Count > i Then If IsNumeric(qSizes(i)) Then Integer.TryParse(qSizes(i), TeltanorGridNET1.Columns(i).Width)
                Next
            End If
            If fi <> "" Then
                Dim qPosition As String()
                qPosition = Split(fi, ",")
                For i = 0 To qPosition.Length - 1
                    ' A position is applied only if it is numeric and falls between 0 and the
                    ' column count minus 1.
                    If Me.TeltanorGridNET1.Columns.Count > i AndAlso IsNumeric(qPosition(i)) Then If CInt(qPosition(i)) >= 0 AndAlso CInt(qPosition(i)) < Me.TeltanorGridNET1.Columns.Count Then Integer.TryParse(qPosition(i), TeltanorGridNET1.Columns(i).DisplayIndex)
                Next
            End If
        Catch ex
        End Try
    End Sub
    Private Sub LoadIcons()
        tsmClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        ' Each toolbar button reuses its menu item's image. Its tooltip is the menu text followed
        ' by the shortcut in brackets.
        tsbClear.Image = tsmClear.Image
        tsbClear.ToolTipText = tsmClear.Text & " [" & tsmClear.ShortcutKeyDisplayString & "]"

        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.Image = tsmClose.Image
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "]"

        tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap
        tsbGridOutput.Image = tsmGridOutput.Image
        tsbGridOutput.ToolTipText = tsmGridOutput.Text & " [" & tsmGridOutput.ShortcutKeyDisplayString & "]"

        tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrint.Image = tsmPrint.Image
        tsbPrint.ToolTipText = tsmPrint.Text & " [" & tsmPrint.ShortcutKeyDisplayString & "]"
    End Sub

   ''' <summary>
   ''' This returns the current caption, so Load registers the window menu entry under the history
   ''' menu text it set just before.
   ''' </summary>
   Private Function Description() As String
        Return Me.Text
    End Function


End Class
