' Stand-in for the maker's framework: TELTANORDateTimePicker (older name QSSDateTimePicker) and
' TELTANORDateTimePicker2, the forms' date fields. Each is a WinForms DateTimePicker that can show no
' date at all (ClearDate; DateOnScreen then gives ZERO_DATE and ValueOnScreen Nothing), takes its
' display format from its DateTimeFormat and Style, can be kept from changes by the user, and can carry
' a caption label.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORDateTimePicker
        Inherits DateTimePicker

        ''' <summary>The date that stands for "no date" (the OLE zero date, 30 December 1899).</summary>
        Public Shared ReadOnly ZERO_DATE As Date = New Date(1899, 12, 30)

        Private ReadOnly _caption As CaptionLabelLink
        Private _blank As Boolean
        Private _internalChange As Boolean
        Private _format As DateTimePickerFormat = DateTimePickerFormat.Long
        Private _customFormat As String
        Private _dateTimeFormat As TELTANORDateTimeFormat = TELTANORDateTimeFormat.DTF_CUSTOM
        Private _style As TELTANORDatePickerStyle = TELTANORDatePickerStyle.Standard
        Private _editable As Boolean = True
        Private _editableBackColor As Color = Color.Empty

        Public Sub New()
            MyBase.New()
            _caption = New CaptionLabelLink(Me)
        End Sub

#Region "Date on screen"

        ''' <summary>The date shown, or ZERO_DATE when the field shows none.</summary>
        Public ReadOnly Property DateOnScreen() As Date
            Get
                If IsBlank() Then Return ZERO_DATE
                Return Value.Date
            End Get
        End Property

        ''' <summary>The date and time shown, or Nothing when the field shows none.</summary>
        Public ReadOnly Property ValueOnScreen() As Object
            Get
                If IsBlank() Then Return Nothing
                Return Value
            End Get
        End Property

        ''' <summary>
        ''' Empties the field. A check-box style picker is unchecked; any other shows a blank field
        ''' (its calendar opens on today) until a date is set or picked.
        ''' </summary>
        Public Sub ClearDate()
            If ShowCheckBox Then
                Checked = False
                Return
            End If
            _blank = True
            _internalChange = True
            Try
                Value = Date.Today
            Finally
                _internalChange = False
            End Try
            ApplyDisplay()
        End Sub

        ''' <summary>
        ''' The date of the field; setting a date before the picker's range (a record's "no date",
        ''' Date.MinValue) empties the field.
        ''' </summary>
        Public Shadows Property Value() As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                If value < MinDate Then
                    ClearDate()
                Else
                    MyBase.Value = value
                    If _blank AndAlso Not _internalChange AndAlso value.Date <> ZERO_DATE Then
                        _blank = False
                        ApplyDisplay()
                    End If
                End If
            End Set
        End Property

        ''' <summary>The control where the date is typed: in the stand-in, the picker itself.</summary>
        Public ReadOnly Property MaskedTB() As Control
            Get
                Return Me
            End Get
        End Property

        Private Function IsBlank() As Boolean
            Return _blank OrElse (ShowCheckBox AndAlso Not Checked)
        End Function

        ''' <summary>
        ''' A date set by the code or picked by the user is shown; setting ZERO_DATE empties the
        ''' field.
        ''' </summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            If Not _internalChange Then
                Dim wasBlank As Boolean = _blank
                _blank = (Value.Date = ZERO_DATE)
                If wasBlank <> _blank Then ApplyDisplay()
            End If
            MyBase.OnValueChanged(eventargs)
        End Sub

        ''' <summary>Closing the calendar on the date it opened with picks that date too.</summary>
        Protected Overrides Sub OnCloseUp(ByVal eventargs As EventArgs)
            ShowPicked()
            MyBase.OnCloseUp(eventargs)
        End Sub

        Private Sub ShowPicked()
            If Not _blank OrElse Not _editable Then Return
            _blank = False
            ApplyDisplay()
        End Sub

#End Region

#Region "Formats and styles"

        ''' <summary>The format shown while the field holds a date.</summary>
        Public Shadows Property Format() As DateTimePickerFormat
            Get
                Return _format
            End Get
            Set(ByVal value As DateTimePickerFormat)
                _format = value
                ApplyDisplay()
            End Set
        End Property

        ''' <summary>The custom format shown while the field holds a date.</summary>
        Public Shadows Property CustomFormat() As String
            Get
                Return _customFormat
            End Get
            Set(ByVal value As String)
                _customFormat = value
                ApplyDisplay()
            End Set
        End Property

        ''' <summary>
        ''' The date format shown where the form gives the picker no CustomFormat of its own;
        ''' DTF_CUSTOM keeps the picker's own Format and CustomFormat.
        ''' </summary>
        Public Property DateTimeFormat() As TELTANORDateTimeFormat
            Get
                Return _dateTimeFormat
            End Get
            Set(ByVal value As TELTANORDateTimeFormat)
                _dateTimeFormat = value
                If Not String.IsNullOrEmpty(_customFormat) Then value = TELTANORDateTimeFormat.DTF_CUSTOM
                Select Case value
                    Case TELTANORDateTimeFormat.DateOnly
                        SetCustom("MM/dd/yyyy")
                    Case TELTANORDateTimeFormat.MMDDYY
                        SetCustom("MM/dd/yy")
                    Case TELTANORDateTimeFormat.ddMMyyyy
                        SetCustom("dd/MM/yyyy")
                    Case TELTANORDateTimeFormat.esODBCDateFormat
                        SetCustom("yyyy-MM-dd")
                    Case TELTANORDateTimeFormat.qdtfLongDate
                        _format = DateTimePickerFormat.Long
                End Select
                ApplyDisplay()
            End Set
        End Property

        Private Sub SetCustom(ByVal pattern As String)
            _format = DateTimePickerFormat.Custom
            _customFormat = pattern
        End Sub

        ''' <summary>
        ''' SpinButton shows up and down buttons instead of the calendar, qdpCheckStyleOnOff a
        ''' check box that switches the date on and off, MonthYear only the month and year.
        ''' </summary>
        Public Property Style() As TELTANORDatePickerStyle
            Get
                Return _style
            End Get
            Set(ByVal value As TELTANORDatePickerStyle)
                _style = value
                ShowUpDown = (value = TELTANORDatePickerStyle.SpinButton)
                ShowCheckBox = (value = TELTANORDatePickerStyle.qdpCheckStyleOnOff)
                ApplyDisplay()
            End Set
        End Property

        ''' <summary>What to show after an entry that is not a date. The picker only takes dates.</summary>
        Public Property DateOnError() As TELTANORDateOnErrorSpecs

        Private Sub ApplyDisplay()
            If _blank Then
                MyBase.Format = DateTimePickerFormat.Custom
                MyBase.CustomFormat = " "
            ElseIf _style = TELTANORDatePickerStyle.MonthYear Then
                MyBase.Format = DateTimePickerFormat.Custom
                MyBase.CustomFormat = "MM/yyyy"
            Else
                MyBase.CustomFormat = _customFormat
                MyBase.Format = _format
            End If
        End Sub

