' Shows a block of text in a RichTextBox inside a window that hides rather than closes, so the
' same instance and its text can be shown again. Text set through RichText before the form loads
' is held in a field and applied on Load. Load also sets up the toolbar and adds the form to the
' window menu under its caption, and FormClosed calls WindowMenu_Add again.
Imports System.Windows.Forms

Public Class frmJobScript

    Private Sub frmJobScript_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the application itself is shutting down, the close goes ahead. Otherwise a user
        ' close is cancelled and the form is hidden.
        If __AppIsClosing Then Exit Sub
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True : Me.Hide()
        End If
    End Sub

    Private _RichText As String
    Friend Property RichText As String
        Get
            Return RichTextBox1.Text
        End Get
        Set(value As String)
            _RichText = value
            RichTextBox1.Text = value
        End Set
    End Property

    Private Sub frmJobScript_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F12 Then
            e.SuppressKeyPress = True
            Me.Hide()
        ElseIf e.KeyCode = Keys.F11 Then
            PrintForm()
        End If
    End Sub

    Private Sub frmJobScript_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Text assigned before load stays in _RichText, and a null value becomes an empty string.
        If _RichText Is Nothing Then _RichText = ""
        RichTextBox1.Text = _RichText
        SetupToolBar()
        WindowMenu_Add(Me, Me.Description, False)
    End Sub

    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupToolBar()
        With Me
            .tsbClose.ToolTipText = "Close [F12]"
            .tsbClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
            .tsbPrintForm.ToolTipText = "Print this Form [F11]"
            .tsbPrintForm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        End With
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        If String.IsNullOrEmpty(e.LinkText) Then Return
        Dim myUrl As String = ""
        Try
            If e.LinkText.ToLower.StartsWith("http://") OrElse _
                e.LinkText.ToLower.StartsWith("https://") OrElse _
                e.LinkText.ToLower.StartsWith("file:///") Then
                myUrl = e.LinkText
            Else
                myUrl = "http://"
                If Not e.LinkText.ToLower.StartsWith("www.") AndAlso _
                    Not e.LinkText.ToLower.StartsWith("www2.") Then myUrl &= "www."
                myUrl &= e.LinkText
            End If
            Process.Start(myUrl)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Hide()
    End Sub

    Private Function Description() As String
        ' The form caption serves as its window menu entry.
        Return Text
    End Function

    Private Sub frmJobScript_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub
End Class
