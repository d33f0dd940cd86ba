' Stand-in for the maker's framework: TELTANORClass, the signed-on user's context (name, district,
' fiscal year, site, session), the user-security strings (USERSEC, read from the store table
' XDS.USERSEC through the back-end stand-in), the registration of the main form and help requests.
' There is no help system on this machine: a help request shows which manual and topic it asks for.
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORClass

        Public Enum HelpDialogModeNET
            HelpDialog = 1
        End Enum

        ' The program asks for its own (retirement) manual by number, 32; the module and task
        ' security manual is another one.
        Public Enum HelpManualsNET
            MTUSManual = 33
        End Enum

        Public Enum HelpKeyTypeNET
            IndexingKey = 1
        End Enum

        Private Shared _MainForm As Form
        Private Shared _SessionID As String

        ''' <summary>The form the framework treats as the application's main window.</summary>
        Public Shared Sub RegisterMainForm(ByVal mainForm As Form)
            _MainForm = mainForm
        End Sub

        Public Shared ReadOnly Property UserName() As String
            Get
                Return BackEndXds.CurrentUser.Name
            End Get
        End Property

        Public Shared ReadOnly Property UserDiNo() As String
            Get
                Return BackEndXds.CurrentUser.DistrictNo
            End Get
        End Property

        Public Shared ReadOnly Property UserDiName() As String
            Get
                Return BackEndXds.CurrentUser.DistrictName
            End Get
        End Property

        ''' <summary>The user's fiscal year (2 digits).</summary>
        Public Shared ReadOnly Property UserYear() As String
            Get
                Return BackEndXds.CurrentUser.FiscalYear
            End Get
        End Property

        Public Shared ReadOnly Property UserSite() As String
            Get
                Return BackEndXds.CurrentUser.Site
            End Get
        End Property

        ''' <summary>The session: the SID of the server connection, else one made for this process.</summary>
        Public Shared ReadOnly Property SessionID() As String
            Get
                If Not String.IsNullOrEmpty(BackEndServer.Sid) Then Return BackEndServer.Sid
                If _SessionID Is Nothing Then _SessionID = Guid.NewGuid().ToString("N").Substring(0, 16).ToUpper
                Return _SessionID
            End Get
        End Property

        ''' <summary>
        ''' Characters start..start+length-1 (1-based) of the user's security string for key, as far
        ''' as the string is stored (the program pads the shorter replies itself and compares
        ''' one-character settings such as EMPMASK whole); empty when the user has none.
        ''' </summary>
        Public Shared Function ProcessRequestForUSERSEC(ByVal key As String, ByVal start As Integer, ByVal length As Integer) As String
            Return Mid(BackEndXds.UserSecurity(key), start, length)
        End Function

        ''' <summary>Asks the help system for a topic of a manual.</summary>
        Public Shared Sub HelpAddRequest(ByVal mode As HelpDialogModeNET, ByVal manual As HelpManualsNET, ByVal key As String, Optional ByVal keyType As HelpKeyTypeNET = HelpKeyTypeNET.IndexingKey)
            MessageBox.Show(_MainForm, "No help system is installed on this machine." & vbCrLf & "Requested: manual " & manual.ToString() & ", topic """ & key & """.", TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

    End Class

End Namespace
