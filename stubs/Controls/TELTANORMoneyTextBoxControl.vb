' Stand-in for the maker's framework: TELTANORMoneyTextBoxControl, the money field. It is a user
' control around a text box that takes digits, a decimal point and a minus sign, shows its amount with
' two decimals and thousands separators when it loses the focus, and gives the amount unformatted as
' ten digits of cents. Its Text is the text box's, and its TextChanged follows the text box's.
Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORMoneyTextBoxControl
        Inherits UserControl

        Private Const MoneyFormat As String = "#,###.00"

        Private WithEvents _box As New TextBox
        Private _editable As Boolean = True
        Private _editableBackColor As Color = Color.Empty

        Public Sub New()
            MyBase.New()
            _box.Dock = DockStyle.Fill
            _box.BorderStyle = BorderStyle.Fixed3D
            Controls.Add(_box)
            Height = _box.PreferredHeight
        End Sub

#Region "Amount"

        Public Overrides Property Text() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The amount as shown. Setting a number shows it with two decimals (1234.5 as
        ''' "1,234.50", 0 as ".00"); other text is shown as it is.
        ''' </summary>
        Public Property FormattedValue() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                Dim amount As Decimal
                If value IsNot Nothing AndAlso Decimal.TryParse(value.Trim, amount) Then
                    _box.Text = amount.ToString(MoneyFormat)
                Else
                    _box.Text = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' The amount in cents as ten digits ("0000123450" for 1,234.50), with a leading minus
        ''' sign when negative. Setting it shows the amount those cents make.
        ''' </summary>
        Public Property UnformattedValue() As String
            Get
                Dim amount As Decimal
                Decimal.TryParse(_box.Text.Trim, amount)
                Dim cents As Long = CLng(Math.Round(amount * 100D))
                Return If(cents < 0, "-", "") & Math.Abs(cents).ToString("0000000000")
            End Get
            Set(ByVal value As String)
                Dim cents As Long
                If value IsNot Nothing AndAlso Long.TryParse(value.Trim, cents) Then
                    FormattedValue = (cents / 100D).ToString
                Else
                    FormattedValue = value
                End If
            End Set
        End Property

        Private Sub _box_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _box.TextChanged
            OnTextChanged(e)
        End Sub

        ''' <summary>Digits, one decimal point and a leading minus sign are accepted.</summary>
        Private Sub _box_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _box.KeyPress
            OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If Not TextSpecRules.Accepts(ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric, e.KeyChar, _box.Text, _box.SelectionStart, _box.SelectionLength, True, 2) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>The amount typed is shown formatted when the field is left.</summary>
        Private Sub _box_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _box.Leave
            If _box.Text.Trim <> "" Then FormattedValue = _box.Text
        End Sub

#End Region

#Region "Text box settings"

        Public Property MaxLength() As Integer
            Get
                Return _box.MaxLength
            End Get
            Set(ByVal value As Integer)
                _box.MaxLength = value
            End Set
        End Property

        Public Property TextAlign() As HorizontalAlignment
            Get
                Return _box.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                _box.TextAlign = value
            End Set
        End Property

        Public Property HideSelection() As Boolean
            Get
                Return _box.HideSelection
            End Get
            Set(ByVal value As Boolean)
                _box.HideSelection = value
            End Set
        End Property

        Public Property WordWrap() As Boolean
            Get
                Return _box.WordWrap
            End Get
            Set(ByVal value As Boolean)
                _box.WordWrap = value
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            _box.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            _box.Font = Font
        End Sub

        ' Settings the framework's money box takes as on/off switches; a one-line money field
        ' keeps them as given.
        Public Property AutoCompleteCustomSource() As Boolean
        Public Property AutoCompleteMode() As Boolean
        Public Property AutoCompleteSource() As Boolean
        Public Property CharacterCasing() As Boolean
        Public Property Lines() As Boolean
        Public Property ScrollBars() As Boolean
        Public Property GridReturnUnformatted() As Boolean

#End Region

#Region "Editable and colours"

        ''' <summary>
        ''' False makes the field read-only and gives it BackColorOnUnEditable; True gives back the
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
                _box.ReadOnly = Not value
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

    End Class

End Namespace
