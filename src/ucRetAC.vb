' Holds ten short numeric entry boxes for a list of account codes and moves them in and out as a
' string array or one fixed-width string. SetValues, GetValues and GetValuesAsString are the
' outside entry points, and each runs the boxes through modGlobal.FormatNumericTextBox. The
' selection button opens frmMasterFileSelectOrig as a modal dialog in its event mode. While the
' dialog is open, it pulls the current entries through SetupDataEX and pushes the chosen codes
' back through ReturnData. GetRetSysCodes lets the host supply an extra code string that is passed
' on to the dialog.
Partial Public Class ucRetAC

    Public Event GetRetSysCodes(ByRef RetSysCodes As String)

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''' <summary>
    ''' Pad width for each entry. GetValues and GetValuesAsString pad to it but never cut, so a
    ''' longer value keeps its full length.
    ''' </summary>
    Private Const FLEN As Integer = 2
    ''' <summary>
    ''' Upper array bound, not a count: Dim values(FBOUND) makes indices 0 to 9, which is one slot
    ''' per box.
    ''' </summary>
    Private Const FBOUND As Integer = 9

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub ClearField()
        qtbRetAC1.Clear()
        qtbRetAC2.Clear()
        qtbRetAC3.Clear()
        qtbRetAC4.Clear()
        qtbRetAC5.Clear()
        qtbRetAC6.Clear()
        qtbRetAC7.Clear()
        qtbRetAC8.Clear()
        qtbRetAC9.Clear()
        qtbRetAC10.Clear()
    End Sub

    ''' <summary>
    ''' Clearing first means a short array leaves the later boxes empty instead of holding stale
    ''' text. Nothing leaves all ten empty, and items past index 9 are ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        If values Is Nothing Then
            Return
        End If
        If values.Length > 0 Then
            qtbRetAC1.Text = values(0)
            modGlobal.FormatNumericTextBox(qtbRetAC1)
        End If
        If values.Length > 1 Then
            qtbRetAC2.Text = values(1)
            modGlobal.FormatNumericTextBox(qtbRetAC2)
        End If
        If values.Length > 2 Then
            qtbRetAC3.Text = values(2)
            modGlobal.FormatNumericTextBox(qtbRetAC3)
        End If
        If values.Length > 3 Then
            qtbRetAC4.Text = values(3)
            modGlobal.FormatNumericTextBox(qtbRetAC4)
        End If
        If values.Length > 4 Then
            qtbRetAC5.Text = values(4)
            modGlobal.FormatNumericTextBox(qtbRetAC5)
        End If
        If values.Length > 5 Then
            qtbRetAC6.Text = values(5)
            modGlobal.FormatNumericTextBox(qtbRetAC6)
        End If
        If values.Length > 6 Then
            qtbRetAC7.Text = values(6)
            modGlobal.FormatNumericTextBox(qtbRetAC7)
        End If
        If values.Length > 7 Then
            qtbRetAC8.Text = values(7)
            modGlobal.FormatNumericTextBox(qtbRetAC8)
        End If
        If values.Length > 8 Then
            qtbRetAC9.Text = values(8)
            modGlobal.FormatNumericTextBox(qtbRetAC9)
        End If
        If values.Length > 9 Then
            qtbRetAC10.Text = values(9)
            modGlobal.FormatNumericTextBox(qtbRetAC10)
        End If
    End Sub

    ''' <summary>
    ''' Each slot takes the string that FormatNumericTextBox returns for its box. With padding on,
    ''' "7" becomes "7 " and an empty entry becomes two spaces.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim values(FBOUND) As String
        values(0) = modGlobal.FormatNumericTextBox(qtbRetAC1)
        values(1) = modGlobal.FormatNumericTextBox(qtbRetAC2)
        values(2) = modGlobal.FormatNumericTextBox(qtbRetAC3)
        values(3) = modGlobal.FormatNumericTextBox(qtbRetAC4)
        values(4) = modGlobal.FormatNumericTextBox(qtbRetAC5)
        values(5) = modGlobal.FormatNumericTextBox(qtbRetAC6)
        values(6) = modGlobal.FormatNumericTextBox(qtbRetAC7)
        values(7) = modGlobal.FormatNumericTextBox(qtbRetAC8)
        values(8) = modGlobal.FormatNumericTextBox(qtbRetAC9)
        values(9) = modGlobal.FormatNumericTextBox(qtbRetAC10)
        If padvalues Then
            For i As Integer = 0 To values.Length - 1
                values(i) = values(i).PadRight(FLEN)
            Next
        End If
        Return values
    End Function

    ''' <summary>
    ''' Example: boxes "1" and "23" with the rest empty give "1 " &amp; "23" &amp; eight two-space
    ''' slots, a 20-character string. The final PadRight only pads, so any entry longer than FLEN
    ''' makes the result longer than 20.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(FBOUND) As String
        values(0) = modGlobal.FormatNumericTextBox(qtbRetAC1)
        values(1) = modGlobal.FormatNumericTextBox(qtbRetAC2)
        values(2) = modGlobal.FormatNumericTextBox(qtbRetAC3)
        values(3) = modGlobal.FormatNumericTextBox(qtbRetAC4)
        values(4) = modGlobal.FormatNumericTextBox(qtbRetAC5)
        values(5) = modGlobal.FormatNumericTextBox(qtbRetAC6)
        values(6) = modGlobal.FormatNumericTextBox(qtbRetAC7)
        values(7) = modGlobal.FormatNumericTextBox(qtbRetAC8)
        values(8) = modGlobal.FormatNumericTextBox(qtbRetAC9)
        values(9) = modGlobal.FormatNumericTextBox(qtbRetAC10)
        For i As Integer = 0 To values.Length - 1
            values(i) = values(i).PadRight(FLEN)
        Next
        Return Join(values, "").PadRight(values.Length * FLEN)
    End Function

    ''' <summary>
    ''' Only the digits 0-9 (codes 48 to 57) reach the box. The second test lets backspace (8)
    ''' through again after the first test has blocked every other character below 48, including
    ''' other control keys.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbRetAC1.KeyPress, qtbRetAC2.KeyPress, qtbRetAC3.KeyPress, qtbRetAC4.KeyPress, qtbRetAC5.KeyPress, qtbRetAC6.KeyPress, qtbRetAC7.KeyPress, qtbRetAC8.KeyPress, qtbRetAC9.KeyPress, qtbRetAC10.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed code replace the old one instead of being
    ''' added to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbRetAC1.Enter, qtbRetAC2.Enter, qtbRetAC3.Enter, qtbRetAC4.Enter, qtbRetAC5.Enter, qtbRetAC6.Enter, qtbRetAC7.Enter, qtbRetAC8.Enter, qtbRetAC9.Enter, qtbRetAC10.Enter
        Dim box As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If box Is Nothing Then
            Return
        End If
        box.SelectAll()
    End Sub

    ''' <summary>
    ''' The boxes are formatted before the dialog opens, so SetupDataEX reads settled values.
    ''' ShowDialog blocks until the dialog closes, and both SetupDataEX and ReturnData fire during
    ''' that call. Dispose runs only after they are done.
    ''' </summary>
    Private Sub btnRetACSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetACSelections.Click
        modGlobal.FormatNumericTextBox(qtbRetAC1)
        modGlobal.FormatNumericTextBox(qtbRetAC2)
        modGlobal.FormatNumericTextBox(qtbRetAC3)
        modGlobal.FormatNumericTextBox(qtbRetAC4)
        modGlobal.FormatNumericTextBox(qtbRetAC5)
        modGlobal.FormatNumericTextBox(qtbRetAC6)
        modGlobal.FormatNumericTextBox(qtbRetAC7)
        modGlobal.FormatNumericTextBox(qtbRetAC8)
        modGlobal.FormatNumericTextBox(qtbRetAC9)
        modGlobal.FormatNumericTextBox(qtbRetAC10)
        ' The "useevents" argument goes with the WithEvents field, so data travels through
        ' SetupDataEX and ReturnData rather than through return values.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "ret account", True)
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()
    End Sub

    ''' <summary>
    ''' Only as many boxes as s has items are overwritten, and boxes past the end of s keep their
    ''' earlier text. The formatting pass afterwards runs over all ten boxes either way.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then
            qtbRetAC1.Text = s(0)
        End If
        If s.Length > 1 Then
            qtbRetAC2.Text = s(1)
        End If
        If s.Length > 2 Then
            qtbRetAC3.Text = s(2)
        End If
        If s.Length > 3 Then
            qtbRetAC4.Text = s(3)
        End If
        If s.Length > 4 Then
            qtbRetAC5.Text = s(4)
        End If
        If s.Length > 5 Then
            qtbRetAC6.Text = s(5)
        End If
        If s.Length > 6 Then
            qtbRetAC7.Text = s(6)
        End If
        If s.Length > 7 Then
            qtbRetAC8.Text = s(7)
        End If
        If s.Length > 8 Then
            qtbRetAC9.Text = s(8)
        End If
        If s.Length > 9 Then
            qtbRetAC10.Text = s(9)
        End If
        modGlobal.FormatNumericTextBox(qtbRetAC1)
        modGlobal.FormatNumericTextBox(qtbRetAC2)
        modGlobal.FormatNumericTextBox(qtbRetAC3)
        modGlobal.FormatNumericTextBox(qtbRetAC4)
        modGlobal.FormatNumericTextBox(qtbRetAC5)
        modGlobal.FormatNumericTextBox(qtbRetAC6)
        modGlobal.FormatNumericTextBox(qtbRetAC7)
        modGlobal.FormatNumericTextBox(qtbRetAC8)
        modGlobal.FormatNumericTextBox(qtbRetAC9)
        modGlobal.FormatNumericTextBox(qtbRetAC10)
    End Sub

    ''' <summary>
    ''' Gives the dialog a new 10-slot array of the current entries, trimmed, with itemCount set to
    ''' 10. The host fills RetSysCodes through the GetRetSysCodes event. If no handler is attached,
    ''' codes stays as the empty string it was set to.
    ''' </summary>
    Private Sub _SelectorForm_SetupDataEX(ByRef s() As String, ByRef itemCount As Integer, ByRef RetSysCodes As String) Handles _SelectorForm.SetupDataEX
        s = New String(FBOUND) {}
        itemCount = s.Length
        Dim codes As String = ""
        RaiseEvent GetRetSysCodes(codes)
        RetSysCodes = codes
        s(0) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC1))
        s(1) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC2))
        s(2) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC3))
        s(3) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC4))
        s(4) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC5))
        s(5) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC6))
        s(6) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC7))
        s(7) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC8))
        s(8) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC9))
        s(9) = Trim(modGlobal.FormatNumericTextBox(qtbRetAC10))
    End Sub

    Private Sub ucRetAC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The button shows an icon in place of its caption, which is why its text is blanked next.
        btnRetACSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
        btnRetACSelections.Text = ""
        ClearField()
    End Sub

End Class
