' Collects the parameters for the RCA630 report (report name, sort choice, district, and the
' values held by the UcRetSys1 and UcPayCodes1 sub-controls) and turns them into one request
' string. Send is shared, so it reaches the live control through EntryPoint._RCA630form.RCA630 and
' calls GetData, which concatenates fixed-width fields followed by each sub-control's own string.
' Send then prefixes user globals, fixed literals and a 4-character length of that parameter
' string.
#Region " Imports statements "
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.FlatFileReportRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text

#End Region


Public Class ucRCA630

#Region " Control properties "

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New Drawing.Size(602, 252)
        End Get
    End Property

#End Region

#Region " Routine used to blanks all the fields "

    Public Sub ClearField()
        qtxtReportName.Clear()
        qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted in WinForms, so
        ' the handler is called directly to refresh the district name label.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qcboSortBy.SelectedIndex = 0
        UcRetSys1.ClearField()
        UcPayCodes1.ClearField()
    End Sub

#End Region

#Region " Send Routine "

    Public Shared Sub Send(ByRef msgSend As String)
        Dim DiNo, Year, Site, StreamFile, Account, ParamString, ParamLen As String
        ' PadLeft only pads and never truncates, so "7" becomes "07" but a longer value keeps its
        ' full length and would shift every later field.
        DiNo = UserDiNo.PadLeft(2, "0"c)
        Year = UserYear.PadLeft(2, "0"c)
        Site = UserSite.PadLeft(4, "0"c)
        StreamFile = "RCA630ST.!PJSCH.!PACT         "
        Account = "USERNAMEPASSWORDACCOUNT1PP"
        ParamString = EntryPoint._RCA630form.RCA630.GetData
        'Calculates the length of the parameters in string format
        ParamLen = GetFixedLengthString(ParamString.Length, 4, "0"c, False)
        ' The layout is the stream file, 8 spaces, district (2), site (4), year (2), account,
        ' parameter length (4), then the parameters.
        msgSend = StreamFile & Space(8) & DiNo & Site & Year & Account & ParamLen & ParamString
        ' Records which stream file was sent last.
        EntryPoint.__LastStreamFile = StreamFile
    End Sub

#End Region

#Region " Routine used to put the data from the fields into the data string "

    Private Function GetData() As String
        Dim TotalSize As Integer = 53
        Dim sbTemp As New StringBuilder(2000)
        With sbTemp
            ' The report name, district and sort key give a 33-character fixed prefix (30 + 1 + 2)
            ' before the variable-length sub-control values.
            .Append(GetFixedLengthString(EntryPoint._RCA630form.RCA630.qtxtReportName.Text, 30, " "c, True))
            ' Only the first character of the sort choice is sent; an empty Text makes Substring
            ' throw.
            .Append(qcboSortBy.Text.Substring(0, 1))
            .Append(GetFixedLengthString(EntryPoint._RCA630form.RCA630.qcbDistricts.Text, 2, " "c, True))
            .Append(UcRetSys1.GetValuesAsString)
            .Append(UcPayCodes1.GetValuesAsString)
        End With
        Return sbTemp.ToString
    End Function

#End Region

#Region " Form's functions "

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits (codes 48 to 57) are accepted, and backspace (code 8) is let through
        ' afterwards so digits can still be deleted.
        If Not (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtxtReportName.Enter
        Dim txtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtBox Is Nothing Then Exit Sub
        txtBox.SelectAll()
    End Sub

    Private Sub ucRCA630_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""
        ' ClearField below repeats the district reset, so the label ends up matching the first
        ' entry either way.
        LoadDistrictDropdown(qcbDistricts, True)
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub


    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim key As String = Trim(qcbDistricts.Text)
        ' A blank district selection means all districts rather than a lookup.
        If key = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(key)
        End If

    End Sub

#End Region

#Region " Disabled controls "

    ''' <summary>
    ''' Returns a collection of controls that are required (tag = R).
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        ' Stays Nothing when no required control is found, so callers get Nothing rather than an
        ' empty array.
        Dim fields() As Control = Nothing
        Dim ctl As Control, iCount As Integer = 0
        ' Only direct children of grpGroupBox are checked; controls nested deeper are not seen.
        For Each ctl In grpGroupBox.Controls
            If ctl.Tag Is Nothing Then Continue For
            ' Exact type match, so subclasses of TELTANORLabel are not skipped.
            If ctl.GetType Is GetType(TELTANORLabel) Then Continue For
            If Not ctl.Visible Then Continue For
            If ctl.Tag.GetType Is GetType(String) Then
                Dim ctlTag As String = DirectCast(ctl.Tag, String)
                ' The tag is trimmed, so " R " also marks a control as required.
                If Trim(ctlTag) = "R" Then
                    ' The array grows by one slot for each match, keeping the earlier entries.
                    ReDim Preserve fields(iCount)
                    fields(iCount) = ctl
                    iCount += 1
                End If
            End If
        Next
        Return fields
    End Function

#End Region

#Region " Global user control settings "


    Public Function GetRetSysValues() As String()
        ' Passes straight through to the sub-control; Set and Get pairs let the caller copy these
        ' selections between controls.
        Return UcRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values() As String)
        UcRetSys1.SetValues(values)
    End Sub


    Public Function GetPayCodeValues() As String()
        Return UcPayCodes1.GetValues(True)
    End Function

    Public Sub SetPayCodeValues(ByVal values() As String)
        UcPayCodes1.SetValues(values)
    End Sub


#End Region


End Class
