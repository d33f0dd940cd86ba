Option Strict On
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Stores strings too long for one settings entry by splitting them into numbered chunks under a
''' fixed section, and reassembles them from the settings service when they are requested.
''' </summary>
Public Class LargeStringSaver

    ''' <summary>
    ''' Chunk length before the markers are added, so each stored chunk is at most 128 characters.
    ''' </summary>
    Private Const MAXSIZE As Integer = 126
    ''' <summary>
    ''' Added to both ends of each chunk by CapEntries and removed again by UnCapEntry.
    ''' </summary>
    Private Const MARKER_CHAR As String = "@"
    ''' <summary>
    ''' Section that holds every large string. The caller's own section and key become part of the
    ''' entry key instead.
    ''' </summary>
    Private Const LARGESECTION As String = "#LARGESTRINGSAVER#"

    ''' <summary>
    ''' Adapter that turns each IXDSCallBack call into an event with the same arguments. This lets
    ''' the saver attach a handler with AddHandler while the adapter is registered as the active
    ''' callback.
    ''' </summary>
    Private Class LargeStringXDSCB
        Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack
        Public Event BadSessionID(ByVal sender As Object)
        Public Event DoneGettingMF(ByVal sender As Object)
        Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET)
        Public Event DoneUpdatingSettings(ByVal sender As Object)
        Public Event MFStatus(ByVal sender As Object, ByVal currFileName As String)
        Public Event RequestSettingsStatus(ByVal sender As Object)

        Public Sub XDS_CB_BadSessionID(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_BadSessionID
            RaiseEvent BadSessionID(sender)
        End Sub

        Public Sub XDS_CB_DoneGettingMF(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneGettingMF
            RaiseEvent DoneGettingMF(sender)
        End Sub

        Public Sub XDS_CB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneGettingSettings
            RaiseEvent DoneGettingSettings(sender, settingsEntry)
        End Sub

        Public Sub XDS_CB_DoneUpdatingSettings(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_DoneUpdatingSettings
            RaiseEvent DoneUpdatingSettings(sender)
        End Sub

        Public Sub XDS_CB_MFStatus(ByVal sender As Object, ByVal currFileName As String) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_MFStatus
            RaiseEvent MFStatus(sender, currFileName)
        End Sub

        Public Sub XDS_CB_RequestSettingsStatus(ByVal sender As Object) Implements TELTANORSystem.TELTANORNetBase.IXDSCallBack.XDS_CB_RequestSettingsStatus
            RaiseEvent RequestSettingsStatus(sender)
        End Sub
    End Class

    Private _appID As String
    Private _modID As String
    Private _value As String
    Private _userDefinedKey As String
    Private _userDefinedSection As String
    ''' <summary>
    ''' Holds "Section.Key". It is set by each public method and read later by
    ''' HandleDoneGettingSettings, so a retrieve must finish before another call changes it.
    ''' </summary>
    Private _theCompositeKey As String
    Private _description As String
    ''' <summary>
    ''' Passed as the clear flag on multi-chunk saves and on clears. The single-chunk save path
    ''' passes True instead.
    ''' </summary>
    Private _clearPrevious As Boolean
    Private _theArrayofValues() As String
    Private _noOfSubStrings As Integer
    Private _defaultReturnValue As String
    Private _returnString As String = Nothing
    ''' <summary>
    ''' Set before a retrieve request and cleared by HandleDoneGettingSettings.
    ''' RetrieveLargeStringSetting loops until it becomes False.
    ''' </summary>
    Private _waitingForSettings As Boolean

    Private WithEvents _MyXDSProxy As New LargeStringXDSCB

    ''' <summary>
    ''' Requests the large-string section for the current user, application and module as soon as
    ''' the instance is created.
    ''' </summary>
    Public Sub New(ByVal pAppID As String, ByVal pModID As String)
        With Me
            ._appID = pAppID
            ._modID = pModID
        End With
        Call TELTANORSystem.TELTANORNetBase.TELTANORStartup.GetSettings(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName, _appID, _modID, LARGESECTION, "", False, True)
    End Sub

    ''' <summary>
    ''' Writes the chunk count under the composite key "Section.Key" and the chunks under
    ''' "Section.Key.1" to "Section.Key.n", each with the description suffixed "_i". Example:
    ''' section "Grid", key "Cols" and three chunks give "Grid.Cols" = "3" plus "Grid.Cols.1" to
    ''' "Grid.Cols.3". Updates are queued with AddSettingsUpdate and sent together by
    ''' UpdateSettings.
    ''' </summary>
    Public Function SaveLargeStringSetting(ByVal theSection As String, ByVal theKey As String, ByVal theValue As String, ByVal theDescription As String) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim theCurrentSubKey As String = Nothing

        _userDefinedSection = theSection
        _userDefinedKey = theKey
        _value = theValue
        _description = theDescription

        'Error Checking
        If _userDefinedKey Is Nothing Then
            Throw New ApplicationException("Settings can't be saved without a Key")
        End If
        If _userDefinedSection Is Nothing Then
            Throw New ApplicationException("Settings can't be saved without a Section")
        End If
        If _userDefinedSection.Length > 14 Then
            Throw New ApplicationException("Section length can't be more than 14 characters")
        End If
        If _userDefinedKey.Length > 14 Then
            Throw New ApplicationException("Key length can't be more than 14 characters")
        End If
        If Not _description Is Nothing AndAlso _description.Length > 30 Then
            Throw New ApplicationException("Description length can't be more than 30 characters")
        End If

        _theCompositeKey = _userDefinedSection & "." & _userDefinedKey
        _theArrayofValues = SplitStringIntoFixedSizeStringArray(_value, MAXSIZE)
        ' When the splitter returns Nothing, the raw value is written uncapped under ".1", with a
        ' count of 1.
        If _theArrayofValues Is Nothing Then
            _noOfSubStrings = 1
            j = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate(LARGESECTION, _theCompositeKey, _noOfSubStrings.ToString, theDescription, True)
            j = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate(LARGESECTION, _theCompositeKey & "." & _noOfSubStrings.ToString, theValue, theDescription & "_" & "1", False)
            Call TELTANORSystem.TELTANORNetBase.QSSXDSProxy.UpdateSettings()
            Return True
        End If
        'CAP EACH ENTRY WITH MARKER_CHAR
        Call CapEntries(_theArrayofValues)

        ' The array was capped in place just above, so every chunk stored here carries the
        ' markers.
        _noOfSubStrings = _theArrayofValues.Length
        j = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate(LARGESECTION, _theCompositeKey, _noOfSubStrings.ToString, theDescription, _clearPrevious)
        i = 0
        For Each oneValue As String In _theArrayofValues
            i = i + 1
            theCurrentSubKey = _theCompositeKey & "." & i.ToString
            j = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate(LARGESECTION, theCurrentSubKey, oneValue, theDescription & "_" & i.ToString, _clearPrevious)

        Next
        Call TELTANORSystem.TELTANORNetBase.QSSXDSProxy.UpdateSettings()
        Return True
    End Function

    Private Sub CapEntries(ByVal theArray() As String)
        Dim i As Integer


        If theArray Is Nothing Then Exit Sub

        i = 0
        For Each aString As String In theArray
            theArray(i) = MARKER_CHAR & aString & MARKER_CHAR
            i = i + 1
        Next


    End Sub

    Private Function UnCapEntry(ByVal theEntry As String) As String
        If theEntry Is Nothing Then Return Nothing
        If theEntry.Length <= 2 Then Return Nothing

        Return theEntry.Substring(1, theEntry.Length - 2)

    End Function

    ''' <summary>
    ''' Blocks until the settings arrive. The private proxy is registered as the callback, and the
    ''' handler is attached before the request so a reply raised during the request is not missed.
    ''' Application.DoEvents keeps messages flowing until HandleDoneGettingSettings clears the flag.
    ''' Returns the stored string, or theDefaultValue when no count is stored.
    ''' </summary>
    Public Function RetrieveLargeStringSetting(ByVal theSection As String, ByVal theKey As String, ByVal theDefaultValue As String) As String
        Dim sb As New System.Text.StringBuilder


        RetrieveLargeStringSetting = Nothing

        _userDefinedSection = theSection
        _userDefinedKey = theKey
        _defaultReturnValue = theDefaultValue

        If _userDefinedKey Is Nothing Then Throw New ApplicationException("Settings can't be retrieved without a Key")
        If _userDefinedSection Is Nothing Then Throw New ApplicationException("Settings can't be retrieved without a Section")
        If _userDefinedSection.Length > 14 Then Throw New ApplicationException("Section length can't be more than 14 characters")
        If _userDefinedKey.Length > 14 Then Throw New ApplicationException("Key length can't be more than 14 characters")

        _theCompositeKey = _userDefinedSection & "." & _userDefinedKey
        _returnString = Nothing
        _waitingForSettings = True

        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.RegisterXDSCallBack(_MyXDSProxy)
        AddHandler _MyXDSProxy.DoneGettingSettings, AddressOf HandleDoneGettingSettings
        TELTANORSystem.TELTANORNetBase.TELTANORStartup.GetSettings(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName, _appID, _modID, LARGESECTION, "", False, False)
        ' UI events can run inside this loop. No other call on this instance may start before the
        ' flag clears, because it would overwrite the shared key fields.
        Do While _waitingForSettings
            Application.DoEvents()
        Loop
        ' Hands the callback back to TELNEZA.EntryPoint._XDSCB. This runs only after the wait
        ' ends, so the call does not return until a reply has been handled.
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.RegisterXDSCallBack(TELNEZA.EntryPoint._XDSCB)

        Return _returnString

    End Function


    ''' <summary>
    ''' Sends only the count entry under the composite key, with no value or description. The
    ''' numbered chunk entries are not part of this update.
    ''' </summary>
    Public Function ClearLargeStringSetting(ByVal theSection As String, ByVal theKey As String) As Boolean

        Dim i As Integer

        _userDefinedSection = theSection
        _userDefinedKey = theKey
        _value = Nothing

        'Error Checking
        If _userDefinedKey Is Nothing Then
            Throw New ApplicationException("Settings can't be saved without a Key")
        End If
        If _userDefinedSection Is Nothing Then
            Throw New ApplicationException("Settings can't be saved without a Section")
        End If
        If _userDefinedSection.Length > 14 Then
            Throw New ApplicationException("Section length can't be more than 14 characters")
        End If
        If _userDefinedKey.Length > 14 Then
            Throw New ApplicationException("Key length can't be more than 14 characters")
        End If

        i = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate(LARGESECTION, _userDefinedSection & "." & _userDefinedKey, Nothing, Nothing, _clearPrevious)
        Call TELTANORSystem.TELTANORNetBase.QSSXDSProxy.UpdateSettings()
        Return True
    End Function

    ''' <summary>
    ''' Runs once per request, since it detaches itself first. Reads the chunk count stored under
    ''' the composite key, defaulting to "0", then joins chunks 1 to x with their markers removed.
    ''' </summary>
    Private Sub HandleDoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET)

        Dim i As Integer
        Dim x As Integer = 0
        Dim sb As New System.Text.StringBuilder
        Dim theCurrentSubKey As String = Nothing
        Dim aSubstring As String = Nothing


        RemoveHandler _MyXDSProxy.DoneGettingSettings, AddressOf HandleDoneGettingSettings

        Dim xString As String = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingValue(LARGESECTION, _theCompositeKey, "0")

        Try
            ' If the count is not numeric, x stays 0. The loop is then skipped, and the default
            ' value set below replaces the Nothing assigned in the Catch.
            x = CInt(xString)
        Catch ex As Exception
            _returnString = Nothing
            _waitingForSettings = False

        End Try
        For i = 1 To x
            theCurrentSubKey = _theCompositeKey & "." & i.ToString
            aSubstring = UnCapEntry(TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingValue(LARGESECTION, theCurrentSubKey, Nothing))
            sb.Append(aSubstring)
        Next


        ' A count of 0, whether stored or defaulted, returns the caller's default value instead of
        ' an empty string.
        If x = 0 Then _returnString = _defaultReturnValue Else _returnString = sb.ToString

        ' Cleared last, so the wait loop is released only after _returnString has been set.
        _waitingForSettings = False

    End Sub

    Private Sub _MyXDSProxy_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Handles _MyXDSProxy.DoneGettingSettings

    End Sub


End Class
