''' <summary>
''' Works out what an employee's SSN and external reference display should show, and how its two
''' caption labels should read, based on two mask strings from EntryPoint._SecuritySettings. The
''' GUIEMPID setting is checked first and, when it is set, decides the output by itself. Otherwise
''' the EMPMASK setting is used, and when both are blank the full formatted SSN is shown.
''' GetSSN_ExtRef returns the display strings, while the caption visibility, text and tag are left
''' in private fields that the caller reads through the read-only properties after that call. The
''' fields keep their values between calls, so ExtRef caption text and tag are only fresh after the
''' "1" or "2" options.
''' </summary>
Public Class SSNClass
    Private _lblSSNCaptionVisible As Boolean
    Private _lblSSNCaptionTag As String
    Private _lblSSNCaptionText As String
    Private _lblExtRefCaptionVisible As Boolean
    Private _lblExtRefCaptionTag As String
    Private _lblExtRefCaptionText As String

    Friend ReadOnly Property lblSSNCaptionVisible As Boolean
        Get
            Return _lblSSNCaptionVisible
        End Get
    End Property
    Friend ReadOnly Property lblSSNCaptionTag As String
        Get
            Return _lblSSNCaptionTag
        End Get
    End Property
    Friend ReadOnly Property lblSSNCaptionText As String
        Get
            Return _lblSSNCaptionText
        End Get
    End Property
    Friend ReadOnly Property lblExtRefCaptionVisible As Boolean
        Get
            Return _lblExtRefCaptionVisible
        End Get
    End Property
    Friend ReadOnly Property lblExtRefCaptionTag As String
        Get
            Return _lblExtRefCaptionTag
        End Get
    End Property
    Friend ReadOnly Property lblExtRefCaptionText As String
        Get
            Return _lblExtRefCaptionText
        End Get
    End Property

    ''' <summary>
    ''' SSNExtRef is replaced with a two-element array in which index 0 feeds the main label and
    ''' index 1 is filled only by GUIEMPID options "1" and "2". It becomes Nothing when any
    ''' exception is raised while the value is built.
    ''' </summary>
    Friend Sub GetSSN_ExtRef(ByVal e As Employee.EMP_DATA, ByRef SSNExtRef As String())
        Dim t() As String = New String(1) {}
        t = EnforceUserSecForDisplayPanel(e)
        SSNExtRef = t
    End Sub

    ''' <summary>
    ''' Caption fields are set as a side effect before returning, so they must be read after this
    ''' runs.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) As String()
        Dim result As String() = New String(1) {}
        ' MaskLen is the width ExtRef is zero-padded to. At 1, PadLeft leaves any non-empty ExtRef
        ' unchanged.
        Dim MaskLen As Integer = 1
        Try
            Dim guiMask As String = EntryPoint._SecuritySettings("GUIEMPID")
            ' A blank GUIEMPID falls straight through to the EMPMASK handling below.
            If String.IsNullOrEmpty(Trim(guiMask)) Then
            Else
                If Not String.IsNullOrEmpty(Trim(guiMask)) Then
                    ' The length check guards Substring(10, 1), which reads the eleventh
                    ' character. For example, in "1*****@@@@6" that character is "6", so MaskLen
                    ' becomes 6 and ExtRef "42" is shown as "000042".
                    If guiMask.Length > 10 Then
                        If IsNumeric(guiMask.Substring(10, 1)) Then
                            MaskLen = CInt(guiMask.Substring(10, 1))
                        End If
                    End If
                    ' Ten leading blanks followed by more characters mean no masking, so the full
                    ' formatted SSN is returned at once and EMPMASK is never consulted.
                    If Mid(guiMask, 1, 10) = Space(10) Then
                        With Me
                            ._lblExtRefCaptionVisible = False
                            ._lblSSNCaptionText = "SSN :"
                            ._lblSSNCaptionTag = "SSN :"
                        End With
                        result(0) = modGlobal.FormatSSN(e.SSN)
                        Return result
                    Else
                        ' The first character selects the option. Characters 2 to 10 form a
                        ' nine-character SSN template used by "S", "E", "1" and "2".
                        Dim guiMaskOption As String = CStr(guiMask(0))
                        Select Case guiMaskOption
                            Case "#"
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                End With
                                ' A missing or non-numeric ExtRef is treated as "0", meaning no
                                ' reference. A numeric value too large for Integer makes CInt
                                ' throw, which ends in a Nothing result.
                                If e.ExtRef Is Nothing OrElse Not IsNumeric(e.ExtRef) Then e.ExtRef = "0"
                                If CInt(e.ExtRef) <> 0 Then
                                    _lblSSNCaptionText = "Ext Ref# :"
                                    _lblSSNCaptionTag = "Ext Ref# :"
                                    result(0) = e.ExtRef.PadLeft(MaskLen, "0"c)
                                Else
                                    _lblSSNCaptionText = "SSN :"
                                    _lblSSNCaptionTag = "SSN :"
                                    result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                                End If
                            Case "*"
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                End With
                                _lblSSNCaptionText = "SSN :"
                                _lblSSNCaptionTag = "SSN :"
                                result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                            Case "%"
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                End With
                                _lblSSNCaptionText = "SSN :"
                                _lblSSNCaptionTag = "SSN :"
                                ' Mid(e.SSN, 6, 4) keeps characters 6 to 9, so "123456789" shows
                                ' as "***-**-6789".
                                result(0) = "***-**-" & Mid(e.SSN, 6, 4)
                            Case "S"
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                    ._lblSSNCaptionText = "SSN :"
                                    ._lblSSNCaptionTag = "SSN :"
                                End With
                                ' In the template, "@" copies the employee's SSN character at the
                                ' same position, and any other character is shown literally. For
                                ' example, "*****@@@@" with SSN "123456789" builds "*****6789"
                                ' before formatting. An SSN shorter than the template makes the
                                ' indexing throw.
                                Dim SSN As String = Mid(guiMask, 2, 9)
                                Dim sb As New System.Text.StringBuilder
                                For i As Integer = 1 To SSN.Length
                                    If Mid(SSN, i, 1) = "@" Then
                                        sb.Append(e.SSN(i - 1))
                                    Else
                                        sb.Append(SSN(i - 1))
                                    End If
                                Next
                                result(0) = modGlobal.FormatSSN(sb.ToString())
                            ' This shows ExtRef when there is a nonzero one, and otherwise falls
                            ' back to the templated SSN.
                            Case "E"
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                End With
                                If e.ExtRef Is Nothing OrElse Not IsNumeric(e.ExtRef) Then e.ExtRef = "0"
                                If CInt(e.ExtRef) <> 0 Then
                                    _lblSSNCaptionText = "Ext Ref# :"
                                    _lblSSNCaptionTag = "Ext Ref# :"
                                    result(0) = e.ExtRef.PadLeft(MaskLen, "0"c)
                                Else
                                    _lblSSNCaptionText = "SSN :"
                                    _lblSSNCaptionTag = "SSN :"
                                    Dim SSN As String = Mid(guiMask, 2, 9)
                                    ' bandera records whether the template reveals any real SSN
                                    ' character. When it does, spaces in the formatted result are
                                    ' turned into "*".
                                    Dim bandera As Boolean = SSN.Contains("@")
                                    'dtermind if the SSN mask is opportune
                                    Dim sb As New System.Text.StringBuilder
                                    For i As Integer = 1 To SSN.Length
                                        If Mid(SSN, i, 1) = "@" Then
                                            sb.Append(e.SSN(i - 1))
                                        Else
                                            sb.Append(SSN(i - 1))
                                        End If
                                    Next
                                    result(0) = modGlobal.FormatSSN(sb.ToString())
                                    If bandera Then
                                        result(0) = result(0).Replace(Space(1), "*")
                                    End If
                                End If
                            ' Both labels are shown here, with the templated SSN in result(0) and
                            ' ExtRef in result(1). A zero or missing ExtRef shows "no extref".
                            Case "1"
                                With Me
                                    ._lblExtRefCaptionVisible = True
                                    ._lblSSNCaptionText = "SSN :"
                                    ._lblSSNCaptionTag = "SSN :"
                                    ._lblExtRefCaptionText = "Ext Ref# :"
                                    ._lblExtRefCaptionTag = "Ext Ref# :"
                                End With
                                Dim SSN As String = Mid(guiMask, 2, 9)
                                Dim bandera As Boolean = SSN.Contains("@")
                                'dtermind if the SSN mask is opportune
                                Dim sb As New System.Text.StringBuilder
                                For i As Integer = 1 To SSN.Length
                                    If Mid(SSN, i, 1) = "@" Then
                                        sb.Append(e.SSN(i - 1))
                                    Else
                                        sb.Append(SSN(i - 1))
                                    End If
                                Next
                                result(0) = modGlobal.FormatSSN(sb.ToString())
                                If bandera Then
                                    result(0) = result(0).Replace(Space(1), "*")
                                End If
                                If e.ExtRef Is Nothing OrElse Not IsNumeric(e.ExtRef) Then e.ExtRef = "0"
                                If CInt(e.ExtRef) <> 0 Then
                                    result(1) = e.ExtRef.PadLeft(MaskLen, "0"c)
                                Else
                                    result(1) = "no extref"
                                End If
                            ' This is the reverse of option "1": ExtRef goes to result(0) under
                            ' the main caption and the templated SSN goes to result(1), with the
                            ' caption texts swapped to match.
                            Case "2"
                                With Me
                                    ._lblExtRefCaptionVisible = True
                                    ._lblSSNCaptionText = "Ext Ref# :"
                                    ._lblSSNCaptionTag = "Ext Ref# :"
                                    ._lblExtRefCaptionText = "SSN :"
                                    ._lblExtRefCaptionTag = "SSN :"
                                End With
                                If e.ExtRef Is Nothing OrElse Not IsNumeric(e.ExtRef) Then e.ExtRef = "0"
                                If CInt(e.ExtRef) <> 0 Then
                                    result(0) = e.ExtRef.PadLeft(MaskLen, "0"c)
                                Else
                                    result(0) = "no extref"
                                End If
                                Dim SSN As String = Mid(guiMask, 2, 9)
                                Dim bandera As Boolean = SSN.Contains("@")
                                'dtermind if the SSN mask is opportune
                                Dim sb As New System.Text.StringBuilder
                                For i As Integer = 1 To SSN.Length
                                    If Mid(SSN, i, 1) = "@" Then
                                        sb.Append(e.SSN(i - 1))
                                    Else
                                        sb.Append(SSN(i - 1))
                                    End If
                                Next
                                result(1) = modGlobal.FormatSSN(sb.ToString())
                                If bandera Then
                                    result(1) = result(1).Replace(Space(1), "*")
                                End If
                            ' An unrecognized option character shows a fully starred SSN.
                            Case Else
                                With Me
                                    ._lblExtRefCaptionVisible = False
                                    ._lblSSNCaptionText = "SSN :"
                                    ._lblSSNCaptionTag = "SSN :"
                                End With
                                result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                        End Select
                        ' Leaving the Try here skips the EMPMASK section, which is how GUIEMPID
                        ' takes precedence.
                        Exit Try
                    End If
                End If
            End If
            'comoponent script
            guiMask = EntryPoint._SecuritySettings("EMPMASK")
            ' EMPMASK is compared as a whole string rather than by its first character, and it has
            ' no template or pad length. Its "#" case therefore returns ExtRef without padding.
            If Not String.IsNullOrEmpty(Trim(guiMask)) Then
                Select Case guiMask
                    Case "#"
                        With Me
                            ._lblExtRefCaptionVisible = False
                        End With
                        If e.ExtRef Is Nothing OrElse Not IsNumeric(e.ExtRef) Then e.ExtRef = "0"
                        If CInt(e.ExtRef) <> 0 Then
                            _lblSSNCaptionText = "Ext Ref# :"
                            _lblSSNCaptionTag = "Ext Ref# :"
                            result(0) = e.ExtRef
                        Else
                            _lblSSNCaptionText = "SSN :"
                            _lblSSNCaptionTag = "SSN :"
                            result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                        End If
                    Case "*"
                        With Me
                            ._lblExtRefCaptionVisible = False
                            ._lblSSNCaptionText = "SSN :"
                            ._lblSSNCaptionTag = "SSN :"
                        End With
                        result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                    Case "%"
                        With Me
                            ._lblExtRefCaptionVisible = False
                            ._lblSSNCaptionText = "SSN :"
                            ._lblSSNCaptionTag = "SSN :"
                        End With
                        result(0) = "***-**-" & Mid(e.SSN, 6, 4)
                    Case Else
                        With Me
                            ._lblExtRefCaptionVisible = False
                            ._lblSSNCaptionText = "SSN :"
                            ._lblSSNCaptionTag = "SSN :"
                        End With
                        result(0) = modGlobal.FormatSSN(New String("*"c, 9))
                End Select
            Else
                With Me
                    ._lblExtRefCaptionVisible = False
                    ._lblSSNCaptionText = "SSN :"
                    ._lblSSNCaptionTag = "SSN :"
                End With
                result(0) = modGlobal.FormatSSN(e.SSN)
            End If
        Catch Ex As Exception
            ' Any failure, such as a missing setting key, a short SSN or a CInt overflow, yields
            ' Nothing. Caption fields set before the failure keep their new values.
            result = Nothing
        End Try
        Return result
    End Function
End Class
