' A Windows Forms user control gathers report request parameters and packs them into one
' fixed-width string for the host. The parameters are a name, sort key, district, reporting
' period, status, a page-break flag, and five each of membership codes, account codes and SSNs.
' Send reads that string through GetData on the RCA660 instance held by _RCA660form, then puts a
' header and a four-character length in front of it. On load the district list is filled before
' ClearField runs, because ClearField selects the first entry of each combo box. The district name
' label is refreshed by calling the SelectionChangeCommitted handler directly. GetRequiredFields
' lets callers find the controls in the group box that are tagged as required.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports System.Text

Public Class ucRCA660
    Public Shared ReadOnly Property MySize() As Size
        Get
            ' Because the property is Shared, the fixed size can be read without creating an
            ' instance, and each read returns a new Size.
            Return New Size(655, 396)
        End Get
    End Property
    Public Sub ClearField()
        qtxtReportName.Clear()
        ' Setting SelectedIndex to 0 needs each combo box to hold at least one item, which is why
        ' Load fills the district list before calling this method.
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = 0
        qcbDistricts.SelectedIndex = 0
        ' Changing SelectedIndex in code does not raise SelectionChangeCommitted, so the handler
        ' is called directly to keep the district name label in step.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qtbReportingPeriodFrom.Clear()
        qtbReportingPeriodTo.Clear()
        qchkEmpNewPage.Checked = False
        qtbSTRSMembershipCode1.Clear()
        qtbSTRSMembershipCode2.Clear()
        qtbSTRSMembershipCode3.Clear()
        qtbSTRSMembershipCode4.Clear()
        qtbSTRSMembershipCode5.Clear()
        qtbSTRSAccountCode1.Clear()
        qtbSTRSAccountCode2.Clear()
        qtbSTRSAccountCode3.Clear()
        qtbSTRSAccountCode4.Clear()
        qtbSTRSAccountCode5.Clear()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    ''' <summary>
    ''' The result is returned through msgSend, in this order: file line, eight spaces, district,
    ''' site, year, the fixed parameter block, data length, then the data. PadLeft only pads, so a
    ''' value longer than its width is not cut down.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        'send the load to the HOST
        Dim DiNo As String
        Dim SysNo As String
        Dim SiteNo As String
        Dim sFileLine As String
        Dim Params As String
        Dim ParamLen As String
        DiNo = UserDiNo.PadLeft(2, "0"c)
        SysNo = UserYear.PadLeft(2, "0"c)
        SiteNo = UserSite.PadLeft(4, "0"c)
        sFileLine = "RCA660ST.!PJSCH.!PACT         "
        Params = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String
        ' Send is Shared and has no Me, so it reads the fields through the instance held by
        ' _RCA660form.
        data = _RCA660form.RCA660.GetData
        ' The data length goes in as a four-character zero-filled field, so 150 characters of data
        ' gives "0150".
        ParamLen = GetFixedLengthString(data.Length, 4, "0"c, False)
        msgSend = sFileLine & Space(8) & DiNo & SiteNo & SysNo & Params & ParamLen & data
        __LastStreamFile = sFileLine
    End Sub

    Private Function GetData() As String
        Dim iLen As Integer
        Dim sb As StringBuilder

        iLen = 108
        sb = New StringBuilder(2000)
        With sb

            ' The host reads fields by position, so the order and widths here must stay fixed: 30
            ' for the report name, then 1 for the sort key, then 2 for the district.
            .Append(GetFixedLengthString(_RCA660form.RCA660.qtxtReportName.Text, 30, " "c, True))
            .Append(GetFixedLengthString(Strings.Left(_RCA660form.RCA660.qcboSortBy.Text, 1), 1, " "c, True))
            .Append(GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))

            'reporting period
            .Append(FormatNumericTextBox(qtbReportingPeriodFrom))
            .Append(FormatNumericTextBox(qtbReportingPeriodTo))

            ' Only the first character of the status text is sent as the status code.
            .Append(Strings.Left(qcbStatus.Text, 1))
            .Append(BooleanToHPYesNo(qchkEmpNewPage.Checked))

            .Append(FormatNumericTextBox(qtbSTRSMembershipCode1))
            .Append(FormatNumericTextBox(qtbSTRSMembershipCode2))
            .Append(FormatNumericTextBox(qtbSTRSMembershipCode3))
            .Append(FormatNumericTextBox(qtbSTRSMembershipCode4))
            .Append(FormatNumericTextBox(qtbSTRSMembershipCode5))

            .Append(FormatNumericTextBox(qtbSTRSAccountCode1))
            .Append(FormatNumericTextBox(qtbSTRSAccountCode2))
            .Append(FormatNumericTextBox(qtbSTRSAccountCode3))
            .Append(FormatNumericTextBox(qtbSTRSAccountCode4))
            .Append(FormatNumericTextBox(qtbSTRSAccountCode5))

            ' An SSN is written only when its mask is complete and its text is numeric, so a
            ' half-typed entry is sent as blank. Nine spaces hold its place so that the following
            ' SSN fields keep their positions.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted = True Then
                .Append(GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted = True Then
                .Append(GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted = True Then
                .Append(GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted = True Then
                .Append(GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted = True Then
                .Append(GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

        End With

        GetData = sb.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbReportingPeriodFrom.KeyPress, qtbReportingPeriodTo.KeyPress, qtbSTRSAccountCode1.KeyPress, qtbSTRSAccountCode2.KeyPress, qtbSTRSAccountCode3.KeyPress, qtbSTRSAccountCode4.KeyPress, qtbSTRSAccountCode5.KeyPress, qtbSTRSMembershipCode1.KeyPress, qtbSTRSMembershipCode2.KeyPress, qtbSTRSMembershipCode3.KeyPress, qtbSTRSMembershipCode4.KeyPress, qtbSTRSMembershipCode5.KeyPress
        ' Every key outside "0" to "9" (ASCII 48 to 57) is suppressed first. Backspace (8) is then
        ' allowed again, and this only works because its check comes second.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            'Accept control backspace
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbReportingPeriodFrom.Enter, qtbReportingPeriodTo.Enter, qtbSTRSAccountCode1.Enter, qtbSTRSAccountCode2.Enter, qtbSTRSAccountCode3.Enter, qtbSTRSAccountCode4.Enter, qtbSTRSAccountCode5.Enter, qtbSTRSMembershipCode1.Enter, qtbSTRSMembershipCode2.Enter, qtbSTRSMembershipCode3.Enter, qtbSTRSMembershipCode4.Enter, qtbSTRSMembershipCode5.Enter, qtxtReportName.Enter
        Dim tbox As TELTANORTextBox
        ' Senders that are not TELTANORTextBox are ignored. Selecting all the text means typing
        ' replaces the old value instead of adding to it.
        tbox = TryCast(sender, TELTANORTextBox)
        If tbox Is Nothing Then Exit Sub
        tbox.SelectAll()
    End Sub
    Private Sub ucRCA660_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label is cleared first, and then set by the handler once a district is selected.
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, True)
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim retdi As String
        retdi = Trim(qcbDistricts.Text)
        ' A blank district code stands for all districts, so the label shows that text instead of
        ' looking up a name.
        If retdi = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(retdi)
        End If
    End Sub
    ''' <summary>
    ''' Only direct children of grpGroupBox are checked, and a control counts as required when it is
    ''' visible and its Tag is a String that trims to "R". If none match, the result is Nothing
    ''' rather than an empty array. The array grows by one element for each match.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim i As Integer
        Dim con As Control
        Dim sTag As String
        Dim cary() As Control = Nothing

        i = 0
        For Each con In grpGroupBox.Controls
            If con.Tag Is Nothing Then Continue For
            ' This is an exact type match, so classes derived from TELTANORLabel are not skipped.
            If con.GetType Is GetType(TELTANORLabel) Then Continue For
            If con.Visible = False Then Continue For
            If con.Tag.GetType IsNot GetType(String) Then Continue For
            sTag = CType(con.Tag, String)
            If Trim(sTag) = "R" Then
                ReDim Preserve cary(i)
                cary(i) = con
                i = i + 1
            End If
        Next con
        Return cary
    End Function

End Class
