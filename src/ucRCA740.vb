' A user control that collects old and new fiscal-year numbers, a district, retirement-system
' values and two single-letter options, and turns them into a fixed-layout request string. On load
' it fills the district list, shows the district name and resets every input through ClearField.
' The shared Send method builds the message header from the current user's district, site and
' year, then appends a four-character length and the body. The body comes from GetData on the form
' instance at EntryPoint._RCA740form.RCA740. GetRequiredFields lets callers find inputs tagged as
' required.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Public Class ucRCA740

#Region "Properties"
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(430, 308)
        End Get
    End Property
#End Region

#Region "Control Name "
    Public Sub ClearField()
        qcbDistricts.SelectedIndex = 0
        ' After falling back to the first entry, this tries to select the user's own district. The
        ' handler is then called directly because selection changes made in code do not raise
        ' SelectionChangeCommitted, so the name label would otherwise go stale.
        SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1)
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qtbOldFY.Clear()
        qtbNewFY.Clear()
        qcbRetirementBase.SelectedIndex = 0
        qcbMaximumEarnings.SelectedIndex = 0

        ucRetSys1.ClearField()

        qcbRetirementBase.SelectedIndex = 0

    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim ProgramName As String = "RCA740ST.!PJSCH.!PACT         "


        Dim Password As String = "USERNAMEPASSWORDACCOUNT1PP"

        ' PadLeft only widens, so a district of "5" becomes "05", but a longer value passes
        ' through unchanged and shifts every later field.
        Dim _DiNo As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim _FY As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim _Site As String = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim returnValue As String = EntryPoint._RCA740form.RCA740.GetData
        ' The body length is passed with a width of 4 and a '0' fill, so the receiver can tell
        ' where the variable-length body ends.
        Dim lenValue As String = CoreRoutines.GetFixedLengthString(returnValue.Length, 4, "0"c, False)

        ' The header order is program name, eight spaces, district, site, year, the fixed account
        ' field and the length, followed by the body.
        msgSend = _
            ProgramName & _
            Space(8) & _
            _DiNo & _
            _Site & _
            _FY & Password & lenValue & returnValue

        EntryPoint.__LastStreamFile = ProgramName

    End Sub

    ''' <summary>
    ''' The field order here is the wire layout. Each combo box adds only its first character, so
    ''' list entries must start with their code letter.
    ''' </summary>
    Private Function GetData() As String
        Const NumberOfFields As Integer = 18
        Dim returnValue As StringBuilder

        returnValue = New StringBuilder(2000)

        With returnValue
            .Append(FormatNumericTextBox(qtbOldFY))
            .Append(FormatNumericTextBox(qtbNewFY))
            .Append(qcbDistricts.Text)
            .Append(ucRetSys1.GetValuesAsString)
            .Append(Microsoft.VisualBasic.Left(qcbRetirementBase.Text, 1))
            .Append(Microsoft.VisualBasic.Left(qcbMaximumEarnings.Text, 1))

        End With

        Return returnValue.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbNewFY.KeyPress, qtbOldFY.KeyPress
        ' Anything outside '0' to '9' is blocked, and backspace (code 8) is then re-allowed so
        ' digits can still be deleted.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA740_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'blank out the diname whey the user switches to this form
        qlDiName.Text = ""

        'Here it is determined if user is district specific.  If the user
        'is district specific, then only that district will appear on the 
        'district drop down.
        LoadDistrictDropdown(qcbDistricts, True)

        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        ClearField()

    End Sub
    ''' <summary>
    ''' Only visible, non-label controls directly inside grpGroupBox whose string Tag trims to "R"
    ''' count. When none match, Nothing is returned rather than an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim controlArray() As Control = Nothing
        Dim index As Integer = 0

        With Me.grpGroupBox
            For Each ctl As Control In .Controls
                If Not ctl.Tag Is Nothing Then
                    If ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
                        Continue For
                    End If
                    If ctl.Visible = False Then
                        Continue For
                    End If

                    'must be a string
                    If ctl.Tag.GetType IsNot GetType(String) Then
                        Continue For
                    End If

                    Dim tg As String = CType(ctl.Tag, String)
                    If Trim(tg) = "R" Then
                        ' The array grows by one slot per match, keeping the order of the Controls
                        ' collection.
                        ReDim Preserve controlArray(index)
                        controlArray(index) = ctl
                        index += 1
                    End If
                End If
            Next
        End With

        Return controlArray
    End Function


    ''' <summary>
    ''' No Handles clause is attached, so this runs only for text boxes it is wired to elsewhere,
    ''' and it selects their text on entry.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If tb Is Nothing Then Exit Sub
        tb.SelectAll()
    End Sub
    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim di As String = Trim(qcbDistricts.Text)
        ' A blank district shows "(all districts)" rather than a name lookup.
        If di = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(di)
        End If


    End Sub

#End Region

End Class
