' Stand-in for the maker's framework: the interface that every master-file record layout
' (PERPAY.DISTRICT, M_PAY_CODE, M_RET_SYSTEM ...) implements. The XDS stand-in (QSSXDSProxy) reads a
' master file from the back-end store and turns each record into an object through it.
Namespace TELTANORSystem.TELTANORNetBase
    Public Interface IMasterfileRetriever
        ''' <summary>The master file's name as ADDMF takes it, e.g. "PERPAY.DISTRICT".</summary>
        ReadOnly Property MasterFileName() As String
        ''' <summary>Parses one stored record into a new, filled instance of the layout.</summary>
        Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever
    End Interface
End Namespace
