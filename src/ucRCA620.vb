' Collects report criteria (title, sort, comments option, district, retirement systems, MR 87
' flag, a date range and up to five SSNs) and turns them into one fixed-width request message. On
' load it fills the district list, selects the first entry and resets every field through
' ClearField. Send is shared and reads the instance held in _RCA620form.RCA620: it calls GetData
' for the parameter block and puts a header and a four-character length in front of it.
' GetRequiredFields lets callers find the visible controls tagged "R" for validation.
Imports QSSSystem.QSSNETBase
Imports QSSSystem.QSSNETBase.QSSClass
Imports QSSSystem.QSSNETBase.CoreRoutines
Imports QSSSystem.QSSNetControls
Public Class ucRCA620

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig


    ''' <summary>
    ''' Shared, so the size can be read without creating an instance.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(571, 324)
        End Get
    End Property
    Private Sub ucRCA620_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, True)
        qcbDistricts.SelectedIndex = 0
        ' The handler is called directly because setting SelectedIndex in code does not raise
        ' SelectionChangeCommitted, so the district name label would otherwise stay stale.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Public Sub ClearField()
        qtxtReportName.Clear()
        qcboSortBy.SelectedIndex = 0
        qcbCommentsOption.SelectedIndex = 0
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        UcRetSys1.ClearField()
        qchkMR87Flag.Checked = False
        qdpRetFrom.ClearDate()
        qdpRetTo.ClearDate()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        Dim sPrgName As String

        ' PadLeft only pads, so "7" becomes "07", and a longer value passes through untruncated
        ' and shifts every later field.
        Dim sUserName As String = UserDiNo.PadLeft(2, "0"c)
        Dim sPassword As String = UserYear.PadLeft(2, "0"c)
        Dim sAccount As String = UserSite.PadLeft(4, "0"c)

        Dim sMRID As String
        Dim nParamListLength As String


        sPrgName = "RCA620ST.!PJSCH.!PACT         "
        sMRID = "USERNAMEPASSWORDACCOUNT1PP"

        Dim _data As String = _RCA620form.RCA620.GetData()
        ' The length is zero-filled to four characters; by the field comments in GetData, the
        ' block ends at position 104.
        nParamListLength = CoreRoutines.GetFixedLengthString(_data.Length, 4, "0"c, False)

        ' Header order is program name, eight spaces, district, site, year, the fixed identifier
        ' and the length. Site comes before year, not in the order the variables were declared.
        msgSend = sPrgName & Space(8) & sUserName & sAccount & sPassword & sMRID & nParamListLength & _data
        __LastStreamFile = sPrgName

    End Sub

    Private Function GetData() As String
        Dim RecordLen As Integer = 110

        Dim stbdata As New System.Text.StringBuilder(2000)
        With stbdata
            .Append(GetFixedLengthString(_RCA620form.RCA620.qtxtReportName.Text, 30, " "c, True))    '1-30 report title
            ' Substring(0, 1) needs a non-empty selection, otherwise it throws; only the first
            ' character of the chosen text is sent.
            .Append(_RCA620form.RCA620.qcboSortBy.Text.Substring(0, 1))                 '31-31 sort by
            .Append(_RCA620form.RCA620.qcbCommentsOption.Text.Substring(0, 1))          '32-32 comments opt
            ' Positions 33-34. A blank district ("all districts") is sent as two spaces.
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.qcbDistricts.Text), 2, " "c, True))

            .Append(_RCA620form.RCA620.UcRetSys1.GetValuesAsString)      '35-38 RetSy
            ' The flag is always one character, P when checked and N otherwise.
            If _RCA620form.RCA620.qchkMR87Flag.Checked Then
                .Append("P")    '39 MR 87 flag
            Else
                .Append("N")
            End If
            ' Each date takes eight characters, MMDDYYYY, followed by two spaces of filler.
            .Append(getMMDDYYYYFromDate(_RCA620form.RCA620.qdpRetFrom.DateOnScreen))    '40-47 Ret date from
            .Append(Space(2))                                                       '48-49 spacing
            .Append(getMMDDYYYYFromDate(_RCA620form.RCA620.qdpRetTo.DateOnScreen))    '50-57 To date
            .Append(Space(2))                                                       '58-59 space
            ' Each SSN is trimmed and space-padded to nine characters, so an empty box still takes
            ' its full nine positions.
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.mskSSN1.Text), 9, " "c, True)) '60-68 SSN 1
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.mskSSN2.Text), 9, " "c, True)) '69-77 SSN2
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.mskSSN3.Text), 9, " "c, True)) '78-86 SSN3
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.mskSSN4.Text), 9, " "c, True)) '87-95 SSN4
            .Append(GetFixedLengthString(Trim(_RCA620form.RCA620.mskSSN5.Text), 9, " "c, True)) '96-104 SSN5
        End With
        Return stbdata.ToString
    End Function

    ''' <summary>
    ''' This blocks every key outside the digits 0-9. The second check then lets backspace (code 8)
    ''' through again after the first check blocked it.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub


    ''' <summary>
    ''' Selecting all the text on entry means typing replaces the whole report title.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter
        Dim TextBoxtoSelect As QSSSystem.GUI.Controls.QSSTextBox
        TextBoxtoSelect = TryCast(sender, QSSSystem.GUI.Controls.QSSTextBox)
        If TextBoxtoSelect Is Nothing Then
            Exit Sub
        Else
            TextBoxtoSelect.SelectAll()
        End If
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim _diNo As String = Trim(qcbDistricts.Text)
        ' A blank entry means no district filter, so a placeholder is shown instead of a name
        ' lookup.
        If _diNo = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(_diNo)
        End If

    End Sub


    ''' <summary>
    ''' Returns Nothing rather than an empty array when no control qualifies. Labels, hidden
    ''' controls and non-string tags are skipped, and the tag must trim to exactly "R".
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim _requiredFields() As System.Windows.Forms.Control = Nothing
        Dim _counter As Integer = 0
        For Each ctlInGroupBox As System.Windows.Forms.Control In grpGroupBox.Controls
            If ctlInGroupBox.Tag IsNot Nothing Then
                If ctlInGroupBox.GetType Is GetType(QSSSystem.GUI.Controls.QSSLabel) Then
                    Continue For
                End If


                If Not ctlInGroupBox.Visible Then
                    Continue For
                End If

                If ctlInGroupBox.Tag.GetType Is GetType(System.String) Then
                    Dim _tag As String = CType(ctlInGroupBox.Tag, String)
                    If Trim(_tag) = "R" Then
                        ' The array grows by one slot for each match, keeping the earlier entries.
                        ReDim Preserve _requiredFields(_counter)
                        _requiredFields(_counter) = ctlInGroupBox
                        _counter += 1
                    End If
                End If
            End If
        Next

        Return _requiredFields
    End Function

    ''' <summary>
    ''' Both methods pass straight through to UcRetSys1, so saved selections can be read and
    ''' restored without reaching into the child control.
    ''' </summary>
    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function
    Public Sub SetRetSysValues(values As String())
        UcRetSys1.SetValues(values)
    End Sub

End Class
