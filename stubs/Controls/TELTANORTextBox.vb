' Stand-in for the maker's framework: TELTANORTextBox (older name QSSTextBox), the text box that the
' forms place for almost every field. It is a WinForms TextBox that filters typed characters by its
' content spec, forces upper or lower case, can be made read-only with its own back colour, and can
' carry a caption label.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORTextBox
        Inherits TextBox

        Private ReadOnly _caption As CaptionLabelLink
        Private _contentSpec As TELTANORTextSpec = TELTANORTextSpec.Any
        Private _enforceUpperCase As Boolean
        Private _enforceLowerCase As Boolean
        Private _enforceNormalCase As Boolean
        Private _editable As Boolean = True
        Private _editableBackColor As Color = Color.Empty

        Public Sub New()
            MyBase.New()
            _caption = New CaptionLabelLink(Me)
        End Sub

#Region "Content"

        ''' <summary>What the box accepts from the keyboard (see TELTANORTextSpec).</summary>
        Public Property ContentSpec() As TELTANORTextSpec
            Get
                Return _contentSpec
            End Get
            Set(ByVal value As TELTANORTextSpec)
                _contentSpec = value
            End Set
        End Property

        ''' <summary>Numeric boxes accept a leading minus sign.</summary>
        Public Property AllowNegativeNumbers() As Boolean

        ''' <summary>The decimal places a numeric box accepts after its decimal point (0: none).</summary>
        Public Property MoneyPrecision() As Byte

        ''' <summary>Typed and set text is upper case. Wins over EnforceLowerCase.</summary>
        Public Property EnforceUpperCase() As Boolean
            Get
                Return _enforceUpperCase
            End Get
            Set(ByVal value As Boolean)
                _enforceUpperCase = value
                ApplyCasing()
            End Set
        End Property

        ''' <summary>Typed and set text is lower case, unless EnforceUpperCase is set too.</summary>
        Public Property EnforceLowerCase() As Boolean
            Get
                Return _enforceLowerCase
            End Get
            Set(ByVal value As Boolean)
                _enforceLowerCase = value
                ApplyCasing()
            End Set
        End Property

        ''' <summary>Text keeps the case it is typed in (unless upper or lower case is enforced).</summary>
        Public Property EnforceNormalCase() As Boolean
            Get
                Return _enforceNormalCase
            End Get
            Set(ByVal value As Boolean)
                _enforceNormalCase = value
                ApplyCasing()
            End Set
        End Property

        Private Sub ApplyCasing()
            If _enforceUpperCase Then
                CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Upper
            ElseIf _enforceLowerCase Then
                CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Lower
            Else
                CharacterCasing = Global.System.Windows.Forms.CharacterCasing.Normal
            End If
        End Sub

        ''' <summary>
        ''' The form's own KeyPress handlers run first; a key they leave unhandled is refused when
        ''' the content spec does not accept it.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If Not TextSpecRules.Accepts(_contentSpec, e.KeyChar, Text, SelectionStart, SelectionLength, AllowNegativeNumbers, MoneyPrecision) Then
                e.Handled = True
            End If
        End Sub

#End Region

#Region "Editable and colours"

        ''' <summary>
        ''' False makes the box read-only and gives it BackColorOnUnEditable; True gives back the
        ''' colour it had.
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                If _editable AndAlso Not value Then _editableBackColor = BackColor
                Dim wasEditable As Boolean = _editable
                _editable = value
                [ReadOnly] = Not value
                If Not value Then
                    If Not BackColorOnUnEditable.IsEmpty Then BackColor = BackColorOnUnEditable
                ElseIf Not wasEditable AndAlso Not _editableBackColor.IsEmpty Then
                    BackColor = _editableBackColor
                End If
            End Set
        End Property

        Public Property BackColorOnUnEditable() As Color
        Public Property BackColorOnFocus() As Color
        Public Property ChangeBackColorOnFocus() As Boolean

#End Region

