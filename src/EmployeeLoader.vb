Option Explicit On
Option Strict On

Imports System.Text
Imports System.Windows.Forms

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetDatabases

Imports TELNEZA.Shared_Client



''' <summary>
''' Shared bookkeeping for open employee data forms. _DisplayedEmployees and _HatchColorDictionary
''' are keyed by SSN, and _DisplayedDataForms by SSN, Header and Mode. The code removes an employee
''' from the first two only when no registered form holds its Employee instance any more.
''' </summary>
Friend NotInheritable Class EmployeeLoader

#Region " Private Constants and Variables "

  Private Const STR_SaveDialog As String = "One or more of the dataforms have unsaved data. Do you want to save them before closing?"
  Private Const STR_SaveDialogHeading As String = "Save Dialog"

  Private Const STR_TooManyDataForms As _
  String = "There are too many open data forms to be rearranged. Please close a few dataforms and try again"

  Private Const STR_ReachedMaxEmployees As String = "You have reached the maximum number of employees that can be simultaneously worked on. Please close one or more employee screen(s) to work on another employee."
  Private Const STR_DataForm As String = "DataForm"

  ''' <summary>
  ''' Holds the pool's values in the order the dictionary enumerated them at the last rebuild;
  ''' first, previous, next and last navigation follows this order. Only the EmployeePool setter and
  ''' AddEmployeeArrayToPool rebuild it.
  ''' </summary>
  Private Shared _EmployeePoolArray As Employee()  ' Holds a cached version of the Employee pool for better performance	

  Private Shared _EmployeePool _
  As New Generic.Dictionary(Of String, Employee)

  Private Shared _DisplayedEmployees _
  As New Generic.Dictionary(Of String, Employee)

  ''' <summary>
  ''' Key is the employee SSN, the form Header and Mode.ToString joined with no separator. For
  ''' example, SSN "A1", Header "Pay" and Mode Edit give "A1PayEdit". Every add, remove and lookup
  ''' below rebuilds the key from the form's current values, so a form whose Header or Mode changes
  ''' after it was added can no longer be found by its key.
  ''' </summary>
  Private Shared _DisplayedDataForms _
  As New Generic.Dictionary(Of String, IDataForm)

  Private Shared _HatchColorDictionary _
  As New Generic.Dictionary(Of String, System.Drawing.Color)

  Private Shared _ColorMode As ColorMode = ColorMode.WindowsColors

  ''' <summary>
  ''' Selects the palette for new hatch colors and fore colors. Changing it leaves colors already in
  ''' _HatchColorDictionary as they are.
  ''' </summary>
  Friend Shared Property EmpColorMode() As ColorMode
    Get
      Return EmployeeLoader._ColorMode
    End Get
    Set(ByVal Value As ColorMode)
      EmployeeLoader._ColorMode = Value
    End Set
  End Property

  Private Shared _RecentlyViewedEmployees _
  As New Generic.Queue(Of Employee)

#End Region


