' Ten text boxes together hold one pay schedule as ten entries, and each entry is written out as a
' fixed-width field of six characters. Values come in through SetValues or from the selector
' form's ReturnData event. They go out as a trimmed or padded array, or as one joined string. The
' button opens a modal selector form, which reads the current entries through the SetupData
' handler and can send new ones back through ReturnData. Every method maps array index 0 to box 1
' and index 9 to box 10, so any change to that order must be made in all of them.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucPayScheduleOrig


#Region " Declaration "

    ''' <summary>
    ''' Width of one field in padded output, so ten fields join to 60 characters.
    ''' </summary>
    Private Const FLEN As Integer = 6
    ''' <summary>
    ''' Upper array bound, so each array declared with it holds ten elements, indexes 0 through 9.
    ''' </summary>
    Private Const FBOUND As Integer = 9

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
#End Region

#Region " Function "
    Public Sub ClearField()
        qtbPaySchedule1.Clear()
        qtbPaySchedule2.Clear()
        qtbPaySchedule3.Clear()
        qtbPaySchedule4.Clear()
        qtbPaySchedule5.Clear()
        qtbPaySchedule6.Clear()
        qtbPaySchedule7.Clear()
        qtbPaySchedule8.Clear()
        qtbPaySchedule9.Clear()
        qtbPaySchedule10.Clear()
    End Sub

    ''' <summary>
    ''' A Nothing array leaves every box empty. With fewer than ten values, the remaining boxes stay
    ''' blank, and values after the tenth are ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        If values Is Nothing Then Exit Sub

        If values.Length > 0 Then qtbPaySchedule1.Text = Trim(values(0))
        If values.Length > 1 Then qtbPaySchedule2.Text = Trim(values(1))
        If values.Length > 2 Then qtbPaySchedule3.Text = Trim(values(2))
        If values.Length > 3 Then qtbPaySchedule4.Text = Trim(values(3))
        If values.Length > 4 Then qtbPaySchedule5.Text = Trim(values(4))
        If values.Length > 5 Then qtbPaySchedule6.Text = Trim(values(5))
        If values.Length > 6 Then qtbPaySchedule7.Text = Trim(values(6))
        If values.Length > 7 Then qtbPaySchedule8.Text = Trim(values(7))
        If values.Length > 8 Then qtbPaySchedule9.Text = Trim(values(8))
        If values.Length > 9 Then qtbPaySchedule10.Text = Trim(values(9))
    End Sub

    ''' <summary>
    ''' With padding, "12" becomes "12" plus four spaces. PadRight never truncates, so an entry
    ''' longer than six characters is returned at full length.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim values(FBOUND) As String
        values(0) = Trim(qtbPaySchedule1.Text)
        values(1) = Trim(qtbPaySchedule2.Text)
        values(2) = Trim(qtbPaySchedule3.Text)
        values(3) = Trim(qtbPaySchedule4.Text)
        values(4) = Trim(qtbPaySchedule5.Text)
        values(5) = Trim(qtbPaySchedule6.Text)
        values(6) = Trim(qtbPaySchedule7.Text)
        values(7) = Trim(qtbPaySchedule8.Text)
        values(8) = Trim(qtbPaySchedule9.Text)
        values(9) = Trim(qtbPaySchedule10.Text)
        If padvalues Then
            For n As Integer = 0 To values.Length - 1
                values(n) = values(n).PadRight(FLEN)
            Next
        End If
        Return values
    End Function

    ''' <summary>
    ''' Builds the entries as GetValues(True) does. If all boxes are empty, the result is 60 spaces.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(FBOUND) As String
        values(0) = Trim(qtbPaySchedule1.Text)
        values(1) = Trim(qtbPaySchedule2.Text)
        values(2) = Trim(qtbPaySchedule3.Text)
        values(3) = Trim(qtbPaySchedule4.Text)
        values(4) = Trim(qtbPaySchedule5.Text)
        values(5) = Trim(qtbPaySchedule6.Text)
        values(6) = Trim(qtbPaySchedule7.Text)
        values(7) = Trim(qtbPaySchedule8.Text)
        values(8) = Trim(qtbPaySchedule9.Text)
        values(9) = Trim(qtbPaySchedule10.Text)
        For n As Integer = 0 To values.Length - 1
            values(n) = values(n).PadRight(FLEN)
        Next
        ' The final PadRight(60) only matters if the joined text is shorter. An entry over six
        ' characters makes the string longer and moves every later field to the right.
        Return Join(values, "").PadRight(values.Length * FLEN)
    End Function

    ''' <summary>
    ''' Marks any key outside the digits '0' to '9' as handled, which discards it. It then clears
    ''' the flag again for code 8, so Backspace still works.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry means typing replaces the old entry instead of adding to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbPaySchedule1.Enter, qtbPaySchedule2.Enter, qtbPaySchedule3.Enter, qtbPaySchedule4.Enter, qtbPaySchedule5.Enter, qtbPaySchedule6.Enter, qtbPaySchedule7.Enter, qtbPaySchedule8.Enter, qtbPaySchedule9.Enter, qtbPaySchedule10.Enter
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt Is Nothing Then Exit Sub
        txt.SelectAll()

    End Sub

#End Region

#Region " Events "

    Private Sub btnPayScheduleSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayScheduleSelections.Click
        Dim orig(FBOUND) As String
        orig(0) = Trim(qtbPaySchedule1.Text)
        orig(1) = Trim(qtbPaySchedule2.Text)
        orig(2) = Trim(qtbPaySchedule3.Text)
        orig(3) = Trim(qtbPaySchedule4.Text)
        orig(4) = Trim(qtbPaySchedule5.Text)
        orig(5) = Trim(qtbPaySchedule6.Text)
        orig(6) = Trim(qtbPaySchedule7.Text)
        orig(7) = Trim(qtbPaySchedule8.Text)
        orig(8) = Trim(qtbPaySchedule9.Text)
        orig(9) = Trim(qtbPaySchedule10.Text)

        ' Writing the trimmed text back strips stray spaces from the boxes before the selector
        ' reads them.
        qtbPaySchedule1.Text = orig(0)
        qtbPaySchedule2.Text = orig(1)
        qtbPaySchedule3.Text = orig(2)
        qtbPaySchedule4.Text = orig(3)
        qtbPaySchedule5.Text = orig(4)
        qtbPaySchedule6.Text = orig(5)
        qtbPaySchedule7.Text = orig(6)
        qtbPaySchedule8.Text = orig(7)
        qtbPaySchedule9.Text = orig(8)
        qtbPaySchedule10.Text = orig(9)
        ' Assigning the WithEvents field before ShowDialog connects the SetupData and ReturnData
        ' handlers below. The form is disposed once the modal dialog closes.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay schedule", True)
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike SetValues, this does not clear the boxes first. If fewer than ten items come back,
    ''' the boxes past them keep their text.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then qtbPaySchedule1.Text = Trim(s(0))
        If s.Length > 1 Then qtbPaySchedule2.Text = Trim(s(1))
        If s.Length > 2 Then qtbPaySchedule3.Text = Trim(s(2))
        If s.Length > 3 Then qtbPaySchedule4.Text = Trim(s(3))
        If s.Length > 4 Then qtbPaySchedule5.Text = Trim(s(4))
        If s.Length > 5 Then qtbPaySchedule6.Text = Trim(s(5))
        If s.Length > 6 Then qtbPaySchedule7.Text = Trim(s(6))
        If s.Length > 7 Then qtbPaySchedule8.Text = Trim(s(7))
        If s.Length > 8 Then qtbPaySchedule9.Text = Trim(s(8))
        If s.Length > 9 Then qtbPaySchedule10.Text = Trim(s(9))
    End Sub

    ''' <summary>
    ''' Replaces the caller's array with a new ten-element one and reports ten items. It then fills
    ''' the array with the trimmed entries and writes them back to the boxes.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ReDim s(FBOUND)
        itemCount = s.Length
        s(0) = Trim(qtbPaySchedule1.Text)
        s(1) = Trim(qtbPaySchedule2.Text)
        s(2) = Trim(qtbPaySchedule3.Text)
        s(3) = Trim(qtbPaySchedule4.Text)
        s(4) = Trim(qtbPaySchedule5.Text)
        s(5) = Trim(qtbPaySchedule6.Text)
        s(6) = Trim(qtbPaySchedule7.Text)
        s(7) = Trim(qtbPaySchedule8.Text)
        s(8) = Trim(qtbPaySchedule9.Text)
        s(9) = Trim(qtbPaySchedule10.Text)
        qtbPaySchedule1.Text = s(0)
        qtbPaySchedule2.Text = s(1)
        qtbPaySchedule3.Text = s(2)
        qtbPaySchedule4.Text = s(3)
        qtbPaySchedule5.Text = s(4)
        qtbPaySchedule6.Text = s(5)
        qtbPaySchedule7.Text = s(6)
        qtbPaySchedule8.Text = s(7)
        qtbPaySchedule9.Text = s(8)
        qtbPaySchedule10.Text = s(9)
    End Sub

    Private Sub ucPaySchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only an icon is shown on the button, so its text is cleared.
        btnPayScheduleSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
        btnPayScheduleSelections.Text = ""

        ' The boxes start empty, so values set through SetValues before the control loads are
        ' kept.
    End Sub
#End Region


End Class
