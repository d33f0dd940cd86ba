''' <summary>
''' Keeps every ApplicationSettings entry in one dictionary keyed by ID, along with the current
''' template, current settings and last settings, and saves and restores them as three binary files.
''' Serialize first calls SplitSettings to sort the entries by Category into global, district and
''' user wrappers. It then writes each wrapper to its own ".asm" file in that order. Deserialize
''' reads the three files back, and the private constructor merges them again through JoinSettings.
''' Current and last settings travel inside the user wrapper. The template is not written, so it is
''' Nothing after Deserialize.
''' </summary>
<Serializable()> Friend NotInheritable Class ApplicationSettingsManager

    ''' <summary>
    ''' Single source of truth for all entries; the three category wrappers are only built from it
    ''' during Serialize and merged back into it on load.
    ''' </summary>
    Private _innerDic As New Dictionary(Of String, ApplicationSettings)
    ''' <summary>
    ''' Set by SaveCurrentAs and LoadSettings; it is the stored instance itself, unlike
    ''' CurrSettings, which is a clone.
    ''' </summary>
    Private _currTemplate As ApplicationSettings
    Private _currSettings As ApplicationSettings

    Private _lastSettings As ApplicationSettings


    ''' <summary>
    ''' True user settings variable
    ''' </summary>
    <NonSerialized()> _
    Private UserSettings As New UserSettingsDic

    ''' <summary>
    ''' These three wrappers are marked NonSerialized and are only filled by SplitSettings during
    ''' Serialize or by the private constructor after Deserialize.
    ''' </summary>
    <NonSerialized()> _
    Private DistrictSettings As New DistrictSettingsDic

    <NonSerialized()> _
    Private GlobalSettings As New GlobalSettingsDic

    ''' <summary>
    ''' One formatter is shared across all instances and calls, so the Binder assigned in
    ''' Deserialize stays on it for every later call as well.
    ''' </summary>
    Private Shared _BFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
    ''' <summary>
    ''' Each part is saved as this folder plus one of the names below plus ".asm".
    ''' </summary>
    Private Shared _SerializationFolder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
    Private Shared ReadOnly _SaveName As String = "ApplicationSettingsManager"
    Private Shared ReadOnly _SaveNameG As String = "ApplicationSettingsManagerG"
    Private Shared ReadOnly _SaveNameD As String = "ApplicationSettingsManagerD"
    Private Shared ReadOnly _SaveNameU As String = "ApplicationSettingsManagerU"

    Public Shared ReadOnly Property SerializationFolder() As String
        Get
            Return _SerializationFolder
        End Get
    End Property
    ''' <summary>
    ''' All stored ApplicationSettings by ID
    ''' </summary>
    Public ReadOnly Property SettingsDictionary() As Dictionary(Of String, ApplicationSettings)
        Get
            Return _innerDic
        End Get
    End Property
    ''' <summary>
    ''' Current ApplicationSettings template
    ''' </summary>
    Public Property CurrTemplate() As ApplicationSettings
        Get
            Return _currTemplate
        End Get
        Set(ByVal value As ApplicationSettings)
            _currTemplate = value
        End Set
    End Property
    ''' <summary>
    ''' Current Application Settings
    ''' </summary>
    Public Property CurrSettings() As ApplicationSettings
        Get
            Return _currSettings
        End Get
        Set(ByVal value As ApplicationSettings)
            _currSettings = value
        End Set
    End Property

    Public Property LastSettings() As ApplicationSettings
        Get
            Return _lastSettings
        End Get
        Set(ByVal value As ApplicationSettings)
            _lastSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Starts with an empty dictionary and no current, last or template settings.
    ''' </summary>
    Public Sub New()
        _innerDic = New Dictionary(Of String, ApplicationSettings)
    End Sub
    ''' <summary>
    ''' Any of the three parts may be Nothing, because Deserialize passes Nothing for a part whose
    ''' file could not be read; JoinSettings skips such parts.
    ''' </summary>
    Private Sub New(ByVal globalSet As GlobalSettingsDic, ByVal districtSet As DistrictSettingsDic, ByVal userSet As UserSettingsDic)
        GlobalSettings = globalSet
        DistrictSettings = districtSet
        UserSettings = userSet
        _innerDic = JoinSettings(globalSet, districtSet, userSet)

        ' Without a user part, current and last settings stay Nothing.
        If userSet IsNot Nothing Then
            _currSettings = userSet.CurrSettings
            _lastSettings = userSet.LastSettings
        End If
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' The outputs are passed ByRef, and Serialize passes the manager's own wrapper fields here, so
    ''' those fields are replaced in place; on an early exit they keep their old values.
    ''' </summary>
    Private Shared Sub SplitSettings(ByVal appSettingsMgr As ApplicationSettingsManager, ByRef opGlobal As GlobalSettingsDic, ByRef opDistrict As DistrictSettingsDic, ByRef opUser As UserSettingsDic)
        If appSettingsMgr Is Nothing Then
            Exit Sub
        End If

        Dim dic = appSettingsMgr._innerDic
        If dic Is Nothing Then
            Exit Sub
        End If

        Dim globalSettings As New Dictionary(Of String, ApplicationSettings)
        Dim districtSettings As New Dictionary(Of String, ApplicationSettings)
        Dim userSettings As New Dictionary(Of String, ApplicationSettings)

        For Each kv In dic
            Dim k = kv.Key
            Dim v = kv.Value

            ' Only the GlobalSettings and DistrictSettings categories are routed explicitly; an
            ' entry with any other Category value lands in the user part.
            If v.Category = ApplicationSettings.ApplicationSettingsCategory.GlobalSettings Then
                globalSettings.Add(k, v)
            ElseIf v.Category = ApplicationSettings.ApplicationSettingsCategory.DistrictSettings Then
                districtSettings.Add(k, v)
            Else
                userSettings.Add(k, v)
            End If
        Next
        opGlobal = New GlobalSettingsDic(globalSettings)
        opDistrict = New DistrictSettingsDic(districtSettings)
        ' The user wrapper also captures CurrSettings and LastSettings, which is how those two
        ' survive a save and load.
        opUser = New UserSettingsDic(userSettings, appSettingsMgr.CurrSettings, appSettingsMgr.LastSettings)

    End Sub
    ''' <summary>
    ''' Merges the parts in global, district, user order into a fresh dictionary; a Nothing part
    ''' contributes nothing.
    ''' </summary>
    Private Shared Function JoinSettings(ByVal globalS As GlobalSettingsDic, ByVal districtS As DistrictSettingsDic, ByVal userSet As UserSettingsDic) As Dictionary(Of String, ApplicationSettings)
        Dim joinDic As New Dictionary(Of String, ApplicationSettings)

        If Not globalS Is Nothing Then
            For Each kv In globalS.GlobalSettings
                ' Dictionary.Add throws ArgumentException when the same ID already came from an
                ' earlier part.
                joinDic.Add(kv.Key, kv.Value)
            Next
        End If

        If Not districtS Is Nothing Then
            For Each kv In districtS.DistrictSettings
                joinDic.Add(kv.Key, kv.Value)
            Next
        End If

        If Not userSet Is Nothing Then
            For Each kv In userSet.UserSettings
                joinDic.Add(kv.Key, kv.Value)
            Next
        End If
        Return joinDic
    End Function

#End Region

    ''' <summary>
    ''' Removes by ID, so any instance with the same ID deletes the stored entry; an unknown ID
    ''' changes nothing.
    ''' </summary>
    Public Sub DeleteSettings(ByVal theAS As ApplicationSettings)
        If _innerDic.ContainsKey(theAS.ID) Then
            _innerDic.Remove(theAS.ID)
        End If
    End Sub
    ''' <summary>
    ''' Builds a new entry for the given category and sub-category and calls Save on it. It then
    ''' stores the entry under its ID, replacing any entry that already has that ID.
    ''' </summary>
    Public Function SaveCurrentAs(ByVal cat As ApplicationSettings.ApplicationSettingsCategory, ByVal subCat As String) As ApplicationSettings

        Dim appSet = New ApplicationSettings(cat, subCat)
        appSet.Save()
        Dim appSetG As ApplicationSettings
        ' In both branches appSetG ends up as the new appSet; the branch only decides between
        ' overwriting an entry and adding one.
        If _innerDic.ContainsKey(appSet.ID) Then
            _innerDic(appSet.ID) = appSet
            appSetG = _innerDic(appSet.ID)
        Else
            _innerDic.Add(appSet.ID, appSet)
            appSetG = appSet
        End If
        CurrTemplate = appSetG

        ' The stored instance becomes the template, while the caller gets a clone of it.
        Return appSetG.Clone
    End Function

    ''' <summary>
    ''' Passing Nothing leaves the template and current settings unchanged.
    ''' </summary>
    Public Sub LoadSettings(ByVal theAS As ApplicationSettings)
        Try

            If theAS Is Nothing Then Exit Sub

            CurrTemplate = theAS
            ' Load runs on the clone, not on the stored template. If Clone returns something that
            ' is not an ApplicationSettings, CurrSettings becomes Nothing and Load is skipped.
            CurrSettings = TryCast(theAS.Clone, ApplicationSettings)
            If Not CurrSettings Is Nothing Then
                CurrSettings.Load()
            End If

        Catch ex As Exception
            ' Rethrows with the original stack; the Try block adds no handling of its own.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the global, district and user files in that order. It returns False at the first
    ''' failure, so earlier files are already rewritten and later ones are left as they were. It
    ''' returns True only after all three writes succeed.
    ''' </summary>
    Public Shared Function Serialize(ByVal theAppSettingsManager As ApplicationSettingsManager) As Boolean
        Dim FName As String = Nothing
        Dim FStr As System.IO.FileStream = Nothing

        ' Rebuilds the three wrapper fields from the dictionary just before writing, so what is
        ' saved matches the dictionary at this moment.
        SplitSettings(theAppSettingsManager, theAppSettingsManager.GlobalSettings, theAppSettingsManager.DistrictSettings, theAppSettingsManager.UserSettings)

        ' File.Create truncates an existing file, so the previous contents are lost even if
        ' serialization then fails.
        FName = _SerializationFolder & _SaveNameG & ".asm"
        Try
            ' Create the new, empty data file.
            FStr = System.IO.File.Create(FName)
        Catch ex As Exception
            Return False
        End Try
        ' Serialize the global settings into the file.
        Try
            _BFormatter.Serialize(FStr, theAppSettingsManager.GlobalSettings)
        Catch ex As Exception
            ' Close still runs in Finally before this return; any error raised while closing is
            ' swallowed.
            Return False
        Finally
            ' Close the file.
            Try : FStr.Close() : Catch ex As Exception : End Try
        End Try

        FName = _SerializationFolder & _SaveNameD & ".asm"
        Try
            ' Create the new, empty data file.
            FStr = System.IO.File.Create(FName)
        Catch ex As Exception
            Return False
        End Try
        ' Serialize the district settings into the file.
        Try
            _BFormatter.Serialize(FStr, theAppSettingsManager.DistrictSettings)
        Catch ex As Exception
            Return False
        Finally
            ' Close the file.
            Try : FStr.Close() : Catch ex As Exception : End Try
        End Try

        FName = _SerializationFolder & _SaveNameU & ".asm"
        Try
            ' Create the new, empty data file.
            FStr = System.IO.File.Create(FName)
        Catch ex As Exception
            Return False
        End Try
        ' Serialize the user settings into the file.
        Try
            _BFormatter.Serialize(FStr, theAppSettingsManager.UserSettings)
        Catch ex As Exception
            Return False
        Finally
            ' Close the file.
            Try : FStr.Close() : Catch ex As Exception : End Try
        End Try

        ' Reached only when all three files were created and written without an exception.
        Return True
    End Function

    ''' <summary>
    ''' All three files must exist and open, or the result is Nothing. A file that opens but fails
    ''' to deserialize only turns its own part into Nothing, and a manager is still built.
    ''' </summary>
    Public Shared Function Deserialize() As ApplicationSettingsManager

        Dim filePath As String = _SerializationFolder & _SaveNameG & ".asm"
        Dim fs As System.IO.FileStream = Nothing
        Dim theAsm As ApplicationSettingsManager = Nothing
        Dim TheGSM As GlobalSettingsDic = Nothing, TheDSM As DistrictSettingsDic = Nothing, TheUSM As UserSettingsDic = Nothing
        ' The binder is given the wrapper types and the dictionary and key-value-pair types they
        ' contain. It is set before any read, so every Deserialize call below goes through it.
        _BFormatter.Binder = New ApplicationSettings.ApplicationSettingsBinder(GetType(GlobalSettingsDic), GetType(DistrictSettingsDic), GetType(UserSettingsDic), _
            GetType(Dictionary(Of String, ApplicationSettings)), GetType(KeyValuePair(Of String, ApplicationSettings)), GetType(KeyValuePair(Of String, ApplicationSettings)()))

        If System.IO.File.Exists(filePath) Then
            Try
                fs = New System.IO.FileStream(filePath, System.IO.FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try
            ' Deserialize the global settings directly from the file.
            Try
                TheGSM = _BFormatter.Deserialize(fs)
            Catch ex As Exception
                ' A failed read here still lets the district and user files be read.
                TheGSM = Nothing
            Finally
                ' Close the file.
                fs.Close()
            End Try
        Else
            ' A missing global file ends the load before the other files are checked.
            Return Nothing
        End If

        filePath = _SerializationFolder & _SaveNameD & ".asm"
        fs = Nothing
        If System.IO.File.Exists(filePath) Then
            Try
                fs = New System.IO.FileStream(filePath, System.IO.FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try
            ' Deserialize the district settings directly from the file.
            Try
                TheDSM = _BFormatter.Deserialize(fs)
            Catch ex As Exception
                TheDSM = Nothing
            Finally
                ' Close the file.
                fs.Close()
            End Try
        Else
            Return Nothing
        End If

        filePath = _SerializationFolder & _SaveNameU & ".asm"
        fs = Nothing
        If System.IO.File.Exists(filePath) Then
            Try
                fs = New System.IO.FileStream(filePath, System.IO.FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try
            ' Deserialize the user settings directly from the file.
            Try
                TheUSM = _BFormatter.Deserialize(fs)
            Catch ex As Exception
                TheUSM = Nothing
            Finally
                ' Close the file.
                fs.Close()
            End Try
        Else
            Return Nothing
        End If

        ' The loaded manager gets its dictionary, current settings and last settings from the
        ' three parts, while CurrTemplate stays Nothing.
        theAsm = New ApplicationSettingsManager(TheGSM, TheDSM, TheUSM)


        Return theAsm

    End Function


    ''' <summary>
    ''' Serialized user part; besides the user-category entries, it carries the current and last
    ''' settings so that the private constructor can restore them.
    ''' </summary>
    <Serializable()> _
    Private Class UserSettingsDic
        Private _userSettings As New Dictionary(Of String, ApplicationSettings)
        Private _currSettings As ApplicationSettings
        Private _lastSettings As ApplicationSettings

        Public Sub New()
            ' The parameterless constructor discards the field initializer and leaves the
            ' dictionary as Nothing; the same holds for the other two wrappers.
            _userSettings = Nothing
        End Sub
        Public Sub New(ByVal AppSettings As Dictionary(Of String, ApplicationSettings), ByVal curr As ApplicationSettings, ByVal last As ApplicationSettings)
            _userSettings = AppSettings
            _currSettings = curr
            _lastSettings = last
        End Sub

        Public ReadOnly Property CurrSettings() As ApplicationSettings
            Get
                Return _currSettings
            End Get
        End Property
        Public ReadOnly Property LastSettings() As ApplicationSettings
            Get
                Return _lastSettings
            End Get
        End Property
        Public ReadOnly Property UserSettings() As Dictionary(Of String, ApplicationSettings)
            Get
                Return _userSettings
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Serialized wrapper that holds only the district-category entries.
    ''' </summary>
    <Serializable()> _
    Private Class DistrictSettingsDic
        Private _districtSettings As New Dictionary(Of String, ApplicationSettings)

        Public Sub New()
            _districtSettings = Nothing
        End Sub

        Public Sub New(ByVal AppSettings As Dictionary(Of String, ApplicationSettings))
            _districtSettings = AppSettings
        End Sub

        Public ReadOnly Property DistrictSettings() As Dictionary(Of String, ApplicationSettings)
            Get
                Return _districtSettings
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Serialized wrapper that holds only the global-category entries; it is written to and read
    ''' from the file that uses the "G" name.
    ''' </summary>
    <Serializable()> _
    Private Class GlobalSettingsDic
        Private _globalSettings As New Dictionary(Of String, ApplicationSettings)

        Public Sub New()
            _globalSettings = Nothing
        End Sub
        Public Sub New(ByVal AppSettings As Dictionary(Of String, ApplicationSettings))
            _globalSettings = AppSettings
        End Sub

        Public ReadOnly Property GlobalSettings() As Dictionary(Of String, ApplicationSettings)
            Get
                Return _globalSettings
            End Get
        End Property

    End Class

End Class
