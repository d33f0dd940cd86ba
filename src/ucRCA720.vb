' This user control gathers a district choice, the values of a nested return-system control and
' five masked numeric fields, and flattens them into one fixed-width record. The shared Send
' method reads district, year and site from TELTANORClass, takes the record from the instance held
' at EntryPoint._RCA720form.RCA720, and wraps it in a header with a length prefix. Loading fills
' the district list and resets every field. GetRequiredFields lets callers find the visible
' controls tagged "R" so they can check them.
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA720

#Region "Private Member Variables And Properties"

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

#End Region

#Region "Public Properties"

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(587, 180)
        End Get
    End Property

#End Region

#Region "Public methods"

    Public Sub ClearField()

        qcbDistricts.SelectedIndex = 0 'Set first selection i.e. Blank selection or All Districts
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        ' is called directly to refresh the district name label. The handler ignores its
        ' arguments, so passing Nothing is harmless.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing) 'Get all districts name
        UcRetSys1.ClearField()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()

    End Sub

    ''' <summary>
    ''' Builds the full outgoing message into msgSend rather than returning it.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)

        Dim AppPgmID As String  'ID of CRU Program
        Dim AppUserName As String 'Batch user name
        Dim DataRecord As String    'This will hold the 720 data record to be sent
        Dim DataLen As String    'Record data length
        Dim DataDistrict As String
        Dim DataYear As String
        Dim DataEntity As String

        'Get arguments from the UI
        DataDistrict = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        ' Each value is left-padded with zeros to a fixed width, so a district of "5" becomes
        ' "05".
        DataYear = TELTANORClass.UserYear.PadLeft(2, "0"c)
        DataEntity = TELTANORClass.UserSite.PadLeft(4, "0"c)

        AppPgmID = "RCA720ST.!PJSCH.!PACT         "
        AppUserName = "USERNAMEPASSWORDACCOUNT1PP"
        'Get data record.
        DataRecord = EntryPoint._RCA720form.RCA720.GetData()
        ' The record length is written as a four-character field filled with "0" and placed just
        ' ahead of the record.
        DataLen = CoreRoutines.GetFixedLengthString(DataRecord.Length, 4, "0"c, False)

        ' The header order is program ID, 8 spaces, district (2), entity (4), year (2), user name,
        ' then the length and the record. The receiving side reads these by position, so the order
        ' and widths must stay as they are.
        msgSend = AppPgmID & Space(8) & DataDistrict & DataEntity & DataYear & AppUserName & _
        DataLen & DataRecord

        ' Keeps the program ID of the last message built so other code can read it.
        EntryPoint.__LastStreamFile = AppPgmID
    End Sub

    ''' <summary>
    ''' The record is 2 district characters, then whatever UcRetSys1 returns, then five 9-character
    ''' fields, which adds 45 characters. The constant only sets the builder's starting capacity.
    ''' </summary>
    Private Function GetData() As String

        'The calling program needs to call this function when they send their
        'record so that this control can determine how its values will be
        'transalted for network transfer.

        Const kFMSListLineLength As Integer = 2000

        Dim data As System.Text.StringBuilder
        Dim FmsListLineLengthRemaining As Integer = 57
        data = New System.Text.StringBuilder(kFMSListLineLength)

        With data

            ' A blank district selection becomes two spaces.
            .Append(CoreRoutines.GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))

            'Get the data from the return system user control and add to data string
            .Append(UcRetSys1.GetValuesAsString())

            ' A field is sent only when it is numeric and its mask is complete. Otherwise 9 spaces
            ' are written, so a partly typed entry goes out as blank and later offsets do not
            ' shift.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

        End With

        Return data.ToString()

    End Function

#End Region

#Region "Form Event Handlers"

    ''' <summary>
    ''' Rejects every character outside '0' to '9'. Backspace (code 8) falls in the rejected range,
    ''' so the second test must run after the first to let it through again.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        'Only values 0-9 are allowed in this box

        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True

        'Allow delete key to work
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    Private Sub ucRCA720_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        qlDiName.Text = ""

        'Load the control with district numbers
        LoadDistrictDropdown(qcbDistricts, True)
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing) 'Get all districts name

        ' ClearField selects the first district again and also resets the return-system control
        ' and the numeric fields.
        ClearField()

    End Sub
#End Region

#Region "Control Event Handlers"

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim diNumber As String = Trim(qcbDistricts.Text)
        ' The text is trimmed, so an entry of only spaces counts as blank.
        If diNumber = "" Then

            qlDiName.Text = "(all districts)"

        Else

            qlDiName.Text = GetDistrictName(diNumber)

        End If


    End Sub

    ''' <summary>
    ''' Looks only at the direct children of grpGroupBox. It returns Nothing, not an empty array,
    ''' when no control qualifies.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()

        Dim retArray() As Control = Nothing
        Dim count As Integer = 0

        For Each c As Control In grpGroupBox.Controls
            ' Skip this control if the Tag property isn't set.
            If c.Tag Is Nothing Then Continue For
            If c.GetType() Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then Continue For
            If Not c.Visible Then Continue For
            ' The tag's type is checked before CStr so that non-string tags are skipped instead of
            ' converted.
            If c.Tag.GetType IsNot GetType(String) Then Continue For

            Dim strTag As String = CStr(c.Tag)

            If Trim(strTag) = "R" Then
                ' The array grows by one slot for each match, which keeps the controls in the
                ' order they were found.
                ReDim Preserve retArray(count)
                retArray(count) = c
                count += 1
            End If
        Next

        Return retArray

    End Function

#End Region

#Region "Internal methods"

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)

        ' Senders of any other control type are ignored.
        If txt Is Nothing Then Exit Sub
        txt.SelectAll()

    End Sub 'TextBox_Enter

#End Region

#Region "Public Routines"

    Public Function GetRetSysValues() As String()

        ' Passes the call straight through to the nested return-system control.
        Return UcRetSys1.GetValues(True)

    End Function

    Public Sub SetRetSysValues(ByVal values As String())

        UcRetSys1.SetValues(values)

    End Sub

#End Region

End Class
