' Stand-in for the maker's framework: the HREMP (human resources) record layouts that the program's
' position, experience and bonus-code lists cut their replies with. The program reads no field of
' them, so each layout keeps its record whole.

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' The HREMP database: human-resources record layouts.
    ''' </summary>
    Partial Public Class HREMP

        ''' <summary>
        ''' Position-control position; the program reads no field of it.
        ''' Layout (100): the record, kept whole.
        ''' </summary>
        Public Structure D_PC_POSITION
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New D_PC_POSITION(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As D_PC_POSITION
                Return New D_PC_POSITION(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 100)
            End Sub
        End Structure

        ''' <summary>
        ''' Bonus code; the program reads no field of it.
        ''' Layout (40): the record, kept whole.
        ''' </summary>
        Public Structure M_BONUS_CODE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_BONUS_CODE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_BONUS_CODE
                Return New M_BONUS_CODE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 40)
            End Sub
        End Structure

        ''' <summary>
        ''' Experience type; the program reads no field of it.
        ''' Layout (40): the record, kept whole.
        ''' </summary>
        Public Structure M_EXP_TYPE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_EXP_TYPE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_EXP_TYPE
                Return New M_EXP_TYPE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 40)
            End Sub
        End Structure

        ''' <summary>
        ''' Position-control bonus code; the program reads no field of it.
        ''' Layout (40): the record, kept whole.
        ''' </summary>
        Public Structure M_PC_BONUS_CODE
            Private _Record As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_PC_BONUS_CODE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_PC_BONUS_CODE
                Return New M_PC_BONUS_CODE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Raw(_Record, 40)
            End Sub
        End Structure

    End Class

End Namespace
