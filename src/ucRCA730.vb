' Builds the RCA730 request message. The user control collects a reported date range, and GetData
' turns it into an 18-character payload. The shared Send method wraps that payload with a stream
' name, user, site and year fields, a fixed block and a length field. The control also supplies
' input helpers: a digit-only key filter, a lookup of controls tagged as required, and select-all
' on entering a text box.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI

Partial Public Class ucRCA730
    Inherits System.Windows.Forms.UserControl

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(388, 186)
        End Get
    End Property

    Public Sub ClearField()
        qdpRangeFrom.ClearDate()
        qdpRangeTo.ClearDate()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        ' PadLeft only lengthens, so a value already longer than its width passes through
        ' unshortened and shifts every later field.
        Dim UID As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim YEAR As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim SIC As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim STRM_NAME As String = "RCA730ST.!PJSCH.!PACT         "
        Dim USER_ID As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim MSG As String = _RCA730form.RCA730.GetData()

        ' Formats the payload length to four characters padded with "0"; an 18-character payload
        ' gives 0018.
        Dim Holder As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(MSG.Length, 4, "0"c, False)

        ' Field order is stream name, 8 spaces, UID, SIC, YEAR, the fixed USER_ID block, length,
        ' then payload.
        msgSend = STRM_NAME & Space(8) & UID & SIC & YEAR & USER_ID & Holder & MSG
        ' Records the last stream name sent in a shared field.
        __LastStreamFile = STRM_NAME
    End Sub

    '
    ' Gather data from the form.
    '
    ' Label Name            Description        Qty    Length
    ' Reported Date Range   Reported Range      8     MMDDYYYY
    ' BEGIN filler          Filler              2     SPACE
    ' *** End Field***      Filler              8     MMDDYYYY
    Private Function GetData() As String
        Dim myData As System.Text.StringBuilder
        Dim totalData As Integer = 18

        ' Build up the data.
        myData = New System.Text.StringBuilder(2000)
        With myData
            ' Build up Data --- Base on report layout.
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpRangeFrom.DateOnScreen), 8, " "c, True))
            .Append(Space(2))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpRangeTo.DateOnScreen), 8, " "c, True))
            '-----END--- Base on the report layout
        End With
        Return myData.ToString
    End Function

    ' Checks if numeric.
    Private Sub NumericKeyPressCheck(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Rejects every character outside '0' to '9'. Backspace (code 8) is below 48 and is
        ' rejected here, so the next check must run afterwards to allow it again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    ' Clear the date control when loading.
    Private Sub ucRCA730_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Empties both date pickers so the control opens with no range.
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()
        ' Stays Nothing when no control qualifies, so callers receive Nothing rather than an empty
        ' array.
        Dim vArr As Control() = Nothing
        Dim arrSize As Integer = 0

        ' Only direct children of grpGroupBox are scanned, and a control counts only when its tag
        ' trims to "R".
        For Each ctl As Control In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing Then
                ' Do not make lookup to required label itself.
                If ctl.GetType Is GetType(TELTANORLabel) Then Continue For

                ' Skip hidden controls.
                If ctl.Visible = False Then Continue For

                ' [REQUIRED] ?
                If ctl.Tag.GetType Is GetType(String) Then
                    Dim stmp As String = CStr(ctl.Tag)
                    If Trim(stmp) = "R" Then
                        ' Grows the array by one per match, keeping earlier entries.
                        ReDim Preserve vArr(arrSize)
                        vArr(arrSize) = ctl
                        arrSize += 1
                    End If
                End If
            End If
        Next
        Return vArr
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tbx As TELTANORTextBox = _
            TryCast(sender, TELTANORTextBox)
        If tbx Is Nothing Then
            Exit Sub
        Else
            ' Selecting all lets typed input replace the existing text.
            tbx.SelectAll()
        End If
    End Sub


End Class
