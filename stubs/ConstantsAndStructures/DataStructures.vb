' Stand-in for the maker's framework: the general data structures of TELTANORSystem.ConstantsAndStructures
' (phone numbers, contact details, and the raw records of the edit-rule and miscellaneous-parameter
' replies). ServerCommandInfo and ServerTaskInfo are further parts of the same class, in
' stubs/NetBase. The older names QSSSystem.ConstantsAndStructures.QSSDataStructures.X reach the very
' same nested types, because QSSDataStructures inherits TELTANORDataStructures.
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Class TELTANORDataStructures

        ''' <summary>
        ''' A phone number in its three fixed-width parts: area code (3), number (7) and
        ''' extension (4).
        ''' </summary>
        Public Structure PHONENUMBER
            Public AreaCode As String
            Public Number As String
            Public Extension As String

            ''' <summary>
            ''' Splits the text of a phone box, with or without its "(999) 000-0000" literals, into
            ''' a blank-padded area code (3), number (7) and extension (4): the first three digit
            ''' places are the area code, the next seven the number, the rest the extension.
            ''' </summary>
            Public Shared Function Parse(ByVal text As String) As PHONENUMBER
                Dim places As New System.Text.StringBuilder
                If text IsNot Nothing Then
                    Dim s As String = text.Replace("(", "").Replace(")", "").Replace("-", "")
                    ' The box's literal blank after ")" is no digit place.
                    If text.Contains(")") AndAlso s.Length > 3 AndAlso s.Chars(3) = " "c Then s = s.Remove(3, 1)
                    s = s.Replace("x", " ").Replace("X", " ")
                    places.Append(s)
                End If
                Dim all As String = places.ToString.PadRight(14)
                Dim result As PHONENUMBER
                result.AreaCode = all.Substring(0, 3)
                result.Number = all.Substring(3, 7)
                result.Extension = all.Substring(10).Trim.PadRight(4).Substring(0, 4)
                Return result
            End Function

            ''' <summary>
            ''' The number as a phone box shows it, "(555) 123-4567", followed by " x" and the
            ''' extension when there is one; an empty string when every part is blank.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim area As String = If(AreaCode, "").Trim
                Dim num As String = If(Number, "").Trim
                Dim ext As String = If(Extension, "").Trim
                If area.Length = 0 AndAlso num.Length = 0 AndAlso ext.Length = 0 Then Return ""
                num = num.PadRight(7)
                Dim text As String = "(" & area.PadLeft(3) & ") " & num.Substring(0, 3) & "-" & num.Substring(3)
                If ext.Length > 0 Then text &= " x" & ext
                Return text
            End Function
        End Structure

        ''' <summary>
        ''' One phone of a person (home or work).
        ''' </summary>
        Public Structure PHONEINFO
            Public Number As PHONENUMBER
        End Structure

        ''' <summary>
        ''' One address of a person (residential or mailing).
        ''' </summary>
        Public Structure CONTACTINFO
            Public Address As String
        End Structure

        ''' <summary>
        ''' A program option as the server keeps it.
        ''' </summary>
        Public Structure PROG_OPTION
            Public Value As String
        End Structure

        ''' <summary>
        ''' One field of an edit-rule request: its text goes into the request as it stands.
        ''' </summary>
        Public Structure EDIT_RULE_TABLE
            Public Record As String

            Public Overrides Function ToString() As String
                Return If(Record, "")
            End Function
        End Structure

        ''' <summary>
        ''' One edit-rule violation as the server returns it (an 89-character record).
        ''' </summary>
        Public Structure EDIT_RULE_VIOLATION_TABLE
            Public Record As String

            Public Sub FromString(ByVal theString As String)
                Record = theString
            End Sub
        End Structure

        ''' <summary>
        ''' The district's miscellaneous parameters as the server returns them (a 57-character
        ''' record).
        ''' </summary>
        Public Structure MISC_PARAMETERS
            Public Record As String

            Public Sub FromString(ByVal theString As String)
                Record = theString
            End Sub
        End Structure

    End Class

End Namespace

Namespace QSSSystem.ConstantsAndStructures

    ''' <summary>
    ''' The older name of TELTANORDataStructures: its nested structures are the TELTANOR ones.
    ''' </summary>
    Partial Public Class QSSDataStructures
        Inherits Global.TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
    End Class

End Namespace