#Region " Constructor "
  ''' <summary>
  ''' All state is Shared, so an instance carries nothing.
  ''' </summary>
  Public Sub New()
    'No code in the constructor. Nothing to do.
  End Sub
#End Region

#Region " Internal Properties "

  Friend Shared Property EmployeePool() As Generic.Dictionary(Of String, Employee)
    Get
      Return EmployeeLoader._EmployeePool
    End Get
    Set(ByVal value As Generic.Dictionary(Of String, Employee))
      EmployeeLoader._EmployeePool = value
      ' The rebuild keeps the cached array in step with the new dictionary. Changing the
      ' dictionary's contents through the getter does not.
      GenerateEmployeePoolArray(EmployeeLoader._EmployeePool)
    End Set
  End Property
#End Region

#Region " Private Shared Class Methods "

  ''' -----------------------------------------------------------------------------
  ''' <summary>
  ''' Given a dictionary of employees to hold in the application memory,
  ''' caches an array of the employees
  ''' </summary>
  ''' <param name="dic">dictionary of employees to be cached</param>
  ''' -----------------------------------------------------------------------------
  Private Shared Sub GenerateEmployeePoolArray(ByVal dic As Generic.Dictionary(Of String, Employee))

    ' Defensive check to not blow up pathetically	
    If dic.Count = 0 Then
      ' An empty pool leaves a one-element array holding Nothing, not an empty array. Reading
      ' element 0 then gives Nothing instead of an IndexOutOfRangeException, and GetLastEmployee
      ' tests for that Nothing.
      ReDim _EmployeePoolArray(0)
      Return

    End If


    ReDim EmployeeLoader._EmployeePoolArray(dic.Count - 1)

    Dim enum1 As Generic.Dictionary(Of String, Employee).ValueCollection.Enumerator = dic.Values.GetEnumerator

    Dim i As Integer = 0

    Do While enum1.MoveNext

      EmployeeLoader._EmployeePoolArray(i) = enum1.Current

      i += 1

    Loop

  End Sub

  ''' -----------------------------------------------------------------------------
  ''' <summary>
  ''' Returns the first hatch color that is not yet used by a displayed employee
  ''' </summary>
  ''' -----------------------------------------------------------------------------
  Private Shared Function GetUniqueHatchColor() As System.Drawing.Color

    ' Returns the first palette color not assigned to any displayed employee. If every color is
    ' taken, the function value is never set and Color.Empty is returned.
    If EmployeeLoader.EmpColorMode = ColorMode.WindowsColors Then

      For Each c As System.Drawing.Color In _HatchColors

        If Not EmployeeLoader._HatchColorDictionary.ContainsValue(c) Then

          GetUniqueHatchColor = c

          Exit For

        End If

      Next

    Else ' color mode Win16 colors. uses the hatchcolors16 array

      For Each c As System.Drawing.Color In _Hatch16Colors

        If Not EmployeeLoader._HatchColorDictionary.ContainsValue(c) Then

          GetUniqueHatchColor = c

          Exit For

        End If

      Next


    End If

  End Function


  ' Given the hatchcolor, returns the ForeColor for that employee
  Friend Shared Function GetForeColorForHatchColor(ByVal theHatchColor As System.Drawing.Color) As System.Drawing.Color

    Dim index As Integer = 0

    If EmpColorMode = ColorMode.WindowsColors Then

      ' A color not assigned to any displayed employee gets the default fore color.
      If Not _HatchColorDictionary.ContainsValue(theHatchColor) Then Return _DefaultEmployeeForeColor

      ' index counts positions in the palette, so the fore color is picked by the hatch color's
      ' position in its palette, and both palettes' fore color arrays are indexed this way.
      For Each hc As System.Drawing.Color In _HatchColors

        If hc = theHatchColor Then

          Return _HatchForeColors(index)

        End If

        index += 1

      Next

    Else  ' color mode is Win16Colors

      If Not _HatchColorDictionary.ContainsValue(theHatchColor) Then Return _DefaultEmployeeForeColor

      For Each hc As System.Drawing.Color In _Hatch16Colors

        If hc = theHatchColor Then

          Return _Hatch16ForeColors(index)

        End If

        index += 1

      Next


    End If


  End Function

  ' This handler is called when a user selects a dataform from the
  '  'goto' dropdown in the dataform toolbar
  Private Shared Sub GotoToolStripDropDownHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim tsi As ToolStripItem
    Dim sourceForm As IDataForm
    Dim destForm As IDataForm

    tsi = CType(sender, ToolStripItem)

    ' The clicked item sits in the form's otherObsjDD drop-down. The tool strip holding its owner
    ' item is contained in the data form, which is taken as the source.
    sourceForm = CType(tsi.OwnerItem.GetCurrentParent.GetContainerControl(), IDataForm)

    ' The tag holds the Employee set in UpdateDataformToolbarCombo. The destination is that
    ' employee's form with the same header as the source.
    destForm = EmployeeLoader.GetDataFormForEmployee(CType(tsi.Tag, Employee), sourceForm.Header)

    SwapFormPos(CType(sourceForm, Form), CType(destForm, Form))

    EmployeeLoader.ActivateDataForm(destForm)

  End Sub

  Private Shared Sub SwapFormPos(ByRef form1 As Form, ByRef form2 As Form)

    Try

      Dim tmpPt As Point

      ' form1's location is captured before either form moves; form2 receives it at the end.
      tmpPt = form1.Location

      ' if the form which is about to take a different position is minimized, 
      ' just send the new form to that minimized position
      ' (instead of setting it to Normal and moving it back to the minimized location).

      If form2.WindowState = FormWindowState.Minimized Then

        form1.WindowState = FormWindowState.Minimized

        form2.WindowState = FormWindowState.Normal

      Else

        ' shove the destination form to where the source form was
        form1.Location = form2.Location

      End If


      ' now shove the source form to where the destform was (or where the dest form used 
      '  to be if this is being called as a part of clicking the menu item event
      form2.Location = tmpPt

    Catch ex As Exception

    End Try

  End Sub

  Private Shared Sub JumpToHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim tsi As ToolStripItem
    Dim sourceForm As IDataForm
    Dim destForm As IDataForm

    tsi = CType(sender, ToolStripItem)

    ' Determine the current form
    sourceForm = CType(tsi.OwnerItem.OwnerItem.GetCurrentParent.GetContainerControl(), IDataForm)

    ' Find the corresponding form we need to show
    destForm = CType(tsi.Tag, IDataForm)


    SwapFormPos(CType(sourceForm, Form), CType(destForm, Form))

    ' Activate the dataform
    EmployeeLoader.ActivateDataForm(destForm)

  End Sub

  ' Returns as ustring the amployee name in the "Last, first Middle" format
  Private Shared Function getDisplayedName(ByVal emp As Employee) As String

    Dim sb As New System.Text.StringBuilder

    ' For example, LastName " Last ", FirstName "First" and MiddleInitial "M" give "Last, First
    ' M". A blank middle initial adds nothing, not even the space.
    sb.Append(Trim(emp.LastName))
    sb.Append(",")
    sb.Append(Space(1))
    sb.Append(Trim(emp.FirstName))

    If Trim(emp.MiddleInitial) <> "" Then
      sb.Append(Space(1))
      sb.Append(Trim(emp.MiddleInitial))
    End If

    Return sb.ToString

  End Function

  ' given an employee, will return a hatchcolor for it if it is displayed.
  ' else, it will return nothing
  Friend Shared Function getColorCodeForemployee(ByVal emp As Employee) As System.Drawing.Color

    Try
      ' An employee without a hatch color returns Color.Empty. A Nothing emp throws here, the
      ' exception is swallowed, and Color.Empty is returned as well.
      Dim sSSID As String = emp.SSN
      ' Return a unique hatchcolor for the employee 'most recently' being displayed
      If _HatchColorDictionary.ContainsKey(sSSID) Then
        Return _HatchColorDictionary.Item(sSSID)
      End If
    Catch ex As Exception

    End Try
  End Function

#End Region

#Region " Internal Shared Class Methods "

  ' Given an ID, Returns the employee from the employeepool.
  Friend Shared Function getEmployeeFromID(ByVal id As String) As Employee

    Try

      ' A Nothing id makes ContainsKey throw ArgumentNullException, which is caught and returns
      ' Nothing.
      If _EmployeePool.ContainsKey(id) Then
        Return _EmployeePool.Item(id)
      Else
        Return Nothing
      End If

    Catch ex As Exception
      Return Nothing
    End Try

  End Function

  ' handles the closing of dataforms. Does various bookkeeping and cleanup
  Friend Shared Sub DataFormClosedHandler(ByVal sender As TELTANORSystem.TELTANORNetBase.IDataForm, ByVal emp As Object, ByVal header As String)

    ' Handlers are detached before anything that can throw, so later events from this form no
    ' longer reach the loader.
    RemoveHandler sender.DataObjectChanged, AddressOf EmployeeChangedHandler
    RemoveHandler sender.DataFormClosed, AddressOf DataFormClosedHandler

    Try

      Dim Key As String

      With EmployeeLoader._DisplayedDataForms
        ' Remove the emp from the list of _DisplayedEmployees if required
        Dim e As Employee = CType(emp, Employee)

        ' The key is rebuilt from the form's current Header and Mode. If that no longer matches
        ' the key it was stored under, nothing is removed.
        Key = e.SSN & _
              header & _
              sender.Mode.ToString

        If .ContainsKey(Key) Then

          .Remove(Key)

          ' The employee is released only when no remaining form holds the same Employee instance.
          ' Its hatch color then becomes free for GetUniqueHatchColor.
          If Not EmployeeLoader.IsEmployeeDisplayed(e) Then
            ' Remove the employee from only the _DisplayedEmployees list. Do NOT delete him from the employeepool.

            Dim sSSN As String = e.SSN
            EmployeeLoader._DisplayedEmployees.Remove(sSSN)

            EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

            ' Remove the employee from the hatchcolor list

            EmployeeLoader._HatchColorDictionary.Remove(sSSN)

          End If
        End If

      End With

    Catch ex As Exception
    End Try

    Try

      ' Re-enables the main form after a close, even when the bookkeeping above threw.
      EntryPoint._mainForm.Enabled = True
      EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
      EmployeeLoader.UpdateDataformToolbarCombo()
      EmployeeLoader.UpdateJumpToCombo()

    Catch ex As Exception
    End Try

  End Sub
  Friend Shared Sub DataFormShownHandler(ByVal sender As TELTANORSystem.TELTANORNetBase.IDataForm, ByVal emp As Object, ByVal header As String)

    ' One-shot: the handler detaches itself, so the close and change handlers below are attached
    ' only once per form.
    RemoveHandler sender.DataFormShown, AddressOf DataFormShownHandler
    AddHandler sender.DataObjectChanged, AddressOf EmployeeChangedHandler
    AddHandler sender.DataFormClosed, AddressOf DataFormClosedHandler

    EmployeeLoader.UpdateDataformToolbarCombo()

    EmployeeLoader.UpdateJumpToCombo()

  End Sub

  Friend Shared Sub EmployeeChangedHandler(ByVal sender As IDataForm, ByVal oldEmp As Object, ByVal newEmp As Object)

  End Sub

  ' Given the name of a requesting dataform, gets the first employee in the data dictionary
  ' and instructs this emp to be displayed on the requesting dataform.
  ' It makes all other dataforms for that employee 'switch-over' to that employee.
  ' Returns the employee displayed
  Friend Shared Function GetFirstEmployee(ByVal requester As Object) As Employee

    Dim senderDF As IDataForm = TryCast(requester, IDataForm)

    Dim firstEmployee As Employee

    Try

      ' A Nothing array throws here, and the exception is turned into a Nothing result.
      firstEmployee = _EmployeePoolArray(0)

    Catch ex As Exception

      Return Nothing

    End Try

    ' Catches the single Nothing element of an empty pool's array.
    If firstEmployee Is Nothing Then Return Nothing

    ' If the sender is anything other than a dataform, just return the first employee
    If senderDF Is Nothing Then Return firstEmployee


    ' Case (a): If the requesting dataform is supposed to display the employee itself, then no need for a dataform switch
    If EmployeeLoader._DisplayedDataForms.ContainsKey(firstEmployee.SSN & senderDF.Header & senderDF.Mode.ToString) Then
      Dim pt As Point
      Dim targetForm As Form

      pt = CType(senderDF, Form).Location
      targetForm = CType(EmployeeLoader._DisplayedDataForms.Item(firstEmployee.SSN & senderDF.Header & senderDF.Mode.ToString), Form)

      CType(senderDF, Form).Location = targetForm.Location
      targetForm.Location = pt

      targetForm.Activate()

      Return firstEmployee

    End If


    ' Case (b): If this employee is already being displayed on some other datafrom
    If EmployeeLoader._DisplayedEmployees.ContainsKey(firstEmployee.SSN) Then

      If senderDF.IsDirty Then

        Dim dr As DialogResult
        dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' Cancel still returns the target employee although nothing was switched, so the return
        ' value alone does not tell a cancelled move from a completed one.
        If dr = DialogResult.Cancel Then Return firstEmployee
        If dr = DialogResult.Yes Then
          senderDF.SaveData(Nothing)
        Else : senderDF.ResetDirtyFlag()
        End If

      End If

      ' Remove this employee from the list of _DisplayedEmployees, if no other dataform is displaying this employee
      If EmployeeLoader.CountOpenDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee)) = 1 Then

        EmployeeLoader._DisplayedEmployees.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)
        EmployeeLoader._HatchColorDictionary.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)

      End If

      ' remove current entry from the _DisplayedDataForm list
      EmployeeLoader._DisplayedDataForms.Remove(CType(senderDF.CurrentDataObject, Employee).SSN & senderDF.Header & senderDF.Mode.ToString)

      ' change the empleyee object for the dataform
      senderDF.CurrentDataObject = firstEmployee

      ' Give the dataform this employee's hatch color
      senderDF.HatchColor = EmployeeLoader._HatchColorDictionary.Item(firstEmployee.SSN)

      ' re-add the (dataformID) entry to the _DisplayedDataForm list
      EmployeeLoader._DisplayedDataForms.Add(firstEmployee.SSN & senderDF.Header & senderDF.Mode.ToString, senderDF)

      EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

      EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)

      EmployeeLoader.UpdateDataformToolbarCombo()

      EmployeeLoader.UpdateJumpToCombo()

      senderDF.DisplayData()

      Return firstEmployee

    End If

    ' neither of case (a) or (b)

    ' Case (c): This particular dataform mode is not displayed.
    ' Then, switch all dataforms for the old emp. to the new employee


    ' If old emp's data is dirty, ask him if he wants to save it
    If EmployeeLoader.IsEmployeeDirty(CType(senderDF.CurrentDataObject, Employee)) Then

      Dim dr As DialogResult
      dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      If dr = DialogResult.Cancel Then Return firstEmployee
      If dr = DialogResult.Yes Then
        EmployeeLoader.SaveAllDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee))
      End If

    End If

    ' Get the unique hatch color for this employee
    Dim hColor As System.Drawing.Color
    Dim id As String = CType(senderDF.CurrentDataObject, Employee).SSN


    If EmployeeLoader._HatchColorDictionary.ContainsKey(id) Then
      hColor = EmployeeLoader._HatchColorDictionary.Item(id)
      ' remove current employee's entry from the color dictionary
      EmployeeLoader._HatchColorDictionary.Remove(id)
    End If

    ' add the new employee's id to the dictionary for hatchcolor
    EmployeeLoader._HatchColorDictionary.Add(firstEmployee.SSN, hColor)


    If EmployeeLoader._DisplayedEmployees.ContainsKey(id) Then
      EmployeeLoader._DisplayedEmployees.Remove(id)
    End If

    ' remove current employee entry from the _DisplayedEmployees list
    ' add the new employee's id to the list of _DisplayedEmployees list
    EmployeeLoader._DisplayedEmployees.Add(firstEmployee.SSN, firstEmployee)

    ' Add this new employee in the recently employeed Employees list and send
    EntryPoint._mainForm.RecentlyViewedEmployeesListMgr.EnqueueEmployee(firstEmployee)

    EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

    Dim keyArr As String()
    Dim savedDataFormArr As String()
    Dim senderDFArr As IDataForm()

    Dim collectedDataFormsCount As Integer = 0

    ' Forms are gathered here and re-keyed in a second loop because a Dictionary cannot be changed
    ' while it is being enumerated.
    For Each saveFormEntry As Generic.KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      ' The sender is among the collected forms. Its CurrentDataObject still holds the old
      ' employee until the second loop below, so this reference test matches every form sharing
      ' that exact Employee instance.
      If saveFormEntry.Value.CurrentDataObject Is senderDF.CurrentDataObject Then ' Comapre references of the employee object 

        ' collect all affected dataforms

        ReDim Preserve senderDFArr(collectedDataFormsCount)
        senderDFArr(collectedDataFormsCount) = EmployeeLoader._DisplayedDataForms(saveFormEntry.Key)

        ReDim Preserve savedDataFormArr(collectedDataFormsCount)
        savedDataFormArr(collectedDataFormsCount) = saveFormEntry.Key

        ReDim Preserve keyArr(collectedDataFormsCount)
        keyArr(collectedDataFormsCount) = firstEmployee.SSN & saveFormEntry.Value.Header & saveFormEntry.Value.Mode.ToString

        collectedDataFormsCount += 1

      End If

    Next

    ' For All affected dataforms
    For i As Integer = LBound(keyArr) To UBound(keyArr)

      ' remove current entrys from the _DisplayedDataForm list and add the right entries
      EmployeeLoader._DisplayedDataForms.Remove(savedDataFormArr(i))

      senderDFArr(i).CurrentDataObject = firstEmployee

      EmployeeLoader._DisplayedDataForms.Add(keyArr(i), senderDFArr(i))

    Next

    ' update the windowmenu with the new entries
    EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
    EmployeeLoader.UpdateDataformToolbarCombo()
    EmployeeLoader.UpdateJumpToCombo()

    Return firstEmployee

  End Function

  Friend Shared Sub BroadcastNameChangeToOtherDataForms(ByVal callingForm As IDataForm, ByVal emp As Employee)

    If EmployeeLoader._DisplayedDataForms Is Nothing Then Exit Sub

    If EmployeeLoader._DisplayedDataForms.Count <= 0 Then Exit Sub

    Dim savedDataForm As IDataForm
    Dim entry As KeyValuePair(Of String, IDataForm)

    For Each entry In EmployeeLoader._DisplayedDataForms

      savedDataForm = entry.Value

      If savedDataForm Is callingForm Then

        ' do NOT update the name of the dataform that issued the request.
        '  The calling form will take care of itself.

      ElseIf TypeOf savedDataForm.CurrentDataObject Is Employee AndAlso _
             CType(savedDataForm.CurrentDataObject, Employee).SSN = emp.SSN Then

        ' Only other forms showing the same SSN get emp, so their dictionary keys and hatch
        ' colors stay valid.
        savedDataForm.CurrentDataObject = emp

      End If

    Next

  End Sub

  ' Given the name of a requesting dataform, gets the previous employee  in the employeeLoader dictionary
  ' and instructs this emp to be displayed on the requesting dataform.
  ' It makes all other dataforms for that employee 'switch-over' to that employee.
  ' Returns the employee displayed
  Friend Shared Function GetPreviousEmployee(ByVal requester As Object) As Employee
    Dim senderDF As IDataForm = TryCast(requester, IDataForm)

    If EmployeeLoader._EmployeePoolArray Is Nothing Then Return Nothing

    Dim prevEmployee As Employee

    ' IndexOf compares with Equals. A form holding an Employee not found in the array counts as
    ' deleted.
    Dim curEmployee As Employee = Nothing
    If senderDF IsNot Nothing Then curEmployee = CType(senderDF.CurrentDataObject, Employee)
    Dim lngIndex As Integer = Array.IndexOf(EmployeeLoader._EmployeePoolArray, curEmployee)

    ' Case (a): Somehow this employee has been deleted. DO an Employee.first instead
    If lngIndex < 0 Then Return GetFirstEmployee(requester)

    ' Case (b): Already at the Beginning. Just return the firstemployee.
    If lngIndex = 0 Then Return GetFirstEmployee(requester)

    Try

      prevEmployee = _EmployeePoolArray(lngIndex - 1)


    Catch ex As Exception

      Return Nothing

    End Try

    ' If sender is anything other than a dataform, just return the previous employee.
    If senderDF Is Nothing Then Return prevEmployee

    ' Case (c): If requesting dataform is supposed to display the employee itself then no need for a dataform switch
    If EmployeeLoader._DisplayedDataForms.ContainsKey(prevEmployee.SSN & senderDF.Header & senderDF.Mode.ToString) Then

      Dim pt As Point
      Dim targetForm As Form

      pt = CType(senderDF, Form).Location
      targetForm = CType(EmployeeLoader._DisplayedDataForms.Item(prevEmployee.SSN & senderDF.Header & senderDF.Mode.ToString), Form)

      CType(senderDF, Form).Location = targetForm.Location
      targetForm.Location = pt

      targetForm.Activate()

      Return prevEmployee

    End If


    ' Case (d): If this employee is already being displayed on some other datafrom
    If EmployeeLoader._DisplayedEmployees.ContainsKey(prevEmployee.SSN) Then

      If senderDF.IsDirty Then
        Dim dr As DialogResult
        dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dr = DialogResult.Cancel Then Return prevEmployee
        If dr = DialogResult.Yes Then
          senderDF.SaveData(Nothing)
        Else : senderDF.ResetDirtyFlag()
        End If

      End If

      ' As in GetFirstEmployee, the count must be taken before the sender's key is removed below.
      If EmployeeLoader.CountOpenDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee)) = 1 Then

        EmployeeLoader._DisplayedEmployees.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)
        EmployeeLoader._HatchColorDictionary.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)

      End If

      EmployeeLoader._DisplayedDataForms.Remove(CType(senderDF.CurrentDataObject, Employee).SSN & senderDF.Header & senderDF.Mode.ToString)

      senderDF.CurrentDataObject = prevEmployee

      senderDF.HatchColor = EmployeeLoader._HatchColorDictionary.Item(prevEmployee.SSN)

      EmployeeLoader._DisplayedDataForms.Add(prevEmployee.SSN & senderDF.Header & senderDF.Mode.ToString, senderDF)

      EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

      EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)

      EmployeeLoader.UpdateDataformToolbarCombo()


      EmployeeLoader.UpdateJumpToCombo()

      senderDF.DisplayData()

      Return prevEmployee

    End If

    ' neither of case (a), (b), or (c)

    ' Case (e): This particular dataform mode is not displayed.
    ' Then, switch all dataforms for the old emp. to the new employee


    ' If old emp's data is dirty, ask him if he wants to save it
    If EmployeeLoader.IsEmployeeDirty(CType(senderDF.CurrentDataObject, Employee)) Then

      Dim dr As DialogResult
      dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      If dr = DialogResult.Cancel Then Return prevEmployee
      If dr = DialogResult.Yes Then
        EmployeeLoader.SaveAllDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee))
      End If

    End If

    ' Get the unique hatch color for this employee
    Dim hColor As System.Drawing.Color
    Dim id As String = CType(senderDF.CurrentDataObject, Employee).SSN


    If EmployeeLoader._HatchColorDictionary.ContainsKey(id) Then
      hColor = EmployeeLoader._HatchColorDictionary.Item(id)
      ' remove current employee's entry from the color dictionary
      EmployeeLoader._HatchColorDictionary.Remove(id)
    End If

    ' add the new employee's id to the dictionary for hatchcolor
    EmployeeLoader._HatchColorDictionary.Add(prevEmployee.SSN, hColor)


    If EmployeeLoader._DisplayedEmployees.ContainsKey(id) Then
      EmployeeLoader._DisplayedEmployees.Remove(id)
    End If

    ' remove current employee entry from the _DisplayedEmployees list
    ' add the new employee's id to the list of _DisplayedEmployees list
    EmployeeLoader._DisplayedEmployees.Add(prevEmployee.SSN, prevEmployee)

    ' Add this new employee in the recently employeed Employees list and send
    EntryPoint._mainForm.RecentlyViewedEmployeesListMgr.EnqueueEmployee(prevEmployee)

    EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

    Dim keyArr As String()
    Dim savedDataFormArr As String()
    Dim senderDFArr As IDataForm()

    Dim collectedDataFormsCount As Integer = 0

    ' Same two-pass re-keying as in GetFirstEmployee; the sender still holds the old employee
    ' while this loop runs.
    For Each saveFormEntry As Generic.KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      If saveFormEntry.Value.CurrentDataObject Is senderDF.CurrentDataObject Then ' Comapre references of the employee object

        ' collect all affected dataforms

        ReDim Preserve senderDFArr(collectedDataFormsCount)
        senderDFArr(collectedDataFormsCount) = EmployeeLoader._DisplayedDataForms(saveFormEntry.Key)

        ReDim Preserve savedDataFormArr(collectedDataFormsCount)
        savedDataFormArr(collectedDataFormsCount) = saveFormEntry.Key

        ReDim Preserve keyArr(collectedDataFormsCount)
        keyArr(collectedDataFormsCount) = prevEmployee.SSN & saveFormEntry.Value.Header & saveFormEntry.Value.Mode.ToString

        collectedDataFormsCount += 1

      End If

    Next

    ' For All affected dataforms
    For i As Integer = LBound(keyArr) To UBound(keyArr)

      ' remove current entrys from the _DisplayedDataForm list and add the right entries
      EmployeeLoader._DisplayedDataForms.Remove(savedDataFormArr(i))

      senderDFArr(i).CurrentDataObject = prevEmployee

      EmployeeLoader._DisplayedDataForms.Add(keyArr(i), senderDFArr(i))

    Next

    ' update the windowmenu with the new entries
    EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
    EmployeeLoader.UpdateDataformToolbarCombo()
    EmployeeLoader.UpdateJumpToCombo()

    Return prevEmployee

  End Function


  ' Given the name of a requesting dataform, gets the next employee  in the employeeLoader dictionary
  ' and instructs this emp to be displayed on the requesting dataform.
  ' It makes all other dataforms for that employee 'switch-over' to that employee.
  ' Returns the employee displayed
  Friend Shared Function GetNextEmployee(ByVal requester As Object) As Employee
    Dim senderDF As IDataForm = TryCast(requester, IDataForm)

    If EmployeeLoader._EmployeePoolArray Is Nothing Then Return Nothing

    Dim nextEmployee As Employee

    Dim curEmployee As Employee = Nothing
    If senderDF IsNot Nothing Then curEmployee = CType(senderDF.CurrentDataObject, Employee)
    Dim lngIndex As Integer = Array.IndexOf(EmployeeLoader._EmployeePoolArray, curEmployee)

    ' Case (a): Somehow this employee has been deleted. DO an Employee.first instead
    If lngIndex < 0 Then Return GetFirstEmployee(requester)

    ' Case (b): Already at the end. Just return the lastemployee.
    If lngIndex = UBound(EmployeeLoader._EmployeePoolArray) Then Return GetLastEmployee(requester)

    Try

      nextEmployee = _EmployeePoolArray(lngIndex + 1)


    Catch ex As Exception

      Return Nothing

    End Try


    ' If sender is anything other than a dataform, just return the next employee.
    If senderDF Is Nothing Then Return nextEmployee

    ' Case (c): If requesting dataform is supposed to display the employee itself then no need for a dataforms witch
    If EmployeeLoader._DisplayedDataForms.ContainsKey(nextEmployee.SSN & senderDF.Header & senderDF.Mode.ToString) Then

      Dim pt As Point
      Dim targetDF As IDataForm

      pt = CType(senderDF, Form).Location

      ' Retrieve the other dataform
      targetDF = EmployeeLoader._DisplayedDataForms.Item(nextEmployee.SSN & senderDF.Header & senderDF.Mode.ToString)

      ' shove the sender form to where the target df was
      CType(senderDF, Form).Location = CType(targetDF, Form).Location

      ' now shove the target form to where the senderform was
      CType(targetDF, Form).Location = pt

      CType(targetDF, Form).Activate()

      Return nextEmployee

    End If


    ' Case (d): If this employee is already being displayed on some other datafrom
    If EmployeeLoader._DisplayedEmployees.ContainsKey(nextEmployee.SSN) Then

      If senderDF.IsDirty Then

        Dim dr As DialogResult
        dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dr = DialogResult.Cancel Then Return nextEmployee
        If dr = DialogResult.Yes Then
          senderDF.SaveData(Nothing)
        Else : senderDF.ResetDirtyFlag()
        End If

      End If

      ' As in GetFirstEmployee, the count must be taken before the sender's key is removed below.
      If EmployeeLoader.CountOpenDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee)) = 1 Then

        EmployeeLoader._DisplayedEmployees.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)
        EmployeeLoader._HatchColorDictionary.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)

      End If

      EmployeeLoader._DisplayedDataForms.Remove(CType(senderDF.CurrentDataObject, Employee).SSN & senderDF.Header & senderDF.Mode.ToString)

      senderDF.CurrentDataObject = nextEmployee

      senderDF.HatchColor = EmployeeLoader._HatchColorDictionary.Item(nextEmployee.SSN)

      EmployeeLoader._DisplayedDataForms.Add(nextEmployee.SSN & senderDF.Header & senderDF.Mode.ToString, senderDF)

      EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

      EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)

      EmployeeLoader.UpdateDataformToolbarCombo()


      EmployeeLoader.UpdateJumpToCombo()

      senderDF.DisplayData()

      Return nextEmployee

    End If

    ' neither of case (a), (b), or (c)

    ' Case (e): This particular dataform mode is not displayed.
    ' Then, switch all dataforms for the old emp. to the new employee


    ' If old emp's data is dirty, ask him if he wants to save it
    If EmployeeLoader.IsEmployeeDirty(CType(senderDF.CurrentDataObject, Employee)) Then

      Dim dr As DialogResult
      dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      If dr = DialogResult.Cancel Then Return nextEmployee
      If dr = DialogResult.Yes Then
        EmployeeLoader.SaveAllDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee))
      End If

    End If

    ' Get the unique hatch color for this employee
    Dim hColor As System.Drawing.Color
    Dim id As String = CType(senderDF.CurrentDataObject, Employee).SSN


    If EmployeeLoader._HatchColorDictionary.ContainsKey(id) Then
      hColor = EmployeeLoader._HatchColorDictionary.Item(id)
      ' remove current employee's entry from the color dictionary
      EmployeeLoader._HatchColorDictionary.Remove(id)
    End If

    ' add the new employee's id to the dictionary for hatchcolor
    EmployeeLoader._HatchColorDictionary.Add(nextEmployee.SSN, hColor)


    If EmployeeLoader._DisplayedEmployees.ContainsKey(id) Then
      EmployeeLoader._DisplayedEmployees.Remove(id)
    End If

    ' remove current employee entry from the _DisplayedEmployees list
    ' add the new employee's id to the list of _DisplayedEmployees list
    EmployeeLoader._DisplayedEmployees.Add(nextEmployee.SSN, nextEmployee)

    ' Add this new employee in the recently employeed Employees list and send
    EntryPoint._mainForm.RecentlyViewedEmployeesListMgr.EnqueueEmployee(nextEmployee)

    EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

    Dim keyArr As String()
    Dim savedDataFormArr As String()
    Dim senderDFArr As IDataForm()

    Dim collectedDataFormsCount As Integer = 0

    ' Same two-pass re-keying as in GetFirstEmployee; the sender still holds the old employee
    ' while this loop runs.
    For Each saveFormEntry As Generic.KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      If saveFormEntry.Value.CurrentDataObject Is senderDF.CurrentDataObject Then ' Comapre references of the employee object

        ' collect all affected dataforms

        ReDim Preserve senderDFArr(collectedDataFormsCount)
        senderDFArr(collectedDataFormsCount) = EmployeeLoader._DisplayedDataForms.Item(saveFormEntry.Key)

        ReDim Preserve savedDataFormArr(collectedDataFormsCount)
        savedDataFormArr(collectedDataFormsCount) = saveFormEntry.Key

        ReDim Preserve keyArr(collectedDataFormsCount)
        keyArr(collectedDataFormsCount) = nextEmployee.SSN & saveFormEntry.Value.Header & saveFormEntry.Value.Mode.ToString

        collectedDataFormsCount += 1

      End If

    Next

    ' For All affected dataforms
    For i As Integer = LBound(keyArr) To UBound(keyArr)

      ' remove current Entries from the _DisplayedDataForm list and add the right entries
      EmployeeLoader._DisplayedDataForms.Remove(savedDataFormArr(i))

      senderDFArr(i).CurrentDataObject = nextEmployee

      EmployeeLoader._DisplayedDataForms.Add(keyArr(i), senderDFArr(i))

    Next 'all affected DataForms

    ' update the windowmenu with the new entries
    EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
    EmployeeLoader.UpdateDataformToolbarCombo()
    EmployeeLoader.UpdateJumpToCombo()

    Return nextEmployee

  End Function

  ' Given the name of a requesting dataform, gets the last employee in the employeeloader dictionary
  ' and instructs this emp to be displayed on the requesting dataform.
  ' It makes all other dataforms for that employee 'switch-over' to that employee.
  ' Returns the employee displayed
  Friend Shared Function GetLastEmployee(ByVal requester As Object) As Employee

    Dim senderDF As IDataForm = TryCast(requester, IDataForm)
    Dim lastEmployee As Employee

    Try

      ' An empty array gives index -1 and a Nothing array a NullReferenceException; both return
      ' Nothing.
      lastEmployee = _EmployeePoolArray(_EmployeePoolArray.Length - 1)


    Catch ex As Exception

      Return Nothing

    End Try

    ' Catches the single Nothing element of an empty pool's array.
    If lastEmployee Is Nothing Then Return Nothing

    ' If the sender is anything other than a dataform, just return the last employee
    If senderDF Is Nothing Then Return lastEmployee

    ' Case (a): If the requesting dataform is supposed to display the employee itself, then no need for a dataform switch
    If EmployeeLoader._DisplayedDataForms.ContainsKey(lastEmployee.SSN & senderDF.Header & senderDF.Mode.ToString) Then

      Dim pt As Point
      Dim targetDF As IDataForm

      pt = CType(senderDF, Form).Location

      ' Retrieve the other dataform
      targetDF = EmployeeLoader._DisplayedDataForms.Item(lastEmployee.SSN & senderDF.Header & senderDF.Mode.ToString)

      ' shove the sender form to where the target df was
      CType(senderDF, Form).Location = CType(targetDF, Form).Location

      ' now shove the target form to where the senderform was
      CType(targetDF, Form).Location = pt

      CType(targetDF, Form).Activate()
      Return lastEmployee

    End If


    ' Case (b): If this employee is already being displayed on some other datafrom
    If EmployeeLoader._DisplayedEmployees.ContainsKey(lastEmployee.SSN) Then

      If senderDF.IsDirty Then

        Dim dr As DialogResult
        dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dr = DialogResult.Cancel Then Return lastEmployee
        If dr = DialogResult.Yes Then
          senderDF.SaveData(Nothing)
        Else : senderDF.ResetDirtyFlag()
        End If

      End If

      ' Remove this employee from the list of _DisplayedEmployees, if no other dataform is displaying this employee
      If EmployeeLoader.CountOpenDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee)) = 1 Then

        EmployeeLoader._DisplayedEmployees.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)
        EmployeeLoader._HatchColorDictionary.Remove(CType(senderDF.CurrentDataObject, Employee).SSN)

      End If

      ' remove current entry from the _DisplayedDataForm list
      EmployeeLoader._DisplayedDataForms.Remove(CType(senderDF.CurrentDataObject, Employee).SSN & senderDF.Header & senderDF.Mode.ToString)

      ' change the empleyee object for the dataform
      senderDF.CurrentDataObject = lastEmployee

      ' Give the dataform this employee's hatch color
      senderDF.HatchColor = EmployeeLoader._HatchColorDictionary.Item(lastEmployee.SSN)

      ' re-add the (dataformID) entry to the _DisplayedDataForm list
      EmployeeLoader._DisplayedDataForms.Add(lastEmployee.SSN & senderDF.Header & senderDF.Mode.ToString, senderDF)

      EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

      EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
      EmployeeLoader.UpdateDataformToolbarCombo()
      EmployeeLoader.UpdateJumpToCombo()
      senderDF.DisplayData()

      Return lastEmployee

    End If

    ' Case (c): This particular dataform mode is not displayed.
    ' Then, switch all dataforms for the old emp. to the new employee


    ' If old emp's data is dirty, ask him if he wants to save it
    If EmployeeLoader.IsEmployeeDirty(CType(senderDF.CurrentDataObject, Employee)) Then

      Dim dr As DialogResult
      dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      If dr = DialogResult.Cancel Then Return lastEmployee
      If dr = DialogResult.Yes Then
        EmployeeLoader.SaveAllDataFormsForEmployee(CType(senderDF.CurrentDataObject, Employee))
      End If

    End If

    ' Get the unique hatch color for this employee
    Dim hColor As System.Drawing.Color
    Dim id As String = CType(senderDF.CurrentDataObject, Employee).SSN


    If EmployeeLoader._HatchColorDictionary.ContainsKey(id) Then
      hColor = EmployeeLoader._HatchColorDictionary.Item(id)
      ' remove current employee's entry from the color dictionary
      EmployeeLoader._HatchColorDictionary.Remove(id)
    End If

    ' add the new employee's id to the dictionary for hatchcolor
    EmployeeLoader._HatchColorDictionary.Add(lastEmployee.SSN, hColor)


    If EmployeeLoader._DisplayedEmployees.ContainsKey(id) Then EmployeeLoader._DisplayedEmployees.Remove(id)


    ' remove current employee entry from the _DisplayedEmployees list
    ' add the new employee's id to the list of _DisplayedEmployees list
    EmployeeLoader._DisplayedEmployees.Add(lastEmployee.SSN, lastEmployee)

    ' Add this new employee in the recently employeed Employees list and send
    EntryPoint._mainForm.RecentlyViewedEmployeesListMgr.EnqueueEmployee(lastEmployee)

    EntryPoint._mainForm.RefreshWindowMenu(EmployeeLoader._DisplayedEmployees)

    Dim keyArr As String()
    Dim savedDataFormArr As String()
    Dim senderDFArr As IDataForm()

    Dim collectedDataFormsCount As Integer = 0

    ' Same two-pass re-keying as in GetFirstEmployee; the sender still holds the old employee
    ' while this loop runs.
    For Each saveFormEntry As Generic.KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      If saveFormEntry.Value.CurrentDataObject Is senderDF.CurrentDataObject Then ' Comapre references of the employee object

        ' collect all affected dataforms

        ReDim Preserve senderDFArr(collectedDataFormsCount)
        senderDFArr(collectedDataFormsCount) = EmployeeLoader._DisplayedDataForms.Item(saveFormEntry.Key)

        ReDim Preserve savedDataFormArr(collectedDataFormsCount)
        savedDataFormArr(collectedDataFormsCount) = saveFormEntry.Key

        ReDim Preserve keyArr(collectedDataFormsCount)
        keyArr(collectedDataFormsCount) = lastEmployee.SSN & saveFormEntry.Value.Header & saveFormEntry.Value.Mode.ToString

        collectedDataFormsCount += 1

      End If

    Next

    ' For All affected dataforms
    For i As Integer = LBound(keyArr) To UBound(keyArr)

      ' remove current Entries from the _DisplayedDataForm list and add the right entries
      EmployeeLoader._DisplayedDataForms.Remove(savedDataFormArr(i))
      senderDFArr(i).CurrentDataObject = lastEmployee
      EmployeeLoader._DisplayedDataForms.Add(keyArr(i), senderDFArr(i))

    Next

    ' update the windowmenu with the new entries
    EntryPoint._mainForm.RefreshSubMenus(EmployeeLoader._DisplayedDataForms)
    EmployeeLoader.UpdateDataformToolbarCombo()
    EmployeeLoader.UpdateJumpToCombo()

    Return lastEmployee


  End Function

  Friend Shared Function CountOpenDataFormsForEmployee(ByVal e As Employee) As Integer

    Dim entry As KeyValuePair(Of String, IDataForm)

    For Each entry In EmployeeLoader._DisplayedDataForms
      ' Reference identity: another Employee instance with the same SSN is not counted. The
      ' function value starts at 0.
      If entry.Value.CurrentDataObject Is e Then CountOpenDataFormsForEmployee += 1
    Next

  End Function

  Friend Shared Sub AddEmployeeArrayToPool(ByVal empArray As Employee())

    ' Add all of the employee IDs in the first array to the second array
    ' If there are any duplicate employeeIDs, the action is ignored (i.e. no errors arise)

    If empArray Is Nothing Then Exit Sub

    ' An SSN already in the pool, including a repeat later in the same array, keeps the instance
    ' already stored. The newer one is dropped without error.
    For Each e As Employee In empArray

      If EmployeeLoader._EmployeePool Is Nothing Then
        EmployeeLoader._EmployeePool.Add(e.SSN, e)
      Else
        If Not EmployeeLoader._EmployeePool.ContainsKey(e.SSN) Then
          EmployeeLoader._EmployeePool.Add(e.SSN, e)
        End If

      End If

    Next

    ' Cache the employeee pool
    GenerateEmployeePoolArray(_EmployeePool)

  End Sub

  Friend Shared Sub ClearEmployeePool()
    ' The cached array is not rebuilt here, so EmployeePoolArray and navigation keep the previous
    ' employees until the pool is set or added to.
    EmployeeLoader._EmployeePool.Clear()
  End Sub

  Friend Shared Function IsEmployeeDisplayed(ByVal emp As Employee) As Boolean

    IsEmployeeDisplayed = False

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then
      For Each e As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
        ' Forms whose data object is not an Employee are skipped, since the cast failure is
        ' caught. The match is by reference.
        If Not e.Value.CurrentDataObject Is Nothing Then
          Dim curEmp As Employee = Nothing
          Try
            curEmp = CType(e.Value.CurrentDataObject, Employee)
          Catch ex As Exception
            curEmp = Nothing
          End Try
          If Not curEmp Is Nothing Then
            If curEmp Is emp Then
              Return True
            End If
          End If
        End If
      Next

    End If

  End Function

  Friend Shared Function IsEmployeeDisplayed(ByVal emp As Employee, ByVal header As String) As Boolean
    IsEmployeeDisplayed = False
    ' Scans Application.OpenForms by the form Name "DataForm" rather than _DisplayedDataForms, so
    ' it also sees forms not held in that dictionary. Any form with this name must implement
    ' IDataForm, or the cast throws.
    For Each openForm As Form In Application.OpenForms()
      If openForm.Name = STR_DataForm Then
        Dim df As IDataForm = CType(openForm, IDataForm)
        If CType(df.CurrentDataObject, Employee) Is emp AndAlso df.Header = header Then
          Return True
        End If
      End If
    Next
  End Function

  Friend Shared Function IsEmployeeDirty(ByVal emp As Employee) As Boolean

    IsEmployeeDirty = False

    Dim savedDataForm As IDataForm

    For Each e As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      savedDataForm = e.Value

      If CType(savedDataForm.CurrentDataObject, Employee) Is emp Then
        If savedDataForm.IsDirty Then Return True
      End If

    Next

  End Function

  Friend Shared Function IsEmployeeDirty(ByVal emp As Employee, ByVal header As String) As Boolean

    IsEmployeeDirty = False

    Dim savedDataForm As IDataForm

    For Each e As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms

      savedDataForm = e.Value

      If CType(savedDataForm.CurrentDataObject, Employee) Is emp _
      AndAlso savedDataForm.Header = header Then

        If savedDataForm.IsDirty Then Return True

      End If

    Next

  End Function


  Private Shared Sub IssueWarning()

    MessageBox.Show("Conflicting SpeedLink(s) detected. Please close any open SpeedLinks to launch the Dataform", _
                    "Open Speedlinks detected", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
  End Sub

  ''' <summary>
  ''' Returns a snapshot copy, or Nothing rather than an empty array when no form is registered.
  ''' Callers close forms from the copy because closing can run DataFormClosedHandler, which removes
  ''' entries from the dictionary.
  ''' </summary>
  Friend Shared Function GetAllOpenDataForms() As IDataForm()

    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then

      If EmployeeLoader._DisplayedDataForms.Count > 0 Then

        For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
          ReDim Preserve dfArr(cnt)
          dfArr(cnt) = myKVP.Value
          cnt += 1
        Next

        Return dfArr

      End If

    End If

  End Function

  Friend Shared Sub CloseAllOpenDataForms()
    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0
    Dim saveChangesPrompted As Boolean = False
    Dim dr As DialogResult = DialogResult.None

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then

      If EmployeeLoader._DisplayedDataForms.Count > 0 Then

        ' The forms are copied first so that closing them, which removes their entries, does not
        ' change the dictionary being enumerated.
        For Each kvp As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
          ReDim Preserve dfArr(cnt)
          dfArr(cnt) = kvp.Value
          cnt += 1
        Next

      Else : Exit Sub

      End If

    Else : Exit Sub

    End If

    For Each frm As IDataForm In dfArr

      If frm.IsDirty Then


        ' The question is asked once and its answer is reused for every dirty form. Cancel keeps
        ' the dirty forms open, and the loop goes on closing the rest.
        If saveChangesPrompted = False Then

          dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          saveChangesPrompted = True

        End If

        If dr = DialogResult.Cancel Then Continue For

        If dr = DialogResult.Yes Then
          frm.SaveData()
          CType(frm, Form).Close()
        Else ' dialogResult is No
          frm.ResetDirtyFlag()
          CType(frm, Form).Close()
        End If

      Else ' Even if this form is not dirty, when some other form is dirty
        ' and the user says no, this form should be closed

        CType(frm, Form).Close()

      End If

    Next

  End Sub

  Friend Shared Sub MinimizeAllOpenDataForms()
    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then

      If EmployeeLoader._DisplayedDataForms.Count > 0 Then

        For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
          ReDim Preserve dfArr(cnt)
          dfArr(cnt) = myKVP.Value
          cnt += 1
        Next

      Else : Exit Sub

      End If

    Else : Exit Sub

    End If

    For Each frm As IDataForm In dfArr
      CType(frm, Form).WindowState = FormWindowState.Minimized
    Next

  End Sub

  Friend Shared Sub ShowAllOpenDataForms()
    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then

      If EmployeeLoader._DisplayedDataForms.Count > 0 Then

        For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
          ReDim Preserve dfArr(cnt)
          dfArr(cnt) = myKVP.Value
          cnt += 1
        Next

      Else : Exit Sub

      End If

    Else : Exit Sub

    End If

    For Each frm As IDataForm In dfArr
      CType(frm, Form).WindowState = FormWindowState.Normal
    Next

  End Sub

  ''' <summary>
  ''' Returns Nothing, not an empty array, when the employee has no registered form.
  ''' </summary>
  Friend Shared Function GetAllDataFormsForEmployee(ByVal E As Employee) As IDataForm()
    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0

    For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
      If myKVP.Value.CurrentDataObject Is E Then
        ReDim Preserve dfArr(cnt)
        dfArr(cnt) = myKVP.Value
        cnt += 1
      End If
    Next

    Return dfArr
  End Function

  ''' <summary>
  ''' When the employee has forms with this header in several modes, the first in enumeration order
  ''' is returned; Nothing when there is none.
  ''' </summary>
  Friend Shared Function GetDataFormForEmployee(ByVal E As Employee, ByVal header As String) As IDataForm

    For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
      If myKVP.Value.CurrentDataObject Is E AndAlso header = myKVP.Value.Header Then
        Return myKVP.Value
      End If
    Next

  End Function

  ''' <summary>
  ''' Returns Nothing, not an empty array, when no form has this header.
  ''' </summary>
  Friend Shared Function GetAllDataFormsForHeader(ByVal header As String) As IDataForm()
    Dim dfArr As IDataForm() = Nothing
    Dim cnt As Integer = 0

    For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
      If myKVP.Value.Header = header Then
        ReDim Preserve dfArr(cnt)
        dfArr(cnt) = myKVP.Value
        cnt += 1
      End If
    Next

    Return dfArr

  End Function

  Friend Shared Function GetAllEmployeesForHeader(ByVal header As String) As Employee()
    Dim eArr As Employee() = Nothing
    Dim cnt As Integer = 0

    For Each myKVP As KeyValuePair(Of String, IDataForm) In EmployeeLoader._DisplayedDataForms
      If myKVP.Value.Header = header Then
        ReDim Preserve eArr(cnt)
        ' An employee appears once per form with this header, so it repeats if open in several
        ' modes.
        eArr(cnt) = CType(myKVP.Value.CurrentDataObject, Employee)
        cnt += 1
      End If
    Next

    Return eArr
  End Function

  Friend Shared Sub CloseAllDataFormsForEmployee(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllDataFormsForEmployee(E)
    Dim saveChangesPrompted As Boolean = False
    Dim dr As DialogResult
    Dim savedForm As IDataForm

    For Each frm As IDataForm In dfArr
      savedForm = frm

      If savedForm.IsDirty Then
        ' One question covers every dirty form of the employee, and its answer is reused for the
        ' rest. Cancel leaves the dirty forms open, while clean forms still close below.
        If saveChangesPrompted = False Then
          dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
          saveChangesPrompted = True
        End If

        If dr = DialogResult.Cancel Then Continue For

        If dr = DialogResult.Yes Then
          savedForm.SaveData()
        Else
          savedForm.ResetDirtyFlag()
        End If

      End If

      CType(savedForm, Form).Close()
    Next

  End Sub

  Friend Shared Sub SaveAllDataFormsForEmployee(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllDataFormsForEmployee(E)
    Dim savedDataForm As IDataForm

    For Each frm As IDataForm In dfArr
      savedDataForm = frm

      ' Only dirty forms are saved, and no question is asked.
      If savedDataForm.IsDirty Then savedDataForm.SaveData()

    Next

  End Sub

  Friend Shared Sub MinimizeAllDataFormsForEmployee(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllDataFormsForEmployee(E)

    If Not dfArr Is Nothing Then

      For Each frm As IDataForm In dfArr
        CType(frm, Form).WindowState = FormWindowState.Minimized
      Next

    End If
  End Sub

  Friend Shared Sub ShowAllDataFormsForEmployee(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllDataFormsForEmployee(E)

    If Not dfArr Is Nothing Then

      For Each frm As IDataForm In dfArr
        CType(frm, Form).WindowState = FormWindowState.Normal
      Next

    End If
  End Sub

  Friend Shared Sub CloseAllDataFormsForOtherEmployees(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllOpenDataForms()
    Dim saveChangesPrompted As Boolean = False
    Dim dr As DialogResult

    If Not dfArr Is Nothing Then

      For Each df As IDataForm In dfArr

        If df.CurrentDataObject IsNot E Then

          If df.IsDirty Then
            ' The same single question covers all dirty forms of other employees. Forms holding
            ' the same instance E are left alone.
            If saveChangesPrompted = False Then
              dr = MessageBox.Show(STR_SaveDialog, STR_SaveDialogHeading, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
              saveChangesPrompted = True
            End If

            If dr = DialogResult.Cancel Then Continue For

            If dr = DialogResult.Yes Then
              df.SaveData()
            Else : df.ResetDirtyFlag()
            End If

          End If

          CType(df, Form).Close()

        End If

      Next

    End If

  End Sub

  Friend Shared Sub MinimizeAllDataFormsForOtherEmployees(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllOpenDataForms()

    If Not dfArr Is Nothing Then

      For Each df As IDataForm In dfArr

        If df.CurrentDataObject IsNot E Then

          CType(df, Form).WindowState = FormWindowState.Minimized

        End If

      Next

    End If

  End Sub

  Friend Shared Sub ShowAllDataFormsForOtherEmployees(ByVal E As Employee)
    Dim dfArr As IDataForm() = GetAllOpenDataForms()

    If Not dfArr Is Nothing Then

      For Each df As IDataForm In dfArr

        If df.CurrentDataObject IsNot E Then

          CType(df, Form).WindowState = FormWindowState.Normal

        End If

      Next

    End If
  End Sub

  Friend Shared Sub RearrangeDataForms()

    ' Cascade: each form steps 15 px right and down. After each employee's group, the next group
    ' starts 30 px further right at the top if another 45 px plus the last form's width still fits
    ' the primary screen's working area. Otherwise it starts at the left, 30 px lower. For
    ' example, a group of three ends at (45,45); with room, the next group's first form goes to
    ' (90,15).
    Dim xCurPos As Integer = 0
    Dim yCurPos As Integer = 0
    Const xStep As Integer = 15
    Const yStep As Integer = 15
    Dim curForm As Form = Nothing
    Dim w As Integer
    Dim h As Integer

    For Each kvp As KeyValuePair(Of String, Employee) In EmployeeLoader._DisplayedEmployees
      Dim dfArr As IDataForm() = EmployeeLoader.GetAllDataFormsForEmployee(kvp.Value)
      If dfArr Is Nothing Then Continue For

      For Each df As IDataForm In dfArr
        curForm = CType(df, Form)

        curForm.WindowState = FormWindowState.Normal
        xCurPos += xStep
        yCurPos += yStep
        curForm.Left = xCurPos
        curForm.Top = yCurPos
        w = curForm.Width
        h = curForm.Height

      Next

      If (xCurPos + 3 * xStep + w) <= Screen.PrimaryScreen.WorkingArea.Width Then
        xCurPos += 2 * xStep
        yCurPos = 0
      ElseIf (yCurPos + 3 * yStep + h) <= Screen.PrimaryScreen.WorkingArea.Height Then
        xCurPos = 0
        yCurPos += 2 * yStep
      Else : MsgBox(STR_TooManyDataForms, MsgBoxStyle.Exclamation)
        Exit For
      End If

    Next

    ' The last form positioned ends up active.
    If curForm IsNot Nothing Then curForm.Activate()

  End Sub

  Friend Shared Sub ActivateDataForm(ByVal df As IDataForm)

    If Not EmployeeLoader._DisplayedDataForms Is Nothing Then

      If EmployeeLoader._DisplayedDataForms.ContainsValue(df) Then

        ' The lookup is by df.ID, so ID must equal the key the form is stored under (SSN, Header,
        ' Mode). Otherwise Item throws KeyNotFoundException even though ContainsValue passed.
        Dim targetForm As Form = TryCast(EmployeeLoader._DisplayedDataForms.Item(df.ID), Form)

        If targetForm Is Nothing Then Exit Sub

        ' Restored before Activate so the activated form is visible.
        If targetForm.WindowState = FormWindowState.Minimized Then
          targetForm.WindowState = FormWindowState.Normal
        End If

        targetForm.Activate()

      End If

    End If

  End Sub

  Friend Shared Sub UpdateDataformToolbarCombo()

    Dim dfArr As IDataForm() = GetAllOpenDataForms()

    If dfArr Is Nothing Then Exit Sub

    If dfArr.Length = 0 Then Exit Sub

    Dim header As String
    Dim eArr As Employee()
    Dim e As Employee

    Try

      ' Each form's goto list gets every employee open under the same header except its own, which
      ' is excluded by reference. Any exception stops the rebuild for the remaining forms.
      For Each savedDataForm As IDataForm In dfArr

        header = savedDataForm.Header

        eArr = EmployeeLoader.GetAllEmployeesForHeader(header)

        With savedDataForm
          .otherObsjDD.DropDownItems.Clear()

          For Each e In eArr
            If .CurrentDataObject IsNot e Then
              With .otherObsjDD
                Dim tsi As ToolStripItem = .DropDownItems.Add(getDisplayedName(e), Nothing, AddressOf GotoToolStripDropDownHandler)
                tsi.Tag = e
              End With
            End If

          Next

        End With

      Next

    Catch ex As Exception

    End Try

  End Sub

  ' Manages a cached Array of the employee pool
  Public Shared ReadOnly Property EmployeePoolArray() As Employee()
    Get
      Return _EmployeePoolArray
    End Get
  End Property

  Friend Shared Sub UpdateJumpToCombo()

    Dim dfArr As IDataForm() = GetAllOpenDataForms()

    If dfArr Is Nothing Then Exit Sub

    If dfArr.Length = 0 Then Exit Sub

    Dim savedEmployee As Employee
    Dim savedDataFormArr As IDataForm()
    Dim savedGotoItem As IDataForm


    For Each savedDataForm As IDataForm In dfArr

      ' Forms without a switch-to menu are skipped.
      If savedDataForm.switchToTSM Is Nothing Then Continue For

      savedEmployee = CType(savedDataForm.CurrentDataObject, Employee)
      savedDataFormArr = EmployeeLoader.GetAllDataFormsForEmployee(savedEmployee)

      With savedDataForm
        .switchToTSM.DropDownItems.Clear()

        ' Enabled only when the employee has more than one registered form. Entries are added only
        ' for forms with a different header, so forms differing only in Mode count toward enabling
        ' but are not listed.
        If savedDataFormArr.Length > 1 Then
          .switchToTSM.Enabled = True
        Else
          .switchToTSM.Enabled = False
        End If

        For Each savedGotoItem In savedDataFormArr
          If savedDataForm.Header <> savedGotoItem.Header Then
            With .switchToTSM
              Dim tsi As ToolStripItem = .DropDownItems.Add(savedGotoItem.Header, Nothing, AddressOf JumpToHandler)
              tsi.Tag = savedGotoItem
            End With
          End If
        Next
      End With

    Next

  End Sub

#End Region

End Class
