' Represents one menu entry as a tree node built from a fixed-width 160-character server record,
' and fetches the whole list from the server. RetrieveAll attaches two shared callbacks and sends
' one request. It then pumps the message loop while the shared flags _IsFinding and _IsProcessing
' are set. ProcessLinkNodeRetrieval clears the flags after splitting the reply with SplitRecords
' and parsing each slice with FromString, and HandleTimeout clears them when the server times out.
' Only MasterFileID is carried through custom serialization; the other fields are set by
' FromString or by the property setters.
Imports System
Imports System.IO.File
Imports System.Windows.Forms
Imports System.Data
Imports TELTANORSystem
Imports TelneZa.EntryPoint
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports System.Runtime.Serialization

<Serializable()> _
Public Class LinkNode
    Inherits TreeNode
    Implements ISerializable

#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Rebuilds the base TreeNode state, then restores only MasterFileID; On Error Resume Next
    ''' makes a missing or unreadable entry leave MasterFileID unset instead of failing
    ''' deserialization.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)

        On Error Resume Next

        With Me
            MasterFileID = CType(info.GetValue("MasterFileID", GetType(String)), String)
        End With
    End Sub

    ''' <summary>
    ''' Writes just MasterFileID alongside whatever the base serialization writes, so every other
    ''' field comes back at its default after a round trip.
    ''' </summary>
    Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) _
                    Implements ISerializable.GetObjectData

        If (info Is Nothing) Then
            Throw New ArgumentNullException("info")
        End If

        With Me

            info.AddValue("MasterFileID", .MasterFileID)

        End With

    End Sub

#End Region

