' Keeps a most-recent-first history of viewed employees and saves it to disk between sessions.
' Employees are pushed onto a stack, and after each push UpdateSubQueue trims the stack to
' SubQueueSize distinct SSNs and copies them into a queue. Only the queue is saved with the
' object. Deserialize returns an instance whose stack is Nothing, and setting SubQueueSize then
' rebuilds the stack from the saved queue; until then, stack operations fail or do nothing. The
' Change methods edit history entries in place, matching them by SSN or by reference.
Imports TELTANORSystem.TELTANORNetBase
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary



<Serializable()> _
Public Class RecentlyViewedEmployeesManager

    ''' <summary>
    ''' Not saved. After deserialization this is Nothing, because field initializers do not run
    ''' then, and UpdateSubQueue rebuilds it from _SubQueue.
    ''' </summary>
    <NonSerialized()> _
    Private _RecentlyViewedEmployees As New Stack(Of Employee)
    ''' <summary>
    ''' Also not saved, so it reads 0 after deserialization until SubQueueSize is set.
    ''' </summary>
    <NonSerialized()> Private _SubQueueSize As Integer
    ''' <summary>
    ''' Saved copy of the most recent distinct employees, in the order UpdateSubQueue collects them
    ''' from the top of the stack down.
    ''' </summary>
    Private _SubQueue As New Queue(Of Employee)
    Private Shared _BFormatter As New BinaryFormatter
    Private Shared _SerializationFolder As String = TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
    Private Shared ReadOnly _SaveName As String = "RecentlyViewedEmployeesManager"


   
    ''' <summary>
    ''' Returns False instead of throwing if either collection cannot be cleared, as when the stack
    ''' is still Nothing after deserialization.
    ''' </summary>
    Public Function ClearEmployee() As Boolean
        Try
            _RecentlyViewedEmployees.Clear()
            _SubQueue.Clear()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function EnqueueEmployee(ByVal theEmployee As Employee) As Boolean
        'make sure I'm not adding any useless employees
        If theEmployee Is Nothing Then Return False

        Try
            ' The new entry goes on top, and UpdateSubQueue then drops older duplicates and trims
            ' the stack. StackUpdated is raised only when both steps succeed.
            _RecentlyViewedEmployees.Push(theEmployee)
            UpdateSubQueue()
            RaiseEvent StackUpdated(Me, New EventArgs)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Function DequeueEmployee() As Employee

        Dim theEmp As Employee
        Try
            ' Pop on an empty or Nothing stack throws, and that is turned into a return of
            ' Nothing. The sub-queue is not refreshed here.
            theEmp = _RecentlyViewedEmployees.Pop
        Catch ex As Exception
            Return Nothing
        End Try
        Return theEmp

    End Function

    ''' <summary>
    ''' A second entry whose SSN is already a key makes Add throw, and the catch returns the entries
    ''' gathered up to that point.
    ''' </summary>
    Public Function GetSubQueueAsDictionary() As Dictionary(Of String, Employee)
        Dim theEnumerator As Queue(Of Employee).Enumerator = _SubQueue.GetEnumerator
        Dim ReturnDictionary As New Dictionary(Of String, Employee)
        Try
            While theEnumerator.MoveNext
                ' While the main form is loading this manager, each saved employee is reloaded by
                ' district and SSN, so current data replaces the saved copy. Entries with a
                ' non-numeric SSN or district, or that match no employee, are left out.
                If EntryPoint._mainForm._LoadingRecentlyViewedEmployeesManager Then
                    Dim theSSN As String = theEnumerator.Current.SSN
                    Dim theDi As String = theEnumerator.Current.District

                    If IsNumeric(theSSN) Then
                        'only process if the SSN is numeric
                        If IsNumeric(theDi) Then
                            'only process if the district is numeric
                            'otherwise assume that no employee can be found
                            'retrieve the new employee information.  This will allow us to reset the name
                            'description that we have collected from the older code

                            Dim newEmp As Employee = Employee.GetEmployeeFromDiSSN(theDi, theSSN)
                            If Not newEmp Is Nothing Then
                                ReturnDictionary.Add(theEnumerator.Current.SSN, newEmp)
                            End If
                        End If
                    End If
                Else
                    ' Outside loading, the stored Employee objects are returned as they are.
                    ReturnDictionary.Add(theEnumerator.Current.SSN, theEnumerator.Current)
                End If

            End While
        Catch ex As Exception
        End Try
        Return ReturnDictionary
    End Function

    Public Sub ChangeEmployeeName(ByVal theEmp As Employee)
        If _RecentlyViewedEmployees Is Nothing Then Return
        Dim emps As Employee()
        emps = _RecentlyViewedEmployees.ToArray
        For Each emp As Employee In emps
            If emp Is theEmp Then
                emp.FirstName = theEmp.FirstName
                emp.MiddleName = theEmp.MiddleName
                emp.LastName = theEmp.LastName
                Return
            End If
        Next
    End Sub

    Public Sub ChangeEmployeeSSN(ByVal oldSSN As String, ByVal newSSN As String)
        If _RecentlyViewedEmployees Is Nothing Then Return
        Dim emps As Employee()
        ' ToArray copies only references, so setting SSN on an array element changes the employee
        ' held in the stack. Only the top-most match is changed.
        emps = _RecentlyViewedEmployees.ToArray
        For Each emp As Employee In emps
            If emp.SSN = oldSSN Then
                emp.SSN = newSSN
                Return
            End If
        Next
    End Sub

    Public Sub ChangeEmployee(ByVal newEmp As Employee)
        If _RecentlyViewedEmployees Is Nothing Then Return
        Dim emps As Employee()
        ' ToArray lists the stack top first, so only the most recent entry with the same SSN is
        ' replaced.
        emps = _RecentlyViewedEmployees.ToArray
        For i As Integer = 0 To emps.Length - 1
            If emps(i).SSN = newEmp.SSN Then
                emps(i) = newEmp
                _RecentlyViewedEmployees.Clear()
                ' Pushing from the last element back to the first restores the original order,
                ' with the new employee in the old slot. For example, top-down A,B,C with B
                ' replaced by B2 is pushed as C, B2, A, leaving A on top.
                For j As Integer = emps.Length - 1 To 0 Step -1
                    _RecentlyViewedEmployees.Push(emps(j))
                Next
                Return
            End If
        Next
    End Sub

    'belongs with RecentlyViewedEmployeesManager class module
    Private Sub UpdateSubQueue()
        'looks at the RecentlyViewedEmployees stack and populates the subQueue with
        'the top few items based on the subQueueSize variable

        'first empty the subqueue
        If _RecentlyViewedEmployees Is Nothing Then
            ' Deserialized case: the stack is rebuilt from the saved queue by pushing the queue's
            ' last element first, so the front of the queue ends up on top. The method then stops
            ' without touching the queue.
            _RecentlyViewedEmployees = New Stack(Of Employee)
            If _SubQueue.Count > 0 Then
                Dim tempArr As Employee() = Nothing
                Dim idx As Integer
                ReDim tempArr(_SubQueue.Count - 1)
                _SubQueue.CopyTo(tempArr, 0)
                For idx = tempArr.Length - 1 To 0 Step -1
                    _RecentlyViewedEmployees.Push(tempArr(idx))
                Next
            End If
            Return
        Else
            _SubQueue = New Queue(Of Employee)

            'then fill it back up again
            If _RecentlyViewedEmployees.Count < 0 Then Return
            Dim theEnumerator As Stack(Of Employee).Enumerator = _RecentlyViewedEmployees.GetEnumerator
            Dim ReturnDictionary As New Dictionary(Of String, Employee)

            ' Walks from the top of the stack and keeps the first, most recent, employee for each
            ' SSN until _SubQueueSize are held. The check follows an Add, so a size of 0 or less
            ' still keeps one. Example: top-down A,B,A,C with size 2 keeps A and B.
            While theEnumerator.MoveNext
                If Not ReturnDictionary.ContainsKey(theEnumerator.Current.SSN) Then
                    ReturnDictionary.Add(theEnumerator.Current.SSN, theEnumerator.Current)
                    If ReturnDictionary.Count >= _SubQueueSize Then
                        Exit While
                    End If
                End If
            End While

            Dim tempArr(ReturnDictionary.Count - 1) As Employee
            Dim tempArrIdx As Integer = 0
            For Each theKVP As KeyValuePair(Of String, Employee) In ReturnDictionary
                _SubQueue.Enqueue(theKVP.Value)
                tempArr(tempArrIdx) = theKVP.Value
                tempArrIdx += 1
            Next
            ' The stack is replaced by the kept employees only, pushed in reverse so the most
            ' recent stays on top. In the example, C and the older A are dropped.
            Me.RecentlyViewedEmployees.Clear()
            Try
                For tempArrIdx = ReturnDictionary.Count - 1 To 0 Step -1
                    Me.RecentlyViewedEmployees.Push(tempArr(tempArrIdx))
                Next
            Catch ex As Exception

            End Try


        End If

    End Sub
    Public Shared ReadOnly Property SerializationFolder() As String
        Get
            Return TELTANORGlobal.TELTANORPathDataQCCUser & "\Data\"
        End Get
    End Property

    Public ReadOnly Property RecentlyViewedEmployees() As Stack(Of Employee)
        Get
            Return _RecentlyViewedEmployees
        End Get
    End Property

    ''' <summary>
    ''' Writes the manager to an .rve file in the user data folder, overwriting any earlier file.
    ''' Returns False if the file cannot be created or written.
    ''' </summary>
    Public Shared Function Serialize(ByVal theRVEM As RecentlyViewedEmployeesManager) As Boolean

        Dim theFStream As FileStream = Nothing
        Dim encFileName As String = Nothing
        Try
            encFileName = _
                    SerializationFolder & _SaveName & ".rve"

            theFStream = File.Create( _
                        encFileName)

        Catch ex As Exception
            Return False
        End Try
        Try
            _BFormatter.Serialize(theFStream, theRVEM)

        Catch ex As Exception
            Return False
        Finally
            ' The stream is closed and file encryption is attempted even when writing failed.
            ' Encryption errors are ignored and do not change the result.
            theFStream.Close()
            Try
                File.Encrypt(encFileName)
            Catch ex As Exception
            End Try
        End Try
        Return True
    End Function

    Public ReadOnly Property SubQueue() As Queue(Of Employee)
        Get
            Return _SubQueue
        End Get
    End Property

    Public Property SubQueueSize() As Integer
        Get
            Return _SubQueueSize
        End Get
        Set(ByVal value As Integer)
            _SubQueueSize = value
            ' Setting the size reapplies the limit at once. After deserialization, this is the
            ' step that rebuilds the stack from the queue.
            UpdateSubQueue()
        End Set
    End Property

    ''' <summary>
    ''' There are three outcomes: no file gives Nothing, a file that cannot be opened gives a new
    ''' empty manager, and a file that cannot be read as a manager gives Nothing.
    ''' </summary>
    Public Shared Function Deserialize() As RecentlyViewedEmployeesManager

        Dim encFileName As String = _
            SerializationFolder & _SaveName & ".rve"

        Dim theFStream As FileStream = Nothing
        If File.Exists(encFileName) = False Then
            Return Nothing
        End If

        Dim ReturnRVEMgr As RecentlyViewedEmployeesManager = Nothing

        Try
            theFStream = New FileStream( _
            encFileName, FileMode.Open)
        Catch ex As Exception
            ReturnRVEMgr = New RecentlyViewedEmployeesManager
            Return ReturnRVEMgr
        End Try
        Try
            ' The shared formatter is given a binder built from the manager, queue, employee,
            ' employee array and StackUpdated handler types. It stays set on the formatter for
            ' later calls.
            _BFormatter.Binder = New ApplicationSettings.ApplicationSettingsBinder(GetType(RecentlyViewedEmployeesManager), GetType(Queue(Of Employee)), GetType(Employee), GetType(Employee()), GetType(StackUpdatedEventHandler))
            ReturnRVEMgr = DirectCast( _
            _BFormatter.Deserialize(theFStream), RecentlyViewedEmployeesManager)

        Catch ex As Exception
            ReturnRVEMgr = Nothing
        Finally
            theFStream.Close()
        End Try

        Return ReturnRVEMgr

    End Function
    ''' <summary>
    ''' Raised only by EnqueueEmployee, after a successful push and trim.
    ''' </summary>
    Public Event StackUpdated(ByVal sender As Object, ByVal e As EventArgs)


End Class
