' Builds the data-entry control for an RCA825 request, where the user picks a district and enters
' a report title, year and month. The shared Send method reads this data from the control held by
' EntryPoint._RCA825form. It places the data after a fixed stream header, the padded user
' district, site and year, an account block and a four-character data length. It then records the
' stream in EntryPoint.__LastStreamFile. GetRequiredFields lets a caller collect the visible
' controls in the group box that are tagged "R".
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELNEZA.modGlobal
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA825

    ''************************************************************************************************
    '' Returns the default size of this control
    ''************************************************************************************************
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(486, 200)
        End Get
    End Property

    ''' <summary>
    ''' msgSend is replaced, not appended to. PadLeft only pads, so a user value longer than its
    ''' width keeps its full length and shifts every later field in the message.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim DiNo As String = UserDiNo.PadLeft(2, "0"c)
        Dim YearNo As String = UserYear.PadLeft(2, "0"c)
        Dim Site As String = UserSite.PadLeft(4, "0"c)
        Dim Stream As String = "RCA825ST.!PJSCH.!PACT         "
        Dim STAccount As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim Data As String = EntryPoint._RCA825form.RCA825.GetData()
        Dim DataLen As String

        ' The payload length is fixed to four characters, with zero as the fill character.
        DataLen = CoreRoutines.GetFixedLengthString(Data.Length, 4, "0"c, False)

        msgSend = Stream & Space(8) & DiNo & Site & YearNo & STAccount & DataLen & Data
        EntryPoint.__LastStreamFile = Stream
    End Sub


    ''************************************************************************************************
    '' ucRCA825_Load
    ''************************************************************************************************
    Private Sub ucRCA825_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, False)
        ' SelectionChangeCommitted is raised only by a user's selection. It is called here
        ' directly to show the name of the district first loaded into the dropdown, and the
        ' handler ignores both arguments.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()
        Dim tmpCTL As Control()
        Dim tmpCount As Integer
        Dim grpControl As Control
        Dim strTag As String
        ' This stays Nothing when no control qualifies, so callers receive Nothing rather than an
        ' empty array.
        tmpCTL = Nothing
        tmpCount = 0
        For Each grpControl In grpGroupBox.Controls
            If grpControl.Tag IsNot Nothing Then
                If grpControl.GetType() Is GetType(TELTANORLabel) Then Continue For
                If Not grpControl.Visible Then Continue For
                If grpControl.Tag.GetType IsNot GetType(String) Then Continue For
                strTag = CStr(grpControl.Tag)
                If Trim(strTag) = "R" Then
                    ' The array grows by one slot per match and keeps the earlier entries.
                    ReDim Preserve tmpCTL(tmpCount)
                    tmpCTL(tmpCount) = grpControl
                    tmpCount += 1
                End If
            End If
        Next
        Return tmpCTL
    End Function


    Sub ClearField()
        qtbReportTitle.Clear()
        qtbYear.Clear()
        qtbMonth.Clear()
    End Sub

    Private Function GetData() As String
        Dim _RecordLength As Integer = 36

        Dim _All As New System.Text.StringBuilder(2000)
        With _All
            ' The title is trimmed and then fixed at 30 characters, so the district text that
            ' follows always starts at the same offset.
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
            .Append(qcbDistricts.Text)
            .Append(modGlobal.FormatNumericTextBox(qtbYear))
            .Append(modGlobal.FormatNumericTextBox(qtbMonth))
        End With
        Return _All.ToString
    End Function


#Region "Handled Data Entry Events"

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles qtbReportTitle.Enter, qtbYear.Enter, qtbMonth.Enter
        Dim ctl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If ctl Is Nothing Then Exit Sub
        ctl.SelectAll()
    End Sub

#End Region

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
     Handles qtbYear.KeyPress, _
     qtbMonth.KeyPress

        ' Every key outside '0' to '9' is rejected, and the next line re-allows backspace (code
        ' 8). The two checks must stay in this order.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles qtbYear.Validating, _
     qtbMonth.Validating
        Dim ctl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If ctl Is Nothing Then Exit Sub
        FormatNumericTextBox(ctl)
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles qcbDistricts.SelectionChangeCommitted
        qlDiName.Text = ""
        qlDiName.Text = GetDistrictName(qcbDistricts.Text)
    End Sub

End Class