#End Region

#Region "Editable and colours"

        ''' <summary>
        ''' False keeps the user from changing the date (keys and clicks are ignored) and gives the
        ''' field BackColorOnUnEditable; the code can still set it.
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                If _editable AndAlso Not value Then _editableBackColor = BackColor
                Dim wasEditable As Boolean = _editable
                _editable = value
                If Not value Then
                    If Not BackColorOnUnEditable.IsEmpty Then BackColor = BackColorOnUnEditable
                ElseIf Not wasEditable AndAlso Not _editableBackColor.IsEmpty Then
                    BackColor = _editableBackColor
                End If
            End Set
        End Property

        Public Property BackColorOnUnEditable() As Color
        Public Property ChangeBackColorOnFocus() As Boolean

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Not _editable AndAlso e.KeyCode <> Keys.Tab Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then ShowPicked()
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _editable Then
                e.Handled = True
                Return
            End If
            If Char.IsDigit(e.KeyChar) Then ShowPicked()
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not _editable Then Return
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If Not _editable Then Return
            MyBase.OnMouseWheel(e)
        End Sub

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

    ''' <summary>The date field of the newer forms; it works as TELTANORDateTimePicker.</summary>
    Public Class TELTANORDateTimePicker2
        Inherits TELTANORDateTimePicker
    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>The older name of TELTANORDateTimePicker.</summary>
    Public Class QSSDateTimePicker
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    End Class

End Namespace
