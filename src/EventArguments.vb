''' <summary>
''' Two event-argument classes are nested in a container class. One carries a requested Size and a
''' Handled flag; the other carries only a Handled flag, which starts False. Handlers set Handled to
''' report back to the code that raised the event. Neither class validates or reacts to the values
''' it holds.
''' </summary>
Public Class EventArguments

    Public Class PayLineAboutToResizeEventArgs : Inherits EventArgs

        Private _handled As Boolean
        Private _requestedSize As Size

        Public Property RequestedSize() As Size
            Get
                Return _requestedSize
            End Get
            Set(ByVal value As Size)
                _requestedSize = value
            End Set
        End Property

        Public Property Handled() As Boolean
            Get
                Return _handled
            End Get
            Set(ByVal value As Boolean)
                _handled = value
            End Set
        End Property
    End Class

    Public Class PayLineUnitBaseChangingEventArgs : Inherits EventArgs

        Private _handled As Boolean = False

        Public Sub New()
        End Sub

        Public Property Handled() As Boolean
            Get
                Return _handled
            End Get
            Set(ByVal value As Boolean)
                _handled = value
            End Set
        End Property

    End Class
End Class