#Region "Caption label"

        Public Property HasAssociateLabel() As Boolean
            Get
                Return _caption.HasLabel
            End Get
            Set(ByVal value As Boolean)
                _caption.HasLabel = value
            End Set
        End Property

        Public Property AssociateLabel() As TELTANORLabel
            Get
                Return _caption.Label
            End Get
            Set(ByVal value As TELTANORLabel)
                _caption.Label = value
            End Set
        End Property

        Public Property AssociateLabelText() As String
            Get
                Return _caption.Text
            End Get
            Set(ByVal value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property AssociateLabelPosition() As TELTANORCaptionlabelPosition
            Get
                Return _caption.Position
            End Get
            Set(ByVal value As TELTANORCaptionlabelPosition)
                _caption.Position = value
            End Set
        End Property

        Public Property AssociateLabelPadding() As Integer
            Get
                Return _caption.Padding
            End Get
            Set(ByVal value As Integer)
                _caption.Padding = value
            End Set
        End Property

        Public Property AssociateLabelAutoSize() As Boolean
            Get
                Return _caption.AutoSize
            End Get
            Set(ByVal value As Boolean)
                _caption.AutoSize = value
            End Set
        End Property

        Public Property AssociateLabelHighlightOnFocus() As Boolean
            Get
                Return _caption.HighlightOnFocus
            End Get
            Set(ByVal value As Boolean)
                _caption.HighlightOnFocus = value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The keyboard rules of the content specs, shared by the text boxes of the stand-in.
    ''' </summary>
    Friend NotInheritable Class TextSpecRules

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Whether a typed character may go into the text at the caret (selection start and
        ''' length as the box has them) under the given spec.
        ''' </summary>
        Public Shared Function Accepts(ByVal spec As TELTANORTextSpec, ByVal c As Char, ByVal text As String, ByVal selStart As Integer, ByVal selLength As Integer, ByVal allowNegative As Boolean, ByVal precision As Integer) As Boolean
            Select Case spec
                Case TELTANORTextSpec.Numeric
                    If Char.IsDigit(c) Then Return DecimalsFit(text, selStart, selLength, precision)
                    Dim rest As String = text.Remove(selStart, selLength)
                    If c = "-"c Then Return allowNegative AndAlso selStart = 0 AndAlso Not rest.Contains("-")
                    If c = "."c Then Return precision > 0 AndAlso Not rest.Contains(".")
                    Return False
                Case TELTANORTextSpec.RawNumbersOnly
                    Return Char.IsDigit(c)
                Case TELTANORTextSpec.Alpha
                    Return Char.IsLetter(c) OrElse c = " "c
                Case TELTANORTextSpec.AlphaNumeric
                    Return Char.IsLetterOrDigit(c)
                Case TELTANORTextSpec.AlphaNumericBlankAllowed
                    Return Char.IsLetterOrDigit(c) OrElse c = " "c
                Case Else
                    Return True
            End Select
        End Function

        ''' <summary>A digit typed after the decimal point must stay within the precision.</summary>
        Private Shared Function DecimalsFit(ByVal text As String, ByVal selStart As Integer, ByVal selLength As Integer, ByVal precision As Integer) As Boolean
            Dim rest As String = text.Remove(selStart, selLength)
            Dim dot As Integer = rest.IndexOf("."c)
            If dot < 0 OrElse selStart <= dot Then Return True
            Return rest.Length - dot - 1 < precision
        End Function

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>
    ''' The older name of TELTANORTextBox. Its content spec is set and read under the older
    ''' enumeration's name (the values are the same).
    ''' </summary>
    Public Class QSSTextBox
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORTextBox

        Public Shadows Property ContentSpec() As QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec
            Get
                Return CType(MyBase.ContentSpec, QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec)
            End Get
            Set(ByVal value As QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec)
                MyBase.ContentSpec = CType(value, Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
            End Set
        End Property

    End Class

End Namespace
