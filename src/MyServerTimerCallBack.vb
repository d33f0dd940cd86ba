Imports TELTANORSystem.TELTANORNetBase

Public Class MyServerTimerCallBack
    Implements IServerTimerCallBack

#Region " Server Timer Event "
    Public Event ServerTimerTick()

    ''' <summary>
    ''' Each server timer tick raises ServerTimerTick, with no arguments.
    ''' </summary>
    Public Sub Tick() Implements IServerTimerCallBack.Tick
        RaiseEvent ServerTimerTick()
    End Sub
#End Region

End Class
