Imports QSSSystem.QSSNetBase

Public Class ucRCA670
    ''' <summary>
    ''' Returns the size of the control.  Use most when associating
    ''' the control with a tab page or something like that
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MySize() As Size
        Get
            ' Must match the Size set in InitializeComponent.
            MySize = New System.Drawing.Size(655, 376)
        End Get
    End Property

    Public Sub ClearField()
        'clear all the fields , changes the selected index if combo to 0
        qtxtReportName.Clear()
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = 0
        qcbPERSCoverageCode.SelectedIndex = 0
        qcbPERSWorkSchedule.SelectedIndex = 0
        qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qtbReportingPeriodFrom.Clear()
        qtbReportingPeriodTo.Clear()
        qchkEmpNewPage.Checked = False
        qcbPERSCoverageCode.SelectedIndex = 0
        qcbPERSWorkSchedule.SelectedIndex = 0
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    Shared Sub Send(ByRef msgSend As String)
        '   Account number format valid types is P.
        '   Region number format valid types is P.
        ' Get data for Logon credentials
        Dim sUserDI As String = QSSClass.UserDiNo.PadLeft(2, "0"c)
        ' PadLeft only pads. A value longer than the width is kept whole and shifts every later
        ' field.
        Dim sUserYear As String = QSSClass.UserYear.PadLeft(2, "0"c)
        Dim sUserSite As String = QSSClass.UserSite.PadLeft(4, "0"c)
        Dim User As String = "USERNAMEPASSWORDACCOUNT1PP"

        ' Get application programming information:  Program name, Program menu, Program interface action
        Dim AppName As String = "RCA670ST.!PJSCH.!PACT         "

        ' Get data for the logical file
        Dim Data As String
        Dim MsgLen As String

        ' Send is Shared, so the data comes from the RCA670 instance on _RCA670form, not from any
        ' other instance of this control.
        Data = _RCA670form.RCA670.GetData()


        'Calculate number of characters in data portion of the message
        MsgLen = CoreRoutines.GetFixedLengthString(Data.Length, 4, "0"c, False)

        'Lets assemble the message
        msgSend = AppName & Space(8) & sUserDI & sUserSite & sUserYear & User & MsgLen & Data

        '   Case sensitive variables require upper and lower case characters.
        '   Non case sensitive variables require uppercase characters.
        __LastStreamFile = AppName

    End Sub

    Private Function GetData() As String
        Dim sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder(2000)
        With sb
            .Append(CoreRoutines.GetFixedLengthString(_RCA670form.RCA670.qtxtReportName.Text, 30, " "c, True))
            ' Only the leading digit of the sort item is sent, for example "3" for District/ Name/
            ' Reporting Period.
            .Append(CoreRoutines.GetFixedLengthString(Strings.Left(_RCA670form.RCA670.qcboSortBy.Text, 1), 1, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))
            .Append(FormatNumericTextBox(qtbReportingPeriodFrom))
            .Append(FormatNumericTextBox(qtbReportingPeriodTo))
            ' Left of an empty Text adds nothing, so these one-character fields keep their width
            ' only while an item is selected. The blank first item sends a space.
            .Append(Strings.Left(qcbStatus.Text, 1))
            .Append(BooleanToHPYesNo(qchkEmpNewPage.Checked))
            .Append(Strings.Left(qcbPERSCoverageCode.Text, 1))
            .Append(Strings.Left(qcbPERSWorkSchedule.Text, 1))
            ' With ExcludePromptAndLiterals the Text holds only the digits. A partly filled ID
            ' fails MaskCompleted and is sent as 9 spaces, so the record width stays the same.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
        End With
        Return sb.ToString()
    End Function

    'number validation
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles qtbReportingPeriodFrom.KeyPress, qtbReportingPeriodTo.KeyPress

        'quick and dirty numeric only control
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        'allow backspace
        If Asc(e.KeyChar) = 8 Then
            ' Backspace (8) is below 48 and was rejected above, so it must be re-allowed after the
            ' digit test.
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter, qtbReportingPeriodTo.Enter, qtbReportingPeriodFrom.Enter
        Dim TB As QSSSystem.GUI.Controls.QSSTextBox
        TB = TryCast(sender, QSSSystem.GUI.Controls.QSSTextBox)
        If TB Is Nothing Then Exit Sub
        ' Selecting all lets typing replace the old value instead of appending to it.
        TB.SelectAll()
    End Sub

    Private Sub ucRCA670_Load(sender As Object, e As EventArgs) Handles Me.Load
        qlDiName.Text = ""

        'loading dropdowns for diCodes
        LoadDistrictDropdown(qcbDistricts, True) 'load dropdowns
        qcbDistricts.SelectedIndex = 0
        ' Called by hand for the same reason, since the event fires only on a user's choice.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing) 'for district name

        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        'text based dropdwon
        Dim diCode As String = Trim(qcbDistricts.Text)
        ' Trim turns the blank item into "", which shows "(all districts)".
        If diCode = "" Then 'display (all districts) when nothing is selected
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(diCode)
        End If
    End Sub

    'Finds required fields by scanning for controls having .Tag="R"
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim RequiredFields() As System.Windows.Forms.Control = Nothing ' An array having controls of required fields
        Dim RequiredFieldCount As Integer = 0             ' An index field
        Dim ControlIndex As System.Windows.Forms.Control
        For Each ControlIndex In grpGroupBox.Controls
            If ControlIndex.Tag IsNot Nothing Then
                If ControlIndex.GetType Is GetType(QSSSystem.GUI.Controls.QSSLabel) Then Continue For  'Don't process this label                               
                If Not ControlIndex.Visible Then Continue For
                If ControlIndex.Tag.GetType IsNot GetType(System.String) Then Continue For
                Dim ControlValidationFlag As String = CStr(ControlIndex.Tag)
                Select Case Trim(ControlValidationFlag)
                    Case "R" ' If it is a required field
                        ' The array grows by one slot per match. When no control is tagged "R" the
                        ' function returns Nothing, not an empty array, and controls nested inside
                        ' child containers are never scanned.
                        ReDim Preserve RequiredFields(RequiredFieldCount)
                        RequiredFields(RequiredFieldCount) = ControlIndex
                        RequiredFieldCount = RequiredFieldCount + 1
                End Select
            End If
        Next ControlIndex
        Return RequiredFields
    End Function

End Class
