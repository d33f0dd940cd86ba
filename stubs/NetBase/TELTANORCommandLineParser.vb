' Stand-in for the maker's framework: TELTANORCommandLineParser, which reads the program's command
' line as key=value pairs (e.g. "modid=HRCART CARTRM empid=123456 PORT=7001 SID=HRDEV"). A word
' without "=" belongs to the value before it, so a value may hold spaces. Keys compare without case.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORCommandLineParser

        Private Shared _KeyPairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Parses the command line; True when it held at least one key=value pair.</summary>
        Public Shared Function ParseCmdLineString(ByVal commandLine As String) As Boolean
            Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim lastKey As String = Nothing
            For Each word As String In If(commandLine, "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim eq As Integer = word.IndexOf("="c)
                If eq > 0 Then
                    lastKey = word.Substring(0, eq).Trim(""""c)
                    pairs(lastKey) = word.Substring(eq + 1).Trim(""""c)
                ElseIf lastKey IsNot Nothing Then
                    pairs(lastKey) = (pairs(lastKey) & " " & word.Trim(""""c)).Trim()
                End If
            Next
            _KeyPairs = pairs
            Return pairs.Count > 0
        End Function

        ''' <summary>The pairs read by the last ParseCmdLineString.</summary>
        Public Shared ReadOnly Property GetCmdLineKeyPairs() As Dictionary(Of String, String)
            Get
                Return _KeyPairs
            End Get
        End Property

    End Class

End Namespace
