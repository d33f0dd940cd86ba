' Parses one fixed-width salary calculation result row of at least 1700 characters into string
' fields and an array of EMPLOYEE_BONUS_CODE objects. GetData runs the query held by the given
' DataManager and resets the fields through Initialize. It then hands only the first returned row
' to GetDataFromString, which slices that row at fixed offsets. Every value is kept as raw text,
' and only the reserved tail is trimmed. The properties expose the parsed values and let callers
' overwrite them.
Imports TELTANORSystem.TELTANORNetBase
Namespace EAManager
    Public Class SALARY_CALCULATION_RECORD

        ''' <summary>
        ''' Each scalar field holds its slice exactly as cut, padding included, so callers must trim
        ''' or convert it themselves.
        ''' </summary>
        Private _RecalculatedBasePay As String
        Private _RecalculatedTotalPay As String
        Private _PaySchedule As String
        Private _RecalculatedPayRate As String
        Private _RecalculatedRatePerHour As String
        Private _RecalculatedRatePerDay As String
        Private _PayType As String
        Private _LongevityPlateau As String
        Private _LongevityDollarRate As String
        Private _LongevityPercentRate As String
        Private _RecalculatedDaysPaid As String
        ''' <summary>
        ''' Holds one entry per chunk of the 1560-character bonus block, and stays Nothing until a
        ''' row is parsed.
        ''' </summary>
        Private _BonusCodes As EMPLOYEE_BONUS_CODE()
        Private _RFU As String 'empty string, 50 characters long

        ''' <summary>
        ''' This is the minimum row length: 90 characters of scalar fields, then a 1560-character
        ''' bonus block at offset 90, then a 50-character reserved tail at offset 1650, which adds
        ''' up to 1700.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 1700

        ''' <summary>
        ''' Leaves every field Nothing. GetData calls Initialize before reading, so after GetData
        ''' the fields hold empty strings even when no row comes back.
        ''' </summary>
        Public Sub New()
        End Sub

        Private Sub Initialize()
            _RecalculatedBasePay = ""
            _RecalculatedTotalPay = ""
            _PaySchedule = ""
            _RecalculatedPayRate = ""
            _RecalculatedRatePerHour = ""
            _RecalculatedRatePerDay = ""
            _PayType = ""
            _LongevityPlateau = ""
            _LongevityDollarRate = ""
            _LongevityPercentRate = ""
            _RecalculatedDaysPaid = ""
            _BonusCodes = Nothing
            _RFU = ""
        End Sub

        ''' <summary>
        ''' Returns False for null, blank or short input without touching any field, and on success
        ''' replaces every field. If an exception is raised part way through, it returns False but
        ''' keeps the fields already assigned.
        ''' </summary>
        Private Function GetDataFromString(ByVal theString As String) As Boolean
            Dim tmpSuccess As Boolean = False
            Dim tmpstring As String = theString

            If String.IsNullOrEmpty(Trim(tmpstring)) Then Return tmpSuccess
            ' Rows longer than 1700 characters are accepted, and everything past character 1700 is
            ' ignored.
            If tmpstring.Length < BUFFERSIZE Then Return tmpSuccess
            Try
                Dim tmpBonus As String
                Dim tmpArray() As String
                Dim tmpIndex As Integer
                tmpSuccess = True
                ' The offsets are cumulative, so each start is the previous start plus its width.
                ' For example, 12+12 gives 24 for PaySchedule, and 84+6 ends the scalar part at
                ' 90.
                _RecalculatedBasePay = tmpstring.Substring(0, 12)
                _RecalculatedTotalPay = tmpstring.Substring(12, 12)
                _PaySchedule = tmpstring.Substring(24, 6)
                _RecalculatedPayRate = tmpstring.Substring(30, 12)
                _RecalculatedRatePerHour = tmpstring.Substring(42, 6)
                _RecalculatedRatePerDay = tmpstring.Substring(48, 8)
                _PayType = tmpstring.Substring(56, 2)
                _LongevityPlateau = tmpstring.Substring(58, 2)
                _LongevityDollarRate = tmpstring.Substring(60, 12)
                _LongevityPercentRate = tmpstring.Substring(72, 12)
                _RecalculatedDaysPaid = tmpstring.Substring(84, 6)
                'BONUS CODES LOGIC
                tmpBonus = theString.Substring(90, 1560)
                ' The 1560-character block is cut into chunks of EMPLOYEE_BONUS_CODE.BUFFERSIZE
                ' characters. Each chunk goes to the EMPLOYEE_BONUS_CODE constructor, so blank
                ' slots still produce objects.
                tmpArray = SplitStringIntoFixedSizeStringArray(tmpBonus, EMPLOYEE_BONUS_CODE.BUFFERSIZE)
                ' Sizing by UBound gives exactly one array slot per chunk.
                ReDim _BonusCodes(UBound(tmpArray))
                tmpIndex = 0
                ' The loop reuses tmpstring as its variable. theString still holds the full row,
                ' which is why the reserved tail is read from it afterwards.
                For Each tmpstring In tmpArray
                    _BonusCodes(tmpIndex) = New EMPLOYEE_BONUS_CODE(tmpstring)
                    tmpIndex = tmpIndex + 1
                Next
                _RFU = theString.Substring(1650, 50).Trim
            Catch ex As Exception
                tmpSuccess = False
            End Try
            Return tmpSuccess
        End Function

        ''' <summary>
        ''' Returns True only when the query reports success and the first row parses; any further
        ''' rows are ignored.
        ''' </summary>
        Public Function GetData(ByVal DM As DataManager.DataManager) As Boolean
            ' The reset runs first, so values from an earlier call are cleared even when no row
            ' comes back.
            Initialize()

            Dim ErrorCode As Boolean

            Dim tmpArray() As String = Nothing
            ErrorCode = DM.ExecuteQueryCommand(tmpArray)
            'It is supposed to be only one record or NONE
            GetData = False
            ' Here ErrorCode is True on success. A Nothing or empty result array leaves the result
            ' False.
            If ErrorCode And (tmpArray IsNot Nothing AndAlso tmpArray.Length > 0) Then
                GetData = GetDataFromString(tmpArray(0))
            End If
        End Function

        Public Property RecalculatedBasePay As String
            Get
                Return _RecalculatedBasePay
            End Get
            Set(ByVal value As String)
                _RecalculatedBasePay = value
            End Set
        End Property

        Public Property RecalculatedTotalPay As String
            Get
                Return _RecalculatedTotalPay
            End Get
            Set(ByVal value As String)
                _RecalculatedTotalPay = value
            End Set
        End Property

        Public Property PaySchedule As String
            Get
                Return _PaySchedule
            End Get
            Set(ByVal value As String)
                _PaySchedule = value
            End Set
        End Property

        Public Property RecalculatedPayRate As String
            Get
                Return _RecalculatedPayRate
            End Get
            Set(ByVal value As String)
                _RecalculatedPayRate = value
            End Set
        End Property

        Public Property RecalculatedRatePerHour As String
            Get
                Return _RecalculatedRatePerHour
            End Get
            Set(ByVal value As String)
                _RecalculatedRatePerHour = value
            End Set
        End Property

        Public Property RecalculatedRatePerDay As String
            Get
                Return _RecalculatedRatePerDay
            End Get
            Set(ByVal value As String)
                _RecalculatedRatePerDay = value
            End Set
        End Property

        Public Property PayType As String
            Get
                Return _PayType
            End Get
            Set(ByVal value As String)
                _PayType = value
            End Set
        End Property

        Public Property LongevityPlateau As String
            Get
                Return _LongevityPlateau
            End Get
            Set(ByVal value As String)
                _LongevityPlateau = value
            End Set
        End Property

        Public Property LongevityDollarRate As String
            Get
                Return _LongevityDollarRate
            End Get
            Set(ByVal value As String)
                _LongevityDollarRate = value
            End Set
        End Property

        Public Property LongevityPercentRate As String
            Get
                Return _LongevityPercentRate
            End Get
            Set(ByVal value As String)
                _LongevityPercentRate = value
            End Set
        End Property

        Public Property RecalculatedDaysPaid As String
            Get
                Return _RecalculatedDaysPaid
            End Get
            Set(ByVal value As String)
                _RecalculatedDaysPaid = value
            End Set
        End Property

        Public Property BonusCodes As EMPLOYEE_BONUS_CODE()
            Get
                Return _BonusCodes
            End Get
            Set(ByVal value As EMPLOYEE_BONUS_CODE())
                _BonusCodes = value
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
