Namespace DataManager
''' <summary>
''' One server command for DataManager: the task (Nothing gives HRE/HRPPMN/GENERAL), the
''' connection, the command and option, the request (a string or a request buffer, sent as its
''' ToString), the width the reply records are cut at, and the pass and fail statuses (Nothing
''' gives "03" and "04").
''' </summary>
Public Class MESSAGE_COMMAND
    Public Application As String
    Public [Module] As String
    Public Task As String
    Public SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Public RequestBuffer As Object
    Public MessageCommand As String
    Public MessageOption As String
    Public RecordSize As Integer
    Public MessageStatusPass As String
    Public MessageStatusFail As String
End Class
End Namespace
