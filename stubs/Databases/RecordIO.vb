' Stand-in for the maker's framework: the fixed-width field reader/writer that the stand-in's record
' layouts (RETSYS, PERPAY, GLDSYS, HREMP, SYSCTL) share. Each layout lists its fields once, in record
' order, in a Layout method; the same list reads a record (FromString / New(String)) and writes it
' (AsString), so both directions and GetSize always agree.
Imports System.Globalization

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' Walks a fixed-width record field by field. A reader takes the fields from a record string
    ''' (a short string reads as if padded with blanks); a writer appends them to a new record.
    ''' Text fields are left-justified and read back without trailing blanks; numbers are
    ''' right-justified; dates are CCYYMMDD, "00000000" for no date (Date.MinValue).
    ''' </summary>
    Friend NotInheritable Class RecordIO
        Private ReadOnly _source As String
        Private ReadOnly _target As System.Text.StringBuilder
        Private _pos As Integer

        Private Sub New(ByVal source As String, ByVal target As System.Text.StringBuilder)
            _source = source
            _target = target
        End Sub

        Friend Shared Function Reader(ByVal record As String) As RecordIO
            Return New RecordIO(If(record, ""), Nothing)
        End Function

        Friend Shared Function Writer() As RecordIO
            Return New RecordIO(Nothing, New System.Text.StringBuilder)
        End Function

        ''' <summary>The record written so far.</summary>
        Friend ReadOnly Property Text() As String
            Get
                Return _target.ToString
            End Get
        End Property

        Private ReadOnly Property Reading() As Boolean
            Get
                Return _target Is Nothing
            End Get
        End Property

        Private Function Take(ByVal width As Integer) As String
            Dim piece As String
            If _pos >= _source.Length Then
                piece = ""
            Else
                piece = _source.Substring(_pos, Math.Min(width, _source.Length - _pos))
            End If
            _pos += width
            Return piece.PadRight(width)
        End Function

        Private Sub Put(ByVal value As String, ByVal width As Integer, ByVal rightJustified As Boolean, ByVal fill As Char)
            If value Is Nothing Then value = ""
            If value.Length > width Then
                value = If(rightJustified, value.Substring(value.Length - width), value.Substring(0, width))
            End If
            _target.Append(If(rightJustified, value.PadLeft(width, fill), value.PadRight(width, fill)))
        End Sub

        ''' <summary>Text field, read without trailing blanks.</summary>
        Friend Sub Alpha(ByRef value As String, ByVal width As Integer)
            If Reading Then
                value = Take(width).TrimEnd(" "c)
            Else
                Put(value, width, False, " "c)
            End If
        End Sub

        ''' <summary>Text field kept at its full width (slots that callers cut with Mid).</summary>
        Friend Sub Raw(ByRef value As String, ByVal width As Integer)
            If Reading Then
                value = Take(width)
            Else
                Put(value, width, False, " "c)
            End If
        End Sub

        ''' <summary>Whole number, zero-filled on the left.</summary>
        Friend Sub Whole(ByRef value As Integer, ByVal width As Integer)
            If Reading Then
                value = 0
                Integer.TryParse(Take(width).Trim, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, value)
            ElseIf value < 0 Then
                Put("-" & CStr(-value).PadLeft(width - 1, "0"c), width, True, "0"c)
            Else
                Put(value.ToString(CultureInfo.InvariantCulture), width, True, "0"c)
            End If
        End Sub

        ''' <summary>Amount with a decimal point and the given decimals, right-justified.</summary>
        Friend Sub Amount(ByRef value As Decimal, ByVal width As Integer, ByVal decimals As Integer)
            If Reading Then
                value = 0D
                Decimal.TryParse(Take(width).Trim, NumberStyles.Number, CultureInfo.InvariantCulture, value)
            Else
                Put(Math.Round(value, decimals, MidpointRounding.AwayFromZero).ToString("F" & decimals, CultureInfo.InvariantCulture), width, True, " "c)
            End If
        End Sub

        Friend Sub Amount(ByRef value As Double, ByVal width As Integer, ByVal decimals As Integer)
            Dim d As Decimal = CDec(value)
            Amount(d, width, decimals)
            If Reading Then value = CDbl(d)
        End Sub

        ''' <summary>
        ''' Date as CCYYMMDD; "00000000" or blanks stand for no date (written for Date.MinValue and
        ''' for the date pickers' empty date).
        ''' </summary>
        Friend Sub DateField(ByRef value As Date)
            If Reading Then
                If Not Date.TryParseExact(Take(8), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then
                    value = Date.MinValue
                End If
            ElseIf value = Date.MinValue OrElse value = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE Then
                Put("00000000", 8, False, "0"c)
            Else
                Put(value.ToString("yyyyMMdd", CultureInfo.InvariantCulture), 8, False, "0"c)
            End If
        End Sub

        ''' <summary>A repeating group of text fields, each read without trailing blanks.</summary>
        Friend Sub List(ByRef values() As String, ByVal count As Integer, ByVal width As Integer)
            If Reading Then ReDim values(count - 1)
            For i As Integer = 0 To count - 1
                Dim item As String = Nothing
                If Not Reading AndAlso values IsNot Nothing AndAlso i <= values.GetUpperBound(0) Then item = values(i)
                Alpha(item, width)
                If Reading Then values(i) = item
            Next
        End Sub

        ''' <summary>Slot i (0-based) of a repeating group kept in one string.</summary>
        Friend Shared Function GetSlot(ByVal group As String, ByVal index As Integer, ByVal width As Integer) As String
            Dim start As Integer = index * width
            Dim padded As String = If(group, "").PadRight(start + width)
            Return padded.Substring(start, width)
        End Function

        ''' <summary>The group with slot i replaced by value (blank-padded or cut to the slot width).</summary>
        Friend Shared Function SetSlot(ByVal group As String, ByVal index As Integer, ByVal width As Integer, ByVal value As String) As String
            Dim start As Integer = index * width
            Dim padded As String = If(group, "").PadRight(start + width)
            Dim slot As String = If(value, "").PadRight(width).Substring(0, width)
            Return padded.Substring(0, start) & slot & padded.Substring(start + width)
        End Function
    End Class

End Namespace
