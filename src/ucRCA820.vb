' User control that gathers a report title, district, year and month and builds a fixed-width
' request message from them. Loading fills the district dropdown and resets the fields, and key
' and validation handlers keep year and month numeric. GetData packs the field values, and the
' shared Send puts a header in front of them built from the current user's district, site and
' year. Send reads the control through EntryPoint._RCA820form, so that form and its control must
' exist before Send is called.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel
Imports System.Text

Public Class ucRCA820

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(500, 200)
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub ClearField()
        ' Setting the selection in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1)
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        qtbReportTitle.Clear()
        qtbYear.Clear()
        qtbMonth.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim vRequesterCode, vTerminal, vUserName, vPassword, vAttachmentKey As String
        Dim vData As String
        Dim vDataLength As String
        Dim inUserDiNo As String
        Dim inUserSiteNo As String
        Dim inUserYear As String

        ' Pads to fixed widths of 2, 4 and 2 characters, so district "7" becomes "07". PadLeft
        ' never truncates, so a longer value would shift every later field.
        inUserDiNo = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        inUserSiteNo = TELTANORClass.UserSite.PadLeft(4, "0"c)
        inUserYear = TELTANORClass.UserYear.PadLeft(2, "0"c)

        vRequesterCode = "RCA820ST.!PJSCH.!PACT" & Space(9)
        vTerminal = Space(8)
        vUserName = "USERNAME"
        vPassword = "PASSWORD"
        vAttachmentKey = "ACCOUNT1PP"

        vData = EntryPoint._RCA820form.RCA820.GetData()

        ' Gives the data length as a four-character field, using zero as the fill character.
        vDataLength = GetFixedLengthString(vData.Length, 4, "0"c, False)

        msgSend = vRequesterCode & vTerminal & inUserDiNo & inUserSiteNo & inUserYear _
                   & vUserName & vPassword & vAttachmentKey & vDataLength & vData

        ' Keeps the requester code, including its nine trailing spaces, in the shared field.
        __LastStreamFile = vRequesterCode

    End Sub

    Private Function GetData() As String
        Dim sb As StringBuilder
        Dim textLength As Integer

        textLength = 36 'total length of 36 chars (30chars title, 2 chars district no, 2 chars year, 2 chars month)

        sb = New StringBuilder(2000)

        With sb
            ' Only the title is forced to 30 characters. The district text is appended as it is,
            ' and the year and month go in as FormatNumericTextBox formats them.
            .Append(GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
            .Append(qcbDistricts.Text)
            .Append(FormatNumericTextBox(qtbYear))
            .Append(FormatNumericTextBox(qtbMonth))
        End With

        Return sb.ToString()
    End Function
    Private Sub NumericKeyPressCheck(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                       Handles qtbYear.KeyPress, _
                                               qtbMonth.KeyPress


        ' Blocks every character outside '0' to '9', including control characters such as the
        ' Ctrl+V paste shortcut.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then e.Handled = False 'Allow BackSpace to be processed

    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, _
                                             ByVal e As System.ComponentModel.CancelEventArgs) _
                                             Handles qtbMonth.Validating, _
                                                     qtbYear.Validating

        Dim temp As TELTANORTextBox

        temp = TryCast(sender, TELTANORTextBox)


        ' The handler is wired only to the year and month boxes, so this guard matters only if
        ' another sender is attached.
        If temp Is Nothing Then
            Exit Sub
        End If

        FormatNumericTextBox(temp)

    End Sub
    Private Sub ucRCA820_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, False)
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ' ClearField selects the user's district and refreshes the name label again after the
        ' general refresh above.
        ClearField()
    End Sub
    Friend Function GetRequiredFields() As Control()
        Dim temp(), ctrl As Control
        Dim tempString As String
        Dim count As Integer

        ' Returns Nothing rather than an empty array when no control qualifies, so callers must
        ' test for Nothing.
        temp = Nothing

        count = 0

        ' Only direct children of the group box are checked. Labels, hidden controls and
        ' non-string tags are skipped, and a tag of "R" after trimming marks a field as required.
        For Each ctrl In grpGroupBox.Controls
            If ctrl.Tag Is Nothing Then Continue For
            If ctrl.GetType Is GetType(TELTANORLabel) Then Continue For
            If Not ctrl.Visible Then Continue For
            If ctrl.Tag.GetType IsNot GetType(String) Then Continue For

            tempString = DirectCast(ctrl.Tag, String)


            If Trim(tempString) = "R" Then
                ReDim Preserve temp(count)
                temp(count) = ctrl
                count = count + 1
            End If

        Next

        Return temp
    End Function
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbReportTitle.Enter, _
                                                                                  qtbYear.Enter, _
                                                                                  qtbMonth.Enter
        Dim qtb As TELTANORTextBox

        qtb = TryCast(sender, TELTANORTextBox)

        If qtb Is Nothing Then
            Exit Sub
        End If

        ' Selecting all text on entry means typing replaces the old value.
        qtb.SelectAll()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        qlDiName.Text = ""
        qlDiName.Text = GetDistrictName(qcbDistricts.Text)
    End Sub
End Class
