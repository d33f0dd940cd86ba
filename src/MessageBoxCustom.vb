''' <summary>
''' The message box TELNEZA.MessageBox shows: the usual icon, text and buttons, with button
''' captions of the caller's choice, a minimum width and an optional background image.
''' </summary>
Friend Class MessageBoxCustom
    Inherits System.Windows.Forms.Form

    Private Const BUTTON_WIDTH As Integer = 75
    Private Const BUTTON_HEIGHT As Integer = 23
    Private Const MARGIN_SIZE As Integer = 12

    ''' <summary>
    ''' Shows the message modally and returns the result of the button clicked (closing the box
    ''' gives Cancel, or the only button's result).
    ''' </summary>
    Friend Function ShowMsg(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, _
                            ByVal defaultButton As MessageBoxDefaultButton, ByVal OKButtonText As String, ByVal YesButtonText As String, _
                            ByVal NoButtonText As String, ByVal CancelButtonText As String, ByVal AbortButtonText As String, _
                            ByVal RetryButtonText As String, ByVal IgnoreButtonText As String, ByVal minimumwidth As Integer, _
                            ByVal backgroundImage As Image, ByVal alignText As System.Drawing.ContentAlignment, _
                            ByVal backgroundImageLayout As ImageLayout) As System.Windows.Forms.DialogResult
        Me.Text = caption
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.BackgroundImage = backgroundImage
        Me.BackgroundImageLayout = backgroundImageLayout

        Dim textLeft As Integer = MARGIN_SIZE
        Dim contentBottom As Integer = MARGIN_SIZE
        Dim theIcon As Icon = IconFor(icon)
        If theIcon IsNot Nothing Then
            Dim picture As New PictureBox With {.Image = theIcon.ToBitmap, .Size = New Size(32, 32), _
                                                .Location = New Point(MARGIN_SIZE, MARGIN_SIZE), .BackColor = Color.Transparent}
            Me.Controls.Add(picture)
            textLeft = picture.Right + MARGIN_SIZE
            contentBottom = picture.Bottom
        End If

        Dim message As New Label With {.AutoSize = True, .MaximumSize = New Size(500, 0), .Text = text, .TextAlign = alignText, _
                                       .Location = New Point(textLeft, MARGIN_SIZE + 4), .BackColor = Color.Transparent}
        Me.Controls.Add(message)
        contentBottom = Math.Max(contentBottom, message.Bottom)

        Dim results() As DialogResult
        Dim captions() As String
        Select Case buttons
            Case MessageBoxButtons.OKCancel
                results = {DialogResult.OK, DialogResult.Cancel}
                captions = {OKButtonText, CancelButtonText}
            Case MessageBoxButtons.AbortRetryIgnore
                results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                captions = {AbortButtonText, RetryButtonText, IgnoreButtonText}
            Case MessageBoxButtons.YesNoCancel
                results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                captions = {YesButtonText, NoButtonText, CancelButtonText}
            Case MessageBoxButtons.YesNo
                results = {DialogResult.Yes, DialogResult.No}
                captions = {YesButtonText, NoButtonText}
            Case MessageBoxButtons.RetryCancel
                results = {DialogResult.Retry, DialogResult.Cancel}
                captions = {RetryButtonText, CancelButtonText}
            Case Else
                results = {DialogResult.OK}
                captions = {OKButtonText}
        End Select

        Dim buttonsWidth As Integer = results.Length * (BUTTON_WIDTH + 6) - 6
        Dim width As Integer = Math.Max(Math.Max(minimumwidth, message.Right + MARGIN_SIZE), buttonsWidth + 2 * MARGIN_SIZE)
        Dim buttonTop As Integer = contentBottom + 2 * MARGIN_SIZE
        Me.ClientSize = New Size(width, buttonTop + BUTTON_HEIGHT + MARGIN_SIZE)

        Dim defaultIndex As Integer = Math.Min(results.Length - 1, CInt(defaultButton) \ &H100)
        For i As Integer = 0 To results.Length - 1
            Dim theButton As New Button With {.Text = captions(i), .DialogResult = results(i), .Size = New Size(BUTTON_WIDTH, BUTTON_HEIGHT), _
                                              .Location = New Point(width - MARGIN_SIZE - buttonsWidth + i * (BUTTON_WIDTH + 6), buttonTop)}
            Me.Controls.Add(theButton)
            If i = defaultIndex Then Me.AcceptButton = theButton
            If results(i) = DialogResult.Cancel OrElse results.Length = 1 Then Me.CancelButton = theButton
        Next
        Me.ActiveControl = CType(Me.AcceptButton, Control)

        Return Me.ShowDialog()
    End Function

    Private Shared Function IconFor(ByVal icon As MessageBoxIcon) As Icon
        Select Case icon
            Case MessageBoxIcon.Error
                Return SystemIcons.Error
            Case MessageBoxIcon.Question
                Return SystemIcons.Question
            Case MessageBoxIcon.Exclamation
                Return SystemIcons.Exclamation
            Case MessageBoxIcon.Information
                Return SystemIcons.Information
            Case Else
                Return Nothing
        End Select
    End Function

End Class
