Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.BackEnd

''' <summary>
''' Start-up calls of the program answered by the back-end stand-in.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub GetRetirementStateInfo_ReadsTheStateFromTheStore()
        ' A scratch copy of the store, with a state the shipped data does not hold, shows that the
        ' answer is read from the store.
        BackEndStore.UseScratchCopy()
        BackEndStore.WriteTable(StartupHandlers.RET_STATE_TABLE, New String() {"NV" & Space(20)})
        BackEndServer.Reset()

        TELTANORGlobal.RegisterSocketCallBack(EntryPoint._SCB)
        EntryPoint._TELTANORStartup.SetupComms(New ServerTaskInfo("HRE", "HRCART", "GENERAL"), "QPERSONNEL", "HRCART")

        Dim info As GlobalServerCalls.RetirementStateInfo = GlobalServerCalls.GetRetirementStateInfo(TELTANORStartup.ClientSocket)

        Assert.NotNull(info)
        Assert.Equal("NV", info.State)
    End Sub

End Class
