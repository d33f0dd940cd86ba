Public Class frmRecentlyUsedSetting


    ' Before the dialog is shown, modGlobal.SettingsNumberOfRecentlyViewedEmployees
    ' will be fetched and dialog box will be populated with this value
    ' If user does change the value and click on 'OK' then modGlobal.SettingsNumberOfRecentlyViewedEmployees
    ' (shared member) will be changed accordingly

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If String.IsNullOrEmpty(Trim(Me.txtNoOfEntries.Text)) Then
            MsgBox("Please enter a valid number", MsgBoxStyle.Critical, "Invalid entry")
            Exit Sub
        End If

        If Not IsNumeric(Trim(Me.txtNoOfEntries.Text)) Then
            MsgBox("Please enter a valid number", MsgBoxStyle.Critical, "Invalid entry")
            Exit Sub
        End If

        ' Settings are written only here, after both checks pass.
        modGlobal.SettingsNumberOfRecentlyViewedEmployees = Me.txtNoOfEntries.Text
        ' Stored as the text True or False, which Boolean.Parse reads back on load, so changing
        ' this format breaks loading.
        modGlobal.SettingsSaveEmployeeHistoryList = Me.chkSaveHistoryList.Checked.ToString

        Me.Close()

    End Sub

    Private Sub frmRecentlyUsedSetting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        modGlobal.WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRecentlyUsedSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtNoOfEntries.Text = modGlobal.SettingsNumberOfRecentlyViewedEmployees
        ' Boolean.Parse throws if the stored text is not True or False (in any case), for example
        ' when the setting is empty.
        Me.chkSaveHistoryList.Checked = Boolean.Parse(modGlobal.SettingsSaveEmployeeHistoryList)
        modGlobal.WindowMenu_Add(Me, Me.Description(), False)
    End Sub

    Private Function Description() As String
        Return Me.Text
    End Function

End Class
