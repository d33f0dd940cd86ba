' Lets the user set up an RCA610 report request (report name, sort order, district, comment types
' and five masked entries) and packs those settings into a fixed-width message. The shared Send
' method builds a header from the signed-in user's district, year and site, then appends the
' record that GetData reads from the control instance reached through _RCA610form.RCA610.
' ClearField and the district handler keep the district label in step with the combo box, and
' GetRequiredFields lists the controls tagged as required.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA610

#Region "Constructor Methods"
    ''' <summary>
    ''' Size of this user control... this will keep the overall form size smaller when this is current control
    ''' on tabpage
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(575, 253)
        End Get
    End Property
#End Region

    Private Sub ucRCA610_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.qlDiName.Text = ""
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, which WinForms
        ' fires only on user choice, so the handler is called directly to fill the district name
        ' label.
        LoadDistrictDropdown(Me.qcbDistricts, True)
        Me.qcbDistricts.SelectedIndex = 0
        Me.qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        Me.ClearField()
    End Sub

    Public Sub ClearField()
        With Me
            .qtxtReportName.Clear()
            .qcbDistricts.SelectedIndex = 0
            Me.qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
            .UcCommentTypes1.ClearField()
            .mskSSN1.Clear()
            .mskSSN2.Clear()
            .mskSSN3.Clear()
            .mskSSN4.Clear()
            .mskSSN5.Clear()
            .qcboSortBy.SelectedIndex = 0
        End With
    End Sub

#Region " Send Method "

    ''' <summary>
    ''' Returns the message through msgSend: "00", the district padded to 3 digits (e.g. "7" becomes
    ''' "007"), the full year, the site padded to 4 digits (e.g. "12" becomes "0012"), 37 spaces,
    ''' the padded stream file name, then the GetData record.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)

        Dim diNo As String = "00"

        Dim userDistrictNumber As String = TELTANORClass.UserDiNo.PadLeft(3, "0"c)
        Dim userCurrentYear As String = getFullYear(TELTANORClass.UserYear)
        Dim userSiteNum As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim space37 As String = Space(37)
        Dim lastStreamFile As String = "RCA610ST.!PJSCH.!PACT         "
        Dim msgData As String

        msgData = _RCA610form.RCA610.GetData()

        msgSend = diNo & userDistrictNumber & userCurrentYear & userSiteNum & space37 & lastStreamFile & msgData
        ' Keeps the stream file name just sent in __LastStreamFile.
        __LastStreamFile = lastStreamFile
    End Sub
#End Region

#Region " GetData Method "
    ''' <summary>
    ''' Builds the record in field order: report name fixed at 30 characters, the first character of
    ''' the sort choice, the district fixed at 2, the comment type values, then each of the five
    ''' masked entries trimmed and fixed at 9.
    ''' </summary>
    Private Function GetData() As String

        Dim RECORD_LEN As Integer = 98

        Dim valueString As New Text.StringBuilder(2000)

        With valueString   'LastStream Data

            .Append(GetFixedLengthString(_RCA610form.RCA610.qtxtReportName.Text, 30))
            ' Needs a non-empty sort selection; ClearField sets index 0 so that there is one.
            .Append(_RCA610form.RCA610.qcboSortBy.Text.Substring(0, 1))
            .Append(GetFixedLengthString((Trim(_RCA610form.RCA610.qcbDistricts.Text)), 2))
            .Append(_RCA610form.RCA610.UcCommentTypes1.GetValuesAsString)
            .Append(GetFixedLengthString(Trim(_RCA610form.RCA610.mskSSN1.Text), 9))
            .Append(GetFixedLengthString(Trim(_RCA610form.RCA610.mskSSN2.Text), 9))
            .Append(GetFixedLengthString(Trim(_RCA610form.RCA610.mskSSN3.Text), 9))
            .Append(GetFixedLengthString(Trim(_RCA610form.RCA610.mskSSN4.Text), 9))
            .Append(GetFixedLengthString(Trim(_RCA610form.RCA610.mskSSN5.Text), 9))

        End With

        Return valueString.ToString

    End Function
#End Region

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' If non-number key pressed, don't display in text box
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' If it's a backspace allow it to be active
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles qtxtReportName.Enter
        Dim ctrl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If (ctrl Is Nothing) Then Return

        ctrl.SelectAll()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim diCode As String = Trim(Me.qcbDistricts.Text)
        If diCode = "" Then
            Me.qlDiName.Text = "(all districts)"
        Else
            Me.qlDiName.Text = GetDistrictName(diCode)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty array, when no control qualifies.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim recs As Control() = Nothing
        Dim c As Integer = 0
        For Each ctrl As Control In Me.grpGroupBox.Controls
            If ctrl.Tag IsNot Nothing Then
                ' Labels, hidden controls and controls whose Tag is not a String are skipped, so
                ' only visible input controls tagged "R" (spaces trimmed) count as required.
                If ctrl.GetType Is GetType(TELTANORLabel) Then Continue For
                If Not ctrl.Visible Then Continue For
                If ctrl.Tag.GetType IsNot GetType(String) Then Continue For
                Dim sTag As String = CType(ctrl.Tag, String)
                If Trim(sTag) = "R" Then
                    ' The array grows by one slot per match, keeping the controls in the group
                    ' box's order.
                    ReDim Preserve recs(c)
                    recs(c) = ctrl
                    c += 1
                End If
            End If
        Next
        Return recs
    End Function

#Region "Comments"

    Public Function GetCommentValues() As String()
        ' Passes True to the comment types control's GetValues.
        Return Me.UcCommentTypes1.GetValues(True)
    End Function

    Public Sub SetCommentValues(ByVal values As String())
        Me.UcCommentTypes1.SetValues(values)
    End Sub
#End Region

End Class
