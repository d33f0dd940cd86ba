' Stand-in for the maker's framework: the framework's About dialog (TELTANORAbout.LaunchAbout),
' showing the application, its version, the signed-on user and the server connection.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.GUI.GlobalDialogs

    Public Class TELTANORAbout

        Public Shared Sub LaunchAbout()
            Dim entry As System.Reflection.Assembly = If(System.Reflection.Assembly.GetEntryAssembly(), GetType(TELTANORAbout).Assembly)
            Dim text As String = TELTANORGlobal.ApplicationFriendlyName & vbCrLf & _
                                 "Version " & entry.GetName().Version.ToString() & vbCrLf & vbCrLf & _
                                 "User: " & TELTANORClass.UserName & "   District: " & TELTANORClass.UserDiNo & " " & TELTANORClass.UserDiName & vbCrLf & _
                                 "Fiscal year: " & TELTANORClass.UserYear & "   Site: " & TELTANORClass.UserSite & vbCrLf & _
                                 "Server: PORT " & BackEndServer.Port & "   SID " & BackEndServer.Sid
            MessageBox.Show(text, "About " & TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

    End Class

End Namespace
