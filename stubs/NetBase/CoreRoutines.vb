' Stand-in for the maker's framework: CoreRoutines, the shared helpers for fixed-width fields, host
' dates, times and Y/N flags, key codes and form captions. The older names QSSSystem.QSSNetBase.CoreRoutines
' and TELTANORSystem.QSSNETBase.CoreRoutines are classes that inherit it, so their shared members are
' these ones.
Imports System.Globalization

Namespace TELTANORSystem.TELTANORNetBase

    Public Class CoreRoutines

        Private Shared ReadOnly UsCulture As CultureInfo = CultureInfo.GetCultureInfo("en-US")

#Region "Strings"

        ''' <summary>
        ''' Fits a value to exactly <paramref name="length"/> characters for a fixed-width field.
        ''' A longer value keeps its first characters; a shorter one is filled with
        ''' <paramref name="padChar"/> (a blank unless given): on the right when
        ''' <paramref name="padRight"/> is True (left-justified text), on the left when it is False
        ''' (right-justified, e.g. "7" with "0"c gives "07"); when it is not given, text padded with
        ''' blanks is left-justified and a number padded with "0" right-justified, as the callers
        ''' that leave it out expect. Nothing counts as an empty value.
        ''' </summary>
        Public Shared Function GetFixedLengthString(ByVal value As String, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal padRight As Boolean? = Nothing) As String
            If length <= 0 Then Return ""
            Dim s As String = If(value, "")
            If s.Length >= length Then Return s.Substring(0, length)
            If padRight.GetValueOrDefault(padChar <> "0"c) Then Return s.PadRight(length, padChar)
            Return s.PadLeft(length, padChar)
        End Function

        ''' <summary>
        ''' True when the value holds nothing but trailing blanks (Nothing and "" included).
        ''' </summary>
        Public Shared Function BlankStringValue(ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return True
            Return CStr(value).TrimEnd(" "c).Length < 1
        End Function

        ''' <summary>
        ''' Cuts a string into pieces of <paramref name="size"/> characters, in order; the last piece
        ''' holds what is left and may be shorter. Nothing or "" gives Nothing.
        ''' </summary>
        Public Shared Function SplitStringIntoFixedSizeStringArray(ByVal value As String, ByVal size As Integer) As String()
            If String.IsNullOrEmpty(value) Then Return Nothing
            If size <= 0 Then Throw New ArgumentOutOfRangeException("size")
            Dim count As Integer = (value.Length + size - 1) \ size
            Dim pieces(count - 1) As String
            For i As Integer = 0 To count - 1
                pieces(i) = value.Substring(i * size, Math.Min(size, value.Length - i * size))
            Next
            Return pieces
        End Function

        ''' <summary>
        ''' Formats a numeric value with a number pattern such as "##0.00" (180 gives "180.00"). A
        ''' blank value gives ""; any other text that is not a number is returned trimmed, as it
        ''' stands.
        ''' </summary>
        Public Shared Function FormatNumericString(ByVal value As Object, ByVal format As String) As String
            If BlankStringValue(value) Then Return ""
            Dim s As String = CStr(value).Trim
            Dim number As Decimal
            If Not Decimal.TryParse(s, NumberStyles.Number, UsCulture, number) Then Return s
            Return number.ToString(format, UsCulture)
        End Function

#End Region

#Region "Y/N flags"

        ''' <summary>
        ''' The host's flag for a Boolean: "Y" or "N".
        ''' </summary>
        Public Shared Function BooleanToHPYesNo(ByVal value As Boolean) As String
            Return If(value, "Y", "N")
        End Function

        ''' <summary>
        ''' True only for the host's "Y" flag (any case, blanks around it ignored).
        ''' </summary>
        Public Shared Function HPYesNoToBoolean(ByVal value As String) As Boolean
            If value Is Nothing Then Return False
            Return String.Equals(value.Trim, "Y", StringComparison.OrdinalIgnoreCase)
        End Function

#End Region

#Region "Dates and times"

        ''' <summary>
        ''' Widens a year to four digits. A one- or two-digit year goes to the century that puts it
        ''' no more than 20 years ahead of today (with today in 2025: "24" gives "2024", "7" gives
        ''' "2007", "60" gives "1960"); a year of 100 or more is returned as four digits ("2024" stays,
        ''' "202" gives "0202"). Text that is not a whole number throws, as CInt does.
        ''' </summary>
        Public Shared Function getFullYear(ByVal year As String) As String
            Dim y As Integer = CInt(year)
            If y >= 0 AndAlso y < 100 Then
                Dim thisYear As Integer = Date.Today.Year
                y += (thisYear \ 100) * 100
                If y > thisYear + 20 Then y -= 100
            End If
            Return y.ToString("0000", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A date as the host's eight-character CCYYMMDD text; the zero date (no date) gives eight
        ''' blanks.
        ''' </summary>
        Public Shared Function getCCYYMMDDStringFromDate(ByVal value As Date) As String
            If value = Date.MinValue Then Return Space(8)
            Return value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A date as eight-character MMDDYYYY text; the zero date (no date) gives eight blanks.
        ''' </summary>
        Public Shared Function getMMDDYYYYFromDate(ByVal value As Date) As String
            If value = Date.MinValue OrElse value = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE Then Return Space(8)
            Return value.ToString("MMddyyyy", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Reads the host's CCYYMMDD text. Blanks, zeros or text that is no valid date give the
        ''' zero date (Date.MinValue).
        ''' </summary>
        Public Shared Function getDateFromCCYYMMDDString(ByVal value As String) As Date
            Dim result As Date
            If value IsNot Nothing AndAlso Date.TryParseExact(value.Trim, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then
                Return result
            End If
            Return Date.MinValue
        End Function

        ''' <summary>
        ''' Reads a date from a Date or from text: eight digits as CCYYMMDD (or else MMDDYYYY), or a
        ''' written date such as "07/01/2024". Nothing, blanks, zeros or text that is no valid date
        ''' give the zero date (Date.MinValue).
        ''' </summary>
        Public Shared Function StringToDate(ByVal value As Object) As Date
            If TypeOf value Is Date Then Return CDate(value)
            If BlankStringValue(value) Then Return Date.MinValue
            Dim s As String = CStr(value).Trim
            Dim result As Date
            If s.Length = 8 AndAlso IsAllDigits(s) Then
                If Date.TryParseExact(s, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then Return result
                If Date.TryParseExact(s, "MMddyyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then Return result
                Return Date.MinValue
            End If
            If Date.TryParse(s, UsCulture, DateTimeStyles.None, result) Then Return result
            Return Date.MinValue
        End Function

        ''' <summary>
        ''' Shows a time of day kept in the host's clock format (hours, minutes, seconds and tenths
        ''' of a second, one byte each from the highest) with a .NET time format such as
        ''' "HH:mm:ss": 13:45:30 is &amp;H0D2D1E00 and gives "13:45:30".
        ''' </summary>
        Public Shared Function HPTimetoStrMulti(ByVal hpTime As Integer, ByVal format As String) As String
            Dim hours As Integer = (hpTime >> 24) And &HFF
            Dim minutes As Integer = (hpTime >> 16) And &HFF
            Dim seconds As Integer = (hpTime >> 8) And &HFF
            Dim tenths As Integer = hpTime And &HFF
            Dim time As New Date(1, 1, 1, hours, minutes, seconds, tenths * 100)
            Return time.ToString(format, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function IsAllDigits(ByVal s As String) As Boolean
            For Each c As Char In s
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return True
        End Function

#End Region

#Region "Keys"

        ''' <summary>
        ''' True for the function keys F1 to F24.
        ''' </summary>
        Public Shared Function IsFunctionKey(ByVal key As Keys) As Boolean
            Return key >= Keys.F1 AndAlso key <= Keys.F24
        End Function

        ''' <summary>
        ''' True for the keys that move the caret or the selection: the arrows, Home, End, Page Up
        ''' and Page Down.
        ''' </summary>
        Public Shared Function IsNavigationKey(ByVal key As Keys) As Boolean
            Select Case key
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' True for the digit keys of the main keyboard and of the number pad.
        ''' </summary>
        Public Shared Function IsNumberKey(ByVal key As Keys) As Boolean
            Return (key >= Keys.D0 AndAlso key <= Keys.D9) OrElse (key >= Keys.NumPad0 AndAlso key <= Keys.NumPad9)
        End Function

#End Region

#Region "Forms"

        ''' <summary>
        ''' Sets a form's caption to the title, the district text centred in a 120-character line,
        ''' and the product line at the end. The forms call it on every paint, so the caption is
        ''' set only when it changes.
        ''' </summary>
        Public Shared Sub SetupFormCaption(ByVal form As Form, ByVal title As String, ByVal district As String, Optional ByVal productLine As String = "")
            title = If(title, "")
            district = If(district, "")
            productLine = If(productLine, "")
            Dim gap As Integer = Math.Max(0, (120 - (title.Length + district.Length + productLine.Length)) \ 2)
            Dim caption As String = title & Space(gap) & district & Space(gap) & productLine
            If form.Text <> caption Then form.Text = caption
        End Sub

#End Region

    End Class

End Namespace

Namespace QSSSystem.QSSNetBase

    ''' <summary>
    ''' The older name of CoreRoutines.
    ''' </summary>
    Public Class CoreRoutines
        Inherits Global.TELTANORSystem.TELTANORNetBase.CoreRoutines
    End Class

End Namespace

Namespace TELTANORSystem.QSSNETBase

    ''' <summary>
    ''' CoreRoutines under the namespace that joins both names.
    ''' </summary>
    Public Class CoreRoutines
        Inherits Global.TELTANORSystem.TELTANORNetBase.CoreRoutines
    End Class

End Namespace
