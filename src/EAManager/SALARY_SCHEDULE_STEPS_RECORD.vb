' Reads salary schedule step rows. A query instance runs its MESSAGE_COMMAND in GetDataFromDB and
' builds one record per returned row with the string constructor. That constructor takes a
' one-character valid flag and a block of 14-character amounts. The array is Nothing when the
' query fails or returns nothing.
Namespace EAManager
    Public Class SALARY_SCHEDULE_STEPS_RECORD
        Private _Valid As String
        ''' <summary>
        ''' Declared with upper bound 60, so it has 61 empty slots until a row is parsed. Parsing
        ''' replaces it with the array returned by the split.
        ''' </summary>
        Private _Amounts(60) As String
        Private _RFU As String

        Private _MC As DataManager.MESSAGE_COMMAND
        ''' <summary>
        ''' One flag character, 840 amount characters (60 amounts of 14) and 20 reserved characters
        ''' make 861.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 861

        ''' <summary>
        ''' _Amounts is not reset here and keeps its current contents.
        ''' </summary>
        Private Sub Initialize()
            _Valid = ""
            _RFU = ""
        End Sub

        Public Sub New(ByVal MC As TELNEZA.DataManager.MESSAGE_COMMAND)
            _MC = MC
        End Sub

        Public Sub New(ByVal theString As String)
            GetDataFromString(theString)
        End Sub

        Private Sub GetDataFromString(ByVal theString As String)
            Dim tmpstring As String = theString

            If String.IsNullOrEmpty(Trim(tmpstring)) Then Return
            ' Shorter rows, like null or blank ones, leave _Valid and _RFU Nothing and _Amounts as
            ' declared.
            If tmpstring.Length < BUFFERSIZE Then
                Return
            Else

                Me._Valid = tmpstring.Substring(0, 1).Trim
                Me._Amounts = SplitStringIntoFixedSizeStringArray(tmpstring.Substring(1, 840), 14)
                ' RFU is not read from the row; it is always set to 20 spaces.
                Me._RFU = Space(20)

            End If

        End Sub

        Public Function GetDataFromDB() As SALARY_SCHEDULE_STEPS_RECORD()

            Dim tmpObjArray As SALARY_SCHEDULE_STEPS_RECORD() = Nothing

            Initialize()
            Dim DM = New TELNEZA.DataManager.DataManager(_MC)
            Dim ErrorCode As Boolean

            Dim tmpArray() As String = Nothing
            ErrorCode = DM.ExecuteQueryCommand(tmpArray)

            If ErrorCode And (tmpArray IsNot Nothing AndAlso tmpArray.Length > 0) Then
                ReDim tmpObjArray(UBound(tmpArray))
                Dim tmpIndex As Integer = 0
                For Each tmpstring In tmpArray
                    tmpObjArray(tmpIndex) = New SALARY_SCHEDULE_STEPS_RECORD(tmpstring)
                    tmpIndex = tmpIndex + 1
                Next
            End If

            Return tmpObjArray

        End Function

        Public Property Valid As String
            Get
                Return _Valid
            End Get
            Set(ByVal value As String)
                _Valid = value
            End Set
        End Property

        Public Property Amounts As String()
            Get
                Return _Amounts
            End Get
            Set(ByVal value As String())
                _Amounts = value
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
