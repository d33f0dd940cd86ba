' Asks for an employee ID in a modal dialog, checks its length, looks the employee up with
' Employee.Search and returns the match through CurrEmployee. DisplayDialog shows the form, Load
' clears the fields and errors, and OK_Button_Click runs ValidateData and then GetEmployeeFromID;
' the dialog closes with DialogResult.OK only when a match is found. The lookup reads the district
' and the terminated-employee option from _mainForm. A shared IsSearching flag stops lookups from
' overlapping. Errors appear beside txtID through ErrorProvider1 or as text in lblErr, and a
' keypress in either ID box clears both.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Public Class dlgGetNextEmployee
    Private _currEmployee As Employee
    Private _callerForm As Form
    ''' <summary>
    ''' Shared, so one flag covers every instance of the dialog.
    ''' </summary>
    Private Shared _isSearching As Boolean

#Region " Agency Event Handlers"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With Me
            Try
                ' The button stays disabled while the search runs, which blocks repeat clicks.
                ' Finally re-enables it even when Exit Sub leaves early.
                .OK_Button.Enabled = False
                If Not .ValidateData Then Exit Sub
                ' A Nothing result means the search returned no rows. Exceptions from the lookup
                ' are caught below and shown in lblErr.
                .CurrEmployee = GetEmployeeFromID(Trim(.txtID.Text))
                If .CurrEmployee Is Nothing Then
                    .ShowError(sender, e, "No employee with that ID was found")
                    Exit Sub
                End If
                ClearError(sender, EventArgs.Empty)
                ' Setting DialogResult before Close lets the caller see OK and then read
                ' CurrEmployee.
                .DialogResult = Windows.Forms.DialogResult.OK
                .Close()
            Catch ex As Exception
                .ShowError(sender, e, "The search could not be completed: " & ex.Message)
            Finally
                .OK_Button.Enabled = True
            End Try
        End With
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' This handles both txtID and txtIDType, so any keypress in either box clears old error
    ''' messages.
    ''' </summary>
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress, txtIDType.KeyPress
        Me.ClearError(sender, EventArgs.Empty)
    End Sub
    Private Sub dlgGetNextEmployee_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        With Me
            Try
                .txtID.Focus()
            Catch ex As Exception
            End Try
        End With
    End Sub
    ''' <summary>
    ''' The label border is removed and errors are cleared before DisplayData empties the fields, so
    ''' each load starts blank.
    ''' </summary>
    Private Sub dlgGetNextEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            Try
                .lblErr.BorderStyle = BorderStyle.None
                .ClearError(sender, e)
                .DisplayData(sender, e)
            Catch ex As Exception
            End Try
        End With
    End Sub

#End Region

#Region " Private Methods "
    Private Sub ClearForm(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Try
                .txtID.Clear()
                .txtIDType.Clear()
                .txtID.Focus()
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Accepts a trimmed ID of exactly 9 characters or of 1 to 6 characters. For example, "1234567"
    ''' has 7 characters and is rejected with "Please enter a valid ID", and a blank entry gets
    ''' "Please type an ID to search". Any exception gives False.
    ''' </summary>
    Private Function ValidateData() As Boolean
        With Me
            Try
                Dim errorString As String = Nothing
                Dim isValid As Boolean = False
                Dim trimmedID As String = Trim(.txtID.Text)
                If String.IsNullOrEmpty(trimmedID) Then
                    errorString = "Please type an ID to search"
                Else
                    If trimmedID.Length = 9 Then
                        isValid = True
                    Else
                        If trimmedID.Length <= 6 Then
                            isValid = True
                        Else
                            errorString = "Please enter a valid ID"
                        End If
                    End If
                End If
                ' On failure the error icon goes beside txtID, and its text is selected so the
                ' user can retype it.
                If Not isValid Then
                    .ErrorProvider1.SetError(txtID, errorString)
                    With .txtID
                        .Focus()
                        .SelectAll()
                    End With
                End If
                ValidateData = isValid
            Catch ex As Exception
                Return False
            End Try
        End With
    End Function
    Private Function ValidateIDType(ByVal idType As String) As Boolean
        If String.IsNullOrEmpty(Trim(idType)) Then Return True
        With Me
            Dim err As String = "Please enter a valid ID type"
            ErrorProvider1.SetError(txtIDType, err)
            With .txtIDType
                .Focus()
                .SelectAll()
            End With
        End With
    End Function

    ''' <summary>
    ''' DisplayDialog sets this from its sender when the sender is a Form.
    ''' </summary>
    Public Property CallerForm() As System.Windows.Forms.Form
        Set(ByVal value As Form)
            _callerForm = value
        End Set
        Get
            Return _callerForm
        End Get
    End Property

    Public Property CurrEmployee() As TELNEZA.Employee
        Set(ByVal value As TELNEZA.Employee)
            _currEmployee = value
        End Set
        Get
            Return _currEmployee
        End Get
    End Property

    ''' <summary>
    ''' Any code can read this, but only this class can set it.
    ''' </summary>
    Public Shared Property IsSearching() As Boolean
        Get
            Return _isSearching
        End Get
        Private Set(ByVal value As Boolean)
            _isSearching = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when nothing matches. If any step throws, for example on a missing district
    ''' selection, the error is passed on to the caller after the progress display is closed.
    ''' </summary>
    Private Shared Function GetEmployeeFromID(ByVal id As String) As Employee
        ' Waits for any search already running. DoEvents keeps processing window messages during
        ' the wait, so the UI keeps responding.
        While IsSearching
            Application.DoEvents()
        End While
        IsSearching = True
        Dim searchSpec As New Employee.EMPLOYEE_SEARCH_SPEC
        Dim retEmployee As Employee = Nothing
        ' The exception is held here rather than thrown at once, so IsSearching is reset and
        ' CloseProgress runs before it reaches the caller.
        Dim searchError As Exception = Nothing
        Try
            searchSpec.District = _mainForm.cboDistricts.SelectedItem.ToString
            searchSpec.FiscalYear = UserYear
            searchSpec.Value = id
            ' Nine-character IDs go through PadSSN. Other IDs are left-padded to 6 characters and
            ' passed to padExtRef; for example, "12345" becomes " 12345" first.
            If searchSpec.Value.Length = 9 Then searchSpec.Value = _mainForm.PadSSN(searchSpec.Value) Else searchSpec.Value = _mainForm.padExtRef(searchSpec.Value.PadLeft(6))
            ' The category is chosen from the padded value's length: 9 gives SearchBySSN, and any
            ' other length gives SearchByExternalReference.
            searchSpec.SearchCategory = CType(IIf(searchSpec.Value.Length = 9, Employee.EMP_SEARCH_CATEGORY.SearchBySSN, Employee.EMP_SEARCH_CATEGORY.SearchByExternalReference), Employee.EMP_SEARCH_CATEGORY)
            searchSpec.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
            searchSpec.SearchType = Employee.EMP_SEARCH_TYPE.Simple
            ' When the main form's terminated checkbox is ticked, the search covers both active
            ' and terminated employees; otherwise it covers active employees only.
            searchSpec.TermFlag = CType(IIf(_mainForm.chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly), Employee.EMP_TERM_FLAG)
            Dim empData() As Employee.EMP_DATA = Employee.Search(_MySocketProxy, searchSpec)
            If Not empData Is Nothing Then
                ' Only the first returned row is used, even if several match.
                retEmployee = Employee.FromStructure(empData(0))
            End If
        Catch ex As Exception
            searchError = ex
        Finally
            IsSearching = False
        End Try
        Try
            CloseProgress()
        Catch ex As Exception
        End Try
        If searchError IsNot Nothing Then Throw searchError
        Return retEmployee
    End Function

    Private Function SaveData(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
        With Me
        End With
    End Function
    Private Sub DisplayData(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Try
                .ClearForm(sender, e)
            Catch ex As Exception
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Shows the message in lblErr, not through ErrorProvider1. It then refocuses txtID and selects
    ''' any existing text.
    ''' </summary>
    Private Sub ShowError(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal errStr As String)
        With Me
            Try
                .lblErr.Text = errStr
                .txtID.Focus()
                If Not String.IsNullOrEmpty(.txtID.Text) Then .txtID.SelectAll()
            Catch ex As Exception
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Clears both error channels, the ErrorProvider1 icons and the lblErr text.
    ''' </summary>
    Private Sub ClearError(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me
            Try
                .ErrorProvider1.Clear()
                .lblErr.Text = Nothing
            Catch ex As Exception
            End Try
        End With
    End Sub

#End Region

    ''' <summary>
    ''' When the sender is a Form, it becomes the owner of the modal dialog; otherwise the dialog
    ''' opens with no owner. Exceptions are swallowed, so the caller should check DialogResult and
    ''' CurrEmployee.
    ''' </summary>
    Public Sub DisplayDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            Try
                .CallerForm = TryCast(sender, Form)
                If Not .CallerForm Is Nothing Then
                    .ShowDialog(.CallerForm)
                Else
                    .ShowDialog()
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

End Class
