' A user control that holds ten comment-type text boxes and moves their contents to and from
' string arrays or one joined string. SetValues clears the boxes and then fills them by position,
' while GetValues and GetValuesAsString trim each box and pad it to at least two characters. The
' selection button first rewrites the boxes and then opens a modal selector form. The handlers for
' that form's SetupData and ReturnData events hand over the current ten values and put the chosen
' values back. The WithEvents field ties those handlers to the form instance created on each
' click, which is disposed once the dialog closes.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.GUI.Controls.TELTANORTextBox
Imports TELTANORSystem.GUI.Controls.TELTANORLabel
Imports TELTANORSystem.GUI.Controls

Public Class ucCommentTypes
    ''' <summary>
    ''' Declared WithEvents so the ReturnData and SetupData handlers attach to whichever form
    ''' instance the button click assigns here.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
    ''' <summary>
    ''' Empties all ten boxes; SetValues depends on this so that slots past the end of a short array
    ''' come out blank rather than keeping old text.
    ''' </summary>
    Public Sub ClearField()
        With Me
            'Clear Screen Items
            Me.qtbCommentType1.Clear()
            Me.qtbCommentType2.Clear()
            Me.qtbCommentType3.Clear()
            Me.qtbCommentType4.Clear()
            Me.qtbCommentType5.Clear()
            Me.qtbCommentType6.Clear()
            Me.qtbCommentType7.Clear()
            Me.qtbCommentType8.Clear()
            Me.qtbCommentType9.Clear()
            Me.qtbCommentType10.Clear()
        End With
    End Sub

    '' sets values based on string array provided
    Public Sub SetValues(ByVal values As String())

        ' Clearing first means an array of three values leaves boxes 4 to 10 empty, and a Nothing
        ' array leaves every box empty.
        ClearField()    ' clear all the values out

        'Go through array assigning textbox values
        If values Is Nothing Then Exit Sub
        ' Each box is set only when its index exists, so a length of 4 fills boxes 1 to 4, and any
        ' elements past the tenth are ignored.
        If values.Length >= 1 Then Me.qtbCommentType1.Text = values(0)
        If values.Length >= 2 Then Me.qtbCommentType2.Text = values(1)
        If values.Length >= 3 Then Me.qtbCommentType3.Text = values(2)
        If values.Length >= 4 Then Me.qtbCommentType4.Text = values(3)
        If values.Length >= 5 Then Me.qtbCommentType5.Text = values(4)
        If values.Length >= 6 Then Me.qtbCommentType6.Text = values(5)
        If values.Length >= 7 Then Me.qtbCommentType7.Text = values(6)
        If values.Length >= 8 Then Me.qtbCommentType8.Text = values(7)
        If values.Length >= 9 Then Me.qtbCommentType9.Text = values(8)
        If values.Length >= 10 Then Me.qtbCommentType10.Text = values(9)

    End Sub

    ''' <summary>
    ''' Always returns ten entries in box order. With padvalues, each trimmed value is right-padded
    ''' to two characters: "A" becomes "A ", an empty box becomes two spaces, and "ABC" stays as it
    ''' is, because padding never shortens a value.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()

        Dim dataArray(9) As String
        dataArray(0) = Trim(Me.qtbCommentType1.Text)
        dataArray(1) = Trim(Me.qtbCommentType2.Text)
        dataArray(2) = Trim(Me.qtbCommentType3.Text)
        dataArray(3) = Trim(Me.qtbCommentType4.Text)
        dataArray(4) = Trim(Me.qtbCommentType5.Text)
        dataArray(5) = Trim(Me.qtbCommentType6.Text)
        dataArray(6) = Trim(Me.qtbCommentType7.Text)
        dataArray(7) = Trim(Me.qtbCommentType8.Text)
        dataArray(8) = Trim(Me.qtbCommentType9.Text)
        dataArray(9) = Trim(Me.qtbCommentType10.Text)

        If padvalues Then
            For index As Integer = 0 To dataArray.Length - 1
                dataArray(index) = dataArray(index).PadRight(2)
            Next
        End If

        Return dataArray
    End Function

    ''' <summary>
    ''' Builds one string from the ten trimmed, padded values in box order. For example, "1", "23"
    ''' and eight empty boxes give "1 23" followed by 16 spaces, 20 characters in all. A value
    ''' longer than two characters makes the result longer and shifts every later field.
    ''' </summary>
    Public Function GetValuesAsString() As String

        Dim dataarray(9) As String
        dataarray(0) = Trim(Me.qtbCommentType1.Text)
        dataarray(1) = Trim(Me.qtbCommentType2.Text)
        dataarray(2) = Trim(Me.qtbCommentType3.Text)
        dataarray(3) = Trim(Me.qtbCommentType4.Text)
        dataarray(4) = Trim(Me.qtbCommentType5.Text)
        dataarray(5) = Trim(Me.qtbCommentType6.Text)
        dataarray(6) = Trim(Me.qtbCommentType7.Text)
        dataarray(7) = Trim(Me.qtbCommentType8.Text)
        dataarray(8) = Trim(Me.qtbCommentType9.Text)
        dataarray(9) = Trim(Me.qtbCommentType10.Text)

        ' pad the values to 2!
        For i As Integer = 0 To dataarray.Length - 1
            dataarray(i) = dataarray(i).PadRight(2)
        Next

        Return Join(dataarray, "").PadRight(20)

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marks any key outside character codes 48 to 57 (the digits) as handled. The next line
        ' must come after this one, because this check also rejects backspace (code 8), which is
        ' then re-allowed.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False ' checks for backspace
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCommentType10.Enter, _
        qtbCommentType9.Enter, qtbCommentType8.Enter, qtbCommentType7.Enter, qtbCommentType6.Enter, qtbCommentType5.Enter, qtbCommentType4.Enter, _
        qtbCommentType3.Enter, qtbCommentType2.Enter, qtbCommentType1.Enter
        ' TryCast yields Nothing for any sender that is not this text box type, and in that case
        ' the handler simply returns.
        Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If (txtBox Is Nothing) Then
            Exit Sub
        End If
        ' Selecting all the text on entry lets a new code replace the old one as soon as the user
        ' types.
        txtBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Normalises every box before the selector opens. A box that is empty or holds only spaces
    ''' becomes empty, and any other box takes the result of GetFixedLengthString with width 2 and a
    ''' space as the fill character.
    ''' </summary>
    Private Sub btnCommentTypeSelections_Click(sender As Object, e As EventArgs) Handles btnCommentTypeSelections.Click

        Dim ct(9) As String

        ' Checking for blank here keeps empty boxes empty instead of passing them to
        ' GetFixedLengthString.
        If Trim(qtbCommentType1.Text) = "" Then
            ct(0) = ""
        Else
            ct(0) = GetFixedLengthString(Trim(qtbCommentType1.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType2.Text) = "" Then
            ct(1) = ""
        Else
            ct(1) = GetFixedLengthString(Trim(qtbCommentType2.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType3.Text) = "" Then
            ct(2) = ""
        Else
            ct(2) = GetFixedLengthString(Trim(qtbCommentType3.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType4.Text) = "" Then
            ct(3) = ""
        Else
            ct(3) = GetFixedLengthString(Trim(qtbCommentType4.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType5.Text) = "" Then
            ct(4) = ""
        Else
            ct(4) = GetFixedLengthString(Trim(qtbCommentType5.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType6.Text) = "" Then
            ct(5) = ""
        Else
            ct(5) = GetFixedLengthString(Trim(qtbCommentType6.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType7.Text) = "" Then
            ct(6) = ""
        Else
            ct(6) = GetFixedLengthString(Trim(qtbCommentType7.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType8.Text) = "" Then
            ct(7) = ""
        Else
            ct(7) = GetFixedLengthString(Trim(qtbCommentType8.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType9.Text) = "" Then
            ct(8) = ""
        Else
            ct(8) = GetFixedLengthString(Trim(qtbCommentType9.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType10.Text) = "" Then
            ct(9) = ""
        Else
            ct(9) = GetFixedLengthString(Trim(qtbCommentType10.Text), 2, " "c, True)
        End If

        qtbCommentType1.Text = ct(0)
        qtbCommentType2.Text = ct(1)
        qtbCommentType3.Text = ct(2)
        qtbCommentType4.Text = ct(3)
        qtbCommentType5.Text = ct(4)
        qtbCommentType6.Text = ct(5)
        qtbCommentType7.Text = ct(6)
        qtbCommentType8.Text = ct(7)
        qtbCommentType9.Text = ct(8)
        qtbCommentType10.Text = ct(9)

        ' A new form is created on each click. ShowDialog blocks until the form closes, so the
        ' SetupData and ReturnData handlers act on this instance, and the form is disposed only
        ' after that.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "comment type", False)
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()


    End Sub

    ''' <summary>
    ''' Copies the returned values into the boxes by position. Unlike SetValues nothing is cleared
    ''' first, so a two-element array changes boxes 1 and 2 and leaves boxes 3 to 10 as they were.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        'process the data from the form here!

        ' get the data back from the master selection box
        If s.Length >= 1 Then Me.qtbCommentType1.Text = s(0)
        If s.Length >= 2 Then Me.qtbCommentType2.Text = s(1)
        If s.Length >= 3 Then Me.qtbCommentType3.Text = s(2)
        If s.Length >= 4 Then Me.qtbCommentType4.Text = s(3)
        If s.Length >= 5 Then Me.qtbCommentType5.Text = s(4)
        If s.Length >= 6 Then Me.qtbCommentType6.Text = s(5)
        If s.Length >= 7 Then Me.qtbCommentType7.Text = s(6)
        If s.Length >= 8 Then Me.qtbCommentType8.Text = s(7)
        If s.Length >= 9 Then Me.qtbCommentType9.Text = s(8)
        If s.Length >= 10 Then Me.qtbCommentType10.Text = s(9)

    End Sub

    ''' <summary>
    ''' Because s is ByRef, ReDim gives the caller a new ten-slot array, and itemCount reports 10.
    ''' Unlike the button click, empty boxes also pass through GetFixedLengthString here.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData

        ReDim s(9)
        itemCount = s.Length

        s(0) = GetFixedLengthString(Trim(qtbCommentType1.Text), 2, " "c, True)
        s(1) = GetFixedLengthString(Trim(qtbCommentType2.Text), 2, " "c, True)
        s(2) = GetFixedLengthString(Trim(qtbCommentType3.Text), 2, " "c, True)
        s(3) = GetFixedLengthString(Trim(qtbCommentType4.Text), 2, " "c, True)
        s(4) = GetFixedLengthString(Trim(qtbCommentType5.Text), 2, " "c, True)
        s(5) = GetFixedLengthString(Trim(qtbCommentType6.Text), 2, " "c, True)
        s(6) = GetFixedLengthString(Trim(qtbCommentType7.Text), 2, " "c, True)
        s(7) = GetFixedLengthString(Trim(qtbCommentType8.Text), 2, " "c, True)
        s(8) = GetFixedLengthString(Trim(qtbCommentType9.Text), 2, " "c, True)
        s(9) = GetFixedLengthString(Trim(qtbCommentType10.Text), 2, " "c, True)
    End Sub

    Private Sub ucCommentType_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Puts an icon on the selection button in place of its caption text.
        btnCommentTypeSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap
        btnCommentTypeSelections.Text = ""

    End Sub
End Class
