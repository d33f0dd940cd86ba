' Stand-in for the back-end server's start-up services: the menu's link nodes (HRE/HRCART 10/01,
' table HRCART.LINK_NODE, 160-character records) and the retirement state (HRE/HRPPMN 12/20, table
' HRPPMN.RET_STATE, state(2) + reserved(20)).
Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class StartupHandlers

        Public Const LINK_NODE_TABLE As String = "HRCART.LINK_NODE"
        Public Const LINK_NODE_SIZE As Integer = 160
        Public Const RET_STATE_TABLE As String = "HRPPMN.RET_STATE"
        Public Const RET_STATE_SIZE As Integer = 22

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Link nodes: every node whose master-file id starts with the request's search term
        ''' (the menu sends one blank = all), one record per "02".
        ''' </summary>
        <BackEndCommand("10", "01", TaskModule:="HRCART")>
        Public Shared Sub LinkNodes(ByVal req As BackEndRequest)
            Dim term As String = req.Data.Trim
            req.Reply.RecordSize = LINK_NODE_SIZE
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadRecords(LINK_NODE_TABLE, LINK_NODE_SIZE)
                If term = "" OrElse BackEndStore.Field(r, 2, 4).StartsWith(term, StringComparison.OrdinalIgnoreCase) Then req.Reply.Record(r)
            Next
            If req.Reply.RecordCount = 0 Then
                req.Reply.Fail("No menu entries found")
            Else
                req.Reply.Done()
            End If
        End Sub

        ''' <summary>The retirement state record.</summary>
        <BackEndCommand("12", "20", TaskModule:="HRPPMN")>
        Public Shared Sub RetirementState(ByVal req As BackEndRequest)
            req.Reply.RecordSize = RET_STATE_SIZE
            req.Reply.Start()
            Dim rows As List(Of String) = BackEndStore.ReadRecords(RET_STATE_TABLE, RET_STATE_SIZE)
            If rows.Count = 0 Then
                req.Reply.Fail("Retirement state is not set up")
            Else
                req.Reply.Record(rows(0))
                req.Reply.Done()
            End If
        End Sub

    End Class

End Namespace
