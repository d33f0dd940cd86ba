' A user control gathers the inputs for an RCA710 request: two initialize flags, a district, the
' values of UcRetSys1 and UcRetAC1, a paid-date range and up to five SSNs. GetData flattens those
' inputs into a fixed-position body. The shared Send puts a header in front of that body, built
' from the current user's district, site and year, and returns the whole message through its ByRef
' argument. Send reads the control through EntryPoint._RCA710form, so that instance must exist
' before Send is called. ClearField resets the inputs and refreshes the district name label, and
' the load handler calls it after filling the district list.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports System.Runtime.InteropServices
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA710

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''' <summary>
    ''' The fixed design size, 663 by 307, is Shared so it can be read without an instance.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            MySize = New Size(663, 307)
        End Get
    End Property

    Public Sub ClearField()
        qchkInitializeAccumulators.Checked = False
        qchkInitializeSubstituteData.Checked = False
        qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to bring the district name label in line with the first entry.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        UcRetSys1.ClearField()
        UcRetAC1.ClearField()
        qdpFromDatePaid.ClearDate()
        qdpToDatePaid.ClearDate()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    Public Shared Sub [Send](ByRef msgSend As String)
        Dim sUserString As String
        Dim sPassword As String
        Dim sAccount As String
        Dim sData As String
        Dim DataLen As String
        Dim StreamHead As String
        Dim sDistrict As String
        Dim sYear As String
        Dim sSite As String

        ' PadLeft only widens a value, so district "5" becomes "05" and site "12" becomes "0012".
        ' A value already longer than the width passes through unchanged and moves every later
        ' header field.
        sDistrict = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        sYear = TELTANORClass.UserYear.PadLeft(2, "0"c)
        sSite = TELTANORClass.UserSite.PadLeft(4, "0"c)


        StreamHead = "RCA710ST.!PJSCH.!PACT         "

        sUserString = "USERNAME"
        sPassword = "PASSWORD"
        sAccount = "ACCOUNT1PP"

        sData = EntryPoint._RCA710form.RCA710.GetData
        ' The length counts only the body from GetData, not the header in front of it, and is
        ' written as a four-character field padded with zeros.
        DataLen = GetFixedLengthString(sData.Length, 4, "0"c, False)

        ' The header runs in this order: stream name, eight spaces, district (2), site (4), year
        ' (2), user, password, account, data length (4), then the body. Site comes before year
        ' here, although year is computed first.
        [msgSend] = StreamHead & Space(8) & sDistrict & sSite & sYear & sUserString & sPassword & sAccount & DataLen & sData
        __LastStreamFile = StreamHead
    End Sub

    ''' <summary>
    ''' Every field is written at a fixed width so the body can be read by position. Blank dates and
    ''' rejected SSNs are replaced by spaces of the same width rather than dropped.
    ''' </summary>
    Private Function GetData() As String
        Dim sb As System.Text.StringBuilder

        sb = New System.Text.StringBuilder(2000)
        With sb
            .Append(BooleanToHPYesNo(EntryPoint._RCA710form.RCA710.qchkInitializeAccumulators.Checked))
            .Append(BooleanToHPYesNo(EntryPoint._RCA710form.RCA710.qchkInitializeSubstituteData.Checked))
            ' The district is padded with spaces to two characters, so a blank selection still
            ' takes two positions.
            .Append(GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))
            ' The UcRetSys1 values come before the UcRetAC1 values. UcRetAC1 also receives this
            ' same string through its GetRetSysCodes event.
            .Append(UcRetSys1.GetValuesAsString)
            .Append(UcRetAC1.GetValuesAsString)

            ' A zero date writes eight spaces, the width of an MMDDYYYY date, so the two-space
            ' separators and all later fields keep their positions.
            If Not (isZeroDate(EntryPoint._RCA710form.RCA710.qdpFromDatePaid.DateOnScreen)) Then
                .Append(getMMDDYYYYFromDate(EntryPoint._RCA710form.RCA710.qdpFromDatePaid.DateOnScreen))
            Else
                .Append(Space(8))
            End If
            .Append(Space(2))
            If Not (isZeroDate(EntryPoint._RCA710form.RCA710.qdpToDatePaid.DateOnScreen)) Then
                .Append(getMMDDYYYYFromDate(EntryPoint._RCA710form.RCA710.qdpToDatePaid.DateOnScreen))
            Else
                .Append(Space(8))
            End If
            .Append(Space(2))
            ' An SSN slot is filled only when the text is numeric and the mask is complete. A
            ' partly typed or cleared box gives nine spaces.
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
        End With  'sb
        Return sb.ToString()
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits 0-9 (codes 48-57) pass this check. Backspace (code 8) is let through again
        ' by the second check, so that check must stay after this one.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA710_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, True)
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ' ClearField again selects the first district and refreshes the label, and it also resets
        ' the checkboxes, dates, SSN boxes and child controls.
        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim sAns As String
        sAns = Trim(qcbDistricts.Text)
        ' Blank district text means all districts. Any other value is trimmed and looked up by
        ' code. The Nothing arguments from the direct calls do no harm, because neither argument
        ' is read.
        If sAns = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(sAns)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty array, when no control is tagged "R". Only direct children of
    ''' grpGroupBox are checked. Only exact TELTANORLabel instances are skipped, not subclasses.
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim oReturnList() As System.Windows.Forms.Control = Nothing
        Dim counter As Integer = 0

        ' Tags are compared after trimming, so " R " counts but a lowercase "r" does not. Hidden
        ' controls and non-string tags are skipped.
        For Each oControl As Control In Me.grpGroupBox.Controls
            If Not (oControl.Tag Is Nothing) Then
                If oControl.GetType Is GetType(TELTANORLabel) Then
                    Continue For
                End If
                If Not oControl.Visible Then Continue For
                If Not oControl.Tag.GetType Is GetType(String) Then Continue For
                Dim sTag As String = CType(oControl.Tag, String)
                If Trim(sTag) = "R" Then
                    ' The array grows by one slot per match and keeps earlier entries, so after
                    ' three matches it holds indices 0 to 2.
                    ReDim Preserve oReturnList(counter)
                    oReturnList(counter) = oControl
                    counter = counter + 1
                End If

            End If
        Next

        Return oReturnList
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' Only a TELTANORTextBox sender gets its text selected on entry; any other sender is
        ' ignored.
        If tBox Is Nothing Then Return

        tBox.SelectAll()
    End Sub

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

    ''' <summary>
    ''' UcRetAC1 asks for the RetSys codes through this event and receives them in its ByRef
    ''' argument, as the same string GetData writes ahead of the UcRetAC1 block.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        RetSysCodes = UcRetSys1.GetValuesAsString
    End Sub

End Class
