' Reads salary schedule range rows. An instance built with a MESSAGE_COMMAND runs that query in
' GetDataFromDB. Each returned row becomes a new instance through the string constructor, which
' slices the row at fixed positions. The returned array is Nothing when the query fails or returns
' no rows.
Namespace EAManager
    Public Class SALARY_SCHEDULE_RANGES_RECORD
        Private _ID As String
        Private _Description As String
        Private _Abbreviation As String
        Private _RFU As String

        Private _MC As DataManager.MESSAGE_COMMAND
        ''' <summary>
        ''' A full row has at least 50 characters, while a row of exactly BUFFERSIZEPO (4)
        ''' characters carries only the ID.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 50
        Public Shared ReadOnly BUFFERSIZEPO As Integer = 4

        Private Sub Initialize()
            _ID = ""
            _Description = ""
            _Abbreviation = ""
            _RFU = ""
        End Sub

        Public Sub New(ByVal MC As TELNEZA.DataManager.MESSAGE_COMMAND)
            _MC = MC
        End Sub

        ''' <summary>
        ''' Initialize is not called here, so a rejected row leaves every field Nothing.
        ''' </summary>
        Public Sub New(ByVal theString As String)
            GetDataFromString(theString)
        End Sub

        Private Sub GetDataFromString(ByVal theString As String)
            Dim tmpstring As String = theString

            If String.IsNullOrEmpty(Trim(tmpstring)) Then Return
            ' The layout is ID at 0 for 4, Description at 4 for 30 and Abbreviation at 34 for 8,
            ' and all three values are trimmed. Characters 42 to 49 are not read; RFU is set to
            ' eight spaces instead. Non-blank rows of 1 to 3 or 5 to 49 characters are ignored.
            If tmpstring.Length = BUFFERSIZEPO Then
                ID = tmpstring.Substring(0, 4).Trim

            ElseIf tmpstring.Length < BUFFERSIZE Then
                Return

            Else
                ID = tmpstring.Substring(0, 4).Trim
                _Description = tmpstring.Substring(4, 30).Trim
                _Abbreviation = tmpstring.Substring(34, 8).Trim
                _RFU = Space(8)

            End If

        End Sub

        Public Function GetDataFromDB() As SALARY_SCHEDULE_RANGES_RECORD()

            Dim tmpObjArray As SALARY_SCHEDULE_RANGES_RECORD() = Nothing

            ' This resets only the querying instance, since the returned records are separate
            ' objects.
            Initialize()
            Dim DM = New TELNEZA.DataManager.DataManager(_MC)
            Dim ErrorCode As Boolean

            Dim tmpArray() As String = Nothing
            ErrorCode = DM.ExecuteQueryCommand(tmpArray)

            If ErrorCode And (tmpArray IsNot Nothing AndAlso tmpArray.Length > 0) Then
                ReDim tmpObjArray(UBound(tmpArray))
                Dim tmpIndex As Integer = 0
                For Each tmpstring In tmpArray
                    tmpObjArray(tmpIndex) = New SALARY_SCHEDULE_RANGES_RECORD(tmpstring)
                    tmpIndex = tmpIndex + 1
                Next
            End If

            Return tmpObjArray

        End Function

        Public Property ID As String
            Get
                Return _ID
            End Get
            Set(ByVal value As String)
                _ID = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        Public Property Abbreviation As String
            Get
                Return _Abbreviation
            End Get
            Set(ByVal value As String)
                _Abbreviation = value
            End Set
        End Property

        Public Property RFU As String
            Get
                Return _RFU
            End Get
            Set(ByVal value As String)
                _RFU = value
            End Set
        End Property

    End Class
End Namespace
