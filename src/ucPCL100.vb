' Turns a report-request entry panel into a fixed-width request string. Send is shared and reads
' the panel through _ReportForm.PCL100, so that form must already hold a loaded panel. GetData
' lays out the field block, and Send puts a header and the block's length in front of it.
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Public Class ucPCL100
    Inherits UserControl


  Public Shared ReadOnly Property MySize() As Size
    Get
      Return New Size(543, 168)
    End Get
  End Property

  'clear the entry field
  Public Sub ClearField()
    Me.qtxtReportName.Clear()
    Me.qtxtRefFrom.Clear()
    Me.qtxtRefTo.Clear()
    Me.qtxtPayFrom.Clear()
    Me.qtxtPayTo.Clear()
    ' Index 0 is also chosen on load, so a cleared panel sorts the same way a fresh one does.
    Me.qcboSortBy.SelectedIndex = 0
  End Sub

  'builds the request message
  Public Shared Sub Send(ByRef msgSend As String)
    Dim sUsercode As String
    Dim sLength As String
    Dim sDataSet As String
    Dim sSiteNo As String
    Dim PCL100 As String
    Dim sDino As String
    Dim sYear As String

    sDino = UserDiNo.PadLeft(2, "0"c)
    sYear = UserYear.PadLeft(2, "0"c)
    sSiteNo = UserSite.PadLeft(4, "0"c)

    PCL100 = "PCL100ST.!PJSCH.!PACT         "
    sUsercode = "USERNAMEPASSWORDACCOUNT1PP"

    sDataSet = _ReportForm.PCL100.GetData
    ' The data length is padded with '0' to 4 characters and sent just before the data.
    sLength = GetFixedLengthString(sDataSet.Length, 4, "0"c, False)

    ' Field order is: header, 8 spaces, DiNo, site, year, user code, length, data. PadLeft only
    ' widens short values, so a longer value shifts every later field.
    msgSend = PCL100 & Space(8) & sDino & sSiteNo & sYear & sUsercode & sLength & sDataSet

  End Sub

  'returns the formatted message
  Private Function GetData() As String
    Dim mBld As New System.Text.StringBuilder(2000)

    With mBld

      .Append(GetFixedLengthString(_ReportForm.PCL100.qtxtReportName.Text, 30, " "c, True))

      ' Each range field is sent as 6 '0'-padded characters, or as 6 spaces when blank, so the
      ' block keeps the same width either way.
      If Trim(qtxtRefFrom.Text) <> "" Then
        .Append(GetFixedLengthString(_ReportForm.PCL100.qtxtRefFrom.Text, 6, "0"c, False))
      Else
        .Append(Space(6))
      End If
      If Trim(qtxtRefTo.Text) <> "" Then
        .Append(GetFixedLengthString(_ReportForm.PCL100.qtxtRefTo.Text, 6, "0"c, False))
      Else
        .Append(Space(6))
      End If
      If Trim(qtxtPayFrom.Text) <> "" Then
        .Append(GetFixedLengthString(_ReportForm.PCL100.qtxtPayFrom.Text, 6, "0"c, False))
      Else
        .Append(Space(6))
      End If
      If Trim(qtxtPayTo.Text) <> "" Then
        .Append(GetFixedLengthString(_ReportForm.PCL100.qtxtPayTo.Text, 6, "0"c, False))
      Else
        .Append(Space(6))
      End If
      ' Only the first character of the sort text is sent.
      .Append(GetFixedLengthString(Microsoft.VisualBasic.Left(_ReportForm.PCL100.qcboSortBy.Text, 1), 1, " "c, True))

    End With

    Return mBld.ToString

  End Function

  'Make sure that only numeric key is pressed
  Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtRefFrom.KeyPress, qtxtRefTo.KeyPress, qtxtPayFrom.KeyPress, qtxtPayTo.KeyPress

    ' Codes 48 to 57 are the digits 0-9. Any other key is swallowed, and then backspace (8) is let
    ' back through.
    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
    If Asc(e.KeyChar) = 8 Then e.Handled = False

  End Sub

  Private Sub ucPCL100_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    qcboSortBy.SelectedIndex = 0
  End Sub

  Friend Function GetRequiredFields() As System.Windows.Forms.Control()
    Dim ctlC As Windows.Forms.Control
    Dim ctlaControls() As System.Windows.Forms.Control = Nothing
    Dim sReq As String
    Dim Count As Integer = 0

    For Each ctlC In Me.grpGroupBox.Controls

      If Not ctlC.Tag Is Nothing Then
        If ctlC.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then Continue For
        If Not ctlC.Visible Then Continue For
        ' Only direct children of the group box are checked. A control counts as required when its
        ' Tag is the String "R" after trimming, and labels and hidden controls are skipped.
        If (ctlC.Tag.GetType IsNot GetType(String)) Then Continue For
        sReq = CStr(ctlC.Tag)
        If Trim(sReq) = "R" Then
          ReDim Preserve ctlaControls(Count)
          ctlaControls(Count) = ctlC
          Count = Count + 1
        End If
      End If
    Next ctlC

    ' The result is Nothing when no control is required, not an empty array.
    Return ctlaControls

  End Function

  Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox

    ' Selecting all text lets typing replace the old value.
    txt = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
    If txt Is Nothing Then Return
    txt.SelectAll()

  End Sub


End Class
