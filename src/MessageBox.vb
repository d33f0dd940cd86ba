''' <summary>
''' Declaring this class inside TELNEZA means an unqualified MessageBox.Show in this namespace
''' resolves here rather than to the Windows Forms MessageBox.
''' </summary>
Friend Class MessageBox

    ''' <summary>
    ''' Every argument after text has a default, so a call with only text gets an OK-only box with
    ''' English button labels, no icon, the first button as default, top-left text, no background
    ''' image and a minimum width of 0.
    ''' </summary>
    Friend Shared Function Show(ByVal text As String, Optional ByVal caption As String = "", Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK, _
                                Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, _
                                Optional ByVal OKButtonText As String = "OK", Optional ByVal YesButtonText As String = "Yes", Optional ByVal NoButtonText As String = "No", _
                                Optional ByVal CancelButtonText As String = "Cancel", Optional ByVal AbortButtonText As String = "Abort", Optional ByVal RetryButtonText As String = "Retry", _
                                Optional ByVal IgnoreButtonText As String = "Ignore", Optional ByVal minimumwidth As Integer = 0, Optional ByVal backgroundImage As Image = Nothing, Optional ByVal alignText As System.Drawing.ContentAlignment = Drawing.ContentAlignment.TopLeft, Optional ByVal backgroundImageLayout As ImageLayout = ImageLayout.Center) As System.Windows.Forms.DialogResult
        ' A new MessageBoxCustom is created for each call, so no dialog state carries from one
        ' Show to the next.
        Dim msg As New MessageBoxCustom
        ' All arguments are passed on in the same order, and the custom form's DialogResult is
        ' returned unchanged.
        Return msg.ShowMsg(text, caption, buttons, icon, defaultButton, OKButtonText, YesButtonText, NoButtonText, CancelButtonText, AbortButtonText, RetryButtonText, IgnoreButtonText, minimumwidth, backgroundImage, alignText, backgroundImageLayout)
    End Function
End Class
