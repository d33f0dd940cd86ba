' Reads the search inputs on this panel into one fixed-position string and wraps it in a header
' for sending. Send is shared and reaches the panel through EntryPoint._RCA680form.RCA680, so that
' instance must exist before Send runs. ClearField resets the inputs on Load. The key-press and
' Enter handlers filter and select text as the user types. GetRequiredFields returns the group-box
' controls tagged as required.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Public Class ucRCA680

#Region " Public Const "

    ''' <summary>
    ''' Fixed dimensions, 583 by 293, available without an instance.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(583, 293)
        End Get
    End Property
#End Region

    Public Sub ClearField()

        ' Both combo boxes return to their first item, whose text GetData sends as a one-character
        ' field.
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = 0
        qdpReportedDateFrom.ClearDate()
        qdpReportedDateTo.ClearDate()
        qtbReportTitle.Clear()
        qtbTRCode1.Clear()
        qtbTRCode2.Clear()
        qtbTRCode3.Clear()
        qtbTRCode4.Clear()
        qtbTRCode5.Clear()

        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim dInput As String
        Dim sInput As String
        Dim acctInput As String
        Dim aSite As String
        Dim lastUserData As String
        Dim programName As String

        ' PadLeft only widens. "5" becomes "05", but a longer value keeps its full length and
        ' shifts every later header field.
        dInput = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        sInput = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        aSite = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        programName = "RCA680ST.!PJSCH.!PACT         "
        acctInput = "USERNAMEPASSWORDACCOUNT1PP"
        lastUserData = EntryPoint._RCA680form.RCA680.GetData
        ' The header is laid out as the program name, eight spaces, the two-, four- and
        ' two-character user values and the account literal. Next comes the payload length as a
        ' four-character field filled with "0", then the payload.
        msgSend = programName & Space(8) & dInput & aSite & sInput & acctInput & GetFixedLengthString(lastUserData.Length, 4, "0"c, False) & lastUserData
        EntryPoint.__LastStreamFile = programName

    End Sub

    Private Function GetData() As String
        Dim FieldLength As Integer
        Dim sb As StringBuilder
        FieldLength = 107
        sb = New StringBuilder(2000)
        With sb
            ' The order of these appends and the widths passed fix each field's position, so
            ' changing either moves every field after it.
            .Append(GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
            .Append(GetFixedLengthString(Trim(qcboSortBy.Text), 1, " "c, True))
            .Append(FormatNumericTextBox(qtbTRCode1))
            .Append(FormatNumericTextBox(qtbTRCode2))
            .Append(FormatNumericTextBox(qtbTRCode3))
            .Append(FormatNumericTextBox(qtbTRCode4))
            .Append(FormatNumericTextBox(qtbTRCode5))
            .Append(GetFixedLengthString(Trim(qcbStatus.Text), 1, " "c, True))
            .Append(getMMDDYYYYFromDate(qdpReportedDateFrom.DateOnScreen))
            ' Two spaces follow each date.
            .Append(Space(2))
            .Append(getMMDDYYYYFromDate(qdpReportedDateTo.DateOnScreen))
            .Append(Space(2))
            .Append(GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            .Append(GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            .Append(GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            .Append(GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            .Append(GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
        End With
        Return sb.ToString
    End Function

#Region "Helper Procedures"


    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbTRCode1.KeyPress, qtbTRCode2.KeyPress, qtbTRCode3.KeyPress, qtbTRCode4.KeyPress, qtbTRCode5.KeyPress
        ' Codes 48 to 57 are the digits 0 to 9. Any other key is discarded.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (8) fails the digit test above, so it is allowed again here. This check must
        ' come second.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

#End Region

    Private Sub ucRCA680_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = -1
        ' ClearField runs last, so both combo boxes end at index 0 whatever the lines above set.
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim Required() As System.Windows.Forms.Control = Nothing
        Dim cnt As Integer = 0

        Dim ctrls As System.Windows.Forms.Control
        ' Only direct children of grpGroupBox are examined. Labels, hidden controls and controls
        ' whose Tag is missing or not a string are skipped.
        For Each ctrls In grpGroupBox.Controls
            If ctrls.Tag Is Nothing Then
            ElseIf ctrls.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
            ElseIf ctrls.Visible = False Then
            ElseIf ctrls.Tag.GetType IsNot GetType(String) Then
            Else
                Dim tmpString As String = CType(ctrls.Tag, String)
                If Trim(tmpString) = "R" Then
                    ' The array grows by one per match. If no control is tagged "R", Required
                    ' stays Nothing and that is returned instead of an empty array.
                    ReDim Preserve Required(cnt)
                    Required(cnt) = ctrls
                    cnt += 1
                End If
            End If
        Next
        Return Required
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbTRCode1.Enter, qtbTRCode2.Enter, qtbTRCode3.Enter, qtbTRCode4.Enter, qtbTRCode5.Enter, qtbReportTitle.Enter
        Dim box As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        ' TryCast gives Nothing for a sender of any other type, which is then ignored.
        If box Is Nothing Then Return
        box.SelectAll()
    End Sub

End Class
