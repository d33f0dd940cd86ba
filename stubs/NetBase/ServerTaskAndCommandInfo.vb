' Stand-in for the maker's framework: the task and command descriptors that go with every command
' sent through a TELTANORSocketProxy (TELTANORDataStructures.ServerTaskInfo and
' ServerCommandInfo). This is one part of TELTANORDataStructures; the other part holds the rest of
' the framework's structures.
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Class TELTANORDataStructures

        ''' <summary>Application, module and task a command is addressed to, e.g. HRE/HRCART/GENERAL.</summary>
        Public Structure ServerTaskInfo
            Public Task_App As String
            Public Task_Module As String
            Public Task_Task As String

            Public Sub New(ByVal pApp As String, ByVal pModule As String, ByVal pTask As String)
                Task_App = pApp
                Task_Module = pModule
                Task_Task = pTask
            End Sub
        End Structure

        ''' <summary>One command: its task, command and option codes, status, encryption flag and data.</summary>
        Public Structure ServerCommandInfo
            Public TaskInfo As ServerTaskInfo
            Public Command As String
            Public CmdOption As String
            Public ipStatus As String
            Public ipEncrypt As String
            Public Data As String
            ''' <summary>Record width sent with segmented data (4-digit string).</summary>
            Public RecordSize As String
            ''' <summary>Number of records sent with the data.</summary>
            Public NumberOfRecords As String

            Public Sub New(ByVal pTask As ServerTaskInfo, ByVal pCommand As String, ByVal pOption As String, ByVal pIpStatus As String, ByVal pIpEncrypt As String, ByVal pData As String)
                TaskInfo = pTask
                Command = pCommand
                CmdOption = pOption
                ipStatus = pIpStatus
                ipEncrypt = pIpEncrypt
                Data = pData
            End Sub
        End Structure

    End Class

End Namespace
