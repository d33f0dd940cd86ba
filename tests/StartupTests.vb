Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.BackEnd

''' <summary>
''' Start-up calls of the program answered by the back-end stand-in.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub GetRetirementStateInfo_ReadsTheStateFromTheStore()
        ' A state the shipped data does not hold shows that the answer is read from the store.
        Dim store As String = Harness.NewStore()
        IO.File.WriteAllLines(IO.Path.Combine(store, StartupHandlers.RET_STATE_TABLE & ".txt"), New String() {"NV" & Space(20)})
        Harness.Run(store, GetType(StartupTests), NameOf(StateScript))
    End Sub

    Private Shared Sub StateScript()
        Assert.Equal("NV", __GlobalRetirementStateInfo.State)
        Assert.Equal("NV", GlobalServerCalls.GetRetirementStateInfo(_MySocketProxy).State)
        Assert.Equal("HR Nevada Retirement Processing", TELTANORGlobal.ApplicationFriendlyName)
    End Sub

End Class
