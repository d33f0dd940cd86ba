' Stand-in for the maker's framework: the older QSS names under which the program also reaches the
' framework's communication and start-up types (QSSSystem.QSSNetBase.QSSSocketProxy, QSSClass,
' QSSGlobal, QSSXDSProxy and TELTANORSystem.QSSNETBase.TELTANORClass, TELTANORGlobal). Each
' inherits the TELTANOR type, so nested types and shared members are the very same.
Imports TELTANORSystem.BackEnd

Namespace QSSSystem.QSSNetBase

    ''' <summary>The connection object the start-up makes, so it serves under both names.</summary>
    Public Class QSSSocketProxy
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

        Friend Sub New(ByVal callBack As Global.TELTANORSystem.TELTANORNetBase.ISocketCallback, ByVal role As BackEndProxyRole, ByVal serverModule As String)
            MyBase.New(callBack, role, serverModule)
        End Sub
    End Class

    Public Class QSSClass
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORClass
    End Class

    Public Class QSSGlobal
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORGlobal
    End Class

    Public Class QSSXDSProxy
        Inherits Global.TELTANORSystem.TELTANORNetBase.QSSXDSProxy
    End Class

End Namespace

Namespace TELTANORSystem.QSSNETBase

    Public Class TELTANORClass
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORClass
    End Class

    Public Class TELTANORGlobal
        Inherits Global.TELTANORSystem.TELTANORNetBase.TELTANORGlobal
    End Class

End Namespace
