' Stand-in for the maker's framework: TELTANORExceptionManager, which logs exceptions, formats their
' details, mails them to the maker and handles unhandled exceptions. The log is the file
' exceptions.log in the user's local data folder (TELTANORGlobal.TELTANORPathDataQCCUser); there is
' no mail service on this machine, so a mailed exception is written as a message file into the
' Outbox folder beside the log.
Imports System.IO
Imports System.Text

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORExceptionManager

        Private Shared ReadOnly _ProgrammerInfo As New List(Of String)

        ''' <summary>Adds a line of the programmer's own information to every exception detail.</summary>
        Public Shared Sub AddProgrammerDefinedInfo(ByVal info As String, ByVal level As Integer)
            _ProgrammerInfo.Add(New String(" "c, Math.Max(0, level) * 2) & info)
        End Sub

        ''' <summary>Type, message, source and stack of the exception and of each inner one, and the programmer's lines.</summary>
        Public Shared Function GetExceptionDetail(ByVal ex As Exception) As String
            Dim sb As New StringBuilder
            sb.AppendLine("Application: " & TELTANORGlobal.ApplicationFriendlyName)
            sb.AppendLine("Time: " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim level As Integer = 0
            Dim current As Exception = ex
            While current IsNot Nothing
                If level > 0 Then sb.AppendLine("---- Inner exception " & level.ToString())
                sb.AppendLine("Exception: " & current.GetType().FullName)
                sb.AppendLine("Message: " & current.Message)
                sb.AppendLine("Source: " & current.Source)
                sb.AppendLine("Stack trace:" & vbCrLf & current.StackTrace)
                current = current.InnerException
                level += 1
            End While
            If _ProgrammerInfo.Count > 0 Then
                sb.AppendLine("Programmer information:")
                For Each line As String In _ProgrammerInfo
                    sb.AppendLine(line)
                Next
            End If
            Return sb.ToString()
        End Function

        ''' <summary>Appends the exception's detail to the log; showMessage also shows it to the user.</summary>
        Public Shared Sub LogException(ByVal ex As Exception, ByVal showMessage As Boolean)
            Dim detail As String = GetExceptionDetail(ex)
            Try
                File.AppendAllText(Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "exceptions.log"), detail & New String("="c, 70) & vbCrLf)
            Catch ioEx As Exception
                Console.Error.WriteLine(detail)
            End Try
            If showMessage Then MessageBox.Show(detail, TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>"Mails" the exception: writes the message to the Outbox folder.</summary>
        Public Shared Sub EmailException(ByVal ex As Exception)
            Dim folder As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "Outbox")
            Directory.CreateDirectory(folder)
            Dim body As String = "Subject: Exception in " & TELTANORGlobal.ApplicationFriendlyName & " (user " & TELTANORClass.UserName & ")" & vbCrLf & vbCrLf & GetExceptionDetail(ex)
            File.WriteAllText(Path.Combine(folder, "exception-" & Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt"), body)
        End Sub

        ''' <summary>AppDomain handler: logs the exception and tells the user.</summary>
        Public Shared Sub TELTANORUnhandledApplicationExceptionHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
            Dim ex As Exception = TryCast(e.ExceptionObject, Exception)
            If ex Is Nothing Then ex = New Exception(Convert.ToString(e.ExceptionObject))
            Console.Error.WriteLine(GetExceptionDetail(ex))
            LogException(ex, Not e.IsTerminating)
        End Sub

        ''' <summary>Windows Forms thread handler: logs the exception and shows it; the program goes on.</summary>
        Public Shared Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            Console.Error.WriteLine(GetExceptionDetail(e.Exception))
            LogException(e.Exception, True)
        End Sub

    End Class

End Namespace