#Region "Shared variables"
    ''' <summary>
    ''' Width of one server record; FromString rejects any other length and SplitRecords slices
    ''' reply buffers at this stride.
    ''' </summary>
    Friend Shared ReadOnly BUFFER_LENGTH As Integer = 160

    ''' <summary>
    ''' Shared wait flags: _IsFinding stays True until a reply or timeout arrives, and _IsProcessing
    ''' stays True while that reply is being parsed. _SearchResults holds the parsed nodes that
    ''' RetrieveAll returns.
    ''' </summary>
    Private Shared _IsFinding As Boolean
    Private Shared _IsProcessing As Boolean
    Private Shared _SearchResults() As LinkNode
#End Region

#Region "Private variables"
    Private _RecordType As String
    Private _MasterFileID As String
    '1 space
    Private _filler_1 As String = Space(1)
    Private _Description As String
    Private _Version As String
    Private _Category_1 As String
    Private _Category_2 As String
    Private _Category_3 As String
    Private _Category_RFU As String
    Private _ModuleOrTaskFlag As String
    Private _ModuleOrTaskName As String
    '1 space
    Private _filler_2 As String = Space(1)
    Private _TitleBarDescription As String
    ''' <summary>
    ''' Twenty spaces, matching the 20 characters at offsets 140–159 of a record, which FromString
    ''' does not read.
    ''' </summary>
    Private _AdditionalRFU As String = Space(20)
    Private _SecurityFlag As String
    Private _enabled As Boolean = True 'This is not to be transferred to the backend
    Private _writable As Boolean = True
    Private _HotKey As KeyCombination
    'This is not to be transferred to the backend
    <NonSerialized()> _
    Private _ChildQuickPeeks() As QuickPeekManager.QUICK_PEEK = Nothing

    ' Quick peeks associated by user
    <NonSerialized()> _
    Private _UserAssociatedQuickPeeks() As QuickPeekManager.QUICK_PEEK = Nothing

    ' Requires logging
    Private _RequiresLogging As Boolean = True
#End Region

#Region "Properties"
    Public Property AdditionalRFU() As String
        Get
            Return _AdditionalRFU
        End Get
        Set(ByVal Value As String)
            _AdditionalRFU = Value
        End Set
    End Property

    Public Property ChildQuickPeeks() As QuickPeekManager.QUICK_PEEK()
        Get
            Return _ChildQuickPeeks
        End Get
        Set(ByVal Value As QuickPeekManager.QUICK_PEEK())
            _ChildQuickPeeks = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
        End Set
    End Property

    Public Property ModuleOrTaskFlag() As String
        Get
            Return _ModuleOrTaskFlag
        End Get
        Set(ByVal Value As String)
            _ModuleOrTaskFlag = Value
        End Set
    End Property


    Public Property ModuleOrTaskName() As String
        Get
            Return _ModuleOrTaskName
        End Get
        Set(ByVal Value As String)
            _ModuleOrTaskName = Value
        End Set
    End Property

    Public Property TitleBarDescription() As String
        Get
            Return _TitleBarDescription
        End Get
        Set(ByVal Value As String)
            _TitleBarDescription = Value
        End Set
    End Property


    Public Property HotKey() As KeyCombination
        Get
            Return _HotKey
        End Get
        Set(ByVal Value As KeyCombination)
            _HotKey = Value
        End Set
    End Property

    Public Property SecurityFlag() As String
        Get
            Return _SecurityFlag
        End Get
        Set(ByVal Value As String)
            ' Each fixed-length setter passes a width equal to the slice FromString takes for that
            ' field, here 1 character.
            _SecurityFlag = CoreRoutines.GetFixedLengthString(Value, 1, " "c, True)
        End Set
    End Property

    Public Property Category_RFU() As String
        Get
            Return _Category_RFU
        End Get
        Set(ByVal Value As String)
            _Category_RFU = CoreRoutines.GetFixedLengthString(Value, 8, " "c, True)
        End Set
    End Property

    Public Property Category_3() As String
        Get
            Return _Category_3
        End Get
        Set(ByVal Value As String)
            _Category_3 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property


    Public Property Category_2() As String
        Get
            Return _Category_2
        End Get
        Set(ByVal Value As String)
            _Category_2 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property


    Public Property Category_1() As String
        Get
            Return _Category_1
        End Get
        Set(ByVal Value As String)
            _Category_1 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property

    Public Property UserAssociatedQuickPeeks() As QuickPeekManager.QUICK_PEEK()
        Get
            Return _UserAssociatedQuickPeeks
        End Get
        Set(ByVal Value() As QuickPeekManager.QUICK_PEEK)
            _UserAssociatedQuickPeeks = Value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = CoreRoutines.GetFixedLengthString(Value, 2, " "c, True)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            ' Besides storing the 50-wide value, this sets the node's visible Text and its Name to
            ' the trimmed description, so any Text set before this is replaced.
            _Description = CoreRoutines.GetFixedLengthString(Value, 50, " "c, True)
            Me.Text = Trim(_Description)
            Me.Name = Trim(_Description)
        End Set
    End Property

    Public Property MasterFileID() As String
        Get
            Return _MasterFileID
        End Get
        Set(ByVal Value As String)
            _MasterFileID = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property

    Public Property RecordType() As String
        Get
            Return _RecordType
        End Get
        Set(ByVal Value As String)
            _RecordType = CoreRoutines.GetFixedLengthString(Value, 1, " "c, True)
        End Set
    End Property

    ''' <summary>
    ''' Hides a node when it is Nothing, when its security flag is "X", or when its MasterFileID is
    ''' blank after trimming; every other node is shown.
    ''' </summary>
    Public Shared Function ShouldLinkNodeBeDisplayed(ByVal theLN As LinkNode) As Boolean
        If theLN Is Nothing Then Return False
        With theLN
            If Trim(.SecurityFlag) = "X" Then ShouldLinkNodeBeDisplayed = False : Exit Function
            If Trim(.MasterFileID).Length <= 0 Then ShouldLinkNodeBeDisplayed = False : Exit Function
        End With
        Return True
    End Function


#End Region

#Region "Public methods"

    ''' <summary>
    ''' Slices a record by fixed offsets: RecordType 0, MasterFileID 1–4, Description 6–55, Version
    ''' 56–57, three categories 58–69, Category_RFU 70–77, flag 78, ModuleOrTaskName 79–88 and
    ''' TitleBarDescription 90–139. Offsets 5 and 89 are the one-space fillers.
    ''' </summary>
    Public Shared Function FromString(ByVal buffer As String) As LinkNode
        ' A buffer of any length other than 160 raises InvalidCastException, so SplitRecords must
        ' hand over whole records.
        If buffer.Length <> BUFFER_LENGTH Then Throw New InvalidCastException(String.Format("The buffer length should be exactly {0}", BUFFER_LENGTH))
        Dim LN As New LinkNode

        With LN
            .RecordType = buffer.Substring(0, 1)
            .MasterFileID = buffer.Substring(1, 4)
            .Description = buffer.Substring(6, 50)
            .Version = buffer.Substring(56, 2)

            .Category_1 = buffer.Substring(58, 4)
            .Category_2 = buffer.Substring(62, 4)
            .Category_3 = buffer.Substring(66, 4)
            .Category_RFU = buffer.Substring(70, 8)

            .ModuleOrTaskFlag = buffer.Substring(78, 1)
            .ModuleOrTaskName = buffer.Substring(79, 10)

            .TitleBarDescription = buffer.Substring(90, 50)
        End With
        Return LN
    End Function

