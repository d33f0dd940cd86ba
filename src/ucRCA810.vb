' Form control that collects report parameters (title, sort and comment options, ten numeric error
' codes, comment types and a comment date range) and packs them into one fixed-layout stream
' message. The shared Send reads the live control through EntryPoint._RCA810form.RCA810, so that
' form instance must exist before Send is called. GetData serializes the fields in a fixed order,
' and Send prefixes that line with program, login and length fields. ClearField resets every
' input, and GetRequiredFields lists the controls that must be filled before sending.
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports System.ComponentModel

Public Class ucRCA810

    ''' <summary>
    ''' Track size of user control
    ''' </summary>
    ''' <remarks>To be used for streaming code</remarks>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(633, 288)
        End Get
    End Property
    ''' <summary>
    ''' Selecting index 0 on both combo boxes leaves them with non-empty text, which GetData relies
    ''' on when it takes their first character.
    ''' </summary>
    Public Sub ClearField()
        qtbReportTitle.Clear()
        qcbSortOption.SelectedIndex = 0
        qcbComments.SelectedIndex = 0
        qtbErrorCodes1.Clear()
        qtbErrorCodes2.Clear()
        qtbErrorCodes3.Clear()
        qtbErrorCodes4.Clear()
        qtbErrorCodes5.Clear()
        qtbErrorCodes6.Clear()
        qtbErrorCodes7.Clear()
        qtbErrorCodes8.Clear()
        qtbErrorCodes9.Clear()
        qtbErrorCodes10.Clear()
        UcCommentTypes1.ClearField()
        qdpCommentDateFrom.ClearDate()
        qdpCommentDateTo.ClearDate()
    End Sub
    ''' <summary>
    ''' Subroutine for sending info into stream
    ''' </summary>
    ''' <param name="msgSend"></param>
    ''' <remarks>Always ensure that 'msgSend' is
    ''' passed ByRef, otherwise, streaming will
    ''' fail!</remarks>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim PrgmID As String
        Dim LoginDiNo, LoginYear, Site, ParmLine, LoginID, Length As String

        ' PadLeft only widens a value, so a value longer than its width is kept whole and moves
        ' every later field in the message.
        LoginDiNo = UserDiNo.PadLeft(2, "0")
        LoginYear = UserYear.PadLeft(2, "0")
        Site = UserSite.PadLeft(4, "0")

        PrgmID = "RCA810ST.!PJSCH.!PACT         "
        LoginID = "USERNAMEPASSWORDACCOUNT1PP"
        ParmLine = EntryPoint._RCA810form.RCA810.GetData
        ' The parameter line's length becomes a 4-character field padded with "0", so a
        ' 75-character line is sent with a length field of 0075.
        Length = CoreRoutines.GetFixedLengthString(ParmLine.Length, 4, "0"c, False)


        ' The field order is fixed: program ID, eight spaces, division number, site, year, login
        ' ID, length, then the parameter line.
        msgSend = PrgmID & Space(8) & LoginDiNo & Site & LoginYear & LoginID & Length & ParmLine

        ' Records which program stream was built last.
        __LastStreamFile = PrgmID
    End Sub
    ''' <summary>
    ''' Builds the parameter line for the stream
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetData() As String
        Dim len As Integer = 100

        Dim SB As New StringBuilder(2000)
        With SB
            ' Each field's position in the returned line is fixed, so inserting or reordering
            ' appends here changes the layout the receiver reads. The title is trimmed and then
            ' set to 30 characters with space fill.
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
            ' Only the first character of each combo box's text is sent, so the text must not be
            ' empty or Substring throws.
            .Append(qcbSortOption.Text.Substring(0, 1))
            .Append(qcbComments.Text.Substring(0, 1))

            ' The ten error codes are formatted the same way the Validating handler formats them,
            ' even when a box never lost focus.
            .Append(FormatNumericTextBox(qtbErrorCodes1))
            .Append(FormatNumericTextBox(qtbErrorCodes2))
            .Append(FormatNumericTextBox(qtbErrorCodes3))
            .Append(FormatNumericTextBox(qtbErrorCodes4))
            .Append(FormatNumericTextBox(qtbErrorCodes5))
            .Append(FormatNumericTextBox(qtbErrorCodes6))
            .Append(FormatNumericTextBox(qtbErrorCodes7))
            .Append(FormatNumericTextBox(qtbErrorCodes8))
            .Append(FormatNumericTextBox(qtbErrorCodes9))
            .Append(FormatNumericTextBox(qtbErrorCodes10))

            .Append(UcCommentTypes1.GetValuesAsString)
            .Append(CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpCommentDateFrom.DateOnScreen), 8, " "c, True))
            ' The two dates are each 8 characters, MMDDYYYY, with two spaces between them.
            .Append(Space(2))
            .Append(CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpCommentDateTo.DateOnScreen), 8, " "c, True))

        End With

        Return SB.ToString
    End Function
    Private Sub ucRCA810_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize the controls
        ClearField()
        'set the width to the widest item of the combobox list
        SetDroppedWidth(qcbSortOption, True)
        SetDroppedWidth(qcbComments, True)

    End Sub

    ''' <summary>
    ''' Retrieves all required fields to be evaluated
    ''' </summary>
    ''' <returns>An array of controls that are required</returns>
    ''' <remarks></remarks>
    Friend Function GetRequiredFields() As Control()
        ' The method returns Nothing rather than an empty array when no control qualifies. It
        ' grows the array by one with ReDim Preserve for each match.
        Dim RequiredControls() As Control = Nothing
        Dim ctr As Control
        Dim Idx As Integer = 0
        Dim sTag As String
        ' Only direct children of grpGroupBox are checked. Labels, hidden controls and controls
        ' with a missing or non-string Tag are skipped.
        For Each ctr In grpGroupBox.Controls
            If ctr.Tag Is Nothing Then
                Continue For
            ElseIf ctr.GetType Is GetType(TELTANORLabel) Then
                Continue For
            ElseIf Not ctr.Visible Then
                Continue For
            ElseIf ctr.Tag.GetType IsNot GetType(String) Then
                Continue For
            End If
            sTag = CStr(ctr.Tag)
            If Trim(sTag) = "R" Then
                ReDim Preserve RequiredControls(Idx)
                RequiredControls(Idx) = ctr
                Idx += 1
            End If
        Next

        Return RequiredControls
    End Function
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbReportTitle.Enter, qtbErrorCodes1.Enter, qtbErrorCodes2.Enter, qtbErrorCodes3.Enter, qtbErrorCodes4.Enter, qtbErrorCodes5.Enter, qtbErrorCodes6.Enter, qtbErrorCodes7.Enter, qtbErrorCodes8.Enter, qtbErrorCodes9.Enter, qtbErrorCodes10.Enter

        Dim ctrTextBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If ctrTextBox Is Nothing Then
            Exit Sub
        End If
        ctrTextBox.SelectAll()

    End Sub

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbErrorCodes1.KeyPress, qtbErrorCodes2.KeyPress, qtbErrorCodes3.KeyPress, qtbErrorCodes4.KeyPress, qtbErrorCodes5.KeyPress, qtbErrorCodes6.KeyPress, qtbErrorCodes7.KeyPress, qtbErrorCodes8.KeyPress, qtbErrorCodes9.KeyPress, qtbErrorCodes10.KeyPress

        ' Any character outside "0" to "9" (codes 48 to 57) is swallowed. Backspace (code 8) is
        ' then let through so that digits can still be deleted.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        'Delete button in numeric edit
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub


    Private Sub qtbErrorCodes1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbErrorCodes1.Validating, qtbErrorCodes2.Validating, qtbErrorCodes3.Validating, qtbErrorCodes4.Validating, qtbErrorCodes5.Validating, qtbErrorCodes6.Validating, qtbErrorCodes7.Validating, qtbErrorCodes8.Validating, qtbErrorCodes9.Validating, qtbErrorCodes10.Validating

        Dim ctrTextBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If ctrTextBox Is Nothing Then
            Exit Sub
        End If

        ' Reformats the box when it loses focus, so the user sees the value in the form GetData
        ' will send.
        FormatNumericTextBox(ctrTextBox)

    End Sub

    Public Function GetCommentValues() As String()
        ' The True argument is passed through to the comment-types control unchanged.
        Return UcCommentTypes1.GetValues(True)
    End Function
    Public Sub SetCommentValues(ByVal values As String())
        UcCommentTypes1.SetValues(values)
    End Sub
End Class
