' Stand-in for the maker's framework: the SYSCTL settings record. The program sends it as the key of
' a stored object (SerializedObjectSaver: retrieve 08/01, save 08/02); the back-end stand-in keys the
' stored objects by its key fields.

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' The SYSCTL database: system-control record layouts.
    ''' </summary>
    Partial Public Class SYSCTL

        ''' <summary>
        ''' One setting of a user/application/module/section: the key part (Key*) names it, the Se*
        ''' part repeats the owner, Value holds the setting (empty in a key record).
        ''' Layout (352): UserId 32 | KeyUserId 32 | KeyAppId 8 | KeyModId 8 | KeySection 32 |
        ''' KeyKey 32 | SeUserId 32 | SeAppId 8 | SeModId 8 | SeSection 32 | Value 128.
        ''' </summary>
        Public Structure D_SETTINGS
            Public UserId As String
            Public KeyUserId As String
            Public KeyAppId As String
            Public KeyModId As String
            Public KeySection As String
            Public KeyKey As String
            Public SeUserId As String
            Public SeAppId As String
            Public SeModId As String
            Public SeSection As String
            Public Value As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(UserId, 32)
                f.Alpha(KeyUserId, 32)
                f.Alpha(KeyAppId, 8)
                f.Alpha(KeyModId, 8)
                f.Alpha(KeySection, 32)
                f.Alpha(KeyKey, 32)
                f.Alpha(SeUserId, 32)
                f.Alpha(SeAppId, 8)
                f.Alpha(SeModId, 8)
                f.Alpha(SeSection, 32)
                f.Alpha(Value, 128)
            End Sub
        End Structure

    End Class

End Namespace
