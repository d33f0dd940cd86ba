''' <summary>
''' Lets the user pick one of sixteen fixed colors in a modal dialog. The shared constructor makes
''' the shared color table opaque once; on load, each entry paints its numbered label, and clicking
''' a label copies its color into the preview. OK saves the preview into the shared selection, while
''' Cancel leaves the selection unchanged.
''' </summary>
Public Class frm16ColorPicker
    Private Sub lblColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColor1.Click, lblColor2.Click, lblColor3.Click, lblColor4.Click, _
        lblColor5.Click, lblColor6.Click, lblColor7.Click, lblColor8.Click, lblColor9.Click, lblColor10.Click, lblColor11.Click, lblColor12.Click, _
        lblColor13.Click, lblColor14.Click, lblColor15.Click, lblColor16.Click
        ' Every color label shares this handler; nothing is stored until OK is pressed.
        lblPreview.BackColor = DirectCast(sender, Label).BackColor
    End Sub

    Shared Sub New()
        ProcessColors()
    End Sub

    Private Sub frm16ColorPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupForm()
    End Sub

    Private Shared Sub ProcessColors()
        For I As Integer = LBound(SixteenBasicColors) To UBound(SixteenBasicColors)
            ' FromArgb with one integer reads alpha from the top byte, which is zero for these
            ' table values; rebuilding with 255 keeps the RGB and makes each entry opaque.
            SixteenBasicColors(I) = Color.FromArgb(255, SixteenBasicColors(I).R, SixteenBasicColors(I).G, SixteenBasicColors(I).B)
        Next
    End Sub

    Private Sub SetupForm()
        LoadColors()
        lblPreview.BackColor = _SelectedColor
    End Sub

    Private Sub LoadColors()
        Dim I As Integer = 0
        For Each Clr As Color In SixteenBasicColors
            I += 1
            ' The array entry at position N-1 paints the label named lblColorN inside grpMain.
            grpMain.Controls("lblColor" & I).BackColor = Clr
        Next
    End Sub

    ''' <summary>
    ''' Because it is Shared, the last confirmed choice survives between dialog instances.
    ''' </summary>
    Private Shared _SelectedColor As New Color

    Public Property SelectedColor() As Color
        Get
            Return _SelectedColor
        End Get
        Set(ByVal value As Color)
            _SelectedColor = value
            lblPreview.BackColor = value
        End Set
    End Property

    Friend Shared SixteenBasicColors() As Color = {Color.FromArgb(&HFFFF), _
                Color.FromArgb(&H0), Color.FromArgb(&HFF), _
                Color.FromArgb(&HFF00FF), Color.FromArgb(&H808080), _
                Color.FromArgb(&H8000), Color.FromArgb(&HFF00), _
                Color.FromArgb(&H800000), Color.FromArgb(&H80), _
                Color.FromArgb(&H808000), Color.FromArgb(&H800080), _
                Color.FromArgb(&HFF0000), Color.FromArgb(&HC0C0C0), _
                Color.FromArgb(&H8080), Color.FromArgb(&HFFFFFF), _
                Color.FromArgb(&HFFFF00)}

    ''' <summary>
    ''' Shows the dialog modally, owned by sender only when sender is a Form.
    ''' </summary>
    Public Sub ShowForm(ByVal sender As Object)
        Dim owner As Form
        owner = TryCast(sender, Form)
        If owner Is Nothing Then
            MyBase.ShowDialog()
        Else
            MyBase.ShowDialog(owner)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SelectedColor = lblPreview.BackColor
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
