''' <summary>
''' Form that handles settings for the application
''' </summary>
Public Class frmGridSettings
    ''' <summary>
    ''' Holds the color loaded from settings. While the form is open, the pending choice lives in
    ''' Button1.BackColor instead.
    ''' </summary>
    Private _AltColor As Color
    Private WithEvents _CDL As New ColorDialog

    Private Sub frmGridSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the stored color must be parsed before ShowColor copies it onto the
        ' button.
        Me.InitializeData()
        Me.ShowColor()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.SaveData()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ChangeColorHandler(sender, e)
    End Sub

#Region "SetData"
    Private Sub InitializeData()
        ' ColorConverter parses the stored string. An unparsable value throws here, and nothing in
        ' Load catches it.
        Me._AltColor = CType(New ColorConverter().ConvertFromString(SettingsSearchGridAlternatingColor), Color)
    End Sub

    Private Sub SaveData()
        ' The button's back color is the chosen value. Cancel never reaches this, so choices made
        ' before Cancel are discarded.
        Me._AltColor = Me.Button1.BackColor
        ' The color is applied at once to the main form's results grid. It is then saved with the
        ' same converter used at load, so the string round-trips.
        EntryPoint._mainForm.grdResults.AlternatingRowsDefaultCellStyle.BackColor = Me._AltColor
        SettingsSearchGridAlternatingColor = New ColorConverter().ConvertToString(Me._AltColor)
    End Sub
#End Region

    Private Function ValidateGridAltColor(ByVal C As Color) As Boolean
        Dim IndexInHatchColor As Integer
        Dim IndexInHatch16Color As Integer

        ' IndexOf uses Color equality, which compares name state as well as ARGB. For example,
        ' Color.Red does not match FromArgb(255, 0, 0).
        IndexInHatchColor = System.Array.IndexOf(_HatchColors, C)
        IndexInHatch16Color = System.Array.IndexOf(_Hatch16Colors, C)

        If IndexInHatchColor >= 0 OrElse IndexInHatch16Color >= 0 Then
            Return False 'Handles the Hatch color and the Most Probably Hatch color
        Else
            Return True
        End If
    End Function

#Region "Show"
    Private Sub ShowColor()
        Me.Button1.BackColor = Me._AltColor
    End Sub

#End Region

#Region "ChangeColorHandling"
    Private Sub ChangeColorHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Col As Color
        Dim btnSender As Button
        ' DirectCast throws if the sender is not a Button.
        btnSender = DirectCast(sender, Button)

        With Me._CDL
            ' The dialog opens on the button's current color.
            .Color = btnSender.BackColor
            If .ShowDialog() = DialogResult.OK Then
                Col = .Color
                ' A rejected color leaves the button unchanged and shows no message.
                If ValidateGridAltColor(Col) = True Then
                    btnSender.BackColor = Col
                End If

            End If
        End With
    End Sub

#End Region

    Friend Sub ShowForm()
        ' The form is shown modeless, so the caller continues at once.
        Me.Show()
    End Sub

End Class
