' A user control that holds up to five numeric codes in five text boxes and moves them in and out
' as arrays or as one joined string. Callers load the boxes with SetValues and read them back with
' GetValues or GetValuesAsString, and each value passes through FormatNumericTextBox on the way.
' The selection button first normalizes the boxes, then opens a selector form whose SetupData
' event reads the current codes and whose ReturnData event writes the chosen codes back. The
' key-press and enter handlers are shared by all five boxes.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataSets
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.ExceptionHelper
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.QSSNETControls.General
Imports TELTANORSystem.QSSNETControls.General.Form
Imports TELTANORSystem.TELTANORNetDatabases.SqlClient

Public Class ucRetSysOrig

#Region "Friend Properties"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to its SetupData and ReturnData
    ''' events; a new instance is assigned on each button click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

#End Region

#Region "Public Methods"

    Public Sub ClearField()
        With Me
            .qtbRetSys1.Clear()
            .qtbRetSys2.Clear()
            .qtbRetSys3.Clear()
            .qtbRetSys4.Clear()
            .qtbRetSys5.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Clears first so that boxes with no matching entry stay empty; Nothing leaves all five
    ''' cleared, and entries past the fifth are ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        If values Is Nothing Then Exit Sub
        If values.Length > 0 Then
            qtbRetSys1.Text = values(0)
            FormatNumericTextBox(qtbRetSys1)
        End If
        If values.Length > 1 Then
            qtbRetSys2.Text = values(1)
            FormatNumericTextBox(qtbRetSys2)
        End If
        If values.Length > 2 Then
            qtbRetSys3.Text = values(2)
            FormatNumericTextBox(qtbRetSys3)
        End If
        If values.Length > 3 Then
            qtbRetSys4.Text = values(3)
            FormatNumericTextBox(qtbRetSys4)
        End If
        If values.Length > 4 Then
            qtbRetSys5.Text = values(4)
            FormatNumericTextBox(qtbRetSys5)
        End If
    End Sub

    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim values(4) As String
        values(0) = FormatNumericTextBox(qtbRetSys1)
        values(1) = FormatNumericTextBox(qtbRetSys2)
        values(2) = FormatNumericTextBox(qtbRetSys3)
        values(3) = FormatNumericTextBox(qtbRetSys4)
        values(4) = FormatNumericTextBox(qtbRetSys5)

        ' Padding makes every entry at least two characters wide, e.g. "7" becomes "7 ".
        If padvalues = True Then
            For i As Integer = 0 To values.Length - 1
                values(i) = values(i).PadRight(2)
            Next
        End If
        GetValues = values
    End Function

    ''' <summary>
    ''' Builds the same five padded entries as GetValues and joins them with no separator, e.g.
    ''' "1","23","","4","5" gives "1 23  4 5 ", ten characters; PadRight(10) only lengthens a
    ''' shorter result.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(4) As String
        values(0) = FormatNumericTextBox(qtbRetSys1)
        values(1) = FormatNumericTextBox(qtbRetSys2)
        values(2) = FormatNumericTextBox(qtbRetSys3)
        values(3) = FormatNumericTextBox(qtbRetSys4)
        values(4) = FormatNumericTextBox(qtbRetSys5)
        For i As Integer = 0 To values.Length - 1
            values(i) = values(i).PadRight(2)
        Next
        Return Join(values, "").PadRight(10)
    End Function

#End Region