#End Region

#Region "Communication"
#Region "Retrieval"

    ''' <summary>
    ''' Blocks the caller until the server replies or times out. It returns Nothing on timeout, on
    ''' an empty reply, or when every record slot is blank.
    ''' </summary>
    Protected Friend Shared Function RetrieveAll(ByRef SearchSocket As TELTANORSocketProxy) As LinkNode()
        Dim SearchTerm As String = " "
        Dim ci As ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        ' Records are cached and cleared, and both handlers are attached before the command is
        ' sent, so a fast reply is not lost and no earlier reply's records are mixed in.
        With _SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()

            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        End With

        ' Set before sending; only ProcessLinkNodeRetrieval or HandleTimeout clear it, and one of
        ' them must run or this loop never ends.
        _IsFinding = True
        _SearchResults = Nothing

        ci = New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")

        With SearchSocket
            .SendCommand(ci, New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(ci, "10", "01", "00", "N", SearchTerm))
        End With

        ' DoEvents lets the UI thread keep dispatching messages, which is how the reply and
        ' timeout callbacks get a chance to run while this method waits.
        While _IsFinding
            System.Windows.Forms.Application.DoEvents()
        End While

        ' A second wait covers the parsing phase, so _SearchResults is only read after
        ' ProcessLinkNodeRetrieval has finished filling it.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _SearchResults

    End Function


    ''' <summary>
    ''' Detaches both handlers and ignores errors if they were already removed. It then clears both
    ''' flags so RetrieveAll stops waiting and returns the still-empty results.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval : Catch ex As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch ex As Exception : End Try
        _IsFinding = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    Protected Friend Shared Sub ProcessLinkNodeRetrieval(ByVal sender As Object, _
                                                                                           ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
                                                                                           ByVal strInfo As String, _
                                                                                           ByVal ServerReqStatus As ServerRequestStatus _
                                                            )
        ' Handlers are removed first so each registration in RetrieveAll handles exactly one
        ' reply.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' _IsProcessing is raised before _IsFinding drops, so RetrieveAll, on leaving its first
        ' loop, always finds the second flag set and waits for parsing.
        _IsProcessing = True
        _IsFinding = False

        Dim Records() As String = _SCB.Records
        Dim RecordsArr() As String

        With _SCB
            'If we didnt get anything back
            If Records(LBound(Records)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' A reply made only of blank or "0"-led slots yields Nothing here, and _SearchResults
            ' then stays Nothing.
            RecordsArr = SplitRecords(Records, BUFFER_LENGTH)
            If RecordsArr Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            'Erase the search results and redim preserve them
            ReDim _SearchResults(0)
            Dim i As Integer

            ' The array grows by one element each pass, so it always ends with exactly one node
            ' per kept record.
            For i = LBound(RecordsArr) To UBound(RecordsArr)
                ReDim Preserve _SearchResults(i)
                _SearchResults(i) = LinkNode.FromString(RecordsArr(i))
            Next i
        End With

        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Cuts each buffer into RecordLen-wide slices using 1-based Mid positions. For example, a
    ''' 320-character buffer gives 2 slices starting at 1 and 161. A slice is kept only if its first
    ''' character is neither a space nor "0", so blank padding slots are dropped.
    ''' </summary>
    Private Shared Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()
        Dim RecCount As Integer = 0
        Dim RecordsInBuffer As Integer
        Dim arrTemp() As String = Nothing
        Dim strTemp As String

        For i As Integer = LBound(RecordBuffers) To UBound(RecordBuffers)
            Dim StartChar As Integer = 1
            RecordsInBuffer = CInt(RecordBuffers(i).Length / RecordLen)
            For j As Integer = 0 To RecordsInBuffer - 1
                If Mid(RecordBuffers(i), StartChar, 1) <> " " AndAlso _
                   Mid(RecordBuffers(i), StartChar, 1) <> "0" _
                Then
                    RecCount = RecCount + 1
                    ReDim Preserve arrTemp(RecCount - 1)
                    strTemp = Mid(RecordBuffers(i), StartChar, RecordLen)
                    arrTemp(RecCount - 1) = Mid(RecordBuffers(i), StartChar, RecordLen)
                End If
                StartChar = StartChar + RecordLen
            Next j
        Next i

        ' Nothing when no slice was kept, which the caller treats as an empty result.
        Return arrTemp

    End Function
