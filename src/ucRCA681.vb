' A user control takes a digits-only batch number and turns it into a fixed-layout request
' message. The shared Send reads the data from the form's RCA681 instance through GetData and puts
' a header in front of it, taking the user's DI number, site and year from TELTANORClass.
' GetRequiredFields lets the caller find which visible controls are tagged as required.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.StdButtons

Public Class ucRCA681
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(260, 150)
        End Get
    End Property

    ' This routine clears all fields
    Public Sub ClearField()
        qtbBatchNo.Clear()
    End Sub

    ''' <summary>
    ''' The header is the transaction code, 8 spaces, DI number (2), site (4), year (2), a fixed
    ''' field, then the data length and the data, so the receiver can split it by position.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim ZZDINo As String = TELTANORClass.UserDiNo.PadLeft(2, "0")
        Dim ZZRcYr As String = TELTANORClass.UserYear.PadLeft(2, "0")
        Dim ZZSite As String = TELTANORClass.UserSite.PadLeft(4, "0")
        Dim __TranCode As String = "RCA681ST.!PJSCH.!PACT         "
        Dim ZZCMTS As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim sLength As String
        Dim sData As String = _RCA681form.RCA681.GetData()

        ' The data length is formatted through GetFixedLengthString with width 4 and fill "0".
        sLength = GetFixedLengthString(sData.Length, 4, "0"c, False)
        msgSend = __TranCode & Space(8) & ZZDINo & ZZSite & ZZRcYr & ZZCMTS & sLength & sData

        __LastStreamFile = __TranCode
    End Sub

    Private Function GetData() As String

        Dim pieceCount As Integer = 3
        Dim sData As New Text.StringBuilder(2000)

        With sData
            ' The trimmed batch number is fitted to a 3-character field filled with spaces.
            .Append(GetFixedLengthString(Trim(qtbBatchNo.Text), pieceCount, " "c, True))
        End With

        Return sData.ToString()
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbBatchNo.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True      'numbers only (48 to 57)
        ' Backspace (8) is below 48, so the line above blocks it; this line has to come second to
        ' let it through.
        If Asc(e.KeyChar) = 8 Then e.Handled = False        'backspace (08 on ANSI keyboard)
    End Sub

    Private Sub ucRCA681_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        ' This stays Nothing when no control qualifies, so callers must check for Nothing, not for
        ' an empty array.
        Dim ctlCollection() As System.Windows.Forms.Control = Nothing
        Dim idx As Integer = 0

        ' Only direct children of grpGroupBox are checked, not controls inside nested containers.
        For Each c As System.Windows.Forms.Control In grpGroupBox.Controls
            If c.Tag IsNot Nothing Then
                If c.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then Continue For
                If c.Visible = False Then Continue For
                If c.Tag.GetType IsNot GetType(String) Then Continue For

                Dim tagString As String = DirectCast(c.Tag, String)
                If Trim(tagString) = "R" Then

                    ' The array grows by one slot for each match, copying what it already holds.
                    ReDim Preserve ctlCollection(idx)
                    ctlCollection(idx) = c
                    idx += 1
                End If
            End If
        Next

        Return ctlCollection
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbBatchNo.Enter
        Dim t As TELTANORSystem.GUI.Controls.TELTANORTextBox

        t = TryCast(sender, Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If t Is Nothing Then Exit Sub
        ' Selecting all on entry makes new typing replace the old batch number.
        t.SelectAll()
    End Sub
End Class
