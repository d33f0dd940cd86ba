Namespace EAManager
    ''' <summary>
    ''' One work calendar of a district and fiscal year, parsed from a 60-character reply line:
    ''' district at 1-3 (zero-filled), fiscal year at 4-5, code at 6-9, name at 10-39, and 21
    ''' characters that are not read. GetDataFromDB asks the HRE/HRMFMN2 server with command 12/19
    ''' (request: district zero-filled to 3, year in 4, 4 spaces).
    ''' </summary>
    Public Class WORK_CALENDAR_RECORD
        Private _Code As String
        Private _Name As String

        Public Shared ReadOnly BUFFERSIZE As Integer = 60

        Public Sub New()
        End Sub

        Public Sub New(ByVal theString As String)
            GetDataFromString(theString)
        End Sub

        Private Sub GetDataFromString(ByVal theString As String)
            ' A line shorter than 60 characters is ignored, so both fields stay Nothing.
            If String.IsNullOrEmpty(Trim(theString)) Then Return
            If theString.Length < BUFFERSIZE Then Return
            _Code = theString.Substring(5, 4).Trim
            _Name = theString.Substring(9, 30).Trim
        End Sub

        ''' <summary>
        ''' Returns one record per reply line, or Nothing when the query fails or finds none.
        ''' </summary>
        Public Function GetDataFromDB(ByVal theDistrict As String, ByVal theFY As String) As WORK_CALENDAR_RECORD()
            Dim tmpObjArray As WORK_CALENDAR_RECORD() = Nothing
            Dim MC As New DataManager.MESSAGE_COMMAND
            With MC
                .Module = "HRMFMN2"
                .SearchSocket = _MySocketProxy
                .RequestBuffer = GetFixedLengthString(theDistrict, 3, "0"c, False) & GetFixedLengthString(theFY, 4, " "c, True) & Space(4)
                .MessageCommand = "12"
                .MessageOption = "19"
                .RecordSize = BUFFERSIZE
            End With
            Dim DM As New TELNEZA.DataManager.DataManager(MC)
            Dim tmpArray() As String = Nothing

            If DM.ExecuteQueryCommand(tmpArray) AndAlso tmpArray IsNot Nothing AndAlso tmpArray.Length > 0 Then
                ReDim tmpObjArray(UBound(tmpArray))
                For tmpIndex As Integer = 0 To UBound(tmpArray)
                    tmpObjArray(tmpIndex) = New WORK_CALENDAR_RECORD(tmpArray(tmpIndex))
                Next
            End If

            Return tmpObjArray
        End Function

        Public Property Code As String
            Get
                Return _Code
            End Get
            Set(ByVal value As String)
                _Code = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

    End Class
End Namespace
