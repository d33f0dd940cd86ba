Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Instances are written and read whole by BinaryFormatter, so every instance field below,
''' including the four dictionaries, ends up in the .aps file. The two Shared fields are not part of
''' that stored state.
''' </summary>
<Serializable()> _
Friend NotInheritable Class ApplicationSettings
    Implements IComparer(Of ApplicationSettings), IComparable(Of ApplicationSettings), ICloneable

    ''' <summary>
    ''' The underlying value of each member (GlobalSettings 0, DistrictSettings 1, PersonalSettings
    ''' 2) becomes the first part of ID and so of the file name. Reordering or inserting members
    ''' changes the IDs, and existing files would then no longer be found under their old names.
    ''' </summary>
    Friend Enum ApplicationSettingsCategory
        GlobalSettings
        DistrictSettings
        PersonalSettings
    End Enum

    ''' <summary>
    ''' Stored in _access and written with the object. A two-argument construction leaves it at
    ''' ReadWriteAccess, the zero value. Nothing in this class reads it to restrict anything.
    ''' </summary>
    Friend Enum ApplicationSettingsAccess
        ReadWriteAccess
        ReadOnlyAccess
        NoAccess
    End Enum

#Region " Private "
    ''' <summary>
    ''' Together with _subCategory this forms ID, and both the equality operators and Compare rely
    ''' on this pair alone.
    ''' </summary>
    Private _category As ApplicationSettingsCategory
    Private _subCategory As String
    Private _access As ApplicationSettingsAccess
    Private _ID As String
    ''' <summary>
    ''' One formatter is shared by every save and load. DeserializeApplicationSettings assigns a new
    ''' Binder to it on each call, and that Binder stays attached to the shared instance afterwards.
    ''' </summary>
    Private Shared _BFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
    ''' <summary>
    ''' Computed once, when the type is first initialized, from the global data path. A later change
    ''' to that global path is not seen here. The trailing backslash lets ID and ".aps" be appended
    ''' directly to form a file path.
    ''' </summary>
    Private Shared _SerializationFolder As String = TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"

    ''' <summary>
    ''' Binds only the types that settings files hold; extraTypes adds the containers of a file
    ''' that holds several settings (ApplicationSettingsManager's dictionaries).
    ''' </summary>
    Friend NotInheritable Class ApplicationSettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Matching is by full type name only, and for a generic type that name embeds its type
        ''' arguments, so a Dictionary(Of String, Integer) would not match the Dictionary(Of String,
        ''' String) entry. The KeyValuePair array and the runtime type of the default string
        ''' comparer are listed because a Dictionary writes its entries as such an array together
        ''' with its comparer.
        ''' </summary>
        Private ReadOnly _allowedTypes As New List(Of Type) From { _
            GetType(ApplicationSettings), _
            GetType(ApplicationSettingsCategory), _
            GetType(ApplicationSettingsAccess), _
            GetType(Dictionary(Of String, String)), _
            GetType(KeyValuePair(Of String, String)), _
            GetType(KeyValuePair(Of String, String)()), _
            EqualityComparer(Of String).Default.GetType()}

        ''' <summary>
        ''' The field initializer runs for each instance, so extra types join only this binder's own
        ''' list. With no arguments, the list holds just the seven base types. A duplicate is
        ''' harmless, because the first match wins.
        ''' </summary>
        Public Sub New(ByVal ParamArray extraTypes As Type())
            _allowedTypes.AddRange(extraTypes)
        End Sub

        ''' <summary>
        ''' assemblyName is ignored. The type name is compared ordinally, and so case-sensitively,
        ''' against each allowed FullName in list order, and the first hit is returned.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each allowed As Type In _allowedTypes
                If String.Equals(allowed.FullName, typeName, StringComparison.Ordinal) Then Return allowed
            Next
            ' The throw aborts the whole Deserialize call, not just one member. In
            ' DeserializeApplicationSettings it is caught, and that call then returns Nothing.
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in settings file: " & typeName)
        End Function
    End Class
#End Region

#Region " Settings "
    ''' <summary>
    ''' These public fields are the stored payload. Each one has a field of the same name in
    ''' modGlobal, and Load and Save copy between the two. A new setting must be added here, in Load
    ''' and in Save, or it will be neither applied nor persisted.
    ''' </summary>
    Friend SettingsMultiselect As Boolean
    Friend SettingsExpandedNodes As String
    Friend SettingsSelectedNodes As String
    Friend SettingsAddToGrid As Boolean
    Friend SettingsShowFavourites As Boolean
    Friend SettingsFavouriteNodes As String
    Friend SettingsMacroNodes As String
    Friend SettingsMacroMembers As String
    Friend SettingsMaxEmployeesLimit As String
    Friend SettingsMaxEmployees As String
    Friend SettingsHatchColors As String
    Friend SettingsHatch16Colors As String
    Friend SettingsHatchForeColors As String
    Friend SettingsHatch16ForeColors As String
    Friend SettingsSearchGridAlternatingColor As String
    Friend SettingsGridHighlightBackColor As String
    Friend SettingsGridHighlightForeColor As String
    Friend SettingsMainFormTreeHotKeys As String
    Friend SettingsPYHDATEStartDate As String
    Friend SettingsPYHDATEEndDate As String
    ''' <summary>
    ''' The four dictionaries start empty so that a newly constructed object serializes empty
    ''' dictionaries rather than Nothing. Save and Load replace them by reference with modGlobal's
    ''' instances.
    ''' </summary>
    Friend SettingsQuikPeekColumnOrderDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekColumnWidthDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDimensionsDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDataFormMappingDictionary As New Dictionary(Of String, String)
    Friend SettingsEmployeeColorMode As String
    Friend SettingsAdvancedSearch1Name As String
    Friend SettingsAdvancedSearch1Value As String
    Friend SettingsAdvancedSearch2Name As String
    Friend SettingsAdvancedSearch2Value As String
    Friend SettingsAdvancedSearch3Name As String
    Friend SettingsAdvancedSearch3Value As String
    Friend SettingsAdvancedSearch4Name As String
    Friend SettingsAdvancedSearch4Value As String
    Friend SettingsAdvancedSearch5Name As String
    Friend SettingsAdvancedSearch5Value As String
    Friend SettingsAdvancedSearch6Name As String
    Friend SettingsAdvancedSearch6Value As String
    Friend SettingsAdvancedSearch7Name As String
    Friend SettingsAdvancedSearch7Value As String
    Friend SettingsAdvancedSearch8Name As String
    Friend SettingsAdvancedSearch8Value As String
    Friend SettingsAdvancedSearch9Name As String
    Friend SettingsAdvancedSearch9Value As String
    Friend SettingsAdvancedSearch10Name As String
    Friend SettingsAdvancedSearch10Value As String
    Friend SettingsAdvancedSearch1XName As String
    Friend SettingsAdvancedSearch1XValue As String
    Friend SettingsAdvancedSearch2XName As String
    Friend SettingsAdvancedSearch2XValue As String
    Friend SettingsAdvancedSearch3XName As String
    Friend SettingsAdvancedSearch3XValue As String
    Friend SettingsAdvancedSearch4XName As String
    Friend SettingsAdvancedSearch4XValue As String
    Friend SettingsAdvancedSearch5XName As String
    Friend SettingsAdvancedSearch5XValue As String
    Friend SettingsAdvancedSearch6XName As String
    Friend SettingsAdvancedSearch6XValue As String
    Friend SettingsAdvancedSearch7XName As String
    Friend SettingsAdvancedSearch7XValue As String
    Friend SettingsAdvancedSearch8XName As String
    Friend SettingsAdvancedSearch8XValue As String
    Friend SettingsAdvancedSearch9XName As String
    Friend SettingsAdvancedSearch9XValue As String
    Friend SettingsAdvancedSearch10XName As String
    Friend SettingsAdvancedSearch10XValue As String
    Friend SettingsMainFormLocSize As String
    Friend SettingsMainFormTreeWidth As String
    Friend SettingsMainFormGridColNameWidth As String
    Friend SettingsMainFormGridColIDWidth As String
    Friend SettingsMainFormGridColGWidth As String
    Friend SettingsMainFormGridColTYWidth As String
    Friend SettingsMainFormGridColSiteWidth As String
    Friend SettingsMainFormGridColBUWidth As String
    Friend SettingsMainFormGridColRCWidth As String
    Friend SettingsMainFormGridColLGWidth As String
    Friend SettingsMainFormGridColTerminatedWidth As String
    Friend SettingsMainFormGridColWorkPhoneWidth As String
    Friend SettingsAHFormLocationX As String
    Friend SettingsAHFormLocationY As String
    Friend SettingsAHFormWidth As String
    Friend SettingsAHFormHeight As String
    Friend SettingsAHFormGridColPAFWidth As String
    Friend SettingsAHFormGridColActionWidth As String
    Friend SettingsAHFormGridColEffectiveWidth As String
    Friend SettingsAHFormGridColBoardWidth As String
    Friend SettingsAHFormGridColPositionWidth As String
    Friend SettingsAHFormGridColBAWidth As String
    Friend SettingsAHFormGridColAFWidth As String
    Friend SettingsAHFormGridColEntryWidth As String
    Friend SettingsAHFormGridColOperIDWidth As String
    Friend SettingsAHFormGridColSRCWidth As String
    Friend SettingsAHFormGridColPAFIndex As String
    Friend SettingsAHFormGridColActionIndex As String
    Friend SettingsAHFormGridColEffectiveIndex As String
    Friend SettingsAHFormGridColBoardIndex As String
    Friend SettingsAHFormGridColPositionIndex As String
    Friend SettingsAHFormGridColBAIndex As String
    Friend SettingsAHFormGridColAFIndex As String
    Friend SettingsAHFormGridColEntryIndex As String
    Friend SettingsAHFormGridColOperIDIndex As String
    Friend SettingsAHFormGridColSRCIndex As String
    Friend SettingsActivateWindowOnMouseHover As Boolean
    Friend SettingsSortChronologically As Boolean
    Friend SettingsFocusOnSearchPanel As Boolean
    ''' <summary>
    ''' This initializer, like the constructors, runs only for newly constructed objects.
    ''' BinaryFormatter does not run them when it rebuilds an object, so a loaded object carries
    ''' whatever value the file holds.
    ''' </summary>
    Friend SettingsEmployeeSearchDefaultTabIndex As Integer = 0
#End Region

#Region " Public "
    ''' <summary>
    ''' VB's Trim turns Nothing into an empty string, so Nothing, "" and "   " all raise the
    ''' exception. The untrimmed value is what gets stored, so " Main" and "Main" yield different
    ''' IDs and different files. Example: PersonalSettings with "Main" gives ID "2.Main".
    ''' </summary>
    Public Sub New(ByVal theCategory As ApplicationSettingsCategory, ByVal theSubCategory As String)
        If String.IsNullOrEmpty(Trim(theSubCategory)) Then
            Throw New ApplicationException("Please specify a sub category for this setting")
        End If

        With Me
            ._category = theCategory
            ._subCategory = theSubCategory
        End With
    End Sub
    ''' <summary>
    ''' Runs the validation in the two-argument constructor first, then overrides the default
    ''' ReadWriteAccess.
    ''' </summary>
    Public Sub New(ByVal theCategory As ApplicationSettingsCategory, ByVal theSubCategory As String, ByVal theAccess As ApplicationSettingsAccess)
        Me.New(theCategory, theSubCategory)
        Me._access = theAccess
    End Sub
    ''' <summary>
    ''' Persists one object to the data folder under its ID plus ".aps". Example: DistrictSettings
    ''' with "Grid" is written to "...\Data\1.Grid.aps". It returns False when given Nothing, or
    ''' when either creating the file or serializing fails. It returns True only after both steps
    ''' succeed.
    ''' </summary>
    Public Shared Function SerializeApplicationSettings(ByVal oneAppSetting As ApplicationSettings) As Boolean
        If oneAppSetting Is Nothing Then Return False
        If oneAppSetting.ID Is Nothing Then Return False

        Dim fi As IO.FileStream = Nothing
        Dim filePath As String = Nothing

        Try
            ' A subcategory containing characters that are invalid in a path makes File.Create
            ' throw, which is reported as False. File.Create replaces any existing file, so the
            ' previous contents are gone before serialization starts.
            filePath = _SerializationFolder & oneAppSetting.ID & ".aps"
            fi = IO.File.Create(filePath)
        Catch ex As Exception
            Return False
        End Try

        Try
            ' A failure here returns False after the file has already been created, so the file
            ' may hold incomplete data.
            _BFormatter.Serialize(fi, oneAppSetting)
        Catch ex As Exception
            Return False
        Finally
            ' Finally also runs on the Return False path above, so the stream is closed whether or
            ' not serialization succeeds.
            fi.Close()
        End Try

        Return True

    End Function
    ''' <summary>
    ''' AppSettingsID is expected in the form ID produces, such as "2.Main". A missing file, a file
    ''' that cannot be opened, a rejected type or a failed cast all give Nothing, so a caller cannot
    ''' tell "no file" from "unreadable file".
    ''' </summary>
    Public Shared Function DeserializeApplicationSettings(ByVal AppSettingsID As String) As ApplicationSettings
        Dim filePath As String = _SerializationFolder & AppSettingsID & ".aps"
        Dim fi As IO.FileStream = Nothing
        Dim result As ApplicationSettings = Nothing

        If IO.File.Exists(filePath) Then
            Try
                ' FileStream with only a FileMode opens the file for read and write access, so a
                ' file that can be read but not written fails here and yields Nothing.
                fi = New IO.FileStream(filePath, IO.FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try

            Try
                ' A binder with no extra types accepts a single ApplicationSettings graph only. A
                ' file whose graph uses container types beyond the base list is rejected here.
                _BFormatter.Binder = New ApplicationSettingsBinder()
                ' If the root object in the file is another allowed type, such as a Dictionary,
                ' DirectCast throws, the Catch below handles it, and the result is Nothing.
                result = DirectCast(_BFormatter.Deserialize(fi), ApplicationSettings)
            Catch ex As Exception
                result = Nothing
            Finally
                fi.Close()
            End Try
        Else
            result = Nothing
        End If

        Return result
    End Function

#End Region

#Region " Friend "
    ''' <summary>
    ''' Pushes this object's fields into the modGlobal fields of the same name. It reads no file: to
    ''' apply stored values, an object must first come from DeserializeApplicationSettings.
    ''' </summary>
    Friend Sub Load()
        modGlobal.SettingsMultiselect = SettingsMultiselect
        modGlobal.SettingsExpandedNodes = SettingsExpandedNodes
        modGlobal.SettingsSelectedNodes = SettingsSelectedNodes
        modGlobal.SettingsAddToGrid = SettingsAddToGrid
        modGlobal.SettingsShowFavourites = SettingsShowFavourites
        modGlobal.SettingsFavouriteNodes = SettingsFavouriteNodes
        modGlobal.SettingsMacroNodes = SettingsMacroNodes
        modGlobal.SettingsMacroMembers = SettingsMacroMembers
        modGlobal.SettingsMaxEmployeesLimit = SettingsMaxEmployeesLimit
        modGlobal.SettingsMaxEmployees = SettingsMaxEmployees
        modGlobal.SettingsHatchColors = SettingsHatchColors
        modGlobal.SettingsHatch16Colors = SettingsHatch16Colors
        modGlobal.SettingsHatchForeColors = SettingsHatchForeColors
        modGlobal.SettingsHatch16ForeColors = SettingsHatch16ForeColors
        modGlobal.SettingsSearchGridAlternatingColor = SettingsSearchGridAlternatingColor
        modGlobal.SettingsGridHighlightBackColor = SettingsGridHighlightBackColor
        modGlobal.SettingsGridHighlightForeColor = SettingsGridHighlightForeColor
        modGlobal.SettingsMainFormTreeHotKeys = SettingsMainFormTreeHotKeys
        modGlobal.SettingsPYHDATEStartDate = SettingsPYHDATEStartDate
        modGlobal.SettingsPYHDATEEndDate = SettingsPYHDATEEndDate
        ' These four lines assign references, so afterwards modGlobal and this object share the
        ' same dictionary instances.
        modGlobal.SettingsQuikPeekColumnOrderDictionary = SettingsQuikPeekColumnOrderDictionary
        modGlobal.SettingsQuikPeekDimensionsDictionary = SettingsQuikPeekDimensionsDictionary
        modGlobal.SettingsQuikPeekColumnWidthDictionary = SettingsQuikPeekColumnWidthDictionary
        modGlobal.SettingsQuikPeekDataFormMappingDictionary = SettingsQuikPeekDataFormMappingDictionary
        modGlobal.SettingsEmployeeColorMode = SettingsEmployeeColorMode
        modGlobal.SettingsAdvancedSearch1Name = SettingsAdvancedSearch1Name
        modGlobal.SettingsAdvancedSearch1Value = SettingsAdvancedSearch1Value
        modGlobal.SettingsAdvancedSearch2Name = SettingsAdvancedSearch2Name
        modGlobal.SettingsAdvancedSearch2Value = SettingsAdvancedSearch2Value
        modGlobal.SettingsAdvancedSearch3Name = SettingsAdvancedSearch3Name
        modGlobal.SettingsAdvancedSearch3Value = SettingsAdvancedSearch3Value
        modGlobal.SettingsAdvancedSearch4Name = SettingsAdvancedSearch4Name
        modGlobal.SettingsAdvancedSearch4Value = SettingsAdvancedSearch4Value
        modGlobal.SettingsAdvancedSearch5Name = SettingsAdvancedSearch5Name
        modGlobal.SettingsAdvancedSearch5Value = SettingsAdvancedSearch5Value
        modGlobal.SettingsAdvancedSearch6Name = SettingsAdvancedSearch6Name
        modGlobal.SettingsAdvancedSearch6Value = SettingsAdvancedSearch6Value
        modGlobal.SettingsAdvancedSearch7Name = SettingsAdvancedSearch7Name
        modGlobal.SettingsAdvancedSearch7Value = SettingsAdvancedSearch7Value
        modGlobal.SettingsAdvancedSearch8Name = SettingsAdvancedSearch8Name
        modGlobal.SettingsAdvancedSearch8Value = SettingsAdvancedSearch8Value
        modGlobal.SettingsAdvancedSearch9Name = SettingsAdvancedSearch9Name
        modGlobal.SettingsAdvancedSearch9Value = SettingsAdvancedSearch9Value
        modGlobal.SettingsAdvancedSearch10Name = SettingsAdvancedSearch10Name
        modGlobal.SettingsAdvancedSearch10Value = SettingsAdvancedSearch10Value
        modGlobal.SettingsAdvancedSearch1XName = SettingsAdvancedSearch1XName
        modGlobal.SettingsAdvancedSearch1XValue = SettingsAdvancedSearch1XValue
        modGlobal.SettingsAdvancedSearch2XName = SettingsAdvancedSearch2XName
        modGlobal.SettingsAdvancedSearch2XValue = SettingsAdvancedSearch2XValue
        modGlobal.SettingsAdvancedSearch3XName = SettingsAdvancedSearch3XName
        modGlobal.SettingsAdvancedSearch3XValue = SettingsAdvancedSearch3XValue
        modGlobal.SettingsAdvancedSearch4XName = SettingsAdvancedSearch4XName
        modGlobal.SettingsAdvancedSearch4XValue = SettingsAdvancedSearch4XValue
        modGlobal.SettingsAdvancedSearch5XName = SettingsAdvancedSearch5XName
        modGlobal.SettingsAdvancedSearch5XValue = SettingsAdvancedSearch5XValue
        modGlobal.SettingsAdvancedSearch6XName = SettingsAdvancedSearch6XName
        modGlobal.SettingsAdvancedSearch6XValue = SettingsAdvancedSearch6XValue
        modGlobal.SettingsAdvancedSearch7XName = SettingsAdvancedSearch7XName
        modGlobal.SettingsAdvancedSearch7XValue = SettingsAdvancedSearch7XValue
        modGlobal.SettingsAdvancedSearch8XName = SettingsAdvancedSearch8XName
        modGlobal.SettingsAdvancedSearch8XValue = SettingsAdvancedSearch8XValue
        modGlobal.SettingsAdvancedSearch9XName = SettingsAdvancedSearch9XName
        modGlobal.SettingsAdvancedSearch9XValue = SettingsAdvancedSearch9XValue
        modGlobal.SettingsAdvancedSearch10XName = SettingsAdvancedSearch10XName
        modGlobal.SettingsAdvancedSearch10XValue = SettingsAdvancedSearch10XValue
        modGlobal.SettingsMainFormLocSize = SettingsMainFormLocSize
        modGlobal.SettingsMainFormTreeWidth = SettingsMainFormTreeWidth
        modGlobal.SettingsMainFormGridColNameWidth = SettingsMainFormGridColNameWidth
        modGlobal.SettingsMainFormGridColIDWidth = SettingsMainFormGridColIDWidth
        modGlobal.SettingsMainFormGridColGWidth = SettingsMainFormGridColGWidth
        modGlobal.SettingsMainFormGridColTYWidth = SettingsMainFormGridColTYWidth
        modGlobal.SettingsMainFormGridColSiteWidth = SettingsMainFormGridColSiteWidth
        modGlobal.SettingsMainFormGridColBUWidth = SettingsMainFormGridColBUWidth
        modGlobal.SettingsMainFormGridColRCWidth = SettingsMainFormGridColRCWidth
        modGlobal.SettingsMainFormGridColLGWidth = SettingsMainFormGridColLGWidth
        modGlobal.SettingsMainFormGridColTerminatedWidth = SettingsMainFormGridColTerminatedWidth
        modGlobal.SettingsMainFormGridColWorkPhoneWidth = SettingsMainFormGridColWorkPhoneWidth
        modGlobal.SettingsAHFormLocationX = SettingsAHFormLocationX
        modGlobal.SettingsAHFormLocationY = SettingsAHFormLocationY
        modGlobal.SettingsAHFormWidth = SettingsAHFormWidth
        modGlobal.SettingsAHFormHeight = SettingsAHFormHeight
        modGlobal.SettingsAHFormGridColPAFWidth = SettingsAHFormGridColPAFWidth
        modGlobal.SettingsAHFormGridColActionWidth = SettingsAHFormGridColActionWidth
        modGlobal.SettingsAHFormGridColEffectiveWidth = SettingsAHFormGridColEffectiveWidth
        modGlobal.SettingsAHFormGridColBoardWidth = SettingsAHFormGridColBoardWidth
        modGlobal.SettingsAHFormGridColPositionWidth = SettingsAHFormGridColPositionWidth
        modGlobal.SettingsAHFormGridColBAWidth = SettingsAHFormGridColBAWidth
        modGlobal.SettingsAHFormGridColAFWidth = SettingsAHFormGridColAFWidth
        modGlobal.SettingsAHFormGridColEntryWidth = SettingsAHFormGridColEntryWidth
        modGlobal.SettingsAHFormGridColOperIDWidth = SettingsAHFormGridColOperIDWidth
        modGlobal.SettingsAHFormGridColSRCWidth = SettingsAHFormGridColSRCWidth
        modGlobal.SettingsAHFormGridColPAFIndex = SettingsAHFormGridColPAFIndex
        modGlobal.SettingsAHFormGridColActionIndex = SettingsAHFormGridColActionIndex
        modGlobal.SettingsAHFormGridColEffectiveIndex = SettingsAHFormGridColEffectiveIndex
        modGlobal.SettingsAHFormGridColBoardIndex = SettingsAHFormGridColBoardIndex
        modGlobal.SettingsAHFormGridColPositionIndex = SettingsAHFormGridColPositionIndex
        modGlobal.SettingsAHFormGridColBAIndex = SettingsAHFormGridColBAIndex
        modGlobal.SettingsAHFormGridColAFIndex = SettingsAHFormGridColAFIndex
        modGlobal.SettingsAHFormGridColEntryIndex = SettingsAHFormGridColEntryIndex
        modGlobal.SettingsAHFormGridColOperIDIndex = SettingsAHFormGridColOperIDIndex
        modGlobal.SettingsAHFormGridColSRCIndex = SettingsAHFormGridColSRCIndex
        ' Boolean and Integer settings are copied as values, unlike the dictionaries above.
        modGlobal.SettingsActivateWindowOnMouseHover = SettingsActivateWindowOnMouseHover
        modGlobal.SettingsSortChronologically = SettingsSortChronologically
        modGlobal.SettingsFocusOnSearchPanel = SettingsFocusOnSearchPanel
        modGlobal.SettingsEmployeeSearchDefaultTabIndex = SettingsEmployeeSearchDefaultTabIndex
    End Sub
    ''' <summary>
    ''' The reverse of Load: it pulls the current modGlobal values into this object. It writes no
    ''' file, so SerializeApplicationSettings must be called afterwards to persist them.
    ''' </summary>
    Friend Sub Save()
        SettingsMultiselect = modGlobal.SettingsMultiselect
        SettingsExpandedNodes = modGlobal.SettingsExpandedNodes
        SettingsSelectedNodes = modGlobal.SettingsSelectedNodes
        SettingsAddToGrid = modGlobal.SettingsAddToGrid
        SettingsShowFavourites = modGlobal.SettingsShowFavourites
        SettingsFavouriteNodes = modGlobal.SettingsFavouriteNodes
        SettingsMacroNodes = modGlobal.SettingsMacroNodes
        SettingsMacroMembers = modGlobal.SettingsMacroMembers
        SettingsMaxEmployeesLimit = modGlobal.SettingsMaxEmployeesLimit
        SettingsMaxEmployees = modGlobal.SettingsMaxEmployees
        SettingsHatchColors = modGlobal.SettingsHatchColors
        SettingsHatch16Colors = modGlobal.SettingsHatch16Colors
        SettingsHatchForeColors = modGlobal.SettingsHatchForeColors
        SettingsHatch16ForeColors = modGlobal.SettingsHatch16ForeColors
        SettingsSearchGridAlternatingColor = modGlobal.SettingsSearchGridAlternatingColor
        SettingsGridHighlightBackColor = modGlobal.SettingsGridHighlightBackColor
        SettingsGridHighlightForeColor = modGlobal.SettingsGridHighlightForeColor
        SettingsMainFormTreeHotKeys = modGlobal.SettingsMainFormTreeHotKeys
        SettingsPYHDATEStartDate = modGlobal.SettingsPYHDATEStartDate
        SettingsPYHDATEEndDate = modGlobal.SettingsPYHDATEEndDate
        ' The dictionaries become shared with modGlobal, so any later edit made through modGlobal
        ' before serialization is included in the file, even without calling Save again.
        SettingsQuikPeekColumnOrderDictionary = modGlobal.SettingsQuikPeekColumnOrderDictionary
        SettingsQuikPeekDimensionsDictionary = modGlobal.SettingsQuikPeekDimensionsDictionary
        SettingsQuikPeekColumnWidthDictionary = modGlobal.SettingsQuikPeekColumnWidthDictionary
        SettingsQuikPeekDataFormMappingDictionary = modGlobal.SettingsQuikPeekDataFormMappingDictionary
        SettingsEmployeeColorMode = modGlobal.SettingsEmployeeColorMode
        SettingsAdvancedSearch1Name = modGlobal.SettingsAdvancedSearch1Name
        SettingsAdvancedSearch1Value = modGlobal.SettingsAdvancedSearch1Value
        SettingsAdvancedSearch2Name = modGlobal.SettingsAdvancedSearch2Name
        SettingsAdvancedSearch2Value = modGlobal.SettingsAdvancedSearch2Value
        SettingsAdvancedSearch3Name = modGlobal.SettingsAdvancedSearch3Name
        SettingsAdvancedSearch3Value = modGlobal.SettingsAdvancedSearch3Value
        SettingsAdvancedSearch4Name = modGlobal.SettingsAdvancedSearch4Name
        SettingsAdvancedSearch4Value = modGlobal.SettingsAdvancedSearch4Value
        SettingsAdvancedSearch5Name = modGlobal.SettingsAdvancedSearch5Name
        SettingsAdvancedSearch5Value = modGlobal.SettingsAdvancedSearch5Value
        SettingsAdvancedSearch6Name = modGlobal.SettingsAdvancedSearch6Name
        SettingsAdvancedSearch6Value = modGlobal.SettingsAdvancedSearch6Value
        SettingsAdvancedSearch7Name = modGlobal.SettingsAdvancedSearch7Name
        SettingsAdvancedSearch7Value = modGlobal.SettingsAdvancedSearch7Value
        SettingsAdvancedSearch8Name = modGlobal.SettingsAdvancedSearch8Name
        SettingsAdvancedSearch8Value = modGlobal.SettingsAdvancedSearch8Value
        SettingsAdvancedSearch9Name = modGlobal.SettingsAdvancedSearch9Name
        SettingsAdvancedSearch9Value = modGlobal.SettingsAdvancedSearch9Value
        SettingsAdvancedSearch10Name = modGlobal.SettingsAdvancedSearch10Name
        SettingsAdvancedSearch10Value = modGlobal.SettingsAdvancedSearch10Value
        SettingsAdvancedSearch1XName = modGlobal.SettingsAdvancedSearch1XName
        SettingsAdvancedSearch1XValue = modGlobal.SettingsAdvancedSearch1XValue
        SettingsAdvancedSearch2XName = modGlobal.SettingsAdvancedSearch2XName
        SettingsAdvancedSearch2XValue = modGlobal.SettingsAdvancedSearch2XValue
        SettingsAdvancedSearch3XName = modGlobal.SettingsAdvancedSearch3XName
        SettingsAdvancedSearch3XValue = modGlobal.SettingsAdvancedSearch3XValue
        SettingsAdvancedSearch4XName = modGlobal.SettingsAdvancedSearch4XName
        SettingsAdvancedSearch4XValue = modGlobal.SettingsAdvancedSearch4XValue
        SettingsAdvancedSearch5XName = modGlobal.SettingsAdvancedSearch5XName
        SettingsAdvancedSearch5XValue = modGlobal.SettingsAdvancedSearch5XValue
        SettingsAdvancedSearch6XName = modGlobal.SettingsAdvancedSearch6XName
        SettingsAdvancedSearch6XValue = modGlobal.SettingsAdvancedSearch6XValue
        SettingsAdvancedSearch7XName = modGlobal.SettingsAdvancedSearch7XName
        SettingsAdvancedSearch7XValue = modGlobal.SettingsAdvancedSearch7XValue
        SettingsAdvancedSearch8XName = modGlobal.SettingsAdvancedSearch8XName
        SettingsAdvancedSearch8XValue = modGlobal.SettingsAdvancedSearch8XValue
        SettingsAdvancedSearch9XName = modGlobal.SettingsAdvancedSearch9XName
        SettingsAdvancedSearch9XValue = modGlobal.SettingsAdvancedSearch9XValue
        SettingsAdvancedSearch10XName = modGlobal.SettingsAdvancedSearch10XName
        SettingsAdvancedSearch10XValue = modGlobal.SettingsAdvancedSearch10XValue
        SettingsMainFormLocSize = modGlobal.SettingsMainFormLocSize
        SettingsMainFormTreeWidth = modGlobal.SettingsMainFormTreeWidth
        SettingsMainFormGridColNameWidth = modGlobal.SettingsMainFormGridColNameWidth
        SettingsMainFormGridColIDWidth = modGlobal.SettingsMainFormGridColIDWidth
        SettingsMainFormGridColGWidth = modGlobal.SettingsMainFormGridColGWidth
        SettingsMainFormGridColTYWidth = modGlobal.SettingsMainFormGridColTYWidth
        SettingsMainFormGridColSiteWidth = modGlobal.SettingsMainFormGridColSiteWidth
        SettingsMainFormGridColBUWidth = modGlobal.SettingsMainFormGridColBUWidth
        SettingsMainFormGridColRCWidth = modGlobal.SettingsMainFormGridColRCWidth
        SettingsMainFormGridColLGWidth = modGlobal.SettingsMainFormGridColLGWidth
        SettingsMainFormGridColTerminatedWidth = modGlobal.SettingsMainFormGridColTerminatedWidth
        SettingsMainFormGridColWorkPhoneWidth = modGlobal.SettingsMainFormGridColWorkPhoneWidth
        SettingsAHFormLocationX = modGlobal.SettingsAHFormLocationX
        SettingsAHFormLocationY = modGlobal.SettingsAHFormLocationY
        SettingsAHFormWidth = modGlobal.SettingsAHFormWidth
        SettingsAHFormHeight = modGlobal.SettingsAHFormHeight
        SettingsAHFormGridColPAFWidth = modGlobal.SettingsAHFormGridColPAFWidth
        SettingsAHFormGridColActionWidth = modGlobal.SettingsAHFormGridColActionWidth
        SettingsAHFormGridColEffectiveWidth = modGlobal.SettingsAHFormGridColEffectiveWidth
        SettingsAHFormGridColBoardWidth = modGlobal.SettingsAHFormGridColBoardWidth
        SettingsAHFormGridColPositionWidth = modGlobal.SettingsAHFormGridColPositionWidth
        SettingsAHFormGridColBAWidth = modGlobal.SettingsAHFormGridColBAWidth
        SettingsAHFormGridColAFWidth = modGlobal.SettingsAHFormGridColAFWidth
        SettingsAHFormGridColEntryWidth = modGlobal.SettingsAHFormGridColEntryWidth
        SettingsAHFormGridColOperIDWidth = modGlobal.SettingsAHFormGridColOperIDWidth
        SettingsAHFormGridColSRCWidth = modGlobal.SettingsAHFormGridColSRCWidth
        SettingsAHFormGridColPAFIndex = modGlobal.SettingsAHFormGridColPAFIndex
        SettingsAHFormGridColActionIndex = modGlobal.SettingsAHFormGridColActionIndex
        SettingsAHFormGridColEffectiveIndex = modGlobal.SettingsAHFormGridColEffectiveIndex
        SettingsAHFormGridColBoardIndex = modGlobal.SettingsAHFormGridColBoardIndex
        SettingsAHFormGridColPositionIndex = modGlobal.SettingsAHFormGridColPositionIndex
        SettingsAHFormGridColBAIndex = modGlobal.SettingsAHFormGridColBAIndex
        SettingsAHFormGridColAFIndex = modGlobal.SettingsAHFormGridColAFIndex
        SettingsAHFormGridColEntryIndex = modGlobal.SettingsAHFormGridColEntryIndex
        SettingsAHFormGridColOperIDIndex = modGlobal.SettingsAHFormGridColOperIDIndex
        SettingsAHFormGridColSRCIndex = modGlobal.SettingsAHFormGridColSRCIndex
        SettingsActivateWindowOnMouseHover = modGlobal.SettingsActivateWindowOnMouseHover
        SettingsSortChronologically = modGlobal.SettingsSortChronologically
        SettingsFocusOnSearchPanel = modGlobal.SettingsFocusOnSearchPanel
        SettingsEmployeeSearchDefaultTabIndex = modGlobal.SettingsEmployeeSearchDefaultTabIndex
    End Sub

#End Region

#Region " Operators / Interfaces "
    ''' <summary>
    ''' Built on each call rather than cached, from the category's underlying value, a dot and the
    ''' subcategory. Example: PersonalSettings with "Main" gives "2.Main". Changing Category or
    ''' SubCategory therefore changes the file name used by both save and load.
    ''' </summary>
    Public ReadOnly Property ID() As String
        Get
            Return _category.GetHashCode.ToString + "." + _subCategory
        End Get
    End Property
    ''' <summary>
    ''' Stored and serialized with the object, but no code here consults it when saving or loading.
    ''' </summary>
    Public Property Access() As ApplicationSettingsAccess
        Get
            Return _access
        End Get
        Set(ByVal value As ApplicationSettingsAccess)
            _access = value
        End Set
    End Property
    Public Property Category() As ApplicationSettingsCategory
        Get
            Return _category
        End Get
        Set(ByVal value As ApplicationSettingsCategory)
            _category = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the constructor, this setter does not check for empty input. A subcategory of Nothing
    ''' concatenates as an empty string, so PersonalSettings gives ID "2." and the file name
    ''' "2..aps".
    ''' </summary>
    Public Property SubCategory() As String
        Get
            Return _subCategory
        End Get
        Set(ByVal value As String)
            _subCategory = value
        End Set
    End Property
    ''' <summary>
    ''' When both categories match, the subcategories are compared with String.Compare's default
    ''' culture-sensitive, case-sensitive rules, and Nothing sorts first. Otherwise the categories'
    ''' underlying values are compared as strings. With the three defined members, "0" &lt; "1" &lt;
    ''' "2" orders them as GlobalSettings, DistrictSettings, PersonalSettings. A Nothing argument
    ''' throws when its field is read.
    ''' </summary>
    Public Function Compare(ByVal x As ApplicationSettings, ByVal y As ApplicationSettings) As Integer Implements System.Collections.Generic.IComparer(Of ApplicationSettings).Compare
        If x._category = y._category Then
            Return String.Compare(x._subCategory, y._subCategory)
        Else
            Dim categoryInt As Integer = x._category.GetHashCode
            Return String.Compare(categoryInt.ToString, y._category.GetHashCode.ToString)
        End If
    End Function
    ''' <summary>
    ''' Delegates to Compare with this instance as x, so the sort order is the same as Compare's.
    ''' </summary>
    Public Function CompareTo(ByVal other As ApplicationSettings) As Integer Implements System.IComparable(Of ApplicationSettings).CompareTo
        Return Compare(Me, other)
    End Function
    ''' <summary>
    ''' Equality depends only on category and subcategory, the same pair that makes up ID. Access
    ''' and every Settings field are ignored. When the test fails, the operator falls off its end
    ''' and returns the Boolean default, False. Collections that compare through Equals do not use
    ''' this operator.
    ''' </summary>
    Public Shared Operator =(ByVal oneAS As ApplicationSettings, ByVal otherAS As ApplicationSettings) As Boolean
        If oneAS._category = otherAS._category AndAlso oneAS._subCategory = otherAS._subCategory Then
            Return True
        End If
    End Operator
    ''' <summary>
    ''' Defined as the negation of =, so the two operators always give opposite results.
    ''' </summary>
    Public Shared Operator <>(ByVal oneAS As ApplicationSettings, ByVal otherAS As ApplicationSettings) As Boolean
        Return Not oneAS = otherAS
    End Operator
    ''' <summary>
    ''' MemberwiseClone is shallow. The clone shares the four dictionaries with the original, and
    ''' also with modGlobal after a Save or Load, so a dictionary edit made through either object
    ''' shows up in the other.
    ''' </summary>
    Public Function Clone() As System.Object Implements System.ICloneable.Clone
        Return MemberwiseClone()
    End Function

#End Region

End Class
