Namespace EANewManager
''' <summary>
''' One payment record of PAY_PAYMENT_RECORDS: the 200-character D_PAY_PAYMENT text as the server
''' sends it, with the sequence number and update mode ("A" add, others change) that SaveData
''' sends after it.
''' </summary>
Public Class PAY_PAYMENT_RECORD
    Public Shared ReadOnly BUFFERSIZE As Integer = 200

    Private _Record As String
    Private _SeqNo As Integer
    Private _UpdateMode As String

    Public Sub New()
        _Record = Space(BUFFERSIZE)
    End Sub

    Public Sub New(ByVal theString As String)
        _Record = GetFixedLengthString(theString, BUFFERSIZE, " "c, True)
    End Sub

    Public Property Record() As String
        Get
            Return _Record
        End Get
        Set(ByVal value As String)
            _Record = value
        End Set
    End Property

    Public Property SeqNo() As Integer
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Integer)
            _SeqNo = value
        End Set
    End Property

    Public Property UpdateMode() As String
        Get
            Return _UpdateMode
        End Get
        Set(ByVal value As String)
            _UpdateMode = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return _Record
    End Function
End Class
End Namespace
