' Stand-in for the maker's framework: the older QSSSystem.Databases names of the record-layout
' classes. Each inherits its TELTANORSystem.Databases class, so QSSSystem.Databases.RETSYS.M_TRANS_CTL
' is the very same structure as TELTANORSystem.Databases.RETSYS.M_TRANS_CTL and values pass freely
' between the two names.

Namespace QSSSystem.Databases

    Public Class RETSYS
        Inherits Global.TELTANORSystem.Databases.RETSYS
    End Class

    Public Class PERPAY
        Inherits Global.TELTANORSystem.Databases.PERPAY
    End Class

    Public Class GLDSYS
        Inherits Global.TELTANORSystem.Databases.GLDSYS
    End Class

End Namespace
