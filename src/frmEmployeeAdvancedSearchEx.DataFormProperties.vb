' Implements the saved-search and data-form side of the employee advanced search dialog, plus a
' month/day check and plain accessors for the lookup tables and settings the dialog uses. SaveData
' first asks for a name, then calls GetData to pull the dialog's values into SearchSpec. It stores
' a clone of SearchSpec in two parallel arrays whose slot i matches combo item i+1 of
' tscmbSavedSearches, and sets _HasStuffChanged. CurrentDataObject reads and writes the same
' SearchSpec. Several IDataForm members return fixed values and ignore what is assigned to them.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.DB_Common


Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.IDataForm



#Region " Validations "

    ''' <summary>
    ''' Checks a month and day with no year. February accepts days 1 to 29, so the leap day passes.
    ''' Other months are checked by building a date in a fixed year, so a bad month
    ''' or day makes the constructor throw and the method returns False.
    ''' </summary>
    Private Function ValidateMonthDateCombination(ByVal MM As Integer, ByVal DD As Integer) As Boolean

        Dim tmpDate As Date
        Dim tmpyear As Integer
        ' 2007 is not a leap year, so without the February branch above the constructor day 29 in
        ' February would be rejected here.
        tmpyear = 2007

        If MM = 2 Then
            ' Examples: (2, 29) returns True, (2, 30) returns False and (2, 0) returns False; a
            ' month outside 1 to 12 never reaches this branch.
            If DD > 0 AndAlso DD < 30 Then
                Return True
            Else
                Return False
            End If
        Else

            Try
                ' Only the constructor's range check matters here: (4, 31), (13, 1) and (6, 0) all
                ' throw, so the method returns False, while (4, 30) builds a date and returns
                ' True.
                tmpDate = New Date(tmpyear, MM, DD)
            Catch ex As Exception
                Return False
            End Try

            Return True

        End If

    End Function


#End Region

#Region " IDataForm Implementation "

    ''' <summary>
    ''' Clears the flag that IsDirty reports; SaveData does not change this flag.
    ''' </summary>
    Public Sub ResetDirtyFlag() Implements TELTANORSystem.TELTANORNetBase.IDataForm.ResetDirtyFlag
        _isDirty = False
    End Sub


    ''' <summary>
    ''' The data argument is not read; the name comes from the user and the search values come from
    ''' the dialog through GetData.
    ''' </summary>
    Public Sub SaveData(Optional ByVal data As Object = Nothing) Implements TELTANORSystem.TELTANORNetBase.IDataForm.SaveData

        Dim tmpSelectedComboIndex As Integer
        tmpSelectedComboIndex = tscmbSavedSearches.SelectedIndex

        Dim tmpSelectedText As String = Nothing

        ' Index 0 and -1 (nothing selected) leave the default Nothing, so the prompt opens empty;
        ' only a saved-search entry offers its own name for overwriting.
        If tmpSelectedComboIndex > 0 Then
            tmpSelectedText = tscmbSavedSearches.Text
        End If

        Dim tmpName As String
        tmpName = InputBox("Please enter the name you want to save this search with:", "Saved Search Name Input", tmpSelectedText)

        ' InputBox returns an empty string when the user cancels, so Cancel and a blank name both
        ' leave without touching SearchSpec, the arrays or the combo.
        If String.IsNullOrEmpty(tmpName) Then
            Exit Sub
        End If

        ' Truncation happens before the duplicate lookup below, so a 130-character name is stored
        ' and matched by its first 128 characters.
        If tmpName.Length > 128 Then
            tmpName = tmpName.Substring(0, 128)
        End If

        ' set the value of the current search template - make sure we have the latest data
        ' from the dialog into our object holding the spec...
        GetData(Nothing)

        Dim tmpind As Integer
        tmpind = -1

        Dim ind As Integer
        ' Finds the first combo item whose text equals the name; tmpind stays -1 if none does.
        For ind = 0 To tscmbSavedSearches.Items.Count - 1

            If tscmbSavedSearches.Items.Item(ind).ToString = tmpName Then
                tmpind = ind
                Exit For
            End If

        Next

        ' Combo index i maps to array slot i-1. For example, a match at combo item 3 rewrites slot
        ' 2 in place and leaves the combo list unchanged. A match at item 0 is not greater than 0,
        ' so it goes down the add path instead.
        If tmpind > 0 Then

            _SavedSearchesNamesArray(tmpind - 1) = tmpName
            ' Stores a clone rather than the SearchSpec reference itself, so the saved entry is a
            ' separate object from the one the dialog keeps editing.
            _SavedSearchesValuesArray(tmpind - 1) = CType(SearchSpec.Clone, Employee.EMPLOYEE_SEARCH_SPEC_EX)

        Else

            ' 11 combo items means item 0 plus ten saved searches, the maximum. In that case array
            ' slot 0 and combo item 1 are overwritten instead of growing the list.
            If tscmbSavedSearches.Items.Count = 11 Then
                _SavedSearchesNamesArray(0) = tmpName
                _SavedSearchesValuesArray(0) = CType(SearchSpec.Clone, Employee.EMPLOYEE_SEARCH_SPEC_EX)
                tscmbSavedSearches.Items.Item(1) = tmpName

            Else
                ' The array slot is taken from Count before Add changes it. With item 0 plus three
                ' saved searches, Count is 4, the spec goes to slot 3, and Add places the name at
                ' combo index 4, which keeps the index-minus-one mapping.
                _SavedSearchesNamesArray(tscmbSavedSearches.Items.Count - 1) = tmpName

                _SavedSearchesValuesArray(tscmbSavedSearches.Items.Count - 1) = CType(SearchSpec.Clone, Employee.EMPLOYEE_SEARCH_SPEC_EX)

                tscmbSavedSearches.Items.Add(tmpName)

            End If

        End If


        ' Set on every path that reaches here: overwrite, replace at capacity or append. It is
        ' separate from _isDirty, which this method leaves unchanged.
        _HasStuffChanged = True

    End Sub

    ''' <summary>
    ''' Always modal. When the caller is a Form it is passed as the dialog's owner; any other
    ''' caller, including Nothing, gets an ownerless dialog.
    ''' </summary>
    Public Sub ShowForm(ByVal caller As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.ShowForm

        ' this is a modal form...

        If TypeOf caller Is Form Then
            ShowDialog(CType(caller, System.Windows.Forms.IWin32Window))
        Else
            ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' This property and the other DataTable properties below only store and return their backing
    ''' field, with no copying or checks.
    ''' </summary>
    Public Property Distdt() As System.Data.DataTable
        Get
            Return _distdt
        End Get
        Set(ByVal value As System.Data.DataTable)
            _distdt = value
        End Set
    End Property
    Public Property Controlgrpcdt() As DataTable
        Get
            Return _controlgrpcdt
        End Get
        Set(ByVal value As DataTable)
            _controlgrpcdt = value
        End Set
    End Property
    Public Property Banktrcdt() As System.Data.DataTable
        Get
            Return _banktrcdt
        End Get
        Set(ByVal value As System.Data.DataTable)
            _banktrcdt = value
        End Set
    End Property
    Public Property Bargunitcdt() As DataTable
        Get
            Return _bargunitcdt
        End Get
        Set(ByVal value As DataTable)
            _bargunitcdt = value
        End Set
    End Property
    Public Property Dpocdt() As System.Data.DataTable
        Get
            Return _dpocdt
        End Get
        Set(ByVal value As System.Data.DataTable)
            _dpocdt = value
        End Set
    End Property
    Public Property Emptypecdt() As DataTable
        Get
            Return _emptypecdt
        End Get
        Set(ByVal value As DataTable)
            _emptypecdt = value
        End Set
    End Property
    Public Property Ethniccdt() As System.Data.DataTable
        Get
            Return _ethniccdt
        End Get
        Set(ByVal value As System.Data.DataTable)
            _ethniccdt = value
        End Set
    End Property
    Public Property Jobcatcdt() As DataTable
        Get
            Return _jobcatcdt
        End Get
        Set(ByVal value As DataTable)
            _jobcatcdt = value
        End Set
    End Property
    Public Property Jobcodecdt() As DataTable
        Get
            Return _jobcodecdt
        End Get
        Set(ByVal value As DataTable)
            _jobcodecdt = value
        End Set
    End Property
    Public Property Leavegroupcdt() As DataTable
        Get
            Return _leavegroupcdt
        End Get
        Set(ByVal value As DataTable)
            _leavegroupcdt = value
        End Set
    End Property
    Public Property Termcodecdt() As DataTable
        Get
            Return _termcodecdt
        End Get
        Set(ByVal value As DataTable)
            _termcodecdt = value
        End Set
    End Property
    Public Property Workcalendarcdt() As DataTable
        Get
            Return _workcalendarcdt
        End Get
        Set(ByVal value As DataTable)
            _workcalendarcdt = value
        End Set
    End Property
    Public Property Workloccdt() As DataTable
        Get
            Return _workloccdt
        End Get
        Set(ByVal value As DataTable)
            _workloccdt = value
        End Set
    End Property
    Public Property Paycodecdt() As DataTable
        Get
            Return _paycodecdt
        End Get
        Set(ByVal value As DataTable)
            _paycodecdt = value
        End Set
    End Property
    Public Property Payloccdt() As DataTable
        Get
            Return _payloccdt
        End Get
        Set(ByVal value As DataTable)
            _payloccdt = value
        End Set
    End Property
    Public Property Paynamecdt() As DataTable
        Get
            Return _paynamecdt
        End Get
        Set(ByVal value As DataTable)
            _paynamecdt = value
        End Set
    End Property
    Public Property Payschedulecdt() As DataTable
        Get
            Return _payschedulecdt
        End Get
        Set(ByVal value As DataTable)
            _payschedulecdt = value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so one mode value is seen by every instance of the form.
    ''' </summary>
    Public Shared Property POSCTLMODE() As POSCTL_MODE
        Get
            Return _POSCTLMODE
        End Get
        Set(ByVal Value As POSCTL_MODE)
            _POSCTLMODE = Value
        End Set
    End Property
    Public Property Racecdt() As DataTable
        Get
            Return _racecdt
        End Get
        Set(ByVal value As DataTable)
            _racecdt = value
        End Set
    End Property
    Public Property Reportcodecdt() As DataTable
        Get
            Return _reportcodecdt
        End Get
        Set(ByVal value As DataTable)
            _reportcodecdt = value
        End Set
    End Property
    Public Property Retsyscdt() As DataTable
        Get
            Return _retsyscdt
        End Get
        Set(ByVal value As DataTable)
            _retsyscdt = value
        End Set
    End Property
    Public Property Salaryschedulecdt() As DataTable
        Get
            Return _salaryschedulecdt
        End Get
        Set(ByVal value As DataTable)
            _salaryschedulecdt = value
        End Set
    End Property
    Friend Property SearchSpec() As Employee.EMPLOYEE_SEARCH_SPEC_EX
        Get
            Return _SearchSpec
        End Get
        Set(ByVal value As Employee.EMPLOYEE_SEARCH_SPEC_EX)
            _SearchSpec = value
        End Set
    End Property
    Public Property SelectedDist() As String
        Get
            Return _selectedDist
        End Get
        Set(ByVal value As String)
            _selectedDist = value
        End Set
    End Property
    Public Property SortMode() As MasterfileSortMode
        Get
            Return _sortMode
        End Get
        Set(ByVal value As MasterfileSortMode)
            _sortMode = value
        End Set
    End Property
    Public Property Statdedprofilecdt() As DataTable
        Get
            Return _statdedprofilecdt
        End Get
        Set(ByVal value As DataTable)
            _statdedprofilecdt = value
        End Set
    End Property
    ''' <summary>
    ''' This IDataForm member returns Nothing. HatchColor returns Color.Empty, and Header and ID
    ''' return Nothing; their setters discard the value given.
    ''' </summary>
    Public ReadOnly Property switchToTSM() As System.Windows.Forms.ToolStripMenuItem Implements TELTANORSystem.TELTANORNetBase.IDataForm.switchToTSM
        Get
            Return Nothing
        End Get
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property
    Public Property HatchColor() As System.Drawing.Color Implements TELTANORSystem.TELTANORNetBase.IDataForm.HatchColor
        Get
            Return Color.Empty
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property
    Public Property Header() As String Implements TELTANORSystem.TELTANORNetBase.IDataForm.Header
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property ID() As String Implements TELTANORSystem.TELTANORNetBase.IDataForm.ID
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Reports _isDirty, which ResetDirtyFlag clears.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.IsDirty
        Get
            Return _isDirty
        End Get
    End Property
    ''' <summary>
    ''' Nothing converted to Boolean is False, so IsLinked always reads False and assignments are
    ''' ignored.
    ''' </summary>
    Public Property IsLinked() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.IsLinked
        Get
            Return Nothing
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    Public Property LogonDist() As String
        Get
            Return _LogonDist
        End Get
        Set(ByVal Value As String)
            _LogonDist = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing here yields the enumeration's zero value, whatever is assigned to Mode.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE Implements TELTANORSystem.TELTANORNetBase.IDataForm.Mode
        Get
            Return Nothing
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        End Set
    End Property
    Public ReadOnly Property otherObsjDD() As System.Windows.Forms.ToolStripDropDownButton Implements TELTANORSystem.TELTANORNetBase.IDataForm.otherObsjDD
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Stores and returns the caller's array reference as is.
    ''' </summary>
    Public Property ControlsRepresentingDistDependentFiles() As Control()
        Get
            Return _controlsRepresentingDistDependentFiles
        End Get
        Set(ByVal Value As Control())
            _controlsRepresentingDistDependentFiles = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the same SearchSpec that SaveData clones, so a value set here is what the
    ''' next save stores unless GetData overwrites it first.
    ''' </summary>
    Public Property CurrentDataObject() As Object Implements TELTANORSystem.TELTANORNetBase.IDataForm.CurrentDataObject
        Get
            Return SearchSpec
        End Get
        Set(ByVal value As Object)
            If Not value Is Nothing Then
                ' A value of another type makes CType throw, and the catch replaces it with a
                ' fresh spec. Together with the Nothing branch, this setter never leaves
                ' SearchSpec set to Nothing.
                Try
                    SearchSpec = CType(value, Employee.EMPLOYEE_SEARCH_SPEC_EX)
                Catch ex As Exception
                    SearchSpec = New Employee.EMPLOYEE_SEARCH_SPEC_EX
                End Try
            Else
                SearchSpec = New Employee.EMPLOYEE_SEARCH_SPEC_EX
            End If

        End Set
    End Property
    Public ReadOnly Property CloseCancelled() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.CloseCancelled
        Get
            ' Always False, so callers never see a cancelled close reported by this form.
            Return False
        End Get
    End Property
    Public ReadOnly Property ClosedBySpeedLinkTray() As Boolean Implements TELTANORSystem.TELTANORNetBase.IDataForm.ClosedBySpeedLinkTray
        Get
            ' Nothing as Boolean is False, so this always reports False.
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Does no checking; returns immediately for any argument.
    ''' </summary>
    Public Sub ValidateData(ByVal data As Object) Implements TELTANORSystem.TELTANORNetBase.IDataForm.ValidateData
    End Sub
#End Region

End Class
