Imports System.Windows.Forms
Imports System.Text

''' <summary>
''' Represents a keyboard shortcut as modifier flags plus at most one other key drawn from a
''' caller-supplied ValidKeys list, with an arbitrary Tag. It can be stored either as a binary
''' ".key" file or as a compact "YNY|index|tag" string.
''' </summary>
<Serializable()> Public Class KeyCombination

    ''' <summary>
    ''' One formatter is shared by every serialize and deserialize call, so the Binder set in
    ''' DeserializeKeyCombination stays on it for all later calls.
    ''' </summary>
    Private Shared _BFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()

    ''' <summary>
    ''' Default folder for ".key" files. The code is appended directly, so the value must end with a
    ''' path separator, as "\Data\" does.
    ''' </summary>
    Private Shared _SerializationFolder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"

    ''' <summary>
    ''' Splits a packed Keys value into flags and a key. Example: Keys.Control Or Keys.S sets
    ''' IsControl, and masking with Keys.KeyCode leaves S, which becomes OtherKey only if S is in
    ''' pValidKeys. If pValidKeys is Nothing or holds no match, OtherKey stays Keys.None.
    ''' </summary>
    Public Sub New(ByVal keyCode As Integer, ByVal pValidKeys() As System.Windows.Forms.Keys, ByVal theTag As Object)

        Dim aKey As Keys

        With Me
            ._KeyValue = CType(keyCode, Keys)
            ._IsControl = (._KeyValue And Keys.Control) = Keys.Control
            ._IsShift = (._KeyValue And Keys.Shift) = Keys.Shift
            ._IsAlt = (._KeyValue And Keys.Alt) = Keys.Alt
            .ValidKeys = pValidKeys
            .Tag = theTag
            If .ValidKeys Is Nothing Then Exit Sub
            For Each aKey In .ValidKeys
                ' Modifier and None entries are skipped, so a bare modifier in the list is never
                ' taken as the other key.
                If aKey = Keys.Control Or aKey = Keys.Shift Or aKey = Keys.Alt Or aKey = Keys.None Then Continue For
                If (._KeyValue And Keys.KeyCode) = aKey Then
                    .OtherKey = aKey
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' All flags are cleared and OtherKey is None, so KeyValue always ends up as Keys.None. Only
    ''' ValidKeys and Tag carry information.
    ''' </summary>
    Public Sub New(ByVal pValidKeys() As System.Windows.Forms.Keys, ByVal theTag As Object)
        With Me
            ._IsControl = False
            ._IsShift = False
            ._IsAlt = False
            ._OtherKey = Keys.None
            .ValidKeys = pValidKeys
            .Tag = theTag
            Dim theKey As Keys = Keys.None
            If ._IsControl Then theKey = theKey Or Keys.Control
            If ._IsShift Then theKey = theKey Or Keys.Shift
            If ._IsAlt Then theKey = theKey Or Keys.Alt
            ._KeyValue = theKey
        End With

    End Sub

    ''' <summary>
    ''' Builds KeyValue by OR-ing the chosen modifiers with pOtherKey. Example: Control and Shift
    ''' with Keys.F5 give Keys.Control Or Keys.Shift Or Keys.F5. pOtherKey is stored as given and is
    ''' not checked against pValidKeys.
    ''' </summary>
    Public Sub New(ByVal pIsControl As Boolean, ByVal pIsShift As Boolean, ByVal pIsAlt As Boolean, ByVal pOtherKey As Keys, ByVal pValidKeys() As System.Windows.Forms.Keys, ByVal theTag As Object)

        With Me
            ._IsControl = pIsControl
            ._IsShift = pIsShift
            ._IsAlt = pIsAlt
            ._OtherKey = pOtherKey
            .ValidKeys = pValidKeys
            .Tag = theTag
            Dim theKey As Keys = Keys.None
            If ._IsControl Then theKey = theKey Or Keys.Control
            If ._IsShift Then theKey = theKey Or Keys.Shift
            If ._IsAlt Then theKey = theKey Or Keys.Alt
            If pOtherKey <> Keys.None Then theKey = theKey Or pOtherKey
            ._KeyValue = theKey
        End With

    End Sub


    Public Property Tag As Object


    Public Property ValidKeys As Keys()


    ''' <summary>
    ''' Shared by all instances, so changing it affects every later save and load.
    ''' </summary>
    Public Shared Property SerializationFolder As String
        Get
            Return _SerializationFolder
        End Get
        Set(value As String)
            _SerializationFolder = value
        End Set
    End Property


    Public Property OtherKey As Keys


    Public Property IsAlt As Boolean


    Public Property IsShift As Boolean


    Public Property IsControl As Boolean

    Public Property KeyValue As Keys

    ''' <summary>
    ''' Writes the combination to SerializationFolder &amp; code &amp; ".key", replacing any
    ''' existing file. Returns False for a Nothing argument, when the file can't be created, or when
    ''' serialization throws. The stream is closed whether or not serialization succeeds.
    ''' </summary>
    Public Shared Function SerializeKeyCombination(ByVal oneKeyCombination As KeyCombination, ByVal code As String) As Boolean

        Dim filePath As String = Nothing
        Dim aStream As System.IO.FileStream = Nothing

        If oneKeyCombination Is Nothing Then Return False

        Try

            filePath = _SerializationFolder & code & ".key"
            aStream = System.IO.File.Create(filePath)

        Catch ex As Exception
            Return False
        End Try

        Try

            _BFormatter.Serialize(aStream, oneKeyCombination)

        Catch ex As Exception
            Return False
        Finally

            aStream.Close()

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads back what SerializeKeyCombination wrote for the same code. Returns Nothing when the
    ''' file is missing, can't be opened, or its contents fail to deserialize or cast. The binder
    ''' built from the four listed types is installed before reading.
    ''' </summary>
    Public Shared Function DeserializeKeyCombination(ByVal code As String) As KeyCombination
        Dim filePath As String = _SerializationFolder & code & ".key"
        Dim aStream As System.IO.FileStream = Nothing
        Dim oneKeyCombination As KeyCombination = Nothing

        If System.IO.File.Exists(filePath) Then
            Try

                aStream = New System.IO.FileStream(filePath, System.IO.FileMode.Open)

            Catch ex As Exception
                Return Nothing
            End Try

            Try

                _BFormatter.Binder = New ApplicationSettings.ApplicationSettingsBinder(GetType(KeyCombination), GetType(Keys), GetType(Keys()), GetType(LinkNode))
                oneKeyCombination = CType(_BFormatter.Deserialize(aStream), KeyCombination)

            Catch ex As Exception
                oneKeyCombination = Nothing

            Finally
                aStream.Close()
            End Try
        Else
            oneKeyCombination = Nothing
        End If

        Return oneKeyCombination

    End Function

    ''' <summary>
    ''' Parses the output of ToCompactString. The first field holds three flag characters in the
    ''' order Control, Alt, Shift, each passed to HPYesNoToBoolean. The second field is an index
    ''' into pValidKeys, and the third becomes the Tag as a plain string. Example: "YNY|3|ABC" gives
    ''' Control and Shift, OtherKey = pValidKeys(3) and Tag "ABC". Fewer than three fields, or a
    ''' first field under three characters, throws.
    ''' </summary>
    Public Shared Function FromCompactString(ByVal theCompactString As String, ByVal pValidKeys() As System.Windows.Forms.Keys) As KeyCombination

        Dim aStr() As String
        Dim n As Integer
        Dim zIsControl As Boolean
        Dim zIsAlt As Boolean
        Dim zIsShift As Boolean
        Dim zOtherKey As Keys
        Dim zTheString As String = Nothing
        Dim zTheOtherKey As String = Nothing
        Dim zTag As String = Nothing
        Dim theKeyCombination As KeyCombination

        If theCompactString Is Nothing Then
            Return Nothing
        End If

        aStr = Split(theCompactString, "|")

        zTheString = aStr(0)
        zTheOtherKey = aStr(1)
        zTag = aStr(2)

        zIsControl = HPYesNoToBoolean(zTheString.Substring(0, 1))
        zIsAlt = HPYesNoToBoolean(zTheString.Substring(1, 1))
        zIsShift = HPYesNoToBoolean(zTheString.Substring(2, 1))
        zOtherKey = Keys.None
        Try
            ' A non-numeric index falls back to -1, the same value written for "no key", which
            ' leaves OtherKey as None.
            n = Integer.Parse(zTheOtherKey)
        Catch ex As Exception
            n = -1
        End Try
        If n >= 0 Then zOtherKey = pValidKeys(n)
        ' The constructor takes Shift before Alt, unlike the order in the string.
        theKeyCombination = New KeyCombination(zIsControl, zIsShift, zIsAlt, zOtherKey, pValidKeys, zTag)


        Return theKeyCombination
    End Function

    ''' <summary>
    ''' Builds a display label with the modifiers in Ctrl, Alt, Shift order, followed by the key
    ''' name. Digit keys D0–D9 lose their "D", so Control with Keys.D7 shows "Ctrl+7". With no other
    ''' key, the name "None" is appended.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim theStr As String = Nothing
        Dim sb As New StringBuilder



        If Me.IsControl Then
            sb.Append("Ctrl+")
        End If
        If Me.IsAlt Then
            sb.Append("Alt+")
        End If
        If Me.IsShift Then
            sb.Append("Shift+")
        End If

        theStr = Me.OtherKey.ToString
        If theStr.Length = 2 Then
            If theStr.Substring(0, 1) = "D" Then
                theStr = theStr.Substring(1, 1)
            End If
        End If

        If theStr IsNot Nothing Then
            sb.Append(theStr)
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' Produces "flags|index|tag" for FromCompactString. The index is OtherKey's position in
    ''' ValidKeys. It is -1 when OtherKey is None or not in the list, or when ValidKeys is Nothing,
    ''' because IndexOf then throws and the exception is caught. Example: Ctrl+Shift with OtherKey
    ''' at index 2 and no Tag gives "YNY|2|0".
    ''' </summary>
    Public Function ToCompactString() As String

        Dim theValue As Integer
        Dim sb As New StringBuilder

        With sb
            .Append(IIf(Me.IsControl, "Y", "N"))
            .Append(IIf(Me.IsAlt, "Y", "N"))
            .Append(IIf(Me.IsShift, "Y", "N"))
            .Append("|")
            If Me.OtherKey = Keys.None Then
                .Append("-1")
            Else
                Try
                    theValue = Array.IndexOf(ValidKeys, Me.OtherKey)
                    .Append(theValue.ToString)
                Catch ex As Exception
                    .Append("-1")
                End Try
            End If
            .Append("|")
            ' A LinkNode tag writes its trimmed MasterFileID and a MacroNode tag its trimmed Text.
            ' Any other tag type leaves the third field empty, and a Nothing tag writes "0".
            If Not (Tag Is Nothing) Then
                If Tag.GetType Is GetType(LinkNode) Then
                    .Append(Trim(CType(Tag, LinkNode).MasterFileID))
                ElseIf Tag.GetType Is GetType(MacroNode) Then
                    .Append(Trim(CType(Tag, MacroNode).Text))
                End If
            Else
                .Append("0")
            End If
        End With

        Return sb.ToString

    End Function


End Class
