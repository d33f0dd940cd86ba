Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetDatabases.DataBase

<Serializable()> _
Public Class HotkeyManager
    '********* SERIALIZATION VARS  & PROPERTIES *************
    Private Shared _BFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
    ''' <summary>
    ''' Serialized managers are stored here, one file per form, named after the form with an .hkm
    ''' extension.
    ''' </summary>
    Private Shared _SerializationFolder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
    '********* END SERIALIZATION VARS  & PROPERTIES *************
    Private _ValidKeys As Keys()
    '  NonSerialized because it changes as the form is modified, in which case the cached list of tht already used HotKeys
    ' does not represent the form : 
    <NonSerialized()> Private _AlreadyUsedHotKeys As Keys()
    ''' <summary>
    ''' Keyed by the string form of each combination's KeyValue, for example "F5, Control" for
    ''' Ctrl+F5, so one combination maps to at most one entry. This field and _ValidKeys are the
    ''' only instance fields written when the manager is serialized.
    ''' </summary>
    Private _UserDefinedHotKeys As Dictionary(Of Object, KeyCombination) = New Dictionary(Of Object, KeyCombination)
    ''' <summary>
    ''' The form, the menu strip and the added "Hot Keys" item are set by EnforceHotKeysOnForm and
    ''' are Nothing after deserialization, so a restored manager adds a fresh "Hot Keys" item the
    ''' first time it is applied.
    ''' </summary>
    <NonSerialized()> Private _ParentForm As Form
    <NonSerialized()> Private _theMenuStrip As MenuStrip
    <NonSerialized()> Private _HotKeyToolStripItem As ToolStripItem

    ''' <summary>
    ''' A shared list of Ctrl combinations, filled once by the shared constructor; IsWindowsKey
    ''' tests against it.
    ''' </summary>
    Private Shared _windowsKeys As Keys()

    Shared Sub New()
        InitWindowsKeys()
    End Sub

    ''' <summary>
    ''' The form's menus are scanned right away, so the already-used list reflects the menus as they
    ''' are at construction.
    ''' </summary>
    Public Sub New(ByVal theForm As Form, ByVal pValidKeys As Keys())
        With Me
            .ValidKeys = pValidKeys
            .ParentForm = theForm
            .DetectAlreadyAssignedKeys(theForm)
        End With 'Me
    End Sub
    '********* SERIALIZATION METHODS *************
    Public Shared Function SerializeHKM(ByVal theHKM As HotkeyManager) As Boolean
        ' Returns False when there is no manager, when there is no parent form to name the file
        ' after, when the file can't be created, or when writing fails. An existing file for the
        ' same form is overwritten.
        If theHKM Is Nothing Then Return False
        If theHKM._ParentForm Is Nothing Then Return False

        Dim theName As String = Nothing
        Dim theDataStream As System.IO.FileStream = Nothing

        Try
            theName = _SerializationFolder & theHKM._ParentForm.Name & ".hkm"
            theDataStream = System.IO.File.Create(theName)
        Catch ex As Exception
            Return False
        End Try

        Try
            _BFormatter.Serialize(theDataStream, theHKM)
        Catch ex As Exception
            Return False
        Finally
            ' The stream is closed whether or not writing succeeded.
            theDataStream.Close()
        End Try

        Return True
    End Function
    Public Shared Function DeserializeHKM(ByVal theFormName As String) As HotkeyManager
        Dim theName As String = _SerializationFolder & theFormName & ".hkm"
        Dim theDataStream As System.IO.FileStream = Nothing
        Dim theHKM As HotkeyManager = Nothing

        ' A missing file, a file that can't be opened or a failed read all yield Nothing rather
        ' than an exception.
        If System.IO.File.Exists(theName) Then
            Try
                theDataStream = New System.IO.FileStream(theName, IO.FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try

            Try
                ' The binder is set on the shared formatter before every read. It is given the
                ' manager, key, dictionary, key-pair, comparer, KeyCombination and LinkNode types
                ' that the stored object graph holds.
                _BFormatter.Binder = New ApplicationSettings.ApplicationSettingsBinder(GetType(HotkeyManager), GetType(Keys), GetType(Keys()), GetType(Dictionary(Of Object, KeyCombination)), EqualityComparer(Of Object).Default.GetType(), _
                    GetType(KeyValuePair(Of Object, KeyCombination)), GetType(KeyValuePair(Of Object, KeyCombination)()), GetType(KeyCombination), GetType(LinkNode))
                theHKM = CType(_BFormatter.Deserialize(theDataStream), HotkeyManager)
            Catch ex As Exception
                theHKM = Nothing
            Finally
                theDataStream.Close()
            End Try

        Else
            theHKM = Nothing
        End If

        Return theHKM
    End Function
    Public Shared Sub DeleteHKMSerialization(ByVal theFormName As String)
        If theFormName Is Nothing Then Exit Sub

        Dim theName As String = Nothing
        Dim theDataStream As System.IO.FileStream = Nothing

        ' A file that is absent or can't be deleted is ignored.
        Try
            theName = _SerializationFolder & theFormName & ".hkm"
            System.IO.File.Delete(theName)
        Catch ex As Exception
        End Try

    End Sub
    '********* END SERIALIZATION METHODS *************

    Public Function EnforceHotKeysOnForm(ByVal theForm As Form, ByVal theMenuHandler As EventHandler) As Boolean
        If theForm Is Nothing Then Return False
        _ParentForm = theForm
        Dim ctlList As ArrayList = TELNEZA.getAllControlsOnForm(theForm)
        If ctlList Is Nothing Then Return False
        ' Takes the first control whose exact type is MenuStrip; types derived from MenuStrip do
        ' not match.
        For Each ctl As Control In ctlList
            If ctl.GetType Is GetType(MenuStrip) Then
                _theMenuStrip = CType(ctl, MenuStrip)
                Exit For
            End If
        Next

        ' Without a menu strip, nothing is built and False is returned. A strip found on an
        ' earlier call stays in use. The "Hot Keys" item is added only once per manager instance.
        If _theMenuStrip Is Nothing Then Return False
        If _HotKeyToolStripItem Is Nothing Then
            With _theMenuStrip
                _HotKeyToolStripItem = .Items.Add("Hot Keys")
            End With '_theMenuStrip
        End If

        Try
            ' Under Mono an item cleared from the menu keeps its shortcut working; disabled, it no
            ' longer answers it.
            For Each oldItem As ToolStripItem In CType(_HotKeyToolStripItem, ToolStripMenuItem).DropDownItems
                oldItem.Enabled = False
            Next
            CType(_HotKeyToolStripItem, ToolStripMenuItem).DropDownItems.Clear()
        Catch ex As Exception
        End Try

        Dim th As String = Nothing
        ' One menu item is made per user hotkey, and each one calls theMenuHandler. The Tag must
        ' hold a LinkNode, whose Text replaces the dictionary key as the caption.
        For Each theKCThing As KeyValuePair(Of Object, KeyCombination) In _UserDefinedHotKeys
            Dim tsmi As New ToolStripMenuItem(theKCThing.Key.ToString, _
                                              Nothing, theMenuHandler, _
                                              theKCThing.Value.KeyValue)
            tsmi.Tag = theKCThing.Value.Tag
            tsmi.Text = CType(tsmi.Tag, LinkNode).Text
            ' Mono's constructor drops the shortcut keys; set before Add, which registers them.
            tsmi.ShortcutKeys = theKCThing.Value.KeyValue
            CType(_HotKeyToolStripItem, ToolStripMenuItem).DropDownItems.Add(tsmi)
        Next

        If Not theForm Is Nothing Then theForm.Activate()
        Return True

    End Function
    Public Sub ResetHotKeys()
        _UserDefinedHotKeys.Clear()
    End Sub
    Public Sub AddHotKey(ByVal HotKey As KeyCombination)
        Dim theLink As LinkNode = Nothing
        Dim theMacro As MacroNode = Nothing
        ' remove any other hotkey with the same link node Text
        For Each theKCThing As KeyValuePair(Of Object, KeyCombination) In _UserDefinedHotKeys
            If theKCThing.Value.Tag Is Nothing Then Continue For
            If theKCThing.Value.Tag.GetType Is GetType(MacroNode) Then
                theMacro = CType(theKCThing.Value.Tag, MacroNode)
                ' HotKey.Tag is cast to LinkNode in both comparisons.
                If Trim(theMacro.Text) = Trim(CType(HotKey.Tag, LinkNode).Text) Then
                    _UserDefinedHotKeys.Remove(theKCThing.Key)
                    Exit For
                End If
            ElseIf theKCThing.Value.Tag.GetType Is GetType(LinkNode) Then
                theLink = CType(theKCThing.Value.Tag, LinkNode)
                If theLink.MasterFileID = CType(HotKey.Tag, LinkNode).MasterFileID Then
                    _UserDefinedHotKeys.Remove(theKCThing.Key)
                    Exit For
                End If
            End If
        Next
        Try
            ' If another target already uses this combination, Add fails silently and the existing
            ' binding stays. A new combination for the same target replaces the old one through
            ' the removal above.
            _UserDefinedHotKeys.Add(HotKey.KeyValue.ToString, HotKey)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub RemoveHotKey(ByVal HotKey As KeyCombination)
        Try
            If _UserDefinedHotKeys Is Nothing Then Exit Sub
            ' The match is on the combination alone, not on the target it points to.
            If _UserDefinedHotKeys.ContainsKey(HotKey.KeyValue.ToString) Then
                _UserDefinedHotKeys.Remove(HotKey.KeyValue.ToString)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With no menu scan (as after deserialization), or with a key the menus don't use, the result
    ''' is True only when a user hotkey holds the key, and alreadyUsedText gets that hotkey's
    ''' LinkNode Text if the cast works. A key already on the form's menus returns True and leaves
    ''' alreadyUsedText as passed.
    ''' </summary>
    Public Function IsHotKeyAssigned(ByVal theKey As Keys, Optional ByRef alreadyUsedText As String = "") As Boolean
        If _AlreadyUsedHotKeys Is Nothing Then
            If _UserDefinedHotKeys Is Nothing OrElse Not _UserDefinedHotKeys.ContainsKey(theKey.ToString) Then Return False
            Try
                Dim LN As LinkNode = CType(_UserDefinedHotKeys(theKey.ToString).Tag, LinkNode)
                alreadyUsedText = LN.Text
            Catch ex As Exception
            End Try
        ElseIf Array.IndexOf(_AlreadyUsedHotKeys, theKey) < 0 Then
            If _UserDefinedHotKeys Is Nothing OrElse Not _UserDefinedHotKeys.ContainsKey(theKey.ToString) Then Return False
            Try
                Dim LN As LinkNode = CType(_UserDefinedHotKeys(theKey.ToString).Tag, LinkNode)
                alreadyUsedText = LN.Text
            Catch ex As Exception
            End Try
        End If
        Return True
    End Function
    Public Function IsWindowsKey(ByVal theKey As Keys) As Boolean
        Return Array.IndexOf(WindowsKeys, theKey) >= 0
    End Function
    Private Shared Function getAllMenuItemsOnForm(ByVal theForm As Form) As ArrayList
        'Inputs: A form
        Dim ctlList As ArrayList = TELNEZA.getAllControlsOnForm(theForm)
        Dim menuItemList As New ArrayList

        ' Each MenuStrip on the form contributes its own fresh list, so strips don't share
        ' entries.
        For Each ctl As Control In ctlList
            If ctl.GetType Is GetType(MenuStrip) Then
                menuItemList.AddRange(GetAllMenuItemsOnMenuStrip(CType(ctl, MenuStrip), True))
            End If
        Next
        Return menuItemList
    End Function
    Private Shared Function GetAllMenuItemsOnMenuStrip(ByVal theMenuStrip As MenuStrip, ByVal reset As Boolean) As ArrayList
        ' The static list persists between calls, and reset True starts a new one. Only the
        ' drop-down descendants of top-level items are collected; the top-level items themselves
        ' are not added.
        Static _AllMenuItems As New ArrayList
        If reset Then _AllMenuItems = New ArrayList
        For Each MenuItem As ToolStripItem In theMenuStrip.Items
            If Not TypeOf MenuItem Is ToolStripMenuItem Then Continue For
            _AllMenuItems.AddRange(GetAllMenuItemsOnToolStripItem(MenuItem, True))
        Next
        Return _AllMenuItems
    End Function
    Private Shared Function GetAllMenuItemsOnToolStripItem(ByVal theToolStripItem As ToolStripItem, ByVal reset As Boolean) As ArrayList
        ' Non-menu items such as separators are skipped. The recursive call passes reset False, so
        ' nested items are appended to the same static list the outer call started; its return
        ' value is that same list, so it is not needed.
        Static _AllMenuItemsChildren As New ArrayList
        If reset Then _AllMenuItemsChildren = New ArrayList
        Dim theToolStripMenuItem As ToolStripMenuItem = CType(theToolStripItem, ToolStripMenuItem)
        For Each toolStripChild As ToolStripItem In theToolStripMenuItem.DropDownItems
            Dim castToolStripChild As ToolStripMenuItem = TryCast(toolStripChild, ToolStripMenuItem)
            If castToolStripChild Is Nothing Then Continue For
            If castToolStripChild.DropDownItems.Count = 0 Then
                _AllMenuItemsChildren.Add(castToolStripChild)
            Else
                _AllMenuItemsChildren.Add(castToolStripChild)
                GetAllMenuItemsOnToolStripItem(castToolStripChild, False)
            End If
        Next
        Return _AllMenuItemsChildren
    End Function
    Public Property ParentForm() As Form
        Get
            Return _ParentForm
        End Get
        Set(ByVal Value As Form)
            _ParentForm = Value
        End Set
    End Property
    Public Property AlreadyUsedHotKeys() As Keys()
        Get
            Return _AlreadyUsedHotKeys
        End Get
        Set(ByVal Value As Keys())
            _AlreadyUsedHotKeys = Value
        End Set
    End Property
    Public Property ValidKeys() As Keys()
        Get
            Return (_ValidKeys)
        End Get
        Set(ByVal Value As Keys())
            _ValidKeys = Value
        End Set
    End Property
    Public Shared Property WindowsKeys() As Keys()
        Get
            Return _windowsKeys
        End Get
        Private Set(ByVal value As Keys())
            _windowsKeys = value
        End Set
    End Property
    Public Property UserDefinedHotKeys() As Dictionary(Of Object, KeyCombination)
        Get
            Return _UserDefinedHotKeys
        End Get
        Set(ByVal value As Dictionary(Of Object, KeyCombination))
            _UserDefinedHotKeys = value
        End Set
    End Property
    Private Shared Sub InitWindowsKeys()
        ' Builds Ctrl+A, Ctrl+C, Ctrl+P, Ctrl+V, Ctrl+X and Ctrl+Z, growing the shared array by
        ' one slot per key; ReDim Preserve on the initial Nothing creates the first slot.
        Dim collCopy As Keys() = New Keys() {Keys.A, Keys.C, Keys.P, Keys.V, Keys.X, Keys.Z}
        Dim idx As Integer
        For idx = 0 To collCopy.Length - 1
            Dim theNewKey As Keys = collCopy(idx) Or Keys.Control
            Dim ca As Keys() = WindowsKeys
            ReDim Preserve ca(idx)
            WindowsKeys = ca
            WindowsKeys(idx) = theNewKey
        Next
    End Sub
    Private Sub DetectAlreadyAssignedKeys(ByVal theForm As Form)
        Dim theList As ArrayList = getAllMenuItemsOnForm(theForm)
        ' Starts as one slot holding Keys.None. The first shortcut overwrites that slot and each
        ' later one adds a slot, so menus with Ctrl+S and F2 give {Ctrl+S, F2}, and menus with no
        ' shortcuts leave {Keys.None}.
        _AlreadyUsedHotKeys = New Keys(0) {}
        Dim ix As Integer = 0
        For Each theMenuItem As ToolStripMenuItem In theList
            If theMenuItem.ShortcutKeys = Keys.None Then Continue For
            ReDim Preserve _AlreadyUsedHotKeys(ix)
            _AlreadyUsedHotKeys(ix) = theMenuItem.ShortcutKeys
            ix += 1
        Next
    End Sub
    Public Function KeysToString(ByVal k As Keys) As String
        Dim ValidModifiersMax As Integer = 65536
        ' Modifier flags sit at multiples of 65536 (Shift 1, Ctrl 2, Alt 4), so H minus one
        ' indexes stringMod. For example, Ctrl+F5 is 131072 + 116 = 131188, which gives H = 2.
        Dim H As Integer = CInt(Math.Truncate(CInt(k) / ValidModifiersMax))
        Dim keyString As String = Nothing
        Dim modKey As Keys = Keys.None
        Dim stringMod As String() = {"Shift", _
                                     "Ctrl", _
                                     "Ctrl+Shift", _
                                     "Alt", _
                                     "Shift+Alt", _
                                     "Ctrl+Alt", _
                                     "Ctrl+Shift+Alt"}
        Try
            If H <= 0 Then
                keyString = k.ToString
                Exit Try
            End If
            ' The remainder is the plain key, so 116 becomes F5 and the result is "Ctrl+F5". With
            ' no modifier, H is 0 and Keys.ToString is used instead. An H above 7 makes the index
            ' fail, and Nothing is returned.
            modKey = CType(CInt(k) - (ValidModifiersMax * H), Keys)
            keyString = stringMod(H - 1) & "+" & modKey.ToString
        Catch ex As Exception
        End Try
        Return keyString
    End Function
End Class 'HotKeyManager
