''' <summary>
''' A user control that shows a row of up to ten numeric pay code boxes, where the Count property
''' decides how many boxes are visible and how wide the control is. Callers fill the boxes with
''' SetValues and read them back, each passed through FormatNumericTextBox, either as an array from
''' GetValues or as one fixed-width string from GetValuesAsString, both sized by Count. Key presses
''' are limited to digits and backspace, and entering a box selects its text. The selector button
''' opens a modal selection form: its SetupData event receives the current values, and its
''' ReturnData event writes the chosen codes back into the boxes.
''' </summary>
Public Class ucPayCodes

    ''' <summary>
    ''' Declared WithEvents so the handlers for ReturnData and SetupData below are attached to
    ''' whichever form is assigned here; each button click assigns a new form.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
    ''' <summary>
    ''' Backing field for Count. Its initial 10 matches the DefaultValue attribute, but the
    ''' initializer does not run the setter, so box visibility and width stay as laid out until
    ''' Count is assigned.
    ''' </summary>
    Private _Count As Integer = 10

    ''' <summary>
    ''' Shows Count in the designer's property grid under Custom; DefaultValue(10) lets the designer
    ''' skip writing the value when it is 10.
    ''' </summary>
    <ComponentModel.Browsable(True)> _
    <ComponentModel.Category("Custom")> _
    <ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get

        Set(value As Integer)
            ' The field is stored before the range check, so for an out-of-range value it briefly
            ' holds that value until the Case Else branch overwrites it.
            _Count = value
            ' Each case shows boxes 1 to N, hides the rest and trims the control to one pixel past
            ' the right edge of box N.
            Select Case value
                Case 1
                    ' For example, if box 1 has Left 3 and Width 30, the control becomes 34 pixels
                    ' wide.
                    Me.Width = Me.qtbPayCode1.Left + Me.qtbPayCode1.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = False
                    qtbPayCode3.Visible = False
                    qtbPayCode4.Visible = False
                    qtbPayCode5.Visible = False
                    qtbPayCode6.Visible = False
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 2
                    Me.Width = Me.qtbPayCode2.Left + Me.qtbPayCode2.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = False
                    qtbPayCode4.Visible = False
                    qtbPayCode5.Visible = False
                    qtbPayCode6.Visible = False
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 3
                    Me.Width = Me.qtbPayCode3.Left + Me.qtbPayCode3.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = False
                    qtbPayCode5.Visible = False
                    qtbPayCode6.Visible = False
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 4
                    Me.Width = Me.qtbPayCode4.Left + Me.qtbPayCode4.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = False
                    qtbPayCode6.Visible = False
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 5
                    Me.Width = Me.qtbPayCode5.Left + Me.qtbPayCode5.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = False
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 6
                    Me.Width = Me.qtbPayCode6.Left + Me.qtbPayCode6.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = True
                    qtbPayCode7.Visible = False
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 7
                    Me.Width = Me.qtbPayCode7.Left + Me.qtbPayCode7.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = True
                    qtbPayCode7.Visible = True
                    qtbPayCode8.Visible = False
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 8
                    Me.Width = Me.qtbPayCode8.Left + Me.qtbPayCode8.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = True
                    qtbPayCode7.Visible = True
                    qtbPayCode8.Visible = True
                    qtbPayCode9.Visible = False
                    qtbPayCode10.Visible = False
                Case 9
                    Me.Width = Me.qtbPayCode9.Left + Me.qtbPayCode9.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = True
                    qtbPayCode7.Visible = True
                    qtbPayCode8.Visible = True
                    qtbPayCode9.Visible = True
                    qtbPayCode10.Visible = False
                Case 10
                    Me.Width = Me.qtbPayCode10.Left + Me.qtbPayCode10.Width + 1
                    qtbPayCode1.Visible = True
                    qtbPayCode2.Visible = True
                    qtbPayCode3.Visible = True
                    qtbPayCode4.Visible = True
                    qtbPayCode5.Visible = True
                    qtbPayCode6.Visible = True
                    qtbPayCode7.Visible = True
                    qtbPayCode8.Visible = True
                    qtbPayCode9.Visible = True
                    qtbPayCode10.Visible = True
                ' Values outside 1 to 10 become 10, and the width and visibility are set as for 10.
                Case Else
                    ' Assigning through the property rather than the field re-enters this setter
                    ' with 10, which runs the Case 10 branch. Assigning only _Count would leave
                    ' the box visibility and control width unchanged.
                    Me.Count = 10
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Clears all ten boxes, hidden ones included, whatever Count is.
    ''' </summary>
    Public Sub ClearField()
        qtbPayCode1.Clear()
        qtbPayCode2.Clear()
        qtbPayCode3.Clear()
        qtbPayCode4.Clear()
        qtbPayCode5.Clear()
        qtbPayCode6.Clear()
        qtbPayCode7.Clear()
        qtbPayCode8.Clear()
        qtbPayCode9.Clear()
        qtbPayCode10.Clear()
    End Sub
    ''' <summary>
    ''' Replaces the contents of the boxes with the given array. Element i goes into box i+1 and is
    ''' then reformatted in place. Boxes past the array's length stay empty, and elements past the
    ''' tenth are ignored.
    ''' </summary>
    Public Sub SetValues(values() As String)
        ' Clearing first keeps text from an earlier call out of any box that the new array does
        ' not reach.
        ClearField()
        ' A Nothing array therefore leaves every box empty rather than raising an error.
        If IsNothing(values) Then Exit Sub
        ' With a three-element array, only boxes 1 to 3 are filled. The boxes are filled whether
        ' or not Count currently hides them.
        If values.Length > 0 Then
            qtbPayCode1.Text = values(0)
            FormatNumericTextBox(qtbPayCode1)
        End If
        If values.Length > 1 Then
            qtbPayCode2.Text = values(1)
            FormatNumericTextBox(qtbPayCode2)
        End If
        If values.Length > 2 Then
            qtbPayCode3.Text = values(2)
            FormatNumericTextBox(qtbPayCode3)
        End If
        If values.Length > 3 Then
            qtbPayCode4.Text = values(3)
            FormatNumericTextBox(qtbPayCode4)
        End If
        If values.Length > 4 Then
            qtbPayCode5.Text = values(4)
            FormatNumericTextBox(qtbPayCode5)
        End If
        If values.Length > 5 Then
            qtbPayCode6.Text = values(5)
            FormatNumericTextBox(qtbPayCode6)
        End If
        If values.Length > 6 Then
            qtbPayCode7.Text = values(6)
            FormatNumericTextBox(qtbPayCode7)
        End If
        If values.Length > 7 Then
            qtbPayCode8.Text = values(7)
            FormatNumericTextBox(qtbPayCode8)
        End If
        If values.Length > 8 Then
            qtbPayCode9.Text = values(8)
            FormatNumericTextBox(qtbPayCode9)
        End If
        If values.Length > 9 Then
            qtbPayCode10.Text = values(9)
            FormatNumericTextBox(qtbPayCode10)
        End If
    End Sub
    ''' <summary>
    ''' Returns one formatted value per visible box. With padvalues True, each value is padded with
    ''' spaces to at least two characters.
    ''' </summary>
    Public Function GetValues(Optional padvalues As Boolean = True) As String()
        ' The setter keeps Count between 1 and 10, so the array has between one and ten elements,
        ' and the Count checks below fill exactly that many.
        Dim values(Count - 1) As String
        If Count > 0 Then
            values(0) = FormatNumericTextBox(qtbPayCode1)
        End If
        If Count > 1 Then
            values(1) = FormatNumericTextBox(qtbPayCode2)
        End If
        If Count > 2 Then
            values(2) = FormatNumericTextBox(qtbPayCode3)
        End If
        If Count > 3 Then
            values(3) = FormatNumericTextBox(qtbPayCode4)
        End If
        If Count > 4 Then
            values(4) = FormatNumericTextBox(qtbPayCode5)
        End If
        If Count > 5 Then
            values(5) = FormatNumericTextBox(qtbPayCode6)
        End If
        If Count > 6 Then
            values(6) = FormatNumericTextBox(qtbPayCode7)
        End If
        If Count > 7 Then
            values(7) = FormatNumericTextBox(qtbPayCode8)
        End If
        If Count > 8 Then
            values(8) = FormatNumericTextBox(qtbPayCode9)
        End If
        If Count > 9 Then
            values(9) = FormatNumericTextBox(qtbPayCode10)
        End If
        ' PadRight(2) pads but never shortens, so "7" becomes "7 " while a three-character value
        ' stays three characters.
        If padvalues Then
            For i As Integer = 0 To Count - 1
                values(i) = values(i).PadRight(2)
            Next
        End If
        Return values
    End Function
    ''' <summary>
    ''' Builds a single string from the visible boxes, with each value padded to at least two
    ''' characters and the values joined with no separator.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(Count - 1) As String
        If Count > 0 Then
            values(0) = FormatNumericTextBox(qtbPayCode1)
        End If
        If Count > 1 Then
            values(1) = FormatNumericTextBox(qtbPayCode2)
        End If
        If Count > 2 Then
            values(2) = FormatNumericTextBox(qtbPayCode3)
        End If
        If Count > 3 Then
            values(3) = FormatNumericTextBox(qtbPayCode4)
        End If
        If Count > 4 Then
            values(4) = FormatNumericTextBox(qtbPayCode5)
        End If
        If Count > 5 Then
            values(5) = FormatNumericTextBox(qtbPayCode6)
        End If
        If Count > 6 Then
            values(6) = FormatNumericTextBox(qtbPayCode7)
        End If
        If Count > 7 Then
            values(7) = FormatNumericTextBox(qtbPayCode8)
        End If
        If Count > 8 Then
            values(8) = FormatNumericTextBox(qtbPayCode9)
        End If
        If Count > 9 Then
            values(9) = FormatNumericTextBox(qtbPayCode10)
        End If
        For i As Integer = 0 To Count - 1
            values(i) = values(i).PadRight(2)
        Next
        ' With Count 3 and values "1", "12" and "", the result is "1 12  ", six characters. A
        ' value longer than two characters makes the result longer than Count * 2, because the
        ' final PadRight only pads.
        Return Join(values, "").PadRight(Count * 2)
    End Function

    ''' <summary>
    ''' Shared by all ten boxes. Setting Handled to True discards the typed character.
    ''' </summary>
    Private Sub NumericKeyPressCheck(sender As Object, e As KeyPressEventArgs) Handles qtbPayCode1.KeyPress, qtbPayCode2.KeyPress, qtbPayCode3.KeyPress, qtbPayCode4.KeyPress, qtbPayCode5.KeyPress, qtbPayCode6.KeyPress, qtbPayCode7.KeyPress, qtbPayCode8.KeyPress, qtbPayCode9.KeyPress, qtbPayCode10.KeyPress
        ' ASCII 48 to 57 are the digits 0 to 9; any other character, including control keys, is
        ' rejected here.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' This check must come after the digit check, because it reverses the rejection for
        ' backspace (ASCII 8) so that deleting still works.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting all text on entry means typing replaces the box's value instead of appending to
    ''' it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtbPayCode1.Enter, qtbPayCode2.Enter, qtbPayCode3.Enter, qtbPayCode4.Enter, qtbPayCode5.Enter, qtbPayCode6.Enter, qtbPayCode7.Enter, qtbPayCode8.Enter, qtbPayCode9.Enter, qtbPayCode10.Enter
        Dim bx As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If bx Is Nothing Then Exit Sub
        bx.SelectAll()
    End Sub
    ''' <summary>
    ''' Opens the pay code selection form modally. While ShowDialog runs, the form can raise
    ''' SetupData to read the current values and ReturnData to send back the chosen ones, through
    ''' the handlers below.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPayCodeSelections.Click
        ' All ten boxes are reformatted before the form opens, so SetupData reads values already
        ' in formatted form.
        FormatNumericTextBox(qtbPayCode1)
        FormatNumericTextBox(qtbPayCode2)
        FormatNumericTextBox(qtbPayCode3)
        FormatNumericTextBox(qtbPayCode4)
        FormatNumericTextBox(qtbPayCode5)
        FormatNumericTextBox(qtbPayCode6)
        FormatNumericTextBox(qtbPayCode7)
        FormatNumericTextBox(qtbPayCode8)
        FormatNumericTextBox(qtbPayCode9)
        FormatNumericTextBox(qtbPayCode10)
        ' Assigning the WithEvents field attaches this control's ReturnData and SetupData handlers
        ' to the new form.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay code", False)
        _SelectorForm.ShowDialog()
        ' The field still refers to the form after it is disposed, until the next click assigns a
        ' new one.
        _SelectorForm.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the returned codes into boxes in order. Boxes past the returned array's length keep
    ''' their earlier text, and all ten boxes are then reformatted, hidden ones included.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then
            qtbPayCode1.Text = s(0)
        End If
        If s.Length > 1 Then
            qtbPayCode2.Text = s(1)
        End If
        If s.Length > 2 Then
            qtbPayCode3.Text = s(2)
        End If
        If s.Length > 3 Then
            qtbPayCode4.Text = s(3)
        End If
        If s.Length > 4 Then
            qtbPayCode5.Text = s(4)
        End If
        If s.Length > 5 Then
            qtbPayCode6.Text = s(5)
        End If
        If s.Length > 6 Then
            qtbPayCode7.Text = s(6)
        End If
        If s.Length > 7 Then
            qtbPayCode8.Text = s(7)
        End If
        If s.Length > 8 Then
            qtbPayCode9.Text = s(8)
        End If
        If s.Length > 9 Then
            qtbPayCode10.Text = s(9)
        End If
        FormatNumericTextBox(qtbPayCode1)
        FormatNumericTextBox(qtbPayCode2)
        FormatNumericTextBox(qtbPayCode3)
        FormatNumericTextBox(qtbPayCode4)
        FormatNumericTextBox(qtbPayCode5)
        FormatNumericTextBox(qtbPayCode6)
        FormatNumericTextBox(qtbPayCode7)
        FormatNumericTextBox(qtbPayCode8)
        FormatNumericTextBox(qtbPayCode9)
        FormatNumericTextBox(qtbPayCode10)
    End Sub
    ''' <summary>
    ''' Gives the selection form the current values. The ByRef array is reallocated to Count
    ''' elements and filled with the formatted text of the visible boxes, and itemCount tells the
    ''' form how many entries to expect.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ' ReDim replaces whatever array the caller passed, so the form receives a new array of
        ' exactly Count elements.
        ReDim s(Count - 1)
        itemCount = Count
        If Count > 0 Then
            s(0) = FormatNumericTextBox(qtbPayCode1)
        End If
        If Count > 1 Then
            s(1) = FormatNumericTextBox(qtbPayCode2)
        End If
        If Count > 2 Then
            s(2) = FormatNumericTextBox(qtbPayCode3)
        End If
        If Count > 3 Then
            s(3) = FormatNumericTextBox(qtbPayCode4)
        End If
        If Count > 4 Then
            s(4) = FormatNumericTextBox(qtbPayCode5)
        End If
        If Count > 5 Then
            s(5) = FormatNumericTextBox(qtbPayCode6)
        End If
        If Count > 6 Then
            s(6) = FormatNumericTextBox(qtbPayCode7)
        End If
        If Count > 7 Then
            s(7) = FormatNumericTextBox(qtbPayCode8)
        End If
        If Count > 8 Then
            s(8) = FormatNumericTextBox(qtbPayCode9)
        End If
        If Count > 9 Then
            s(9) = FormatNumericTextBox(qtbPayCode10)
        End If
    End Sub

    ''' <summary>
    ''' Runs once when the control loads. It leaves the boxes alone, so values set through SetValues
    ''' before then are kept.
    ''' </summary>
    Private Sub ucPayCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
        ' The caption is cleared so the button shows only the icon set on the line above.
        btnPayCodeSelections.Text = ""
    End Sub

End Class
