' Holds fixed-width text records exchanged with the server, plus wrappers that format audit dates
' and times from RETSYS database rows. Setters store raw text, and getters reshape it on read,
' mostly through GetFixedLengthString with a field width. AsString joins the getters in field
' order to build an outgoing record. FromString cuts an incoming record with Mid and a running
' 1-based cursor, then passes each slice to the matching setter. The offsets line up only when
' each getter returns exactly its declared width. The wrappers share
' _MySocketProxy.ServerDataType, which fixes the size and format of the cross-reference record.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.NETWORK
Imports TELTANORSystem.TELTANORNetBase

Partial Public NotInheritable Class GlobalServerCalls

    Partial Public Class PayCode

        ''' <summary>
        ''' Fills this instance in place and returns Me, so a caller can chain it after New. Input
        ''' shorter than LENGTH returns Nothing and leaves every field as it was. Unlike the other
        ''' parsers here, it accepts longer input and ignores the extra characters.
        ''' </summary>
        Public Function FromString(s As String) As PayCode
            ' A null input becomes a blank record of full length, so it passes the length check
            ' and each field is set to spaces.
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length < LENGTH Then Return Nothing
            ' Mid is 1-based, so the cursor starts at 1. After each field it moves forward by that
            ' field's width to the start of the next field.
            Dim c As Integer = 1
            Code = Mid(s, c, _C_CODE_LEN)
            c += _C_CODE_LEN
            Description = Mid(s, c, _C_DESCRIPTION_LEN)
            c += _C_DESCRIPTION_LEN
            Abbreviation = Mid(s, c, _C_ABBREVIATION_LEN)
            c += _C_ABBREVIATION_LEN
            Return Me
        End Function
    End Class

    Partial Public Class RetirementStateInfo
        ''' <summary>
        ''' SIZE is 22: the 2-character state followed by 20 characters held back as RFU.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 22
        Public State As String
        Private RFU As String = Space(20)  'RFU'd for now.
        ''' <summary>
        ''' Only the first two characters are read. Empty input, or input shorter than 2 characters,
        ''' returns early and leaves State as Nothing.
        ''' </summary>
        Public Sub New(str As String)
            If String.IsNullOrEmpty(str) Then Return
            If str.Length() < 2 Then Return
            State = str.Substring(0, 2)
        End Sub
        ''' <summary>
        ''' Returns State unchanged, so it can be Nothing when the constructor skipped parsing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return State
        End Function
    End Class

    Partial Public Class DMasterPERS
        Private _UpdateType As String
        ''' <summary>
        ''' Whatever is stored, the getter passes it through GetFixedLengthString with width 1, a
        ''' space fill and True. Callers therefore read the normalized form and not the raw assigned
        ''' text.
        ''' </summary>
        Property UpdateType As String
            Get
                Return GetFixedLengthString(_UpdateType, 1, " "c, True)
            End Get
            Set(value As String)
                _UpdateType = value
            End Set
        End Property

        ''' <summary>
        ''' Must be assigned before the audit properties are read, because both dereference it.
        ''' </summary>
        Property Value As TELTANORSystem.Databases.RETSYS.D_MASTER_PERS
        ''' <summary>
        ''' Value is read outside any Try here. An unset Value therefore throws from this getter,
        ''' while the matching time getter returns "" instead.
        ''' </summary>
        Public ReadOnly Property RMP_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(Value.RmpAuditDate)
            End Get
        End Property
        Public ReadOnly Property RMP_AUDIT_TIME_AS_TIMESTRING As String
            Get
                ' Reading Value and converting the time both happen inside the Try. Any failure,
                ' including an unset Value, is swallowed and the getter returns an empty string.
                Try
                    Return HPTimeToStr(Value.RmpAuditTime)
                Catch ex As Exception
                End Try
                Return ""
            End Get
        End Property
    End Class

    Partial Public Class DPERSIDXREF
        Property Value As TELTANORSystem.Databases.RETSYS.D_PERS_ID_XREF
        ''' <summary>
        ''' Marks the cross-reference for deletion. AsString then sends a blank record in place of
        ''' the row's data.
        ''' </summary>
        Property [Delete] As Boolean
        Public ReadOnly Property PXRF_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(Value.PxrfAuditDate)
            End Get
        End Property
        Public ReadOnly Property PXRF_AUDIT_TIME_AS_TIMESTRING As String
            Get
                Try
                    Return HPTimeToStr(Value.PxrfAuditTime)
                Catch ex As Exception
                End Try
                Return ""
            End Get
        End Property
        ''' <summary>
        ''' Builds the record text in the layout chosen by _MySocketProxy.ServerDataType, so the
        ''' proxy must be set before this is called.
        ''' </summary>
        Public Function AsString() As String
            ' OrElse stops early, so when Delete is True the SSN is never read and Value may be
            ' unset. A row with a null SSN is also sent as spaces.
            If [Delete] OrElse Value.PxrfSsn Is Nothing Then
                ' The blank record is as long as the real one for the current server data type, so
                ' the receiving side still sees a record of the expected width.
                Return Space(D_PERS_ID_XREF.GetSize(_MySocketProxy.ServerDataType))
            End If
            Return Value.AsString(_MySocketProxy.ServerDataType)
        End Function
    End Class

    Partial Public Class DPERSEXTRA
        ''' <summary>
        ''' Same pattern as DMasterPERS: the date getter throws if Value is unset, and the time
        ''' getter returns "" on any failure.
        ''' </summary>
        Property Value As TELTANORSystem.Databases.RETSYS.D_PERS_EXTRA
        Public ReadOnly Property RPE_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(Value.RpeAuditDate)
            End Get
        End Property
        Public ReadOnly Property RPE_AUDIT_TIME_AS_TIMESTRING As String
            Get
                Try
                    Return HPTimeToStr(Value.RpeAuditTime)
                Catch ex As Exception
                End Try
                Return ""
            End Get
        End Property
    End Class

    Partial Public Class DPERSAPPT
        ''' <summary>
        ''' Same audit pattern as the other wrappers: the date is read without a guard, and the time
        ''' falls back to "" on any exception.
        ''' </summary>
        Property Value As TELTANORSystem.Databases.RETSYS.D_PERS_APPT
        Public ReadOnly Property RPA_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(Value.RpaAuditDate)
            End Get
        End Property
        Public ReadOnly Property RPA_AUDIT_TIME_AS_TIMESTRING As String
            Get
                Try
                    Return HPTimeToStr(Value.RpaAuditTime)
                Catch ex As Exception
                End Try
                Return ""
            End Get
        End Property
    End Class

    Partial Public Class PERSXMLSearchParms
        ''' <summary>
        ''' 1 file type + 2 year-or-DI + 2 month + 50 reserved = 55 characters.
        ''' </summary>
        Public Const LENGTH As Integer = 52 + 3
        Const _C_FILETYPE_LEN As Integer = 1
        Const _C_YR_OR_DI_LEN As Integer = 2
        Const _C_MO_LEN As Integer = 2
        Const _C_RFU_LEN As Integer = 50
        Private _FileType As String = ""
        Private _YrOrDi As String = ""
        Private _Mo As String = ""
        Private _Rfu As String = ""
        ''' <summary>
        ''' Trims the stored text, then passes it to GetFixedLengthString with the 1-character
        ''' width.
        ''' </summary>
        Public Property FileType As String
            Get
                Return GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN)
            End Get
            Set(value As String)
                _FileType = value
            End Set
        End Property
        ''' <summary>
        ''' Trims the stored text, then passes it with width 2, fill character "0" and False.
        ''' </summary>
        Public Property YrOrDi As String
            Get
                Return GetFixedLengthString(Trim(_YrOrDi), _C_YR_OR_DI_LEN, "0"c, False)
            End Get
            Set(value As String)
                _YrOrDi = value
            End Set
        End Property
        Public Property Mo As String
            Get
                ' A blank or whitespace month returns two spaces directly and skips the "0" fill
                ' path. Any other value goes through GetFixedLengthString with "0" as fill.
                If Trim(_Mo) = "" Then
                    Return Space(_C_MO_LEN)
                Else
                    Return GetFixedLengthString(Trim(_Mo), _C_MO_LEN, "0"c, False)
                End If
            End Get
            Set(value As String)
                _Mo = value
            End Set
        End Property
        ''' <summary>
        ''' The getter ignores _Rfu and always returns 50 spaces, so a value given to the setter
        ''' never reaches AsString.
        ''' </summary>
        Public Property Rfu As String
            Get
                'rfu
                Return Space(_C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Field positions in the result: file type at 1, year-or-DI at 2–3, month at 4–5 and
        ''' reserved spaces at 6–55.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileType)
            sb.Append(YrOrDi)
            sb.Append(Mo)
            sb.Append(Rfu)
            Return sb.ToString()
        End Function

    End Class

    Partial Public Class PERSXML
        ''' <summary>
        ''' 2+1+8+9+100+20 = 140.
        ''' </summary>
        Public Const LENGTH As Integer = _C_FILEMONTH_LEN +
                                          _C_FILEID_LEN +
                                          _C_FILENAME_LEN +
                                          _C_FILESIZE_LEN +
                                          _C_FILEINFO_LEN +
                                          _C_RFU_LEN
        ''' <summary>
        ''' The widths below add up to the 140 in LENGTH. PPERSCAPDLXML repeats them, so both
        ''' records cut incoming text at the same offsets.
        ''' </summary>
        Const _C_FILEMONTH_LEN As Integer = 2
        Const _C_FILEID_LEN As Integer = 1
        Const _C_FILENAME_LEN As Integer = 8
        Const _C_FILESIZE_LEN As Integer = 9
        Const _C_FILEINFO_LEN As Integer = 100
        Const _C_RFU_LEN As Integer = 20

        ''' <summary>
        ''' These fields hold raw slices or assigned text. Trimming and refitting to width happen
        ''' only when a getter is read.
        ''' </summary>
        Private _FileMonth As String = ""
        Private _FileID As String = ""
        Private _Filename As String = ""
        Private _FileSize As String = ""
        Private _FileInfo As String = ""
        Private _Rfu As String = ""
        Public Property FileMonth As String
            Get
                ' Only a month whose trimmed text is exactly 2 characters goes through the "0"
                ' fill path. Any other length uses the default call with just the width.
                If Trim(_FileMonth).Length = 2 Then
                    Return GetFixedLengthString(Trim(_FileMonth), _C_FILEMONTH_LEN, "0"c, False)
                Else
                    Return GetFixedLengthString(Trim(_FileMonth), _C_FILEMONTH_LEN)
                End If
            End Get
            Set(value As String)
                _FileMonth = value
            End Set
        End Property
        Public Property FileID As String
            Get
                Return GetFixedLengthString(Trim(_FileID), _C_FILEID_LEN)
            End Get
            Set(value As String)
                _FileID = value
            End Set
        End Property
        Public Property Filename As String
            Get
                Return GetFixedLengthString(Trim(_Filename), _C_FILENAME_LEN)
            End Get
            Set(value As String)
                _Filename = value
            End Set
        End Property
        ''' <summary>
        ''' The size field is the only one in this record passed with "0" as fill and False.
        ''' </summary>
        Public Property FileSize As String
            Get
                Return GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
            End Get
            Set(value As String)
                _FileSize = value
            End Set
        End Property
        Public Property FileInfo As String
            Get
                Return GetFixedLengthString(Trim(_FileInfo), _C_FILEINFO_LEN)
            End Get
            Set(value As String)
                _FileInfo = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike the search parameters, this reserved field returns its stored text trimmed and
        ''' refitted to 20, so it can round-trip.
        ''' </summary>
        Public Property Rfu As String
            Get
                'rfu
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Requires exactly 140 characters; any other length returns Nothing and changes nothing.
        ''' Offsets: month 1–2, ID 3, name 4–11, size 12–20, info 21–120, reserved 121–140.
        ''' </summary>
        Public Function FromString(s As String) As PERSXML
            ' A null input becomes 140 spaces, which matches LENGTH and parses as an all-blank
            ' record.
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then Return Nothing

            Dim c As Integer = 1
            FileMonth = Mid(s, c, _C_FILEMONTH_LEN)
            c += _C_FILEMONTH_LEN
            FileID = Mid(s, c, _C_FILEID_LEN)
            c += _C_FILEID_LEN
            Filename = Mid(s, c, _C_FILENAME_LEN)
            c += _C_FILENAME_LEN
            FileSize = Mid(s, c, _C_FILESIZE_LEN)
            c += _C_FILESIZE_LEN
            FileInfo = Mid(s, c, _C_FILEINFO_LEN)
            c += _C_FILEINFO_LEN
            Rfu = Mid(s, c, _C_RFU_LEN)
            c += _C_RFU_LEN

            ' The same instance is returned, so repeated calls overwrite the fields of one object.
            Return Me

        End Function
        ''' <summary>
        ''' Joins the getters in the same order FromString reads them. A parsed record therefore
        ''' re-serializes with the same offsets, with each field trimmed and refitted as its getter
        ''' does.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileMonth)
            sb.Append(FileID)
            sb.Append(Filename)
            sb.Append(FileSize)
            sb.Append(FileInfo)
            sb.Append(Rfu)
            Return sb.ToString()
        End Function
    End Class

    Partial Public Class GetPERSXMLDownloadsParms
        ''' <summary>
        ''' 1 mode + 8 + 50 reserved = 59.
        ''' </summary>
        Public Const LENGTH As Integer = _C_MODE_LEN + _C_PERYYMMX_LEN + _C_RFU_LEN
        ''' <summary>
        ''' 1 + 8 + 50 = 59 characters: mode at 1, PERyymmX at 2–9, reserved at 10–59.
        ''' </summary>
        Const _C_MODE_LEN As Integer = 1
        Const _C_PERYYMMX_LEN As Integer = 8
        Const _C_RFU_LEN As Integer = 50
        Private _Mode As String = ""
        Private _PERyymmX As String = ""
        Private _Rfu As String = ""
        Public Property Mode As String
            Get
                Return GetFixedLengthString(Trim(_Mode), _C_MODE_LEN)
            End Get
            Set(value As String)
                _Mode = value
            End Set
        End Property
        Public Property PERyymmX As String
            Get
                Return GetFixedLengthString(Trim(_PERyymmX), _C_PERYYMMX_LEN)
            End Get
            Set(value As String)
                _PERyymmX = value
            End Set
        End Property

        ''' <summary>
        ''' Here the reserved field echoes the stored value, trimmed and refitted to 50. The search
        ''' parameter classes always send spaces instead.
        ''' </summary>
        Public Property Rfu As String
            Get
                'rfu
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Produces the 59-character request in order: mode, then PERyymmX, then the reserved
        ''' block.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(Mode)
            sb.Append(PERyymmX)
            sb.Append(Rfu)
            Return sb.ToString()
        End Function
    End Class

    Partial Public Class PPERSCAPDLXMLSearchParms
        ''' <summary>
        ''' Same 55-character layout as PERSXMLSearchParms: 1 file type + 2 DI + 2 type + 50
        ''' reserved.
        ''' </summary>
        Public Const LENGTH As Integer = 52 + 3
        Const _C_FILETYPE_LEN As Integer = 1
        Const _C_DI_LEN As Integer = 2
        Const _C_TYPE_LEN As Integer = 2
        Const _C_RFU_LEN As Integer = 50
        Private _FileType As String = ""
        Private _Di As String = ""
        Private _Type As String = ""
        Private _Rfu As String = ""
        Public Property FileType As String
            Get
                Return GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN)
            End Get
            Set(value As String)
                _FileType = value
            End Set
        End Property
        ''' <summary>
        ''' Trims the stored DI, then passes it with width 2, fill character "0" and False, as
        ''' YrOrDi does in PERSXMLSearchParms.
        ''' </summary>
        Public Property Di As String
            Get
                Return GetFixedLengthString(Trim(_Di), _C_DI_LEN, "0"c, False)
            End Get
            Set(value As String)
                _Di = value
            End Set
        End Property
        ''' <summary>
        ''' Brackets are needed because Type is a keyword. A blank value returns two spaces; any
        ''' other value takes the "0" fill path.
        ''' </summary>
        Public Property [Type] As String
            Get
                If Trim(_Type) = "" Then
                    Return Space(_C_TYPE_LEN)
                Else
                    Return GetFixedLengthString(Trim(_Type), _C_TYPE_LEN, "0"c, False)
                End If
            End Get
            Set(value As String)
                _Type = value
            End Set
        End Property
        ''' <summary>
        ''' Always returns 50 spaces and ignores _Rfu.
        ''' </summary>
        Public Property Rfu As String
            Get
                'rfu
                Return Space(_C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Positions: file type 1, DI 2–3, type 4–5, reserved 6–55.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileType)
            sb.Append(Di)
            sb.Append([Type])
            sb.Append(Rfu)
            Return sb.ToString()
        End Function

    End Class 'PPERSCAPDLXMLSearchParms

    Partial Public Class PPERSCAPDLXML
        ''' <summary>
        ''' Same 140-character layout as PERSXML.
        ''' </summary>
        Public Const LENGTH As Integer = _C_FILECODE_LEN +
                                          _C_FILEID_LEN +
                                          _C_FILENAME_LEN +
                                          _C_FILESIZE_LEN +
                                          _C_FILEINFO_LEN +
                                          _C_RFU_LEN
        ''' <summary>
        ''' Field widths match PERSXML, but the first field is a code rather than a month.
        ''' </summary>
        Const _C_FILECODE_LEN As Integer = 2
        Const _C_FILEID_LEN As Integer = 1
        Const _C_FILENAME_LEN As Integer = 8
        Const _C_FILESIZE_LEN As Integer = 9
        Const _C_FILEINFO_LEN As Integer = 100
        Const _C_RFU_LEN As Integer = 20

        Private _FileCode As String = ""
        Private _FileID As String = ""
        Private _Filename As String = ""
        Private _FileSize As String = ""
        Private _FileInfo As String = ""
        Private _Rfu As String = ""
        ''' <summary>
        ''' Unlike PERSXML.FileMonth, this code field has no "0" fill branch. It always takes the
        ''' default call with width 2.
        ''' </summary>
        Public Property FileCode As String
            Get
                Return GetFixedLengthString(Trim(_FileCode), _C_FILECODE_LEN)
            End Get
            Set(value As String)
                _FileCode = value
            End Set
        End Property
        Public Property FileID As String
            Get
                Return GetFixedLengthString(Trim(_FileID), _C_FILEID_LEN)
            End Get
            Set(value As String)
                _FileID = value
            End Set
        End Property
        Public Property Filename As String
            Get
                Return GetFixedLengthString(Trim(_Filename), _C_FILENAME_LEN)
            End Get
            Set(value As String)
                _Filename = value
            End Set
        End Property
        ''' <summary>
        ''' As in PERSXML, only the size field is passed "0" as fill.
        ''' </summary>
        Public Property FileSize As String
            Get
                Return GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
            End Get
            Set(value As String)
                _FileSize = value
            End Set
        End Property
        Public Property FileInfo As String
            Get
                Return GetFixedLengthString(Trim(_FileInfo), _C_FILEINFO_LEN)
            End Get
            Set(value As String)
                _FileInfo = value
            End Set
        End Property
        Public Property Rfu As String
            Get
                'rfu
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Same contract as PERSXML.FromString: exactly 140 characters or Nothing, null treated as
        ''' blanks, and the fields filled on this instance.
        ''' </summary>
        Public Function FromString(s As String) As PPERSCAPDLXML
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then Return Nothing

            Dim c As Integer = 1
            FileCode = Mid(s, c, _C_FILECODE_LEN)
            c += _C_FILECODE_LEN
            FileID = Mid(s, c, _C_FILEID_LEN)
            c += _C_FILEID_LEN
            Filename = Mid(s, c, _C_FILENAME_LEN)
            c += _C_FILENAME_LEN
            FileSize = Mid(s, c, _C_FILESIZE_LEN)
            c += _C_FILESIZE_LEN
            FileInfo = Mid(s, c, _C_FILEINFO_LEN)
            c += _C_FILEINFO_LEN
            Rfu = Mid(s, c, _C_RFU_LEN)
            c += _C_RFU_LEN

            Return Me

        End Function
        ''' <summary>
        ''' Writes fields in the order FromString reads them, so both agree on offsets 1–2, 3, 4–11,
        ''' 12–20, 21–120 and 121–140.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileCode)
            sb.Append(FileID)
            sb.Append(Filename)
            sb.Append(FileSize)
            sb.Append(FileInfo)
            sb.Append(Rfu)
            Return sb.ToString()
        End Function
    End Class

    Partial Public Class GetPPERSCAPDLXMLDownloadsParms
        ''' <summary>
        ''' 1 mode + 8 PERyymmX + 50 reserved = 59, the same layout as GetPERSXMLDownloadsParms.
        ''' </summary>
        Public Const LENGTH As Integer = _C_MODE_LEN + _C_PERYYMMX_LEN + _C_RFU_LEN
        Const _C_MODE_LEN As Integer = 1
        Const _C_PERYYMMX_LEN As Integer = 8
        Const _C_RFU_LEN As Integer = 50
        Private _Mode As String = ""
        Private _PERyymmX As String = ""
        Private _Rfu As String = ""
        Public Property Mode As String
            Get
                Return GetFixedLengthString(Trim(_Mode), _C_MODE_LEN)
            End Get
            Set(value As String)
                _Mode = value
            End Set
        End Property
        Public Property PERyymmX As String
            Get
                Return GetFixedLengthString(Trim(_PERyymmX), _C_PERYYMMX_LEN)
            End Get
            Set(value As String)
                _PERyymmX = value
            End Set
        End Property

        ''' <summary>
        ''' Echoes the stored reserved text, trimmed and refitted to 50.
        ''' </summary>
        Public Property Rfu As String
            Get
                'rfu
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Mode at 1, PERyymmX at 2–9 and reserved at 10–59.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(Mode)
            sb.Append(PERyymmX)
            sb.Append(Rfu)
            Return sb.ToString()
        End Function
    End Class

    Partial Public Class CommentType
        ''' <summary>
        ''' The whole record is the 2-character code.
        ''' </summary>
        Public Const LENGTH As Integer = 2
        Const _C_CODE_LEN As Integer = 2
        Private _Code As String = ""
        ''' <summary>
        ''' Selected is never written to or read from the record text, so it holds only local state.
        ''' </summary>
        Property Selected As Boolean
        Public Property Code As String
            Get
                Return GetFixedLengthString(Trim(_Code), _C_CODE_LEN)
            End Get
            Set(value As String)
                _Code = value
            End Set
        End Property
        ''' <summary>
        ''' Exactly 2 characters are required. A null input parses as a blank code, and any other
        ''' length returns Nothing.
        ''' </summary>
        Public Function FromString(s As String) As CommentType
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then Return Nothing

            Dim c As Integer = 1
            Code = Mid(s, c, _C_CODE_LEN)
            c += _C_CODE_LEN

            Return Me

        End Function

    End Class

    Partial Public Class RetAC
        ''' <summary>
        ''' 2+2+2+2+28 = 36 characters.
        ''' </summary>
        Public Const LENGTH As Integer = _C_RETSYSCODE_LEN +
            _C_AC_LEN +
            _C_PC_LEN +
            _C_CC_LEN +
            _C_RETSTATDEDDESCRIPTION_LEN

        ''' <summary>
        ''' These widths add up to the 36 in LENGTH: four 2-character codes followed by a
        ''' 28-character description.
        ''' </summary>
        Const _C_RETSYSCODE_LEN As Integer = 2
        Const _C_AC_LEN As Integer = 2
        Const _C_PC_LEN As Integer = 2
        Const _C_CC_LEN As Integer = 2
        Const _C_RETSTATDEDDESCRIPTION_LEN As Integer = 28

        ''' <summary>
        ''' The raw slice is kept, so IsNumeric in the getters sees untrimmed text.
        ''' </summary>
        Private _RetSysCode As String = ""
        Private _AC As String = ""
        Private _PC As String = ""
        Private _CC As String = ""
        Private _RetStatDedDescription As String = ""
        ''' <summary>
        ''' A numeric value is trimmed and passed with width 2, fill character "0" and False. A
        ''' blank or non-numeric value returns "", which has zero width.
        ''' </summary>
        Public Property RetSysCode As String
            Get
                If IsNumeric(_RetSysCode) Then
                    Return GetFixedLengthString(Trim(_RetSysCode), _C_RETSYSCODE_LEN, "0"c, False)
                Else
                    Return ""
                End If
            End Get
            Set(value As String)
                _RetSysCode = value
            End Set
        End Property
        Public Property AC As String
            Get
                If IsNumeric(_AC) Then
                    Return GetFixedLengthString(Trim(_AC), _C_AC_LEN, "0"c, False)
                Else
                    Return ""
                End If
            End Get
            Set(value As String)
                _AC = value
            End Set
        End Property
        Public Property PC As String
            Get
                If IsNumeric(_PC) Then
                    Return GetFixedLengthString(Trim(_PC), _C_PC_LEN, "0"c, False)
                Else
                    Return ""
                End If
            End Get
            Set(value As String)
                _PC = value
            End Set
        End Property
        Public Property CC As String
            Get
                If IsNumeric(_CC) Then
                    Return GetFixedLengthString(Trim(_CC), _C_CC_LEN, "0"c, False)
                Else
                    Return ""
                End If
            End Get
            Set(value As String)
                _CC = value
            End Set
        End Property
        ''' <summary>
        ''' The description is only trimmed, not refitted, so its length varies with its content.
        ''' </summary>
        Public Property RetStatDedDescription As String
            Get
                Return Trim(_RetStatDedDescription)
            End Get
            Set(value As String)
                _RetStatDedDescription = value
            End Set
        End Property
        ''' <summary>
        ''' Offsets: system code 1–2, AC 3–4, PC 5–6, CC 7–8 and description 9–36. Input must be
        ''' exactly 36 characters, or the method returns Nothing.
        ''' </summary>
        Public Function FromString(s As String) As RetAC
            ' A null input becomes 36 spaces. The four codes then read back as "" because blanks
            ' are not numeric, and the description reads back as "".
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then Return Nothing

            Dim c As Integer = 1
            RetSysCode = Mid(s, c, _C_RETSYSCODE_LEN)
            c += _C_RETSYSCODE_LEN
            AC = Mid(s, c, _C_AC_LEN)
            c += _C_AC_LEN
            PC = Mid(s, c, _C_PC_LEN)
            c += _C_PC_LEN
            CC = Mid(s, c, _C_CC_LEN)
            c += _C_CC_LEN
            RetStatDedDescription = Mid(s, c, _C_RETSTATDEDDESCRIPTION_LEN)
            c += _C_RETSTATDEDDESCRIPTION_LEN
            ' Returns this instance with its five fields overwritten from the slices.
            Return Me
        End Function
    End Class
End Class 'GlobalServerCalls
