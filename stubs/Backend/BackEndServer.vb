' Stand-in for the maker's back-end server (the host process behind TELTANORSocketProxy): an
' in-process server that answers each command a proxy sends, computing the answer from the
' plain-text store (BackEndStore), and posts the reply messages back to the proxy's registered
' ISocketCallback on the UI thread after SendCommand has returned, as a socket reply would arrive.
'
' ==================================  HANDLER API (contract for the command handlers)  ===========
'
' Adding a command: write a new file in stubs/Backend/ with a class (any name, any namespace of
' this assembly) holding a Shared method marked with <BackEndCommand(cmd, option)>:
'
'     <BackEndCommand("03", "01", TaskModule:="HRCART")>
'     Public Shared Sub RetMasterSearch(ByVal req As BackEndRequest)
'         Dim district As String = req.Field(1, 3)            ' 1-based pos:len of the request data
'         req.Reply.Start()                                      ' "01"
'         For Each r As String In BackEndStore.ReadTable("RETSYS.D_RET_MASTER")
'             If r.StartsWith(district) Then req.Reply.Record(r) ' one "02" per record
'         Next
'         If req.Reply.RecordCount = 0 Then req.Reply.Fail("No records found") Else req.Reply.Done()
'     End Sub
'
'  - Attribute: cmd and option (2 characters each, as the client sends them); optional
'    TaskModule:="HRCART" (matches ServerTaskInfo.Task_Module; empty = any module) and
'    Proxy:=BackEndProxyRole.Main (default), .JobMenu (the job-menu proxy) or .Any. A method may
'    carry several attributes. The most specific match is called first (role and module given,
'    then role only, then module only, then neither).
'  - Signature: Shared Sub X(ByVal req As BackEndRequest), or Shared Function X(ByVal req As
'    BackEndRequest) As Boolean that returns False to decline (e.g. the same cmd/option meaning two
'    things, told apart by the request's content); the next matching handler is then tried.
'  - req: Proxy, Role, Server (module given to SetupComms), Task, Cmd, Opt, IpStatus,
'    Data, RecordSize, NumberOfRecords, Field(pos, len), UserName, ProxyState (a dictionary kept
'    per proxy, for multi-message requests such as segmented saves) and Reply.
'  - req.Reply: Start() = "01"; Record(text) = one "02" holding that record; Records(list);
'    Done(Optional info) = "03"; Fail(info) = "04"; Send(cmd, opt, status, info, [recSize],
'    [numRecs]) = any raw message (e.g. the job-menu 03/00 job number); NoReply() = answer
'    nothing (a segment of a request); RecordSize = the width
'    put in MH.strRec_Size of every message other than "02" (default: the first record's length;
'    set it when replying without records to a reader that needs it, e.g. 07/04).
'    Every message echoes the request's cmd/option (except Send). "02" messages carry
'    strRec_Size = that record's length and strNum_Recs = "0001"; the others carry
'    strRec_Size = RecordSize and strNum_Recs = the number of records sent, both zero-padded to
'    4 digits. A handler that ends without Done/Fail/NoReply gets a Done() appended; an exception
'    in a handler becomes Fail("Back end error: ...").
'  - Store: BackEndStore.ReadTable / ReadRecords / SelectRecords / AddRecord / UpsertRecord /
'    DeleteRecords / WriteTable on tables <LIBRARY>.<TABLE> (file stubs/data/<LIBRARY>.<TABLE>.txt,
'    one record per line in the layout's AsString("MPE") form); BackEndStore.Field/Fit for fixed
'    widths. Jobs: BackEndJobs.Submit(req, streamFile) gives the next job number (counter JOB in
'    BACKEND.COUNTERS) and records the job; BackEndJobs.ScriptLines(number, stream, parameters)
'    gives the 72-character script lines to echo. User: req.UserName, BackEndXds.CurrentUser.
'    A new table is just a new file in stubs/data/ (the build copies the folder beside the exe).
'  - A command with no handler is not answered: after TimeoutSeconds the proxy's callback gets
'    SCK_CB_ServerTimedOut (and the miss is written to the standard error stream).
'
' Connections: TELTANORStartup.SetupComms makes a proxy whose replies go to the ISocketCallback
' registered (TELTANORGlobal.RegisterSocketCallBack) at that moment. The first TELTANORStartup object
' that calls SetupComms makes the main connection (EntryPoint._TELTANORStartup); a proxy made by
' another TELTANORStartup object (EntryPoint._QStartup in SetupJobMenuSocket) is the job-menu
' connection (Role JobMenu). TELTANORStartup.ClientSocket is the proxy made last.
'
' Tests: the command-line key DATA=<folder> points the store at a scratch copy; the client's own
' DoEvents loops receive the replies.
' ================================================================================================
Imports System.Reflection
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.BackEnd

    ''' <summary>Which connection a proxy is: the main server or the job-menu server.</summary>
    Public Enum BackEndProxyRole
        Any = 0
        Main = 1
        JobMenu = 2
    End Enum

    ''' <summary>Marks a Shared method as the back end's handler of one command.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True, Inherited:=False)>
    Public NotInheritable Class BackEndCommandAttribute
        Inherits Attribute

        Private ReadOnly _Cmd As String
        Private ReadOnly _Opt As String

        Public Sub New(ByVal cmd As String, ByVal opt As String)
            _Cmd = cmd
            _Opt = opt
        End Sub

        Public ReadOnly Property Cmd() As String
            Get
                Return _Cmd
            End Get
        End Property

        Public ReadOnly Property Opt() As String
            Get
                Return _Opt
            End Get
        End Property

        ''' <summary>Task module the handler serves ("" = any).</summary>
        Public Property TaskModule() As String = ""

        ''' <summary>Proxy the handler serves (default: the main proxy).</summary>
        Public Property Proxy() As BackEndProxyRole = BackEndProxyRole.Main
    End Class

    ''' <summary>One command as the back end received it.</summary>
    Public NotInheritable Class BackEndRequest

        Private ReadOnly _Proxy As TELTANORSocketProxy
        Private ReadOnly _Task As ServerTaskInfo
        Private ReadOnly _Command As ServerCommandInfo
        Private ReadOnly _Reply As New BackEndReply

        Friend Sub New(ByVal proxy As TELTANORSocketProxy, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo)
            _Proxy = proxy
            _Task = task
            _Command = command
        End Sub

        Public ReadOnly Property Proxy() As TELTANORSocketProxy
            Get
                Return _Proxy
            End Get
        End Property

        Public ReadOnly Property Role() As BackEndProxyRole
            Get
                Return _Proxy.Role
            End Get
        End Property

        ''' <summary>The module given to SetupComms for this proxy's connection.</summary>
        Public ReadOnly Property Server() As String
            Get
                Return _Proxy.ServerModule
            End Get
        End Property

        Public ReadOnly Property Task() As ServerTaskInfo
            Get
                Return _Task
            End Get
        End Property

        Public ReadOnly Property Cmd() As String
            Get
                Return If(_Command.Command, "")
            End Get
        End Property

        Public ReadOnly Property Opt() As String
            Get
                Return If(_Command.CmdOption, "")
            End Get
        End Property

        Public ReadOnly Property IpStatus() As String
            Get
                Return If(_Command.ipStatus, "")
            End Get
        End Property

        ''' <summary>The request string (never Nothing).</summary>
        Public ReadOnly Property Data() As String
            Get
                Return If(_Command.Data, "")
            End Get
        End Property

        Public ReadOnly Property RecordSize() As String
            Get
                Return _Command.RecordSize
            End Get
        End Property

        Public ReadOnly Property NumberOfRecords() As String
            Get
                Return _Command.NumberOfRecords
            End Get
        End Property

        ''' <summary>Characters pos..pos+len-1 of the request (1-based), padded with spaces.</summary>
        Public Function Field(ByVal position As Integer, ByVal length As Integer) As String
            Return BackEndStore.Field(Data, position, length)
        End Function

        ''' <summary>The signed-on user (TELTANORClass.UserName).</summary>
        Public ReadOnly Property UserName() As String
            Get
                Return BackEndXds.CurrentUser.Name
            End Get
        End Property

        ''' <summary>State kept per proxy between requests (e.g. segments of one save).</summary>
        Public ReadOnly Property ProxyState() As Dictionary(Of String, Object)
            Get
                Return _Proxy.BackEndState
            End Get
        End Property

        Public ReadOnly Property Reply() As BackEndReply
            Get
                Return _Reply
            End Get
        End Property

    End Class

    ''' <summary>The messages a handler answers with; sent after the handler returns.</summary>
    Public NotInheritable Class BackEndReply

        Friend Class Message
            Public Cmd As String
            Public Opt As String
            Public Status As String
            Public Info As String
            Public RecSize As Integer = -1
            Public NumRecs As Integer = -1
        End Class

        Friend ReadOnly Messages As New List(Of Message)
        Private _RecordCount As Integer
        Private _Finished As Boolean
        Private _Silent As Boolean

        ''' <summary>Width put in MH.strRec_Size of the non-"02" messages (-1 = first record's length).</summary>
        Public Property RecordSize() As Integer = -1

        Public ReadOnly Property RecordCount() As Integer
            Get
                Return _RecordCount
            End Get
        End Property

        ''' <summary>True once Done, Fail or NoReply was called.</summary>
        Public ReadOnly Property IsFinished() As Boolean
            Get
                Return _Finished OrElse _Silent
            End Get
        End Property

        Friend ReadOnly Property Silent() As Boolean
            Get
                Return _Silent
            End Get
        End Property

        Private Sub AddEcho(ByVal status As String, ByVal info As String)
            Messages.Add(New Message With {.Status = status, .Info = If(info, "")})
        End Sub

        ''' <summary>Status "01": start of the reply.</summary>
        Public Sub Start()
            AddEcho("01", "")
        End Sub

        ''' <summary>Status "02": one record.</summary>
        Public Sub Record(ByVal rec As String)
            If rec Is Nothing Then rec = ""
            If RecordSize < 0 AndAlso _RecordCount = 0 Then _FirstLength = rec.Length
            _RecordCount += 1
            Messages.Add(New Message With {.Status = "02", .Info = rec, .RecSize = rec.Length, .NumRecs = 1})
        End Sub
        Private _FirstLength As Integer = 0

        Public Sub Records(ByVal recs As IEnumerable(Of String))
            For Each r As String In recs
                Record(r)
            Next
        End Sub

        ''' <summary>Status "03": success, end of the reply.</summary>
        Public Sub Done(Optional ByVal info As String = "")
            AddEcho("03", info)
            _Finished = True
        End Sub

        ''' <summary>Status "04": failure or nothing found; info is the text the client shows.</summary>
        Public Sub Fail(ByVal info As String)
            AddEcho("04", info)
            _Finished = True
        End Sub

        ''' <summary>A raw message with its own cmd/option/status (not echoed).</summary>
        Public Sub Send(ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal info As String, Optional ByVal recSize As Integer = -1, Optional ByVal numRecs As Integer = -1)
            Messages.Add(New Message With {.Cmd = cmd, .Opt = opt, .Status = status, .Info = If(info, ""), .RecSize = recSize, .NumRecs = numRecs})
        End Sub

        ''' <summary>Nothing is answered to this request (a segment of a longer one).</summary>
        Public Sub NoReply()
            _Silent = True
        End Sub

        Friend ReadOnly Property EffectiveRecordSize() As Integer
            Get
                If RecordSize >= 0 Then Return RecordSize
                Return _FirstLength
            End Get
        End Property

    End Class

    ''' <summary>The in-process back-end server: handler table, dispatch and reply delivery.</summary>
    Public NotInheritable Class BackEndServer

        Private Class HandlerEntry
            Public Attribute As BackEndCommandAttribute
            Public Method As MethodInfo
            Public ReadOnly Property Rank() As Integer
                Get
                    Dim r As Integer = 0
                    If Attribute.Proxy <> BackEndProxyRole.Any Then r += 2
                    If Not String.IsNullOrEmpty(Attribute.TaskModule) Then r += 1
                    Return r
                End Get
            End Property
        End Class

        Private Shared _Handlers As List(Of HandlerEntry)
        Private Shared _MainStartup As Object
        Private Shared _Port As String
        Private Shared _Sid As String

        Private Sub New()
        End Sub

        ''' <summary>Seconds after which an unanswered command gets SCK_CB_ServerTimedOut.</summary>
        Public Shared Property TimeoutSeconds() As Integer = 10

        ''' <summary>The PORT the client was started with (from the command line or the string resources).</summary>
        Public Shared ReadOnly Property Port() As String
            Get
                Return _Port
            End Get
        End Property

        ''' <summary>The SID the client was started with.</summary>
        Public Shared ReadOnly Property Sid() As String
            Get
                Return _Sid
            End Get
        End Property

        ''' <summary>Records the server address the client uses (PORT and SID).</summary>
        Friend Shared Sub Connect(ByVal port As String, ByVal sid As String)
            _Port = port
            _Sid = sid
            Trace("connected PORT=" & port & " SID=" & sid & " store=" & BackEndStore.DataFolder)
        End Sub

        ''' <summary>
        ''' The role of a proxy made by SetupComms: the first startup object that connects is the
        ''' main connection; a proxy made by another startup object is a job-menu connection.
        ''' </summary>
        Friend Shared Function RoleFor(ByVal startup As Object) As BackEndProxyRole
            If _MainStartup Is Nothing Then _MainStartup = startup
            If _MainStartup Is startup Then Return BackEndProxyRole.Main
            Return BackEndProxyRole.JobMenu
        End Function

        Private Shared Function Handlers() As List(Of HandlerEntry)
            If _Handlers Is Nothing Then
                Dim list As New List(Of HandlerEntry)
                For Each t As Type In GetType(BackEndServer).Assembly.GetTypes()
                    For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                        For Each a As BackEndCommandAttribute In m.GetCustomAttributes(GetType(BackEndCommandAttribute), False)
                            list.Add(New HandlerEntry With {.Attribute = a, .Method = m})
                        Next
                    Next
                Next
                _Handlers = list.OrderByDescending(Function(h) h.Rank).ThenBy(Function(h) h.Method.DeclaringType.FullName & "." & h.Method.Name).ToList()
            End If
            Return _Handlers
        End Function

        Private Shared Function Matches(ByVal h As HandlerEntry, ByVal req As BackEndRequest) As Boolean
            If h.Attribute.Cmd <> req.Cmd OrElse h.Attribute.Opt <> req.Opt Then Return False
            If h.Attribute.Proxy <> BackEndProxyRole.Any AndAlso h.Attribute.Proxy <> req.Role Then Return False
            If Not String.IsNullOrEmpty(h.Attribute.TaskModule) AndAlso Not String.Equals(h.Attribute.TaskModule, Trim(req.Task.Task_Module), StringComparison.OrdinalIgnoreCase) Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Answers one command sent through a proxy: runs its handler now and posts the reply
        ''' messages to the proxy's callback, to be delivered on this (the UI) thread once the
        ''' caller pumps messages.
        ''' </summary>
        Friend Shared Sub Execute(ByVal proxy As TELTANORSocketProxy, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo)
            Dim req As New BackEndRequest(proxy, task, command)
            Dim callback As ISocketCallback = proxy.MyCallBack
            Dim handled As Boolean = False

            Trace(String.Format("{0} {1}/{2}/{3} {4}/{5} ipStatus {6} data {7} chars", req.Role, task.Task_App, task.Task_Module, task.Task_Task, req.Cmd, req.Opt, req.IpStatus, req.Data.Length))

            For Each h As HandlerEntry In Handlers()
                If Not Matches(h, req) Then Continue For
                Try
                    Dim result As Object = h.Method.Invoke(Nothing, New Object() {req})
                    If h.Method.ReturnType Is GetType(Boolean) AndAlso Not CBool(result) Then Continue For
                Catch ex As TargetInvocationException
                    Dim inner As Exception = If(ex.InnerException, ex)
                    Console.Error.WriteLine("BackEnd: handler " & h.Method.DeclaringType.Name & "." & h.Method.Name & " failed: " & inner.ToString())
                    req.Reply.Fail("Back end error: " & inner.Message)
                End Try
                handled = True
                Exit For
            Next

            If Not handled Then
                Console.Error.WriteLine(String.Format("BackEnd: no handler for {0} {1}/{2}/{3} cmd {4} option {5}; the client gets a server time-out.", req.Role, task.Task_App, task.Task_Module, task.Task_Task, req.Cmd, req.Opt))
                If callback IsNot Nothing Then ReplyPump.PostLater(TimeoutSeconds * 1000, Sub() callback.SCK_CB_ServerTimedOut(proxy))
                Exit Sub
            End If

            Dim reply As BackEndReply = req.Reply
            If reply.Silent Then Exit Sub
            If Not reply.IsFinished Then reply.Done()
            If callback Is Nothing Then Exit Sub

            Dim recSize As Integer = reply.EffectiveRecordSize
            Dim count As Integer = reply.RecordCount
            For Each m As BackEndReply.Message In reply.Messages
                Dim mh As New TELTANORSocketProxy.MessageHeaderNET
                mh.strCmd = If(m.Cmd, req.Cmd)
                mh.strOption = If(m.Opt, req.Opt)
                mh.strStatus = m.Status
                mh.strRec_Size = Format(If(m.RecSize >= 0, m.RecSize, recSize), "0000")
                mh.strNum_Recs = Format(If(m.NumRecs >= 0, m.NumRecs, count), "0000")
                Dim info As String = m.Info
                Dim st As TELTANORSocketProxy.ServerRequestStatus = If(m.Status = "04", TELTANORSocketProxy.ServerRequestStatus.Failed, TELTANORSocketProxy.ServerRequestStatus.Succeeded)
                ReplyPump.Post(Sub()
                                   Dim header As TELTANORSocketProxy.MessageHeaderNET = mh
                                   callback.SCK_CB_ProcessCommand(proxy, header, info, st)
                               End Sub)
            Next
        End Sub

        Friend Shared Sub Trace(ByVal text As String)
            System.Diagnostics.Trace.WriteLine("BackEnd: " & text)
        End Sub

    End Class

    ''' <summary>
    ''' Delivers actions on the thread that posted them, through a hidden control's message queue,
    ''' so the client's Application.DoEvents loops receive them in order.
    ''' </summary>
    Friend NotInheritable Class ReplyPump

        <ThreadStatic()> Private Shared _Marshal As System.Windows.Forms.Control
        Private Shared ReadOnly _Timers As New List(Of System.Threading.Timer)

        Private Sub New()
        End Sub

        Private Shared Function Marshal() As System.Windows.Forms.Control
            If _Marshal Is Nothing OrElse _Marshal.IsDisposed Then
                _Marshal = New System.Windows.Forms.Control()
                Dim handle As IntPtr = _Marshal.Handle
            End If
            Return _Marshal
        End Function

        ''' <summary>Runs the action on this thread when it next pumps messages.</summary>
        Public Shared Sub Post(ByVal action As Action)
            Dim target As System.Windows.Forms.Control = Marshal()
            target.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() Deliver(action)))
        End Sub

        ''' <summary>Runs the action on this thread after the delay.</summary>
        Public Shared Sub PostLater(ByVal milliseconds As Integer, ByVal action As Action)
            Dim target As System.Windows.Forms.Control = Marshal()
            Dim timer As System.Threading.Timer = Nothing
            timer = New System.Threading.Timer(Sub(state As Object)
                                                   SyncLock _Timers
                                                       _Timers.Remove(timer)
                                                   End SyncLock
                                                   timer.Dispose()
                                                   target.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() Deliver(action)))
                                               End Sub, Nothing, System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
            SyncLock _Timers
                _Timers.Add(timer)
            End SyncLock
            timer.Change(Math.Max(0, milliseconds), System.Threading.Timeout.Infinite)
        End Sub

        Private Shared Sub Deliver(ByVal action As Action)
            Try
                action()
            Catch ex As Exception
                ' A client handler that throws must not stop later replies: the failure is logged
                ' as the framework's socket layer would.
                Console.Error.WriteLine("BackEnd: a reply handler of the client failed: " & ex.ToString())
                TELTANORExceptionManager.LogException(ex, False)
            End Try
        End Sub

    End Class

End Namespace
