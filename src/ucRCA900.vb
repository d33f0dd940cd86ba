' Collects the options for an RCA900 request (district, two yes/no flags, a sort choice, two
' payroll limits and four child selection controls) and turns them into one fixed-layout message.
' ClearField and the Load handler reset the inputs and refresh the district name label. The shared
' Send method reads the data through the _RCA900form.RCA900 instance and puts a header in front of
' it built from the user's district, site and year. The retention account control gets the current
' retention system codes from this control through an event.
Imports System.Text
Imports TELNEZA.EntryPoint
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Public Class ucRCA900
    Public Shared ReadOnly Property MySize As Size
        Get
            Return New Size(632, 483)
        End Get
    End Property

    Public Sub ClearField()
        optDIErrorCode.Checked = False
        optDIName.Checked = True
        qcbDistricts.SelectedIndex = 0
        ' Called directly so the name label matches the district reset to index 0; the handler
        ' ignores sender and e, so passing Nothing is harmless.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qchkReportZeroUnits.Checked = False
        qchkCreateRetControlRecords.Checked = False
        qtbStartingPayrollsBefore.Clear()
        qtbEndingPayrollsAfter.Clear()
        ucRetSys1.ClearField()
        UcRetAC1.ClearField()
        UcPaySchedule1.ClearField()
        UcPayType1.ClearField()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim Str As String
        Dim data As String
        Dim Linecount As String

        ' PadLeft only widens: a site of "12" becomes "0012", but a value longer than its width is
        ' kept whole and pushes every later header field to the right.
        Dim Di_Number As String = UserDiNo.PadLeft(2, "0"c)
        Dim year_number As String = UserYear.PadLeft(2, "0"c)
        Dim site_number As String = UserSite.PadLeft(4, "0"c)
        Dim FileName As String = "RCA900ST.!PJSCH.!PACT         "

        Str = "USERNAMEPASSWORDACCOUNT1PP"

        data = _RCA900form.RCA900.GetData
        ' The count is the character length of the data, set to width 4 with '0' fill, so the
        ' receiver knows how much payload follows.
        Linecount = GetFixedLengthString(data.Length, 4, "0"c, False)

        ' Header order is the file name, eight spaces, district (2), site (4), year (2), the fixed
        ' literal, then the count and the payload itself.
        msgSend = FileName & Space(8) & Di_Number & site_number & year_number & Str & Linecount & data
        ' Keeps the file name of this request in shared state for later use.
        __LastStreamFile = FileName
    End Sub

    Private Function GetData() As String
        Dim sb As StringBuilder
        sb = New StringBuilder(2000)

        With sb
            .Append(qcbDistricts.Text)
            .Append(BooleanToHPYesNo(qchkReportZeroUnits.Checked))
            ' Writes "1" when sorting by district name and "2" for any other choice.
            If optDIName.Checked Then .Append("1") Else .Append("2")
            .Append(BooleanToHPYesNo(qchkCreateRetControlRecords.Checked))
            ' Both payroll values are trimmed and set to two characters with space fill so the
            ' child control strings that follow start at fixed offsets.
            .Append(GetFixedLengthString(Trim(qtbStartingPayrollsBefore.Text), 2, " "c, True))
            .Append(GetFixedLengthString(Trim(qtbEndingPayrollsAfter.Text), 2, " "c, True))

            'Retention system
            .Append(ucRetSys1.GetValuesAsString)
            'Retention Accounts Code
            .Append(UcRetAC1.GetValuesAsString)
            'Pay Schedule
            .Append(UcPaySchedule1.GetValuesAsString)
            'Pay Type
            .Append(UcPayType1.GetValuesAsString)

        End With
        Return sb.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Rejects everything outside the digits 0–9 (codes 48–57), including backspace, which the
        ' next line lets through again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then e.Handled = False    'backspace
    End Sub

    Private Sub ucRCA900_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, False)
        qcbDistricts.SelectedIndex = 0

        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ' ClearField selects index 0 and refreshes the name label again, so the form always opens
        ' on the first district.
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()
        Dim ctls() As Control = Nothing
        Dim count As Integer = 0
        ' Gathers visible, non-label controls whose string Tag trims to "R". The array grows by
        ' one per match and stays Nothing when nothing matches, so callers must handle Nothing
        ' rather than an empty array.
        For Each ctl As Control In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing Then
                If ctl.GetType Is GetType(TELTANORLabel) Then Continue For
                If Not (ctl.Visible) Then Continue For
                If Not (ctl.Tag.GetType Is GetType(String)) Then Continue For
                Dim value As String = CStr(ctl.Tag)
                If Trim(value) = "R" Then
                    ReDim Preserve ctls(count)
                    ctls(count) = ctl
                    count = count + 1
                End If
            End If
        Next
        Return ctls
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbStartingPayrollsBefore.Enter, qtbEndingPayrollsAfter.Enter
        Dim textbox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If textbox Is Nothing Then Exit Sub

        ' Selecting the whole text lets a typed value replace the old one.
        textbox.SelectAll()
    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim txtbox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtbox Is Nothing Then Exit Sub

        FormatNumericTextBox(txtbox)
    End Sub

#Region " District Number and Name "

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Me.qlDiName.Text = ""
        Me.qlDiName.Text = GetDistrictName(qcbDistricts.Text)
    End Sub

#End Region

#Region " Retention System "

    Public Function GetRetSysValues() As String()
        Return ucRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values() As String)
        ucRetSys1.SetValues(values)
    End Sub

#End Region

#Region " RetentionACCode "
    Public Function GetRetACValues() As String()
        Return UcRetAC1.GetValues(True)

    End Function

    Public Sub SetRetACValues(ByVal values() As String)
        UcRetAC1.SetValues(values)
    End Sub

    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        ' The retention account control raises this event with a ByRef argument, and the handler
        ' fills it with the retention system string used in the payload.
        RetSysCodes = ucRetSys1.GetValuesAsString
    End Sub
#End Region

#Region " Pay Schedule "
    Public Function GetPayScheduleValues() As String()
        Return UcPaySchedule1.GetValues(True)

    End Function

    Public Sub SetPayScheduleValues(ByVal values() As String)
        UcPaySchedule1.SetValues(values)
    End Sub
#End Region

#Region " Pay Type "
    Public Function GetPayTypeValues() As String()
        Return UcPayType1.GetValues(True)

    End Function

    Public Sub SetPayTypeValues(ByVal values() As String)
        UcPayType1.SetValues(values)
    End Sub
#End Region

#Region " Geral "
    Public Event DisplayMsg(ByVal msg As String)

#End Region
End Class
