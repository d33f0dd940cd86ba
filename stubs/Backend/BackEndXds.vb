' Stand-in for the maker's XDS server (settings, user security, module security, master files) and
' for its sign-on service (the user context): the answers QSSXDSProxy, TELTANORStartup.GetSettings,
' TELTANORClass and TELTANORGlobal give are read from, and written to, these store tables:
'
'   XDS.USERS      user(1:20) district no(21:3) district name(24:30) fiscal year(54:2) site(56:4)
'                  global write access Y/N(60:1)
'   XDS.SETTINGS   user(1:20) app(21:8) module(29:8) section(37:30) key(67:50) value(117:..., escaped)
'   XDS.USERSEC    user(1:20, "*" = every user) key(21:10) value(31:70)
'   XDS.MODSEC     user(1:20, "*" = every user) app(21:10) module(31:10) task(41:10) access R/W(51:1)
'                  enabled Y/N(52:1)
'   XDS.STRINGRES  name(1:20) value(21:...)   the framework's string resources (PORT, SID, USER)
'   <LIB>.<FILE>   master files (PERPAY.DISTRICT ...), records as the layout's RetrieveFromString reads them
'
' The signed-on user is the command-line key USER, else the string resource USER, else the first
' record of XDS.USERS.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.BackEnd

    ''' <summary>The signed-on user's record.</summary>
    Public NotInheritable Class BackEndUser
        Public Name As String = ""
        Public DistrictNo As String = ""
        Public DistrictName As String = ""
        Public FiscalYear As String = ""
        Public Site As String = ""
        Public WriteAccess As Boolean
    End Class

    Public NotInheritable Class BackEndXds

        Public Const USERS As String = "XDS.USERS"
        Public Const SETTINGS As String = "XDS.SETTINGS"
        Public Const USERSEC As String = "XDS.USERSEC"
        Public Const MODSEC As String = "XDS.MODSEC"
        Public Const STRINGRES As String = "XDS.STRINGRES"

        Private Shared _User As BackEndUser

        Private Sub New()
        End Sub

#Region " User context "

        ''' <summary>The signed-on user (read from the store on first use).</summary>
        Public Shared ReadOnly Property CurrentUser() As BackEndUser
            Get
                If _User Is Nothing Then SignOn()
                Return _User
            End Get
        End Property

        ''' <summary>Reads the user's record again (start-up, or a test that changed the store).</summary>
        Public Shared Sub SignOn()
            Dim wanted As String = Nothing
            Dim cmd As Dictionary(Of String, String) = TELTANORGlobal.CmdLineDictionary
            If cmd IsNot Nothing AndAlso cmd.ContainsKey("USER") Then wanted = cmd("USER")
            If String.IsNullOrEmpty(wanted) Then wanted = StringResource("USER")
            Dim rows As List(Of String) = BackEndStore.ReadTable(USERS)
            Dim row As String = Nothing
            For Each r As String In rows
                If String.IsNullOrEmpty(wanted) OrElse String.Equals(BackEndStore.Field(r, 1, 20).Trim, wanted.Trim, StringComparison.OrdinalIgnoreCase) Then
                    row = r
                    Exit For
                End If
            Next
            Dim u As New BackEndUser
            If row Is Nothing Then
                ' A user the store does not know signs on without district and without write access.
                u.Name = If(wanted, "").Trim.ToUpper
            Else
                u.Name = BackEndStore.Field(row, 1, 20).Trim
                u.DistrictNo = BackEndStore.Field(row, 21, 3).Trim
                u.DistrictName = BackEndStore.Field(row, 24, 30).Trim
                u.FiscalYear = BackEndStore.Field(row, 54, 2).Trim
                u.Site = BackEndStore.Field(row, 56, 4).Trim
                u.WriteAccess = BackEndStore.Field(row, 60, 1) = "Y"
            End If
            _User = u
        End Sub

        ''' <summary>A string resource of the framework (XDS.STRINGRES); Nothing when missing.</summary>
        Public Shared Function StringResource(ByVal name As String) As String
            For Each r As String In BackEndStore.ReadTable(STRINGRES)
                If String.Equals(BackEndStore.Field(r, 1, 20).Trim, name, StringComparison.OrdinalIgnoreCase) Then
                    Return If(r.Length > 20, r.Substring(20).Trim, "")
                End If
            Next
            Return Nothing
        End Function

        Private Shared Function UserMatches(ByVal field As String) As Boolean
            Dim u As String = field.Trim
            Return u = "*" OrElse String.Equals(u, CurrentUser.Name, StringComparison.OrdinalIgnoreCase)
        End Function

#End Region

