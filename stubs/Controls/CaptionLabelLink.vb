' Stand-in for the maker's framework: the caption ("associate") label that its input controls
' (TELTANORTextBox, TELTANORComboBox, TELTANORDateTimePicker ...) can carry. One CaptionLabelLink per
' control keeps the label's settings, puts the label into the control's parent at the position asked
' for, keeps it there when the control moves, and highlights it while the control has the focus.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls

    Friend Class CaptionLabelLink

        Private ReadOnly _owner As Control
        Private _label As TELTANORLabel
        Private _ownLabel As TELTANORLabel
        Private _hasLabel As Boolean
        Private _text As String
        Private _position As TELTANORCaptionlabelPosition = TELTANORCaptionlabelPosition.Left
        Private _padding As Integer
        Private _autoSize As Boolean
        Private _normalForeColor As Color = Color.Empty

        Public HighlightOnFocus As Boolean

        Public Sub New(ByVal owner As Control)
            _owner = owner
            AddHandler owner.ParentChanged, AddressOf OwnerLayoutChanged
            AddHandler owner.LocationChanged, AddressOf OwnerLayoutChanged
            AddHandler owner.SizeChanged, AddressOf OwnerLayoutChanged
            AddHandler owner.VisibleChanged, AddressOf OwnerLayoutChanged
            AddHandler owner.Enter, AddressOf OwnerEnter
            AddHandler owner.Leave, AddressOf OwnerLeave
        End Sub

#Region "Settings"

        ''' <summary>The label given by the designer; without one the link makes its own.</summary>
        Public Property Label() As TELTANORLabel
            Get
                Return _label
            End Get
            Set(ByVal value As TELTANORLabel)
                _label = value
                Update()
            End Set
        End Property

        Public Property HasLabel() As Boolean
            Get
                Return _hasLabel
            End Get
            Set(ByVal value As Boolean)
                _hasLabel = value
                Update()
            End Set
        End Property

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                Update()
            End Set
        End Property

        Public Property Position() As TELTANORCaptionlabelPosition
            Get
                Return _position
            End Get
            Set(ByVal value As TELTANORCaptionlabelPosition)
                _position = value
                Update()
            End Set
        End Property

        Public Property Padding() As Integer
            Get
                Return _padding
            End Get
            Set(ByVal value As Integer)
                _padding = value
                Update()
            End Set
        End Property

        Public Property AutoSize() As Boolean
            Get
                Return _autoSize
            End Get
            Set(ByVal value As Boolean)
                _autoSize = value
                Update()
            End Set
        End Property

#End Region

        ''' <summary>The label shown: the designer's one, or one of the link's own.</summary>
        Private Function CurrentLabel() As TELTANORLabel
            If _label IsNot Nothing Then Return _label
            If Not _hasLabel Then Return Nothing
            If _ownLabel Is Nothing Then
                _ownLabel = New TELTANORLabel()
                _ownLabel.Name = _owner.Name & "_Caption"
            End If
            Return _ownLabel
        End Function

        Private Sub OwnerLayoutChanged(ByVal sender As Object, ByVal e As EventArgs)
            Update()
        End Sub

        ''' <summary>
        ''' Shows the caption beside the control as the settings ask, or hides the link's own
        ''' label when the control has no caption.
        ''' </summary>
        Private Sub Update()
            Dim lbl As TELTANORLabel = CurrentLabel()
            If lbl Is Nothing Then Return
            Dim show As Boolean = _hasLabel AndAlso _position <> TELTANORCaptionlabelPosition.None
            If Not show Then
                If lbl Is _ownLabel Then lbl.Visible = False
                Return
            End If
            If _text IsNot Nothing Then lbl.Text = _text
            ' The link's own label always fits its text; a designer's label does when asked to.
            If _autoSize OrElse lbl Is _ownLabel Then lbl.AutoSize = True
            Dim parent As Control = _owner.Parent
            If parent Is Nothing Then Return
            If lbl.Parent IsNot parent Then parent.Controls.Add(lbl)
            Dim ctl As Rectangle = _owner.Bounds
            Select Case _position
                Case TELTANORCaptionlabelPosition.LeftCentered
                    lbl.Location = New Point(ctl.Left - _padding - lbl.Width, ctl.Top + (ctl.Height - lbl.Height) \ 2)
                Case TELTANORCaptionlabelPosition.Above
                    lbl.Location = New Point(ctl.Left, ctl.Top - _padding - lbl.Height)
                Case TELTANORCaptionlabelPosition.TopRight
                    lbl.Location = New Point(ctl.Right - lbl.Width, ctl.Top - _padding - lbl.Height)
                Case TELTANORCaptionlabelPosition.Right
                    lbl.Location = New Point(ctl.Right + _padding, ctl.Top)
                Case Else
                    lbl.Location = New Point(ctl.Left - _padding - lbl.Width, ctl.Top)
            End Select
            lbl.Visible = _owner.Visible
        End Sub

        Private Sub OwnerEnter(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As TELTANORLabel = CurrentLabel()
            If lbl Is Nothing OrElse Not HighlightOnFocus OrElse lbl.OnFocusForeColor.IsEmpty Then Return
            _normalForeColor = lbl.ForeColor
            lbl.ForeColor = lbl.OnFocusForeColor
        End Sub

        Private Sub OwnerLeave(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As TELTANORLabel = CurrentLabel()
            If lbl Is Nothing OrElse _normalForeColor.IsEmpty Then Return
            lbl.ForeColor = _normalForeColor
            _normalForeColor = Color.Empty
        End Sub

    End Class

End Namespace