#Region "Private Methods"
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles qtbRetSys1.KeyPress, qtbRetSys2.KeyPress, qtbRetSys3.KeyPress, qtbRetSys4.KeyPress, qtbRetSys5.KeyPress
        ' Codes 48 to 57 are the characters '0' to '9'; anything else is suppressed, e.g. 'A'
        ' (65).
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (8) is below 48 and so was just suppressed; this re-allows it so the user can
        ' still delete.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles qtbRetSys1.Enter, qtbRetSys2.Enter, qtbRetSys3.Enter, qtbRetSys4.Enter, qtbRetSys5.Enter
        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If qtb Is Nothing Then Exit Sub
        ' Selecting the whole text on entry lets a typed digit replace the old code.
        qtb.SelectAll()
    End Sub

    Private Sub btnRetSysSelections_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles btnRetSysSelections.Click
        ' Each non-blank box is rewritten through GetFixedLengthString with length 2 and fill '0',
        ' and blank boxes become empty, so the selector starts from normalized values.
        Dim RetirementSystem(4) As String
        If Trim(qtbRetSys1.Text) = "" Then
            RetirementSystem(0) = ""
        Else
            RetirementSystem(0) = GetFixedLengthString(Trim(qtbRetSys1.Text), 2, "0"c, False)
        End If
        If Trim(qtbRetSys2.Text) = "" Then
            RetirementSystem(1) = ""
        Else
            RetirementSystem(1) = GetFixedLengthString(Trim(qtbRetSys2.Text), 2, "0"c, False)
        End If
        If Trim(qtbRetSys3.Text) = "" Then
            RetirementSystem(2) = ""
        Else
            RetirementSystem(2) = GetFixedLengthString(Trim(qtbRetSys3.Text), 2, "0"c, False)
        End If
        If Trim(qtbRetSys4.Text) = "" Then
            RetirementSystem(3) = ""
        Else
            RetirementSystem(3) = GetFixedLengthString(Trim(qtbRetSys4.Text), 2, "0"c, False)
        End If
        If Trim(qtbRetSys5.Text) = "" Then
            RetirementSystem(4) = ""
        Else
            RetirementSystem(4) = GetFixedLengthString(Trim(qtbRetSys5.Text), 2, "0"c, False)
        End If

        qtbRetSys1.Text = RetirementSystem(0)
        qtbRetSys2.Text = RetirementSystem(1)
        qtbRetSys3.Text = RetirementSystem(2)
        qtbRetSys4.Text = RetirementSystem(3)
        qtbRetSys5.Text = RetirementSystem(4)

        ' The dialog is modal, and Finally disposes it even if showing it throws.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "ret system", False)
        Try
            _SelectorForm.ShowDialog()
        Finally
            _SelectorForm.Dispose()
        End Try
    End Sub

    Private Sub _SelectorForm_ReturnData(ByVal s() As String) _
        Handles _SelectorForm.ReturnData
        ' Only the entries that are present are copied; when fewer than five come back, the
        ' remaining boxes keep their current text rather than being cleared.
        If s.Length > 0 Then
            qtbRetSys1.Text = s(0)
        End If
        If s.Length > 1 Then
            qtbRetSys2.Text = s(1)
        End If
        If s.Length > 2 Then
            qtbRetSys3.Text = s(2)
        End If
        If s.Length > 3 Then
            qtbRetSys4.Text = s(3)
        End If
        If s.Length > 4 Then
            qtbRetSys5.Text = s(4)
        End If
        FormatNumericTextBox(qtbRetSys1)
        FormatNumericTextBox(qtbRetSys2)
        FormatNumericTextBox(qtbRetSys3)
        FormatNumericTextBox(qtbRetSys4)
        FormatNumericTextBox(qtbRetSys5)
    End Sub

    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) _
        Handles _SelectorForm.SetupData
        ' ReDim gives five elements (0 to 4), so itemCount is always 5, whatever the caller passed
        ' in.
        ReDim s(4)
        itemCount = s.Length
        s(0) = FormatNumericTextBox(qtbRetSys1)
        s(1) = FormatNumericTextBox(qtbRetSys2)
        s(2) = FormatNumericTextBox(qtbRetSys3)
        s(3) = FormatNumericTextBox(qtbRetSys4)
        s(4) = FormatNumericTextBox(qtbRetSys5)
    End Sub

    Private Sub ucRetSys_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Load
        ' The button shows only the icon, so its text is emptied.
        btnRetSysSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
        btnRetSysSelections.Text = ""
        ClearField()
    End Sub

#End Region

End Class