#Region " Settings "

        Private Shared Function SettingKey(ByVal user As String, ByVal app As String, ByVal modid As String, ByVal section As String, ByVal key As String) As String
            Return BackEndStore.Fit(UCase(Trim(user)), 20) & BackEndStore.Fit(UCase(Trim(app)), 8) & BackEndStore.Fit(UCase(Trim(modid)), 8) & _
                   BackEndStore.Fit(UCase(Trim(section)), 30) & BackEndStore.Fit(UCase(Trim(key)), 50)
        End Function

        ''' <summary>The settings of one section (all sections when section is empty) as (section, key, value).</summary>
        Public Shared Function ReadSettings(ByVal user As String, ByVal app As String, ByVal modid As String, ByVal section As String) As List(Of String())
            Dim prefix As String = SettingKey(user, app, modid, "", "").Substring(0, 36)
            Dim result As New List(Of String())
            For Each r As String In BackEndStore.ReadTable(SETTINGS)
                If BackEndStore.Fit(r, 36).ToUpper <> prefix Then Continue For
                Dim sec As String = BackEndStore.Field(r, 37, 30).Trim
                If Not String.IsNullOrEmpty(section) AndAlso Not String.Equals(sec, Trim(section), StringComparison.OrdinalIgnoreCase) Then Continue For
                result.Add(New String() {sec, BackEndStore.Field(r, 67, 50).Trim, BackEndStore.Unescape(If(r.Length > 116, r.Substring(116), ""))})
            Next
            Return result
        End Function

        ''' <summary>One setting's value, or Nothing when it is not stored.</summary>
        Public Shared Function ReadSetting(ByVal user As String, ByVal app As String, ByVal modid As String, ByVal section As String, ByVal key As String) As String
            Dim wanted As String = SettingKey(user, app, modid, section, key)
            For Each r As String In BackEndStore.ReadTable(SETTINGS)
                If BackEndStore.Fit(r, 116).ToUpper = wanted Then Return BackEndStore.Unescape(If(r.Length > 116, r.Substring(116), ""))
            Next
            Return Nothing
        End Function

        ''' <summary>Stores one setting (replacing the old value).</summary>
        Public Shared Sub WriteSetting(ByVal user As String, ByVal app As String, ByVal modid As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim k As String = SettingKey(user, app, modid, section, key)
            Dim line As String = BackEndStore.Fit(Trim(user), 20) & BackEndStore.Fit(Trim(app), 8) & BackEndStore.Fit(Trim(modid), 8) & _
                                 BackEndStore.Fit(Trim(section), 30) & BackEndStore.Fit(Trim(key), 50) & BackEndStore.Escape(value)
            BackEndStore.UpsertRecord(SETTINGS, Function(r) BackEndStore.Fit(r, 116).ToUpper = k, line)
        End Sub

        ''' <summary>
        ''' Removes the settings of a section (every section when section is empty); with a key, only
        ''' that key's value and its sub-keys (key.1, key.2 ...).
        ''' </summary>
        Public Shared Sub ClearSettings(ByVal user As String, ByVal app As String, ByVal modid As String, ByVal section As String, Optional ByVal key As String = "")
            Dim prefix As String = SettingKey(user, app, modid, "", "").Substring(0, 36)
            Dim sec As String = BackEndStore.Fit(UCase(Trim(section)), 30)
            Dim k As String = UCase(Trim(key))
            BackEndStore.DeleteRecords(SETTINGS, Function(r) BackEndStore.Fit(r, 36).ToUpper = prefix AndAlso _
                                                            (String.IsNullOrEmpty(Trim(section)) OrElse BackEndStore.Field(r, 37, 30).ToUpper = sec) AndAlso _
                                                            (k = "" OrElse BackEndStore.Field(r, 67, 50).Trim.ToUpper = k OrElse BackEndStore.Field(r, 67, 50).ToUpper.StartsWith(k & ".")))
        End Sub

#End Region

#Region " User security and module security "

        ''' <summary>The user's security string for a key (the user's own record before the "*" one); "" when none.</summary>
        Public Shared Function UserSecurity(ByVal key As String) As String
            Dim general As String = Nothing
            For Each r As String In BackEndStore.ReadTable(USERSEC)
                If Not String.Equals(BackEndStore.Field(r, 21, 10).Trim, Trim(key), StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim u As String = BackEndStore.Field(r, 1, 20).Trim
                Dim value As String = If(r.Length > 30, r.Substring(30), "")
                If String.Equals(u, CurrentUser.Name, StringComparison.OrdinalIgnoreCase) Then Return value
                If u = "*" AndAlso general Is Nothing Then general = value
            Next
            Return If(general, "")
        End Function

        ''' <summary>
        ''' The access and enabled flags of (app, module, task) for the user, as {access, enabled};
        ''' Nothing when the store grants nothing. An empty module matches the task in any module.
        ''' </summary>
        Public Shared Function ModuleSecurity(ByVal app As String, ByVal modid As String, ByVal task As String) As String()
            Dim general As String() = Nothing
            For Each r As String In BackEndStore.ReadTable(MODSEC)
                If Not UserMatches(BackEndStore.Field(r, 1, 20)) Then Continue For
                If Not String.Equals(BackEndStore.Field(r, 21, 10).Trim, Trim(app), StringComparison.OrdinalIgnoreCase) Then Continue For
                If Trim(modid) <> "" AndAlso Not String.Equals(BackEndStore.Field(r, 31, 10).Trim, Trim(modid), StringComparison.OrdinalIgnoreCase) Then Continue For
                If Not String.Equals(BackEndStore.Field(r, 41, 10).Trim, Trim(task), StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim flags As String() = {BackEndStore.Field(r, 51, 1).Trim, BackEndStore.Field(r, 52, 1).Trim}
                If BackEndStore.Field(r, 1, 20).Trim <> "*" Then Return flags
                If general Is Nothing Then general = flags
            Next
            Return general
        End Function

#End Region

    End Class

End Namespace
