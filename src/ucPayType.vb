' Manages ten pay type text boxes as one fixed list of ten slots, box one to box ten at index zero
' to nine. SetValues, GetValues and GetValuesAsString move that list in and out as a string array
' or as one string of four-character slots. The selection button opens a master file selector
' dialog. Its SetupData event is answered with the current trimmed values, and its ReturnData
' event writes the chosen values back into the boxes by position.
Option Explicit On
Option Strict On

Imports TELTANORCommandButtons
Imports TELTANORConstants
Imports TELTANORMasterFileOrg
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.FormAndControlHandlers
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase


Public Class ucPayType
    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below attach to whichever
    ''' selector form is assigned here, and each button click assigns a new one.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''<summary>Length of the pay type fields</summary>
    Private Const FLEN As Integer = 4

    ''<summary>Default text box boundary</summary>
    Private Const FBOUND As Integer = 9

#Region "Public Methods"

    ''' <summary>
    ''' SetValues calls this first, so slots that a shorter input array does not reach end up blank.
    ''' </summary>
    Public Sub ClearField()
        qtbPayType1.Clear()
        qtbPayType2.Clear()
        qtbPayType3.Clear()
        qtbPayType4.Clear()
        qtbPayType5.Clear()
        qtbPayType6.Clear()
        qtbPayType7.Clear()
        qtbPayType8.Clear()
        qtbPayType9.Clear()
        qtbPayType10.Clear()
    End Sub


    '''''<summary>Set values of the pay type entry fields</summary>
    Public Sub SetValues(ByVal values As String())
        'first, clear the current values
        ClearField()

        'check to make sure values are given
        If values Is Nothing Then Exit Sub

        'set the values
        If values.Length > 0 Then qtbPayType1.Text = Trim(values(0))
        If values.Length > 1 Then qtbPayType2.Text = Trim(values(1))
        If values.Length > 2 Then qtbPayType3.Text = Trim(values(2))
        If values.Length > 3 Then qtbPayType4.Text = Trim(values(3))
        If values.Length > 4 Then qtbPayType5.Text = Trim(values(4))
        If values.Length > 5 Then qtbPayType6.Text = Trim(values(5))
        If values.Length > 6 Then qtbPayType7.Text = Trim(values(6))
        If values.Length > 7 Then qtbPayType8.Text = Trim(values(7))
        If values.Length > 8 Then qtbPayType9.Text = Trim(values(8))
        ' Elements past index nine are ignored, so with a three-element array boxes four to ten
        ' stay empty from ClearField.
        If values.Length > 9 Then qtbPayType10.Text = Trim(values(9))
    End Sub


    ''' <summary>
    ''' Returns ten trimmed values in box order. With padding on, each is right-padded to FLEN, so
    ''' "12" becomes "12  ". PadRight never shortens, so a longer entry is returned whole.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim ret(FBOUND) As String

        ret(0) = Trim(qtbPayType1.Text)
        ret(1) = Trim(qtbPayType2.Text)
        ret(2) = Trim(qtbPayType3.Text)
        ret(3) = Trim(qtbPayType4.Text)
        ret(4) = Trim(qtbPayType5.Text)
        ret(5) = Trim(qtbPayType6.Text)
        ret(6) = Trim(qtbPayType7.Text)
        ret(7) = Trim(qtbPayType8.Text)
        ret(8) = Trim(qtbPayType9.Text)
        ret(9) = Trim(qtbPayType10.Text)

        If padvalues Then
            For idx As Integer = 0 To ret.Length - 1
                ret(idx) = ret(idx).PadRight(FLEN)
            Next
        End If

        Return ret
    End Function

    Public Function GetValuesAsString() As String
        Dim ret(FBOUND) As String

        ret(0) = Trim(qtbPayType1.Text)
        ret(1) = Trim(qtbPayType2.Text)
        ret(2) = Trim(qtbPayType3.Text)
        ret(3) = Trim(qtbPayType4.Text)
        ret(4) = Trim(qtbPayType5.Text)
        ret(5) = Trim(qtbPayType6.Text)
        ret(6) = Trim(qtbPayType7.Text)
        ret(7) = Trim(qtbPayType8.Text)
        ret(8) = Trim(qtbPayType9.Text)
        ret(9) = Trim(qtbPayType10.Text)

        For idx As Integer = 0 To ret.Length - 1
            ret(idx) = ret(idx).PadRight(FLEN)
        Next

        ' For entries of four characters or fewer the join is exactly 40 characters, and the final
        ' PadRight changes nothing, so all empty boxes give 40 spaces. A longer entry makes the
        ' string longer than 40 and moves later slots to the right.
        Return Join(ret, "").PadRight(ret.Length * FLEN)
    End Function

#End Region

