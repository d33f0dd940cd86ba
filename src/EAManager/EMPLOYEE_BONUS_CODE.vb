' Converts one fixed-width bonus-code record of 78 characters to and from fourteen string fields.
' FromString cuts the record at fixed offsets and trims each slice. ToString pads each field back
' to its width with GetFixedLengthString from TELTANORNetBase and joins them in the same order.
' The offsets in FromString and the widths in ToString must therefore stay in step. The properties
' read and write the fields directly with no checks.
Option Strict Off
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
    Public Class EMPLOYEE_BONUS_CODE
        Private _BonusCode As String
        Private _BonusType As String
        Private _Rule As String
        Private _ProrateFlag As String
        Private _UseFTEFlag As String
        Private _PayrollLoadFlag As String
        Private _DPFlag As String
        Private _RFU As String
        Private _PayBonusCode As String
        Private _Level As String
        Private _Percent As String
        Private _Amount As String
        Private _PayrollAmount As String
        Private _Projection As String
        ''' <summary>
        ''' Sum of every field width: 6+4+4+1+1+1+1+6+6+4+8+12+12+12 = 78. This matches the end of
        ''' the last slice in FromString (66+12) and the capacity ToString reserves.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 78

        ''' <summary>
        ''' Gives every field an empty value so that a record built through the parameterless
        ''' constructor and setters starts from known contents.
        ''' </summary>
        Private Sub Initialize()
            _BonusCode = ""
            _BonusType = ""
            _Rule = ""
            _ProrateFlag = ""
            _UseFTEFlag = ""
            _PayrollLoadFlag = ""
            _DPFlag = ""
            _RFU = ""
            _PayBonusCode = ""
            _Level = ""
            _Percent = ""
            _Amount = ""
            _PayrollAmount = ""
            _Projection = ""
        End Sub
        Public Sub New()
            Initialize()
        End Sub
        ''' <summary>
        ''' Initialize is not called here, so any field whose slice fails in FromString keeps its
        ''' default of Nothing rather than an empty string.
        ''' </summary>
        Public Sub New(ByVal stringData As String)
            FromString(stringData)
        End Sub

        ''' <summary>
        ''' Each slice starts where the previous one ends, so changing one width shifts every later
        ''' offset. Input shorter than 78 characters makes a Substring throw; the exception is
        ''' swallowed. Every field before the failing slice is kept, and every field after it keeps
        ''' its prior value. For example, a 40-character string fills BonusCode through Level (which
        ''' ends at 34), then Substring(34, 8) needs 42 characters and throws, leaving Percent,
        ''' Amount, PayrollAmount and Projection unchanged. Nothing tells the caller this happened.
        ''' A Nothing input fails on the first Substring and is swallowed the same way.
        ''' </summary>
        Public Sub FromString(ByVal stringData As String)
            Try
                ' Trim strips the padding, so properties expose bare values and ToString is
                ' responsible for restoring the width.
                _BonusCode = stringData.Substring(0, 6).Trim
                _BonusType = stringData.Substring(6, 4).Trim
                _Rule = stringData.Substring(10, 4).Trim
                _ProrateFlag = stringData.Substring(14, 1).Trim
                _UseFTEFlag = stringData.Substring(15, 1).Trim
                _PayrollLoadFlag = stringData.Substring(16, 1).Trim
                _DPFlag = stringData.Substring(17, 1).Trim
                _RFU = stringData.Substring(18, 6).Trim
                _PayBonusCode = stringData.Substring(24, 6).Trim
                _Level = stringData.Substring(30, 4).Trim
                _Percent = stringData.Substring(34, 8).Trim
                _Amount = stringData.Substring(42, 12).Trim
                _PayrollAmount = stringData.Substring(54, 12).Trim
                _Projection = stringData.Substring(66, 12).Trim
            Catch Excep As Exception
                'Left Blank
            Finally
                'Left Blank
            End Try
        End Sub
        Public Overrides Function ToString() As String
            ' The capacity is preset to the full record length, since the appended pieces total
            ' BUFFERSIZE characters.
            Dim builder As New System.Text.StringBuilder(BUFFERSIZE)

            With builder
                ' Append order must mirror the slice order in FromString so that the output of
                ' ToString can be read back by FromString.
                .Append(GetFixedLengthString(_BonusCode, 6))
                .Append(GetFixedLengthString(_BonusType, 4))
                .Append(GetFixedLengthString(_Rule, 4))
                .Append(GetFixedLengthString(_ProrateFlag, 1))
                .Append(GetFixedLengthString(_UseFTEFlag, 1))
                .Append(GetFixedLengthString(_PayrollLoadFlag, 1))
                .Append(GetFixedLengthString(_DPFlag, 1))
                .Append(GetFixedLengthString(_RFU, 6))
                .Append(GetFixedLengthString(_PayBonusCode, 6))
                ' The last five fields pass an explicit pad character and False, while the first
                ' nine use the default arguments, so the two groups are laid out differently
                ' within their widths.
                .Append(GetFixedLengthString(_Level, 4, " ", False))
                .Append(GetFixedLengthString(_Percent, 8, " ", False))
                .Append(GetFixedLengthString(_Amount, 12, " ", False))
                .Append(GetFixedLengthString(_PayrollAmount, 12, " ", False))
                .Append(GetFixedLengthString(_Projection, 12, " ", False))
            End With

            Return builder.ToString
        End Function

        ''' <summary>
        ''' Setters store values exactly as given. Unlike FromString they do not trim, and they do
        ''' not check the value against the field width used by ToString.
        ''' </summary>
        Public Property BonusCode() As String
            Get
                Return _BonusCode
            End Get
            Set(ByVal value As String)
                _BonusCode = value
            End Set
        End Property

        Public Property BonusType() As String
            Get
                Return _BonusType
            End Get
            Set(ByVal value As String)
                _BonusType = value
            End Set
        End Property

        Public Property DPFlag() As String
            Get
                Return _DPFlag
            End Get
            Set(ByVal value As String)
                _DPFlag = value
            End Set
        End Property

        Public Property PayBonusCode() As String
            Get
                Return _PayBonusCode
            End Get
            Set(ByVal value As String)
                _PayBonusCode = value
            End Set
        End Property

        Public Property PayrollLoadFlag() As String
            Get
                Return _PayrollLoadFlag
            End Get
            Set(ByVal value As String)
                _PayrollLoadFlag = value
            End Set
        End Property

        Public Property ProrateFlag() As String
            Get
                Return _ProrateFlag
            End Get
            Set(ByVal value As String)
                _ProrateFlag = value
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

        Public Property Rule() As String
            Get
                Return _Rule
            End Get
            Set(ByVal value As String)
                _Rule = value
            End Set
        End Property

        Public Property UseFTEFlag() As String
            Get
                Return _UseFTEFlag
            End Get
            Set(ByVal value As String)
                _UseFTEFlag = value
            End Set
        End Property

        Public Property Level() As String
            Get
                Return _Level
            End Get
            Set(ByVal value As String)
                _Level = value
            End Set
        End Property

        Public Property Percent() As String
            Get
                Return _Percent
            End Get
            Set(ByVal value As String)
                _Percent = value
            End Set
        End Property

        Public Property Amount() As String
            Get
                Return _Amount
            End Get
            Set(ByVal value As String)
                _Amount = value
            End Set
        End Property

        Public Property PayrollAmount() As String
            Get
                Return _PayrollAmount
            End Get
            Set(ByVal value As String)
                _PayrollAmount = value
            End Set
        End Property

        ''' <summary>
        ''' Projection occupies the final 12 characters of the record, offsets 66 to 77.
        ''' </summary>
        Public Property Projection() As String
            Get
                Return _Projection
            End Get
            Set(ByVal value As String)
                _Projection = value
            End Set
        End Property
    End Class
End Namespace
