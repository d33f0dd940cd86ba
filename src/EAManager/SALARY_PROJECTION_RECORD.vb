' Holds one salary projection result and fills it from the first row that a DataManager query
' returns. GetData clears the fields with Initialize, runs the query and passes the first returned
' string to GetDataFromString. GetDataFromString slices that string by fixed offsets into three
' amount strings, an array of EMPLOYEE_BONUS_CODE entries and a trailing RFU text. The properties
' then expose those values; before GetData runs they are all Nothing.
Imports TELNEZA.DataManager
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
Public Class SALARY_PROJECTION_RECORD

#Region "Member variables"
    Private _TotalProjectionAmount As String
    Private _BaseProjectionAmount As String
    Private _TotalProjectedBonusAmount As String

    Private _BonusCodes As EMPLOYEE_BONUS_CODE()

    Private _RFU As String

    ''' <summary>
    ''' Minimum length GetDataFromString accepts: 12 + 12 + 12 for the amounts, 1560 for the bonus
    ''' details and 50 for RFU add up to 1646.
    ''' </summary>
    Public Shared ReadOnly BUFFERSIZE As Integer = 1646

#End Region

#Region "Constructor"
    Public Sub New()
    End Sub
#End Region

#Region "Initialize"
    ''' <summary>
    ''' GetData runs this first, so a query that returns no row leaves empty strings and no bonus
    ''' array rather than values from an earlier read.
    ''' </summary>
    Private Sub Initialize()
        _TotalProjectionAmount = ""
        _BaseProjectionAmount = ""
        _TotalProjectedBonusAmount = ""

        _BonusCodes = Nothing

        _RFU = ""
    End Sub
#End Region

#Region "GetDataFromString"
    Private Function GetDataFromString(ByVal theString As String) As Boolean
        Const FncNam As String = "GetDataFromString"
        Dim ReturnValue As Boolean
        Dim TmpStr As String
        Dim TmpArr As String()
        Dim i As Integer
        Dim theDetailString As String

        ReturnValue = False

        TmpStr = theString

        'This can be ignored and not set as an error
        If String.IsNullOrEmpty(Trim(TmpStr)) Then Return ReturnValue

        'Check the length first
        'This is an error condition
        If TmpStr.Length < SALARY_PROJECTION_RECORD.BUFFERSIZE Then Return ReturnValue

        ' The length check above keeps every Substring below in range, so the Catch handles
        ' failures from splitting the details or building a bonus code. Fields set before such a
        ' failure keep their new values.
        Try
            ReturnValue = True

            'Populate the fields
            _TotalProjectionAmount = TmpStr.Substring(0, 12)
            ' The amounts are stored untrimmed, as the raw 12-character slices at offsets 0, 12
            ' and 24.
            _BaseProjectionAmount = TmpStr.Substring(12, 12)
            _TotalProjectedBonusAmount = TmpStr.Substring(24, 12)

            'Extract the whole list
            theDetailString = theString.Substring(36, 1560)
            ' The 1560-character span from offset 36 is cut into pieces of
            ' EMPLOYEE_BONUS_CODE.BUFFERSIZE, and the array gets one element for each piece.
            TmpArr = SplitStringIntoFixedSizeStringArray(theDetailString, EMPLOYEE_BONUS_CODE.BUFFERSIZE)
            ReDim _BonusCodes(UBound(TmpArr))

            i = 0
            For Each command As String In TmpArr
                _BonusCodes(i) = New EMPLOYEE_BONUS_CODE(command)
                i = i + 1
            Next

            ' RFU is the last 50 characters of the 1646-character layout, starting at offset 1596,
            ' with spaces trimmed; characters past 1646 are ignored.
            _RFU = theString.Substring(1596, 50).Trim

        Catch ex As Exception
            ' Set error condition
            ReturnValue = False
        End Try

        Return ReturnValue
    End Function

#End Region

#Region "GetData"
    ''' <summary>
    ''' Returns True only when the query succeeds, returns at least one row and that row parses;
    ''' rows after the first are ignored.
    ''' </summary>
    Public Function GetData(ByVal DM As DataManager.DataManager) As Boolean
        Const FncNam As String = "GetData"
        Dim ReturnValue As Boolean
        Dim theResults As String()

        Call Initialize()

        ReturnValue = False
        theResults = Nothing

        'Do not do any validation here - the calling module is responsible for doing the validation
        If DM.ExecuteQueryCommand(theResults) AndAlso
                (Not theResults Is Nothing AndAlso theResults.Length > 0) Then
            'There is a record
            ReturnValue = GetDataFromString(theResults(0))
        End If

        Return ReturnValue
    End Function

#End Region

#Region "Properties"
    Public Property TotalProjectionAmount() As String
        Get
            Return _TotalProjectionAmount
        End Get
        Set(ByVal value As String)
            _TotalProjectionAmount = value
        End Set
    End Property

    Public Property BaseProjectionAmount() As String
        Get
            Return _BaseProjectionAmount
        End Get
        Set(ByVal value As String)
            _BaseProjectionAmount = value
        End Set
    End Property

    Public Property TotalProjectedBonusAmount() As String
        Get
            Return _TotalProjectedBonusAmount
        End Get
        Set(ByVal value As String)
            _TotalProjectedBonusAmount = value
        End Set
    End Property

    Public Property BonusCodes() As EMPLOYEE_BONUS_CODE()
        Get
            Return _BonusCodes
        End Get
        Set(ByVal value As EMPLOYEE_BONUS_CODE())
            _BonusCodes = value
        End Set
    End Property

    Public Property RFU() As String
        Get
            Return _RFU
        End Get
        Set(ByVal value As String)
            _RFU = value
        End Set
    End Property
#End Region

End Class
End Namespace
