' Stand-in for the maker's framework: QSSXDSProxy, the client of the XDS server — settings (get,
' read, queue and commit updates), master files (queue, fetch, set up and hand out as objects or
' DataTables through IMasterfileRetriever) and module/task security. The XDS server is the
' in-process back-end stand-in (TELTANORSystem.BackEnd.BackEndXds and BackEndStore); completions are
' posted to the XDS callback registered when the request is made, on the UI thread.
Imports System.Reflection
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.TELTANORNetBase

    Public Class QSSXDSProxy

        ''' <summary>One setting as the XDS server returns it.</summary>
        Public Structure SettingsEntryNET
            Public Section As String
            Public Key As String
            Public Value As String
        End Structure

        ''' <summary>How SetupMF set up a master file for one criteria dictionary.</summary>
        Private Class MasterFileSetup
            Public FileName As String
            Public InstanceName As String
            Public SortField As String
        End Class

        Private Class SettingsUpdate
            Public Section As String
            Public Key As String
            Public Value As String
            Public ClearPrevious As Boolean
        End Class

        Private Shared ReadOnly _Sender As New QSSXDSProxy
        Private Shared _App As String = "HRE"
        Private Shared _Module As String = "HRCART"
        Private Shared ReadOnly _Updates As New List(Of SettingsUpdate)
        Private Shared ReadOnly _RequestedMF As New List(Of String)
        Private Shared ReadOnly _FetchedMF As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly _Setups As New Dictionary(Of Dictionary(Of String, Object), MasterFileSetup)
        Private Shared ReadOnly _Security As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

#Region " Settings "

        ''' <summary>
        ''' Loads the settings of (user, app, module, section) and posts XDS_CB_DoneGettingSettings
        ''' with them; later SettingValue calls read that application module.
        ''' </summary>
        Friend Shared Sub RequestSettings(ByVal userName As String, ByVal app As String, ByVal modid As String, ByVal section As String, ByVal key As String)
            _App = app
            _Module = modid
            Dim entries As New List(Of SettingsEntryNET)
            For Each s As String() In BackEndXds.ReadSettings(UserOrCurrent(userName), app, modid, section)
                If Not String.IsNullOrEmpty(key) AndAlso Not String.Equals(s(1), key, StringComparison.OrdinalIgnoreCase) Then Continue For
                entries.Add(New SettingsEntryNET With {.Section = s(0), .Key = s(1), .Value = s(2)})
            Next
            Dim callBack As IXDSCallBack = TELTANORGlobal.XDSCallBack
            Dim result() As SettingsEntryNET = entries.ToArray()
            If callBack IsNot Nothing Then ReplyPump.Post(Sub() callBack.XDS_CB_DoneGettingSettings(_Sender, result))
        End Sub

        Private Shared Function UserOrCurrent(ByVal userName As String) As String
            If String.IsNullOrEmpty(userName) Then Return TELTANORClass.UserName
            Return userName
        End Function

        ''' <summary>The user's stored value of section/key, or the default when none is stored.</summary>
        Public Shared Function SettingValue(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim value As String = BackEndXds.ReadSetting(TELTANORClass.UserName, _App, _Module, section, key)
            If value Is Nothing Then Return defaultValue
            Return value
        End Function

        ''' <summary>
        ''' Queues a settings update for UpdateSettings. clearPrevious removes the key's stored value
        ''' and sub-keys (key.n) first, as does a value of Nothing, which is not stored; an empty
        ''' section clears every setting of the module, an empty key the whole section. Returns 0 (queued).
        ''' </summary>
        Public Shared Function AddSettingsUpdate(ByVal section As String, ByVal key As String, ByVal value As String, ByVal description As String, ByVal clearPrevious As Boolean) As Integer
            _Updates.Add(New SettingsUpdate With {.Section = section, .Key = key, .Value = value, .ClearPrevious = clearPrevious})
            Return 0
        End Function

        ''' <summary>Writes the queued updates to the user's settings and posts XDS_CB_DoneUpdatingSettings.</summary>
        Public Shared Sub UpdateSettings()
            Dim user As String = TELTANORClass.UserName
            For Each u As SettingsUpdate In _Updates
                If String.IsNullOrEmpty(u.Section) Then
                    BackEndXds.ClearSettings(user, _App, _Module, "")
                ElseIf String.IsNullOrEmpty(u.Key) Then
                    BackEndXds.ClearSettings(user, _App, _Module, u.Section)
                Else
                    If u.ClearPrevious OrElse u.Value Is Nothing Then BackEndXds.ClearSettings(user, _App, _Module, u.Section, u.Key)
                    If u.Value IsNot Nothing Then BackEndXds.WriteSetting(user, _App, _Module, u.Section, u.Key, u.Value)
                End If
            Next
            _Updates.Clear()
            Dim callBack As IXDSCallBack = TELTANORGlobal.XDSCallBack
            If callBack IsNot Nothing Then ReplyPump.Post(Sub() callBack.XDS_CB_DoneUpdatingSettings(_Sender))
        End Sub

#End Region

#Region " Master files "

        ''' <summary>Queues a master file (e.g. "PERPAY.DISTRICT") for GetRequestedMF.</summary>
        Public Shared Sub ADDMF(ByVal masterFileName As String, ByVal filter As String)
            If Not _RequestedMF.Contains(masterFileName) Then _RequestedMF.Add(masterFileName)
        End Sub

        ''' <summary>
        ''' Fetches the queued master files from the server, then posts XDS_CB_MFStatus per file
        ''' and one XDS_CB_DoneGettingMF.
        ''' </summary>
        Public Shared Sub GetRequestedMF(Optional ByVal pWait As Boolean = False)
            Dim callBack As IXDSCallBack = TELTANORGlobal.XDSCallBack
            For Each name As String In _RequestedMF
                _FetchedMF(name) = BackEndStore.ReadTable(name)
                Dim fileName As String = name
                If callBack IsNot Nothing Then ReplyPump.Post(Sub() callBack.XDS_CB_MFStatus(_Sender, fileName))
            Next
            _RequestedMF.Clear()
            If callBack IsNot Nothing Then ReplyPump.Post(Sub() callBack.XDS_CB_DoneGettingMF(_Sender))
        End Sub

        ''' <summary>
        ''' The key fields of a master-file list: the non-empty field names of the four groups
        ''' (name, position, environment, and two texts each).
        ''' </summary>
        Public Shared Function SetListDisplay(ByVal field1 As String, ByVal position1 As Integer, ByVal environment1 As Integer, ByVal text1a As String, ByVal text1b As String, _
                                              ByVal field2 As String, ByVal position2 As Integer, ByVal environment2 As Integer, ByVal text2a As String, ByVal text2b As String, _
                                              ByVal field3 As String, ByVal position3 As Integer, ByVal environment3 As Integer, ByVal text3a As String, ByVal text3b As String, _
                                              ByVal field4 As String, ByVal position4 As Integer, ByVal environment4 As Integer, ByVal text4a As String, ByVal text4b As String) As String()
            Return New String() {field1, field2, field3, field4}.Where(Function(f) Not String.IsNullOrEmpty(Trim(f))).ToArray()
        End Function

        ''' <summary>
        ''' Sets up a fetched master file for the criteria dictionary: its name, instance and sort
        ''' field (also the key when the criteria have no KeyFieldsNET). The display options that
        ''' follow are accepted as given.
        ''' </summary>
        Public Shared Sub SetupMF(ByVal masterFileName As String, ByVal instanceName As String, ByVal criteria As Dictionary(Of String, Object), ByVal sortField As String, _
                                  ByVal option5 As String, ByVal option6 As String, ByVal option7 As String, ByVal option8 As String, ByVal option9 As String, _
                                  ByVal option10 As String, ByVal option11 As String, ByVal option12 As String, ByVal option13 As String, ByVal option14 As String)
            _Setups(criteria) = New MasterFileSetup With {.FileName = masterFileName, .InstanceName = instanceName, .SortField = sortField}
        End Sub

        ''' <summary>
        ''' The records of the set-up master file as layout objects made by the prototype, keyed by
        ''' the key fields (trimmed, joined), in sort-field order; the first record of a key wins.
        ''' </summary>
        Public Shared Function ReturnMFAsObjectDictionary(ByVal criteria As Dictionary(Of String, Object), ByVal prototype As IMasterfileRetriever, ByVal dataType As String) As Dictionary(Of String, IMasterfileRetriever)
            Dim result As New Dictionary(Of String, IMasterfileRetriever)
            Dim setup As MasterFileSetup = SetupFor(criteria, prototype)
            Dim keyFields() As String = KeyFieldsOf(criteria, setup)
            For Each item As IMasterfileRetriever In RecordsOf(setup, prototype, dataType)
                Dim key As String = String.Join("", keyFields.Select(Function(f) MemberText(item, f)).ToArray())
                If Not result.ContainsKey(key) Then result.Add(key, item)
            Next
            Return result
        End Function

        ''' <summary>
        ''' The records of the set-up master file as a DataTable with one text column per member
        ''' named in columns, in sort-field order.
        ''' </summary>
        Public Shared Function ReturnMFAsDataTable(ByVal criteria As Dictionary(Of String, Object), ByVal prototype As IMasterfileRetriever, ByVal dataType As String, ByVal columns() As String) As DataTable
            Dim setup As MasterFileSetup = SetupFor(criteria, prototype)
            Dim table As New DataTable(setup.InstanceName)
            For Each c As String In columns
                table.Columns.Add(c, GetType(String))
            Next
            For Each item As IMasterfileRetriever In RecordsOf(setup, prototype, dataType)
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To columns.Length - 1
                    row(i) = MemberText(item, columns(i))
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function

        Private Shared Function SetupFor(ByVal criteria As Dictionary(Of String, Object), ByVal prototype As IMasterfileRetriever) As MasterFileSetup
            Dim setup As MasterFileSetup = Nothing
            If criteria IsNot Nothing AndAlso _Setups.TryGetValue(criteria, setup) AndAlso String.Equals(setup.FileName, prototype.MasterFileName, StringComparison.OrdinalIgnoreCase) Then Return setup
            Return New MasterFileSetup With {.FileName = prototype.MasterFileName, .InstanceName = prototype.MasterFileName, .SortField = ""}
        End Function

        Private Shared Function KeyFieldsOf(ByVal criteria As Dictionary(Of String, Object), ByVal setup As MasterFileSetup) As String()
            If criteria IsNot Nothing Then
                For Each kvp As KeyValuePair(Of String, Object) In criteria
                    If String.Equals(kvp.Key, "KeyFieldsNET", StringComparison.OrdinalIgnoreCase) AndAlso TypeOf kvp.Value Is String() Then
                        Dim fields() As String = CType(kvp.Value, String())
                        If fields.Length > 0 Then Return fields
                    End If
                Next
            End If
            If String.IsNullOrEmpty(setup.SortField) Then Return New String() {}
            Return New String() {setup.SortField}
        End Function

        Private Shared Function RecordsOf(ByVal setup As MasterFileSetup, ByVal prototype As IMasterfileRetriever, ByVal dataType As String) As List(Of IMasterfileRetriever)
            Dim lines As List(Of String) = Nothing
            If Not _FetchedMF.TryGetValue(setup.FileName, lines) Then lines = BackEndStore.ReadTable(setup.FileName)
            Dim items As New List(Of IMasterfileRetriever)
            For Each line As String In lines
                items.Add(prototype.RetrieveFromString(line, dataType))
            Next
            If Not String.IsNullOrEmpty(setup.SortField) Then
                Dim sortField As String = setup.SortField
                items = items.OrderBy(Function(i) MemberText(i, sortField), StringComparer.Ordinal).ToList()
            End If
            Return items
        End Function

        ''' <summary>The trimmed text of a field or property of a layout object, found without regard to case.</summary>
        Private Shared Function MemberText(ByVal item As Object, ByVal memberName As String) As String
            Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Dim t As Type = item.GetType()
            Dim value As Object
            Dim fi As FieldInfo = t.GetField(memberName, flags)
            If fi IsNot Nothing Then
                value = fi.GetValue(item)
            Else
                Dim pi As PropertyInfo = t.GetProperty(memberName, flags, Nothing, Nothing, Type.EmptyTypes, Nothing)
                If pi Is Nothing Then Throw New ArgumentException("Master file layout " & t.FullName & " has no member " & memberName)
                value = pi.GetValue(item, Nothing)
            End If
            If value Is Nothing Then Return ""
            Return value.ToString().Trim()
        End Function

#End Region

#Region " Module and task security "

        ''' <summary>Asks the XDS server for the user's security of an application module.</summary>
        Public Shared Sub SecurityRequestForModule(ByVal app As String, ByVal modid As String)
            Dim prefix As String = Trim(app) & "|" & Trim(modid) & "|"
            For Each k As String In _Security.Keys.Where(Function(x) x.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)).ToList()
                _Security.Remove(k)
            Next
        End Sub

        ''' <summary>Loads the user's security of an application module (module level and its tasks).</summary>
        Public Shared Sub SecurityRetrieveForModule(ByVal app As String, ByVal modid As String, ByVal pOption1 As Boolean, ByVal pOption2 As Boolean)
            Flags(app, modid, "")
        End Sub

        Private Shared Function Flags(ByVal app As String, ByVal modid As String, ByVal task As String) As String()
            Dim key As String = Trim(app) & "|" & Trim(modid) & "|" & Trim(task)
            Dim f As String() = Nothing
            If Not _Security.TryGetValue(key, f) Then
                f = If(BackEndXds.ModuleSecurity(app, modid, task), New String() {"", "N"})
                _Security(key) = f
            End If
            Return f
        End Function

        ''' <summary>The user's access flag ("R" read, "W" write; "" none) for a module or a task of it.</summary>
        Public Shared Function SecurityRetrieveAccessFlag(ByVal app As String, ByVal modid As String, ByVal task As String, ByVal isModuleLevel As Boolean) As String
            Return Flags(app, modid, task)(0)
        End Function

        ''' <summary>"Y" when the module or task is enabled for the user, else "N".</summary>
        Public Shared Function SecurityRetrieveEnabledFlag(ByVal app As String, ByVal modid As String, ByVal task As String, ByVal isModuleLevel As Boolean) As String
            Return Flags(app, modid, task)(1)
        End Function

#End Region

    End Class

End Namespace
