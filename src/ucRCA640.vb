''' <summary>
''' Collects the parameters for an RCA640 request and turns them into one fixed-width text record.
''' Load fills the district list and then calls ClearField, which resets every input and sets
''' usByte1 from the user's district permission. The shared Send builds a header from the current
''' user's district, site and year, and gets the body from GetData on the instance held by
''' _RCA640form.RCA640. GetData joins padded fields, the nested controls' values, five 9-character
''' slots, filler and usByte1. Because usByte1 is assigned only in ClearField, ClearField must run
''' before GetData.
''' </summary>
Public Class ucRCA640

#Region "Local declarations"
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
    ''' <summary>
    ''' One-character flag ("1", "2" or "3") that ends the record built by GetData. Until ClearField
    ''' runs it is Nothing, and StringBuilder.Append then adds nothing, so the record comes out one
    ''' character short.
    ''' </summary>
    Private usByte1 As String
#End Region

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New Size(631, 358)
        End Get
    End Property

    Public Sub ClearField()

        Me.qtxtReportName.Clear()
        Me.qcboSortBy.SelectedIndex = 0
        ' AllDistrictsOnly is tested first, so it wins if both permission flags are true. Only the
        ' middle case leaves the district box open to the user.
        If __Usersec_RCA640.AllDistrictsOnly Then
            usByte1 = "1"
            Me.qcbDistricts.Editable = False
            Me.qcbDistricts.Enabled = False
            Me.qcbDistricts.SelectedIndex = 0
        ElseIf __Usersec_RCA640.AllOrSelectedDistrict Then
            usByte1 = "2"
            Me.qcbDistricts.Editable = True
            Me.qcbDistricts.SelectedIndex = 0
            Me.qcbDistricts.Enabled = True
        Else
            usByte1 = "3"
            Me.qcbDistricts.Editable = False
            Me.qcbDistricts.Enabled = False
            ' Locks the selection to the user's own district code.
            SelectItemByString(Me.qcbDistricts, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, True, True, -1)
        End If
        ' Setting SelectedIndex or selecting an item in code does not raise
        ' SelectionChangeCommitted, so the handler is called directly to keep qlDiName in step.
        Me.qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        UcRetSys1.ClearField()
        UcPayCodes1.ClearField()
        UcRetAC1.ClearField()

        Me.qtbDays.Clear()
        Me.qtbHours.Clear()

        Me.mskSSN1.Clear()
        Me.mskSSN2.Clear()
        Me.mskSSN3.Clear()
        Me.mskSSN4.Clear()
        Me.mskSSN5.Clear()

    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        Dim RunDi As String
        ' PadLeft only widens and never truncates. For example, district "7" becomes "07", and
        ' site "12" becomes "0012".
        RunDi = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim RunSy As String
        RunSy = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim RunSt As String
        RunSt = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim Command As String
        Command = "RCA640ST.!PJSCH.!PACT         "
        Dim Username As String
        Username = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String
        Dim Length As String

        ' Send is Shared, so it reads the form's live control instance rather than Me.
        ' _RCA640form.RCA640 must therefore already exist and hold the user's input.
        data = _RCA640form.RCA640.GetData()
        Length = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        ' Header layout: the 30-character command, 8 spaces, district (2), site (4), year (2), the
        ' fixed account text, the 4-character body length, then the body. Note that site comes
        ' before year.
        msgSend = Command & Space(8) & RunDi & RunSt & RunSy & Username & Length & data

        __LastStreamFile = Command

    End Sub

    Private Function GetData() As String
        Dim newStream As System.Text.StringBuilder
        Dim StreamLength As Integer

        StreamLength = 300
        newStream = New System.Text.StringBuilder(2000)

        With newStream

            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtxtReportName.Text, 30, " "c, True))
            ' Only the first character of the sort choice is sent.
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Strings.Left(Me.qcboSortBy.Text, 1), 1, " "c, True))
            ' Days and hours are trimmed and fitted into 8 characters using "0" as the fill
            ' character.
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(qtbDays.Text), 8, "0"c, False))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(qtbHours.Text), 8, "0"c, False))
            ' A blank selection (all districts) is sent as two spaces.
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))  'Only Uses the District Code
            ' These three blocks are appended in a fixed order, RetSys, RetAC, then PayCodes,
            ' which differs from the order used in ClearField.
            .Append(UcRetSys1.GetValuesAsString())
            .Append(UcRetAC1.GetValuesAsString())
            .Append(UcPayCodes1.GetValuesAsString())

            ' A slot is filled only when its text is numeric and the mask is complete. Otherwise
            ' it gets 9 spaces, so every later field keeps its offset.
            If IsNumeric(Me.mskSSN1.Text) AndAlso Me.mskSSN1.MaskCompleted Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN2.Text) AndAlso Me.mskSSN2.MaskCompleted Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN3.Text) AndAlso Me.mskSSN3.MaskCompleted Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN4.Text) AndAlso Me.mskSSN4.MaskCompleted Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN5.Text) AndAlso Me.mskSSN5.MaskCompleted Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            ' 155 spaces of filler, followed by usByte1 as the final character.
            newStream.Append(Space(155))
            newStream.Append(usByte1)

        End With

        Return newStream.ToString()

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbDays.KeyPress, qtbHours.KeyPress
        ' Blocks everything outside '0'-'9' (codes 48-57). For example, 'a' (97) is rejected,
        ' while '5' (53) passes.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        ' Backspace (8) was blocked by the previous line and is allowed again here.
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub ucRCA640_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.qlDiName.Text = ""

        LoadDistrictDropdown(Me.qcbDistricts, True)
        Me.qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        ' ClearField resets the district selection again according to the user's permissions, so
        ' the index set above is only provisional.
        ClearField()

    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted

        Dim strDi As String
        strDi = Trim(Me.qcbDistricts.Text)
        ' An empty district entry stands for all districts.
        If strDi = "" Then
            Me.qlDiName.Text = "(all districts)"
        Else
            Me.qlDiName.Text = GetDistrictName(strDi)
        End If

    End Sub

    ''' <summary>
    ''' Scans only the direct children of grpGroupBox. It keeps a control if it is visible, is not a
    ''' TELTANORLabel, and has a String Tag that trims to "R". It returns Nothing, not an empty
    ''' array, when no control matches.
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim returnValue() As Windows.Forms.Control = Nothing
        Dim requiredFieldsCount As Integer = 0
        Dim c As Control
        For Each c In Me.grpGroupBox.Controls
            If c.Tag IsNot Nothing Then
                If c.GetType() Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
                    Continue For
                End If
                If Not c.Visible Then Continue For

                If c.Tag.GetType() IsNot GetType(String) Then
                    Continue For
                Else
                    Dim tagValue As String = CType(c.Tag, String)
                    If Trim(tagValue) = "R" Then
                        ' The array grows by one element for each match. For example, after two
                        ' matches it holds indexes 0 and 1.
                        ReDim Preserve returnValue(requiredFieldsCount)
                        returnValue(requiredFieldsCount) = c
                        requiredFieldsCount += 1
                    End If
                End If
            End If
        Next c

        Return returnValue
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter, qtbDays.Enter, qtbHours.Enter
        ' Senders that are not TELTANORTextBox are ignored.
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If tb Is Nothing Then
            Return
        End If

        tb.SelectAll()
    End Sub

    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values As String())
        UcRetSys1.SetValues(values)
    End Sub

    Public Function GetRetACValues() As String()
        Return UcRetAC1.GetValues(True)
    End Function

    Public Sub SetRetACValues(ByVal values As String())
        UcRetAC1.SetValues(values)
    End Sub

    Public Function GetPayCodeValues() As String()
        Return UcPayCodes1.GetValues(True)
    End Function

    Public Sub SetPayCodeValues(ByVal values As String())
        UcPayCodes1.SetValues(values)
    End Sub

    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        ' Supplies UcRetAC1 with the same RetSys string that GetData appends to the record.
        RetSysCodes = UcRetSys1.GetValuesAsString()
    End Sub

End Class
