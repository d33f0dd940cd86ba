' Builds the report request for this form: the user's entries are flattened into one fixed-width
' string with no separators, and the shared Send wraps it in a header taken from the user's
' district, site and year. Send reaches GetData through the form instance held by EntryPoint, so
' that form must already exist. ClearField resets the controls, and the district label is set by
' hand because it is only refreshed when its handler runs. The two embedded user controls add
' their own segments to the data string and also provide the get and set methods used by the
' commit feature.
Imports System.Windows.Forms
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Public Class ucRCA650

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            ' A new Size is returned on each read, so callers cannot change a shared instance.
            MySize = New System.Drawing.Size(622, 291)
        End Get
    End Property
    Public Sub ClearField()
        qtxtReportName.Clear()
        ' This throws if the sort list is empty. It depends on the load order in ucRCA650_Load.
        qcboSortBy.SelectedIndex = 0
        qcbDistricts.SelectedIndex = -1
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        ' is called directly to set the label to "(all districts)".
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        UcRetSys1.ClearField()
        UcRetAC1.ClearField()

        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()

    End Sub

    Public Overloads Shared Sub Send(ByRef msgSend As String)
        ' PadLeft only adds characters. A value longer than the width is left as it is and moves
        ' every later header field along.
        Dim strUserDistNo As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim strUserYear As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim strUserSite As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim strStreamFile As String = "RCA650ST.!PJSCH.!PACT         "
        Dim strUserInfo As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim strReportData As String = _
            EntryPoint._RCA650form.RCA650.GetData

        Dim len_str As String = _
            GetFixedLengthString(strReportData.Length, 4, "0"c, False)

        ' The header order is stream file, eight spaces, district (2), site (4), year (2), the
        ' user info block and a four-character length, followed by the data. The receiver reads
        ' these fields by position.
        msgSend = _
            strStreamFile & Space(8) & strUserDistNo & strUserSite & _
                strUserYear & strUserInfo & _
                len_str & strReportData

        ' The stream file name is stored on EntryPoint so later code can find out which request
        ' was sent last.
        EntryPoint.__LastStreamFile = strStreamFile

    End Sub

    Private Function GetData() As String
        'Performs data conversion of form contents, and returns the result as a single
        'string; the string conversion will use fixed-length data-only fields, without
        'field separators or record separators.

        Dim nMaxDataLength As Integer = 108
        Dim sbStringBuilder As New StringBuilder(2000)

        With sbStringBuilder
            ' The fixed widths hold every field at its place: name 30, sort 1, district 2, then
            ' the two control segments, then five 9-character slots.
            .Append(GetFixedLengthString(qtxtReportName.Text, 30, " "c, True))
            ' Only the first character of the sort option's text is sent.
            .Append(GetFixedLengthString(Microsoft.VisualBasic.Left(qcboSortBy.Text, 1), 1, " "c, True))
            .Append(GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))

            'retirement system
            .Append(UcRetSys1.GetValuesAsString)

            'account code
            .Append(UcRetAC1.GetValuesAsString)

            ' A box is sent only if it is fully filled and numeric. Otherwise 9 spaces go in its
            ' place so the fields after it keep their offsets.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted Then
                .Append(GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted Then
                .Append(GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted Then
                .Append(GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted Then
                .Append(GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted Then
                .Append(GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

        End With

        GetData = sbStringBuilder.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Every non-digit is rejected first. The test below then lets backspace (code 8) through
        ' again, so the two tests must stay in this order.
        If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles qtxtReportName.Enter
        ' Controls of any other type are ignored.
        Dim txtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If txtBox Is Nothing Then
            Exit Sub
        Else
            txtBox.SelectAll()
        End If
    End Sub

    Private Sub ucRCA650_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""
        ' The dropdown is filled before ClearField runs, because ClearField sets index positions
        ' on the lists.
        LoadDistrictDropdown(Me.qcbDistricts, True)
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim sDist As String = Trim(qcbDistricts.Text)

        If sDist = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(sDist)
        End If
    End Sub

    Friend Function GetRequiredFields() As Control()
        Dim ctl As Control
        Dim strTag As String
        Dim CreatedArray() As Control = Nothing
        Dim counter As Integer = 0

        ' Only direct children of grpGroupBox are checked. Controls inside nested containers are
        ' not found.
        For Each ctl In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing Then
                If ctl.GetType Is GetType(TELTANORLabel) Then ' exclude associate labels as they can't be filled
                    Continue For
                ElseIf ctl.Visible = False Then
                    Continue For
                ElseIf ctl.Tag.GetType IsNot GetType(String) Then
                    Continue For
                Else
                    strTag = CStr(ctl.Tag)
                    ' A control counts as required when its string Tag, trimmed, is "R".
                    If Trim(strTag) = "R" Then
                        ' The array grows by one element for each match. If nothing matches,
                        ' Nothing is returned, not an empty array.
                        ReDim Preserve CreatedArray(counter)
                        CreatedArray(counter) = ctl
                        counter += 1
                    End If
                End If
            End If
        Next

        GetRequiredFields = CreatedArray

    End Function


#Region " Methods required for commit feature"
    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values() As String)
        UcRetSys1.SetValues(values)
    End Sub

    Public Function GetRetACValues() As String()
        Return UcRetAC1.GetValues(True)
    End Function

    Public Sub SetRetACValues(ByVal values() As String)
        UcRetAC1.SetValues(values)
    End Sub
#End Region

#Region " Mode Dependent Events "
#Region " Event Handlers for Accoutn Code Control "
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''' <summary>
    ''' The account code control calls this to get the retirement system selection, which is
    ''' returned through the ByRef argument.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        RetSysCodes = UcRetSys1.GetValuesAsString
    End Sub

#End Region

#End Region
End Class
