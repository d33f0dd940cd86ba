' A wait dialog that draws a shared message as bold filled text centered in picMessage and lays a
' copy of picIcon's image over the form. Setting WaitMessage stores the text and repaints the
' default form instance, whose Paint handler then repaints both picture boxes. Each time the form
' becomes visible, BW is started, and its completion handler rebuilds the overlay picture box. A
' user close only hides the form, so the same instance can be shown again.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel
Public Class frmWait
    Private WithEvents BW As New BackgroundWorker
    Private _gifBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The value is shared by all instances, but only the default My.Forms instance is repainted
    ''' when it is set.
    ''' </summary>
    Public Shared Property WaitMessage() As String
        Get
            Return _waitMessage
        End Get
        Set(value As String)
            _waitMessage = value
            Application.DoEvents()
            My.Forms.frmWait.Invalidate()
        End Set
    End Property
    Private Shared _waitMessage As String = Nothing
    Private Sub frmWait_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes from code or from application shutdown are not cancelled.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub

    Private Sub frmWait_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        picMessage.Invalidate()
        picIcon.Invalidate()
        Application.DoEvents()
    End Sub

    Private Sub picMessage_Paint(sender As Object, e As PaintEventArgs) Handles picMessage.Paint
        Dim myBrush As New SolidBrush(Color.BlueViolet)
        Dim sF As New StringFormat
        sF.Alignment = StringAlignment.Center
        sF.LineAlignment = StringAlignment.Center
        Dim gP As New GraphicsPath
        ' A Nothing message becomes an empty string, so nothing is drawn.
        gP.AddString(If(_waitMessage, String.Empty), Me.Font.FontFamily, FontStyle.Bold, 14, picMessage.ClientRectangle, sF)
        Application.DoEvents()
        e.Graphics.FillPath(myBrush, gP)
        gP.Dispose()
        sF.Dispose()
        myBrush.Dispose()
    End Sub

    Private Sub frmWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted
        LoadGif()
    End Sub
    Private Sub LoadGif()
        ' Removing and disposing the earlier overlay keeps a single copy on the form after
        ' repeated shows.
        If _gifBox IsNot Nothing Then
            Me.Controls.Remove(_gifBox)
            _gifBox.Dispose()
        End If
        Dim Img1 As New System.Windows.Forms.PictureBox
        Img1.Image = picIcon.Image
        Img1.Location = picIcon.Location
        Me.Controls.Add(Img1)
        Img1.BringToFront()
        _gifBox = Img1
    End Sub

    Private Sub frmWait_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            BW.RunWorkerAsync()
        End If
    End Sub
End Class
