' Stand-in for the maker's framework: the general routines and small types of TELTANORSystem.TELTANORNetBase
' that the program's data classes build on: CCollection (base of keyed record collections),
' CommandKey (one server query as DataprocessorX sends it), RecordNumberOf (where a reply's record
' count sits) and the delegates that receive a query's records.
Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' Receives the records of a query; <paramref name="isComplete"/> is False when the query ended
    ''' in an error instead of a reply.
    ''' </summary>
    Public Delegate Sub InsertRecordDelegate(ByVal records() As String, ByVal isComplete As Boolean)

    ''' <summary>
    ''' Receives the records of a query together with the server's closing message.
    ''' </summary>
    Public Delegate Sub InsertRecordsMessageDelegate(ByVal records() As String, ByVal message As String, ByVal isComplete As Boolean)

    ''' <summary>
    ''' A collection of objects, each optionally under a unique key, for classes that keep their
    ''' own typed collection (they add and read through BaseAdd and BaseItem).
    ''' </summary>
    Public Class CCollection
        Private ReadOnly _items As New List(Of Object)
        Private ReadOnly _keys As New List(Of String)
        ''' <summary>Position of the row a derived collection is filling.</summary>
        Protected RowIndex As Integer

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Sub Clear()
            _items.Clear()
            _keys.Clear()
        End Sub

        ''' <summary>
        ''' Adds an item, as a VB Collection does: at the end, or before or after the item named by
        ''' <paramref name="before"/> or <paramref name="after"/> (a key, or a position counted from
        ''' 0). A key must be unique; Nothing adds the item without one.
        ''' </summary>
        Protected Sub BaseAdd(ByVal item As Object, ByVal key As Object, ByVal before As Object, ByVal after As Object)
            Dim k As String = If(key Is Nothing, Nothing, CStr(key))
            If k IsNot Nothing AndAlso _keys.Contains(k) Then Throw New ArgumentException("The key is already in the collection.", "key")
            Dim position As Integer = _items.Count
            If before IsNot Nothing Then
                position = PositionOf(before)
            ElseIf after IsNot Nothing Then
                position = PositionOf(after) + 1
            End If
            _items.Insert(position, item)
            _keys.Insert(position, k)
        End Sub

        ''' <summary>The item at a position counted from 0.</summary>
        Protected Function BaseItem(ByVal index As Integer) As Object
            Return _items(index)
        End Function

        ''' <summary>The item added under a key.</summary>
        Protected Function BaseItem(ByVal key As String) As Object
            Return _items(PositionOf(key))
        End Function

        Private Function PositionOf(ByVal keyOrIndex As Object) As Integer
            If TypeOf keyOrIndex Is String Then
                Dim i As Integer = _keys.IndexOf(CStr(keyOrIndex))
                If i < 0 Then Throw New ArgumentException("The key is not in the collection.")
                Return i
            End If
            Dim index As Integer = CInt(keyOrIndex)
            If index < 0 OrElse index >= _items.Count Then Throw New ArgumentOutOfRangeException("index")
            Return index
        End Function
    End Class

    ''' <summary>
    ''' One server query: the task it runs under, its command, option, status and key, the record
    ''' count and size it sends with status "02", the size the reply is cut into, and the status
    ''' texts shown when it succeeds or fails.
    ''' </summary>
    Public Class CommandKey
        Public CK_TaskApp As String
        Public CK_TaskModule As String
        Public CK_TaskTask As String
        Public CK_Command As String
        Public CK_Option As String
        Public CK_ipStatus As String
        Public CK_ipEncrypt As String
        Public CK_Key As String
        Public CK_NumberofRecords As Integer
        Public CK_RecordSize As Integer
        ''' <summary>Cuts the reply into records of this many characters; 0 keeps them as received.</summary>
        Public CK_BufferSize As Integer
        ''' <summary>True sends the query without waiting for its reply.</summary>
        Public CK_BypassWait As Boolean
        Public CK_StatusMessageSuccess As String
        Public CK_StatusMessageFail As String
    End Class

    ''' <summary>
    ''' Where a reply carries its record count: when <see cref="UseRecordHeader"/> is set, the first
    ''' record starts with a header whose count is <see cref="Length"/> characters at
    ''' <see cref="StartIndex"/>; the count read is kept in <see cref="Count"/>.
    ''' </summary>
    Public Class RecordNumberOf
        Public UseRecordHeader As Boolean
        Public StartIndex As Integer
        Public Length As Integer
        Public Count As Integer
    End Class

End Namespace
