Imports System.IO
Imports System.Threading
Imports TELTANORSystem.BackEnd

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as its user starts it: EntryPoint.main, with the given command line, in a fresh
''' application domain (so every run starts from clean shared state) on its own UI thread, against a
''' scratch copy of the back-end stand-in's store. Once the first form is up (the main form, or the
''' module form of a modid= start) the test's script, a Shared Sub of the test class, runs on the UI
''' thread inside that run; then the run's windows are closed, unless the script closed them.
''' Modal message boxes are answered by the run (see Answers) and their texts kept in Messages.
''' </summary>
Public NotInheritable Class Harness

    ''' <summary>Answers given, in order, to the modal dialogs of the current run; empty = the default button.</summary>
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Texts of the message boxes shown in the current run.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>Called for a modal form that is not a message box (e.g. a picker); Nothing closes it with Cancel.</summary>
    Public Shared ModalHandler As Action(Of Form)

    Private Sub New()
    End Sub

    ''' <summary>A new scratch copy of the shipped store; returns its folder.</summary>
    Public Shared Function NewStore() As String
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
        Dim target As String = Path.Combine(Path.GetTempPath(), "telneza-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(target)
        For Each f As String In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)))
        Next
        Return target
    End Function

    ''' <summary>
    ''' Starts the program with the command line args (plus DATA=store and LOCAL=) and runs script (a Shared Sub
    ''' of scriptType taking no arguments) once its first form is shown. Fails the test with the
    ''' script's exception, or when the run does not end within the time limit.
    ''' </summary>
    Public Shared Sub Run(ByVal store As String, ByVal scriptType As Type, ByVal script As String, ByVal ParamArray args() As String)
        Dim setup As AppDomainSetup = AppDomain.CurrentDomain.SetupInformation
        Dim domain As AppDomain = AppDomain.CreateDomain("TELNEZA run", Nothing, setup)
        Try
            Dim runner As ProgramRunner = CType(domain.CreateInstanceAndUnwrap(GetType(ProgramRunner).Assembly.FullName, GetType(ProgramRunner).FullName), ProgramRunner)
            Dim failure As String = runner.Run(RunArgs(store, args), scriptType.AssemblyQualifiedName, script)
            If failure IsNot Nothing Then Throw New Xunit.Sdk.XunitException(failure & ExceptionsLogged(store))
        Finally
            Try
                AppDomain.Unload(domain)
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Starts the program with the command line args (plus DATA=store and LOCAL=) where it is expected to end
    ''' before any form is shown (e.g. a command line it refuses); returns the texts of the message
    ''' boxes it showed. Fails the test when a form is shown or the run does not end in time.
    ''' </summary>
    Public Shared Function RunToEnd(ByVal store As String, ByVal ParamArray args() As String) As List(Of String)
        Dim setup As AppDomainSetup = AppDomain.CurrentDomain.SetupInformation
        Dim domain As AppDomain = AppDomain.CreateDomain("TELNEZA run", Nothing, setup)
        Try
            Dim runner As ProgramRunner = CType(domain.CreateInstanceAndUnwrap(GetType(ProgramRunner).Assembly.FullName, GetType(ProgramRunner).FullName), ProgramRunner)
            Dim failure As String = runner.Run(RunArgs(store, args), Nothing, Nothing)
            If failure IsNot Nothing Then Throw New Xunit.Sdk.XunitException(failure & ExceptionsLogged(store))
            Return New List(Of String)(runner.MessagesShown())
        Finally
            Try
                AppDomain.Unload(domain)
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>The run's command line: args, the store (DATA=) and the user's local data folder inside it (LOCAL=).</summary>
    Private Shared Function RunArgs(ByVal store As String, ByVal args() As String) As String()
        Dim allArgs As New List(Of String)(args)
        allArgs.Add("DATA=" & store)
        allArgs.Add("LOCAL=" & Path.Combine(store, "local"))
        Return allArgs.ToArray()
    End Function

    ''' <summary>The exceptions the program logged in the run's local folder (its exceptions.log), or "".</summary>
    Private Shared Function ExceptionsLogged(ByVal store As String) As String
        Dim local As String = Path.Combine(store, "local")
        If Not Directory.Exists(local) Then Return ""
        Dim text As New Text.StringBuilder
        For Each f As String In Directory.GetFiles(local, "exceptions.log", SearchOption.AllDirectories)
            text.Append(vbLf & "Logged by the program (" & f & "):" & vbLf & File.ReadAllText(f))
        Next
        Return text.ToString()
    End Function

    ''' <summary>Runs the program from a new scratch store; returns the store's folder.</summary>
    Public Shared Function Run(ByVal scriptType As Type, ByVal script As String, ByVal ParamArray args() As String) As String
        Dim store As String = NewStore()
        Run(store, scriptType, script, args)
        Return store
    End Function

    ''' <summary>Pumps the UI thread until condition holds or the seconds run out; returns the condition.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>The open form of type T, or Nothing.</summary>
    Public Shared Function OpenForm(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>The non-empty records of a table of a store folder.</summary>
    Public Shared Function ReadTable(ByVal store As String, ByVal table As String) As String()
        Return File.ReadAllLines(Path.Combine(store, table & ".txt")).Where(Function(l) l.Length > 0).ToArray()
    End Function

    ''' <summary>Replaces a table of a store folder with the records.</summary>
    Public Shared Sub WriteTable(ByVal store As String, ByVal table As String, ByVal ParamArray records() As String)
        File.WriteAllLines(Path.Combine(store, table & ".txt"), records)
    End Sub

    ''' <summary>Calls a method of the target (its class or a base class), whatever its access.</summary>
    Public Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = target.GetType()
        Dim m As Reflection.MethodInfo = Nothing
        Do While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        Return m.Invoke(target, args)
    End Function

    ''' <summary>The text of a form's status-strip panel, or Nothing.</summary>
    Public Shared Function StatusText(ByVal f As Form, ByVal panel As String) As String
        For Each c As Control In f.Controls
            Dim strip As StatusStrip = TryCast(c, StatusStrip)
            If strip IsNot Nothing AndAlso strip.Items.ContainsKey(panel) Then Return strip.Items(panel).Text
        Next
        Return Nothing
    End Function

    ''' <summary>The last message box text of the run, or "".</summary>
    Public Shared Function LastMessage() As String
        If Messages.Count = 0 Then Return ""
        Return Messages(Messages.Count - 1)
    End Function

End Class

''' <summary>The part of a harness run that lives inside the run's application domain.</summary>
Public Class ProgramRunner
    Inherits MarshalByRefObject

    Private Shared _closing As Boolean
    Private _failure As String
    Private _scriptDone As Boolean

    ''' <summary>Runs the program; script Nothing = a run expected to end before any form is shown.</summary>
    Public Function Run(ByVal args() As String, ByVal scriptType As String, ByVal script As String) As String
        Dim method As Reflection.MethodInfo = Nothing
        If script IsNot Nothing Then
            method = Type.GetType(scriptType, True).GetMethod(script, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            If method Is Nothing Then Return "No Shared Sub " & script & " in " & scriptType
        End If
        Dim ui As New Thread(Sub() RunOnUIThread(args, method))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        If Not ui.Join(TimeSpan.FromSeconds(120)) Then
            Return If(_failure, "") & " The run did not end within 2 minutes (script done: " & _scriptDone & "; messages: " & String.Join(" | ", Harness.Messages) & ")"
        End If
        Return _failure
    End Function

    Private Sub RunOnUIThread(ByVal args() As String, ByVal method As Reflection.MethodInfo)
        Dim started As Boolean = False
        Dim watcher As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                If AnswerModalDialogs() OrElse started Then Return
                ' The script starts from the outermost message loop only, not inside one of the
                ' program's own wait loops (e.g. while a form's Load waits for a reply).
                If Environment.StackTrace.Contains("Application.DoEvents") Then Return
                Dim first As Form = FirstShownForm()
                If first Is Nothing Then Return
                started = True
                KeepProcessOnClose()
                If method Is Nothing Then
                    _failure = "A form was shown: " & first.Name & " """ & first.Text & """; messages: " & String.Join(" | ", Harness.Messages)
                    CloseAll()
                    Return
                End If
                Try
                    method.Invoke(Nothing, Nothing)
                Catch ex As Reflection.TargetInvocationException
                    _failure = ex.InnerException.ToString()
                Catch ex As Exception
                    _failure = ex.ToString()
                End Try
                _scriptDone = True
                CloseAll()
            End Sub
        watcher.Start()
        ' Mono does not run a timer's Tick again while its handler runs, and the script runs inside
        ' the watcher's Tick: the dialogs the script opens are answered by a timer of their own.
        Dim answerer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler answerer.Tick, Sub() AnswerModalDialogs()
        answerer.Start()
        Try
            EntryPoint.main(args)
        Catch ex As Exception
            If _failure Is Nothing Then _failure = "EntryPoint.main threw: " & ex.ToString()
        End Try
        answerer.Stop()
        watcher.Stop()
        If Not started AndAlso _failure Is Nothing AndAlso method IsNot Nothing Then
            _failure = "The program ended before a form was shown. Messages: " & String.Join(" | ", Harness.Messages)
        End If
    End Sub

    ''' <summary>The texts of the message boxes the run showed.</summary>
    Public Function MessagesShown() As String()
        Return Harness.Messages.ToArray()
    End Function

    ''' <summary>The main form, or the module form of a modid= start, once start-up has finished and it is shown.</summary>
    Private Shared Function FirstShownForm() As Form
        If __GlobalRetirementStateInfo Is Nothing Then Return Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso Not f.Modal AndAlso f.IsHandleCreated AndAlso Not TypeOf f Is frmWait Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' frmMain's FormClosed handler ends the whole process (End), which would end the test host too;
    ''' the run detaches that one handler, so closing the main form ends just this run.
    ''' </summary>
    Private Shared Sub KeepProcessOnClose()
        Dim handler As [Delegate] = [Delegate].CreateDelegate(GetType(FormClosedEventHandler), EntryPoint._mainForm, "frmMain_FormClosed")
        GetType(Form).GetEvent("FormClosed").RemoveEventHandler(EntryPoint._mainForm, handler)
    End Sub

    Private Shared Sub CloseAll()
        _closing = True
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        For i As Integer = forms.Count - 1 To 0 Step -1
            Try
                forms(i).Close()
            Catch ex As Exception
            End Try
        Next
        Application.ExitThread()
    End Sub

    ''' <summary>Answers the modal dialogs that are open: message boxes from Harness.Answers, others through Harness.ModalHandler. True while one is open.</summary>
    Private Shared Function AnswerModalDialogs() As Boolean
        Dim modal As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then modal = f
        Next
        If modal Is Nothing Then Return False
        If modal.Tag Is "answered" Then Return True
        If TypeOf modal Is MessageBoxCustom OrElse modal.GetType().Name = "MessageBoxForm" Then
            modal.Tag = "answered"
            Harness.Messages.Add(MessageText(modal))
            Dim answer As DialogResult = DialogResult.None
            If Harness.Answers.Count > 0 Then answer = Harness.Answers.Dequeue()
            If _closing Then answer = DialogResult.Yes
            If answer = DialogResult.None Then
                modal.Close()
            Else
                modal.DialogResult = answer
            End If
        ElseIf Harness.ModalHandler IsNot Nothing Then
            modal.Tag = "answered"
            Harness.ModalHandler(modal)
        Else
            modal.Tag = "answered"
            modal.DialogResult = DialogResult.Cancel
        End If
        Return True
    End Function

    Private Shared Function MessageText(ByVal box As Form) As String
        Dim texts As New List(Of String)
        For Each c As Control In box.Controls
            If TypeOf c Is Label Then texts.Add(c.Text)
        Next
        If texts.Count = 0 Then
            ' Mono's own message box draws its text; it keeps it in a private field.
            Dim field As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If field IsNot Nothing Then texts.Add(CStr(field.GetValue(box)))
        End If
        Return box.Text & ": " & String.Join(" ", texts)
    End Function

End Class