#Region "Private Methods"

    ''<summary>Only allow numeric values to be entered into the textbox</summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' Key codes outside 48 to 57, the digits 0 to 9, are swallowed. The next line lets
        ' backspace, code 8, through so entries can still be corrected.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbPayType1.Enter, qtbPayType2.Enter, qtbPayType3.Enter, qtbPayType4.Enter, qtbPayType5.Enter, qtbPayType6.Enter, qtbPayType7.Enter, qtbPayType8.Enter, qtbPayType9.Enter, qtbPayType10.Enter
        Dim txtSender As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtSender Is Nothing Then Exit Sub

        ' Selecting the whole entry on focus means typing replaces the existing code instead of
        ' adding to it.
        txtSender.SelectAll()

    End Sub

    Private Sub btnPayTypeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayTypeSelections.Click
        'get the current values
        Dim CurrentValues(FBOUND) As String
        ' Each box is trimmed and the trimmed text written back, so the boxes match what SetupData
        ' will hand the selector.
        CurrentValues(0) = Trim(qtbPayType1.Text)
        CurrentValues(1) = Trim(qtbPayType2.Text)
        CurrentValues(2) = Trim(qtbPayType3.Text)
        CurrentValues(3) = Trim(qtbPayType4.Text)
        CurrentValues(4) = Trim(qtbPayType5.Text)
        CurrentValues(5) = Trim(qtbPayType6.Text)
        CurrentValues(6) = Trim(qtbPayType7.Text)
        CurrentValues(7) = Trim(qtbPayType8.Text)
        CurrentValues(8) = Trim(qtbPayType9.Text)
        CurrentValues(9) = Trim(qtbPayType10.Text)

        'load values to the textboxes
        qtbPayType1.Text = CurrentValues(0)
        qtbPayType2.Text = CurrentValues(1)
        qtbPayType3.Text = CurrentValues(2)
        qtbPayType4.Text = CurrentValues(3)
        qtbPayType5.Text = CurrentValues(4)
        qtbPayType6.Text = CurrentValues(5)
        qtbPayType7.Text = CurrentValues(6)
        qtbPayType8.Text = CurrentValues(7)
        qtbPayType9.Text = CurrentValues(8)
        qtbPayType10.Text = CurrentValues(9)

        ' Assigning the WithEvents field hooks this new form's events to the handlers below.
        ' ShowDialog blocks until the form closes, and Dispose then releases it.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay type", True)
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()

    End Sub

    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        ' Values are placed by position. Unlike SetValues, boxes beyond the returned array's
        ' length are not cleared and keep their previous text.
        If s.Length > 0 Then qtbPayType1.Text = Trim(s(0))
        If s.Length > 1 Then qtbPayType2.Text = Trim(s(1))
        If s.Length > 2 Then qtbPayType3.Text = Trim(s(2))
        If s.Length > 3 Then qtbPayType4.Text = Trim(s(3))
        If s.Length > 4 Then qtbPayType5.Text = Trim(s(4))
        If s.Length > 5 Then qtbPayType6.Text = Trim(s(5))
        If s.Length > 6 Then qtbPayType7.Text = Trim(s(6))
        If s.Length > 7 Then qtbPayType8.Text = Trim(s(7))
        If s.Length > 8 Then qtbPayType9.Text = Trim(s(8))
        If s.Length > 9 Then qtbPayType10.Text = Trim(s(9))

    End Sub

    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData

        ' ReDim replaces the caller's array through ByRef with ten empty slots, and itemCount
        ' reports that length, 10, back to the form.
        ReDim s(FBOUND)
        itemCount = s.Length

        s(0) = Trim(qtbPayType1.Text)
        s(1) = Trim(qtbPayType2.Text)
        s(2) = Trim(qtbPayType3.Text)
        s(3) = Trim(qtbPayType4.Text)
        s(4) = Trim(qtbPayType5.Text)
        s(5) = Trim(qtbPayType6.Text)
        s(6) = Trim(qtbPayType7.Text)
        s(7) = Trim(qtbPayType8.Text)
        s(8) = Trim(qtbPayType9.Text)
        s(9) = Trim(qtbPayType10.Text)

        ' Writing the trimmed values back leaves each box holding exactly the text handed to the
        ' selector.
        qtbPayType1.Text = s(0)
        qtbPayType2.Text = s(1)
        qtbPayType3.Text = s(2)
        qtbPayType4.Text = s(3)
        qtbPayType5.Text = s(4)
        qtbPayType6.Text = s(5)
        qtbPayType7.Text = s(6)
        qtbPayType8.Text = s(7)
        qtbPayType9.Text = s(8)
        qtbPayType10.Text = s(9)

    End Sub


#End Region

    Private Sub ucPayType_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Gives the selection button an icon in place of its text.
        btnPayTypeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
        btnPayTypeSelections.Text = ""
        ' The boxes start empty, so values set through SetValues before the control is first shown
        ' are kept.

    End Sub
End Class
