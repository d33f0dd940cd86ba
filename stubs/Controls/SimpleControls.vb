' Stand-in for the maker's framework: its plainer controls, each the WinForms control it acts like
' with the settings the designers give it: TELTANORLabel (a label that may draw a border),
' TELTANORCheckBox (a check box the user can be kept from changing), TELTANORCommandButton (a button
' with hover highlight settings) and TELTANORPanel (a panel with a rounded border setting), and the
' older names QSSLabel and QSSCheckBox.
Imports System.Drawing.Drawing2D

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>
    ''' A label. With WillDrawBorder it draws a border of BorderColor, BorderWidth and
    ''' BorderDashStyle; OnFocusForeColor is the colour it takes while the control it captions
    ''' has the focus.
    ''' </summary>
    Public Class TELTANORLabel
        Inherits Label

        Private _willDrawBorder As Boolean
        Private _borderColor As Color = Color.Black
        Private _borderWidth As Single = 1.0!
        Private _borderDashStyle As DashStyle = DashStyle.Solid

        Public Property OnFocusForeColor() As Color

        Public Property WillDrawBorder() As Boolean
            Get
                Return _willDrawBorder
            End Get
            Set(ByVal value As Boolean)
                _willDrawBorder = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Single
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Single)
                _borderWidth = value
                Invalidate()
            End Set
        End Property

        Public Property BorderDashStyle() As DashStyle
            Get
                Return _borderDashStyle
            End Get
            Set(ByVal value As DashStyle)
                _borderDashStyle = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _willDrawBorder OrElse _borderWidth <= 0 Then Return
            Using pen As New Pen(_borderColor, _borderWidth)
                ' A custom dash style needs a dash pattern, which the designers never give.
                If _borderDashStyle <> DashStyle.Custom Then pen.DashStyle = _borderDashStyle
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' A check box. When not Editable, clicks leave it as it is (the code can still set it).
    ''' </summary>
    Public Class TELTANORCheckBox
        Inherits CheckBox

        Public Property Editable() As Boolean
            Get
                Return AutoCheck
            End Get
            Set(ByVal value As Boolean)
                AutoCheck = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A button. The images and the hover highlight settings are kept as given: the stand-in
    ''' draws the plain button.
    ''' </summary>
    Public Class TELTANORCommandButton
        Inherits Button

        Public Property EnabledImage() As Image
        Public Property DisabledImage() As Image
        Public Property EnabledImageFileName() As String
        Public Property DisabledImageFileName() As String
        Public Property HighlightColor() As Color
        Public Property HighlightOnMouseHover() As Boolean
        Public Property HighlightPattern() As DashStyle
        Public Property HighlightRectOffset() As Integer
        Public Property HighlightWidth() As Single

    End Class

    ''' <summary>
    ''' A panel. The border colour and curvature are kept as given: the stand-in draws the plain
    ''' panel.
    ''' </summary>
    Public Class TELTANORPanel
        Inherits Panel

        Public Property BorderColor() As Color
        Public Property Curvature() As Integer

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>The older name of TELTANORLabel.</summary>
    Public Class QSSLabel
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORLabel
    End Class

    ''' <summary>The older name of TELTANORCheckBox.</summary>
    Public Class QSSCheckBox
        Inherits Global.TELTANORSystem.GUI.Controls.TELTANORCheckBox
    End Class

End Namespace
