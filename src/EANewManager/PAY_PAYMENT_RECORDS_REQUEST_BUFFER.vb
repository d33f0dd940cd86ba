' Builds the fixed-width request string for a PAY payment-records query from a DISSN, an FY and an
' exclude-lump-rate flag.
Imports TELTANORSystem.TELTANORNetBase

Namespace EANewManager
Public Class PAY_PAYMENT_RECORDS_REQUEST_BUFFER
    Private _theDISSN As String
    Private _theFY As String
    Private _theExcludeLumpRate As String
    Private _theRFU As String

    Private Shared ReadOnly BUFFERSIZE As Integer = 50

    Public Sub New(ByVal theDISSN As String,
               ByVal theFY As String,
               ByVal theExcludeLumpRate As String)
        With Me
            ._theDISSN = theDISSN
            ._theFY = theFY
            ._theExcludeLumpRate = theExcludeLumpRate
        End With
    End Sub

    Public Overrides Function ToString() As String
        '--- convert the contents of the argument buffer to a character string
        Dim sbBuffer As New System.Text.StringBuilder(BUFFERSIZE)

        ' Field widths of 12 + 2 + 1, plus 35 trailing spaces, add up to exactly 50 characters,
        ' which matches BUFFERSIZE. GetFixedLengthString forces each value to its width using a
        ' space as the pad character, so the server receives each field at a fixed offset (0, 12
        ' and 14).
        With sbBuffer
            .Append(CoreRoutines.GetFixedLengthString(_theDISSN, 12, Space(1), True))
            .Append(CoreRoutines.GetFixedLengthString(_theFY, 2, Space(1), False))
            .Append(CoreRoutines.GetFixedLengthString(_theExcludeLumpRate, 1, Space(1), False))
            .Append(Space(35))
        End With

        Return sbBuffer.ToString()
    End Function

End Class
End Namespace