#End Region
#End Region

#Region "Miscellaneous"

    ''' <summary>
    ''' Module and task flags are compared exactly, with no trimming, against the single character
    ''' FromString takes from offset 78.
    ''' </summary>
    Public Shared Function IsModule(ByVal LN As LinkNode) As Boolean
        If LN Is Nothing Then Return False
        Return (LN.ModuleOrTaskFlag = "M")
    End Function


    Public Shared Function IsTask(ByVal LN As LinkNode) As Boolean
        If LN Is Nothing Then Return False
        Return (LN.ModuleOrTaskFlag = "T")
    End Function

    Public Shared Function IsModuleOrTask(ByVal LN As LinkNode) As Boolean
        If LN Is Nothing Then Return False
        ' Delegates to the instance methods, which apply the same "M"/"T" test.
        Return (LN.IsModule() Or LN.IsTask())
    End Function
#End Region

    ''' <summary>
    ''' Copies every field through its setter. Because Description is assigned after Text, the
    ''' clone's Text and Name end up as the trimmed description. The quick peek arrays are assigned
    ''' by reference, so the clone shares them with the original.
    ''' </summary>
    Public Overrides Function Clone() As Object

        Dim LN As LinkNode = CType(MyBase.Clone(), LinkNode)

        With LN
            .Text = Me.Text
            .Tag = Me.Tag
            .RecordType = Me.RecordType
            .MasterFileID = Me.MasterFileID
            .Description = Me.Description
            .Version = Me.Version
            .Category_1 = Me.Category_1
            .Category_2 = Me.Category_2
            .Category_3 = Me.Category_3
            .Category_RFU = Me.Category_RFU
            .ModuleOrTaskFlag = Me.ModuleOrTaskFlag
            .ModuleOrTaskName = Me.ModuleOrTaskName
            .HotKey = Me.HotKey
            .Enabled = Me.Enabled
            .Writable = Me.Writable
            .SecurityFlag = Me.SecurityFlag
            .ToolTipText = Me.ToolTipText
            .TitleBarDescription = Me.TitleBarDescription
            .AdditionalRFU = Me.AdditionalRFU
            .ChildQuickPeeks = Me.ChildQuickPeeks
            .UserAssociatedQuickPeeks = Me.UserAssociatedQuickPeeks
        End With
        Return LN
    End Function

    Public Overrides Function ToString() As String
        ' Returns the stored Description rather than the trimmed Text shown in the tree.
        Return (Description)
    End Function

    Public Function IsModule() As Boolean
        Return (ModuleOrTaskFlag = "M")
    End Function


    Public Function IsTask() As Boolean
        Return (ModuleOrTaskFlag = "T")
    End Function

    Public Function IsModuleOrTask() As Boolean
        Return (Me.IsModule() Or Me.IsTask())
    End Function
    Public Property Writable() As Boolean
        Get
            Return _writable
        End Get
        Set(ByVal Value As Boolean)
            _writable = Value
        End Set
    End Property
End Class
