''' <summary>
''' Displays help on how to use this control.
''' </summary>
Public Class frmEmpSearchHelp
    ''' <summary>
    ''' Read once from the embedded resource when the form is created. The setter is private, so
    ''' only this form can replace the HTML.
    ''' </summary>
    Private _helpHTML As String = My.Resources.empsearchhelp

    Private Sub frmDatePicker2Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me
                ' DocumentText renders the string directly, without a file or URL. Any exception
                ' is swallowed, so the form still opens, possibly blank.
                .WebBrowser1.DocumentText = .HelpHTML
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' HTML that displays the control's help.
    ''' </summary>
    ''' <value>A <see cref="String">String</see> containing HTML.</value>
    Public Property HelpHTML() As String
        Get
            Return Me._helpHTML
        End Get
        Private Set(ByVal value As String)
            Me._helpHTML = value
        End Set
    End Property

    Private Sub frmDatePicker2Help_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 OrElse e.KeyCode = Keys.Escape _
            OrElse e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
            ' Closing goes through DisposeDialog, so keyboard dismissal and the "$close" link
            ' share one path.
            Me.DisposeDialog(sender, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub DisposeDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With Me
                .Close()
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        With Me
            Try
                ' The help HTML can link to the pseudo-pages "$print" and "$close", and only the
                ' URL's path is compared to pick the action.
                Dim pageName As String = e.Url.AbsolutePath
                ' A blank path lets the navigation proceed untouched.
                If String.IsNullOrEmpty(Trim(pageName)) Then Exit Sub
                Select Case pageName
                    Case "$print"
                        .WebBrowser1.ShowPrintDialog()
                        ' Cancelling keeps the browser on the help page instead of loading the
                        ' pseudo-URL. Any other path falls through and navigates normally.
                        e.Cancel = True
                    Case "$close"
                        .DisposeDialog(sender, System.EventArgs.Empty)
                        e.Cancel = True

                End Select
            Catch ex As Exception

            End Try

        End With
    End Sub

End Class
