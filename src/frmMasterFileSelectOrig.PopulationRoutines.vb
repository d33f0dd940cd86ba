' Fills the source list box (qlstBxFrom) with the codes available for one kind of master-file
' value, and moves the codes already held in arrayEntryValue into the target through AddTo. Each
' routine calls HidePlanCodes first. When strCallingForm is "useevents", it raises a setup event
' and passes the same array to SetValues before any list is filled. It then marks each matched
' slot in arrayEntryFound and finishes with FillTo. booUseOnlyExistingCodes decides whether
' entries with no match still reach the target, and the Add button copies the user's selections
' across later.
#Region "Option Statements"

Option Explicit On
Option Strict On

#End Region

#Region "Imports Statements"

Imports TELTANORSystem.TELTANORNet
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY

#End Region

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

#Region "Events"

#End Region

#Region "Variables"


    ' For Using the Events

#End Region

#Region "Population Routines"

    ''' <summary>
    ''' Lists retirement account codes fetched from the server. Entered codes are matched to them by
    ''' integer value, not by text, and are then added to the target in entry order.
    ''' </summary>
    Private Sub PopulateRetAccount(ByVal RetSysCodes As String)
        Dim i, ptr As Integer
        Dim intTest As Integer
        Dim strTest As String
        Dim strRetAccountCode As String

        Dim empty As String = ""
        HidePlanCodes()

        If strCallingForm.ToLower() = "useevents" Then
            ' Setup the Events

            Dim strData(9) As String

            ' The 10-element array goes to the event handler and then to SetValues, so any values
            ' the handler places in it are applied before the lists are built.
            RaiseEvent SetupDataEX(strData, _itemCount, empty)

            SetValues(strData)

            HideListBoxes10()

        End If

        Dim lstBox As System.Windows.Forms.ListBox = qlstBxFrom

        Dim arrAC As GlobalServerCalls.RetAC()
        Dim dctAC As Dictionary(Of String, GlobalServerCalls.RetAC)
        Dim strCode As String
        Dim intCode As Integer
        Dim arrayEntryValueInt() As Integer
        ' Parallel to arrayEntryValue: slot i receives the server code that matched entry i, and
        ' stays unset when nothing matched.
        Dim stringArray(arrayEntryValue.Length - 1) As String

        arrAC = GlobalServerCalls.GetRetACs(EntryPoint._MySocketProxy, empty)

        ' Duplicate AC codes are collapsed so that the first occurrence wins, and each code
        ' appears only once in the list box.
        dctAC = New Dictionary(Of String, GlobalServerCalls.RetAC)
        For Each thisAC As GlobalServerCalls.RetAC In arrAC
            strCode = thisAC.AC
            If dctAC.ContainsKey(strCode) Then
                Continue For
            End If
            dctAC.Add(strCode, thisAC)
        Next

        For Each kvp As KeyValuePair(Of String, GlobalServerCalls.RetAC) In dctAC
            strCode = kvp.Key
            ' intCode is parsed only for numeric codes. The inner comparison also requires a
            ' numeric code, so a value left over from an earlier iteration is never compared.
            If IsNumeric(strCode) Then
                Integer.TryParse(strCode, intCode)
            End If

            lstBox.Items.Add(strCode)

            For i = 0 To arrayEntryValue.Length - 1
                ' The match is numeric, so entry "7" matches server code "007". Non-numeric codes
                ' on either side never match and are never marked found.
                If IsNumeric(strCode) AndAlso IsNumeric(arrayEntryValue(i)) Then
                    Integer.TryParse(arrayEntryValue(i), intTest)
                    If intTest = intCode Then
                        arrayEntryFound(i) = True
                        stringArray(i) = strCode
                        Exit For
                    End If
                End If
            Next
        Next

        For i = 0 To arrayEntryValue.Length - 1
            ' Second pass, in entry order: blank slots are skipped and every other slot may go to
            ' the target.
            If Trim(Format(arrayEntryValue(i), "")) <> "" Then
                ' When only existing codes are allowed, an entry with no server match is dropped.
                ' Otherwise it is still added, using its own text.
                If booUseOnlyExistingCodes = True And arrayEntryFound(i) = False Then
                    Continue For
                Else
                    ' The server's spelling is kept only for codes longer than five characters.
                    ' Example: entry "7" matched to "007" is added as "7 " (padded to 2), but
                    ' matched to "000007" it is added as "000007".
                    If Format(stringArray(i), "").Length > 5 Then
                        strRetAccountCode = stringArray(i)
                    Else
                        strRetAccountCode = arrayEntryValue(i).ToString.PadRight(2)
                    End If

                    AddTo(strRetAccountCode)
                End If
            End If
        Next

        lstBox = Nothing

        ' FillTo runs after all AddTo calls, so it sees the complete set of entries.
        FillTo()
    End Sub

    ''' <summary>
    ''' Lists field mnemonics from _dtM_Field_Master as "mnemonic - name" and then adds the entered
    ''' mnemonics that resolve to a row.
    ''' </summary>
    Private Sub PopulateFieldMnemonics()
        HidePlanCodes()

        Dim i As Integer
        Dim upperBound As Integer

        ' A missing or empty table ends the routine after HidePlanCodes has run but before the
        ' event setup and FillTo.
        If _dtM_Field_Master Is Nothing Then
            Exit Sub
        End If

        If _dtM_Field_Master.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim drvList As System.Data.DataRowView
        Dim drvFind As System.Data.DataRow
        Dim strMnemonic, strNameField, strDescriptionField As String

        If strCallingForm.ToLower() = "useevents" Then
            ' Setup the Events
            Dim strFields(0) As String
            RaiseEvent SetupData(strFields, _itemCount)
            SetValues(strFields)
            ' Only item counts of 8 and 15 hide list boxes; any other count leaves every box
            ' visible.
            Select Case _itemCount
                Case 8
                    HideListBoxes8()
                Case 15
                    HideListBoxes15()
            End Select
        End If

        Dim lstBox As System.Windows.Forms.ListBox = qlstBxFrom

        With lstBox
            For Each drvFind In _dtM_Field_Master.Rows
                strMnemonic = drvFind.Item("FieldMnemonic").ToString
                strNameField = drvFind.Item("FieldName").ToString
                strDescriptionField = drvFind.Item("Description").ToString

                ' Rows with a blank mnemonic are neither listed nor matched.
                If Trim(Format(strMnemonic, "")) = "" Then
                Else
                    .Items.Add(strMnemonic.PadRight(2) & " - " & strNameField)
                    upperBound = arrayEntryValue.Length - 1
                    For i = 0 To upperBound
                        If Trim(arrayEntryValue(i)) <> "" Then
                            ' Both sides are trimmed before comparing, and the comparison is an
                            ' ordinary case-sensitive string equality.
                            If arrayEntryValue(i).ToString.Trim = strMnemonic.Trim Then
                                arrayEntryFound(i) = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        End With

        ' We will add our own order to the end...
        upperBound = arrayEntryValue.Length - 1
        For i = 0 To upperBound

            If Trim(Format(arrayEntryValue(i), "")) <> "" Then

                If booUseOnlyExistingCodes = True And arrayEntryFound(i) = False Then
                    Continue For
                End If

                strMnemonic = arrayEntryValue(i).ToString.PadRight(2)

                ' Rows.Find needs a primary key on _dtM_Field_Master and is given the mnemonic
                ' padded to two characters. An entry with no matching row is skipped without any
                ' message.
                drvFind = _dtM_Field_Master.Rows.Find(strMnemonic)
                If Not drvFind Is Nothing Then
                    strNameField = drvFind.Item("FieldName").ToString
                    strDescriptionField = drvFind.Item("Description").ToString

                    AddTo(strMnemonic & " - " & strNameField)
                End If

            End If
        Next

        lstBox = Nothing

        FillTo()
    End Sub

    ''' <summary>
    ''' Lists a fixed set of nine column codes held in a local table and adds the entered codes that
    ''' exist in that set.
    ''' </summary>
    Private Sub PopulateColumns()
        'Retrieved from PopulatePayColumn

        HidePlanCodes()

        Dim i As Integer
        Dim DescriptionColumn, CodeColumn As DataColumn
        Dim dt As New DataTable("dtColumns")
        With dt
            .Clear()
            .Columns.Clear()

            ' Code
            CodeColumn = .Columns.Add("Code", Type.GetType("System.String"))
            ' Description
            DescriptionColumn = .Columns.Add("Description", Type.GetType("System.String"))

            Dim PrimaryKeyColumns(0) As DataColumn
            PrimaryKeyColumns(0) = CodeColumn


            Dim dr As DataRow

            dr = .NewRow : dr("Code") = "BU" : dr("Description") = "Budget" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "P" : dr("Description") = "Position" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "PA" : dr("Description") = "Position Adjustment" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "PX" : dr("Description") = "Position + Position Adjustment" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "R" : dr("Description") = "rel" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "A" : dr("Description") = "Assignment" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "AA" : dr("Description") = "Assignment Adjustment" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "AX" : dr("Description") = "A + AA" : .Rows.Add(dr)
            dr = .NewRow : dr("Code") = "FA" : dr("Description") = "FTE Available" : .Rows.Add(dr)

            ' The key is assigned after the rows are loaded. It must be in place before the
            ' Rows.Find calls below, and it requires the nine codes to stay distinct.
            .PrimaryKey = PrimaryKeyColumns
        End With


        ' Get Fields
        Dim strCode, strDescription As String

        If strCallingForm.ToLower() = "useevents" Then
            ' Setup the Events
            Dim strEvents(0) As String
            RaiseEvent SetupData(strEvents, _itemCount)
            SetValues(strEvents)
            ' This variant sets up with a one-element array and five list boxes.
            HideListBoxes5()
        End If

        Dim lstBox As System.Windows.Forms.ListBox = qlstBxFrom
        Dim drv As DataRow

        ' Get Columns that should be populated on this form...


        ' Placing these in First
        ' have to do it this way
        ' since we don't have the codes
        With lstBox
            For Each drv In dt.Rows

                strCode = drv.Item("Code").ToString
                strDescription = drv.Item("Description").ToString

                ' Codes are padded to two characters, so one-letter codes such as "P" line up with
                ' two-letter codes in the list.
                .Items.Add(strCode.PadRight(2) & " - " & strDescription)

                ' Fill in the array so we know what was found?
                For i = 0 To arrayEntryValue.Length - 1
                    If Trim(arrayEntryValue(i)) <> "" Then
                        If arrayEntryValue(i).ToString.Trim = strCode.Trim Then

                            arrayEntryFound(i) = True
                            Exit For
                        End If
                    End If
                Next
            Next

        End With

        For i = 0 To arrayEntryValue.Length - 1
            If Trim(Format(arrayEntryValue(i), "")) <> "" Then

                If booUseOnlyExistingCodes = True And arrayEntryFound(i) = False Then
                    Continue For
                End If

                strCode = arrayEntryValue(i).ToString.PadRight(2)

                ' The lookup uses the padded code, and entries that are not among the nine codes
                ' are silently skipped.
                drv = dt.Rows.Find(strCode)
                If Not drv Is Nothing Then
                    strDescription = drv.Item("Description").ToString

                    AddTo(strCode & " - " & strDescription)
                End If

            End If
        Next

        lstBox = Nothing

        FillTo()

    End Sub

    ''' <summary>
    ''' Lists every pay type in _PayTypeDictionary as "code - name", padded to four characters.
    ''' Matches are added to the target while the dictionary is walked, so they follow dictionary
    ''' order rather than entry order.
    ''' </summary>
    Private Function PopulatePayType() As String

        HidePlanCodes()

        Dim i As Integer
        Dim strCode As String
        If strCallingForm.ToLower() = "useevents" Then
            ' Setup the Events
            Dim strEvents(9) As String
            RaiseEvent SetupData(strEvents, _itemCount)
            SetValues(strEvents)
            HideListBoxes10()
        End If

        Dim lstBox As System.Windows.Forms.ListBox = qlstBxFrom

        For Each kvp As KeyValuePair(Of String, IMasterfileRetriever) In _PayTypeDictionary
            ' Each dictionary value must be an M_PAY_TYPE; any other IMasterfileRetriever makes
            ' the cast throw.
            Dim PayType = CType(kvp.Value, M_PAY_TYPE)
            strCode = PayType.Code
            lstBox.Items.Add(strCode.ToString.PadRight(4) & " - " & CType(kvp.Value, M_PAY_TYPE).Name)

            ' Exactly slots 0 to 15 are checked, so arrayEntryValue needs at least 16 elements,
            ' none of them Nothing.
            For i = 0 To 15
                If arrayEntryValue(i).ToString.Trim = strCode.ToString.Trim Then
                    arrayEntryFound(i) = True
                    ' One AddTo call is made for each matching slot, so a code entered in two
                    ' slots is added twice.
                    Me.AddTo(strCode.ToString.PadRight(4) & " - " & CType(kvp.Value, M_PAY_TYPE).Name)
                End If
            Next
        Next kvp

        lstBox = Nothing

        FillTo()

        ' The result is always an empty string.
        Return ""
    End Function

    ''' <summary>
    ''' Lists pay schedules from _PayScheduleDataTable as "KeyCol - Description" and adds entered
    ''' codes as they match.
    ''' </summary>
    Private Function PopulatePaySched() As String
        Dim i, j As Integer
        Dim strReturn As String = ""
        Dim strTest As String = ""

        Dim dRow As DataRow

        HidePlanCodes()

        If strCallingForm.ToLower() = "useevents" Then
            ' Setup the Events
            Dim strFields(9) As String
            RaiseEvent SetupData(strFields, _itemCount)
            SetValues(strFields)

            HideListBoxes10()
        End If
        Dim lstBox As System.Windows.Forms.ListBox = qlstBxFrom

        ' The server call is made only while _PayScheduleColumnsAdded is False, and its return
        ' value is not used here. The rows are always read from _PayScheduleDataTable.
        If Not _PayScheduleColumnsAdded Then
            GlobalServerCalls.GetPayScheduleShortRecords(EntryPoint._MySocketProxy)
        End If

        For i = 0 To _PayScheduleDataTable.Rows.Count - 1
            Dim strCode As String
            strCode = _PayScheduleDataTable.Rows(i).Item("KeyCol").ToString()
            ' The key is padded to 6 and the description to 30, so the list entry and the text
            ' passed to AddTo are identical.
            lstBox.Items.Add(strCode.ToString.PadRight(6) & " - " & _PayScheduleDataTable.Rows(i).Item("Description").ToString.PadRight(30))
            ' Slots 0 to 19 are checked, so arrayEntryValue needs at least 20 non-Nothing
            ' elements.
            For j = 0 To 19
                If arrayEntryValue(j).ToString.Trim = strCode.ToString.Trim Then
                    arrayEntryFound(j) = True
                    AddTo(strCode.ToString.PadRight(6) & " - " & _PayScheduleDataTable.Rows(i).Item("Description").ToString.PadRight(30))
                End If
            Next
        Next
        lstBox = Nothing
        FillTo()
        ' strReturn is never changed, so the result is an empty string.
        Return strReturn
    End Function

    Private Sub PopulateWorkCalendar()

    End Sub

    Private Sub PopulateContractType()

    End Sub

    Private Sub PopulatePayLine()

    End Sub

    Private Sub PopulateSalarySchedule()

    End Sub

    Private Sub PopulateJobCode()

    End Sub

    Private Sub PopulatePAFActionCode()

    End Sub

    Private Sub PopulateVolDed()

    End Sub

    Private Sub PopulateDependentCode()

    End Sub

    Private Sub PopulateLevelCode()

    End Sub

    Private Sub PopulatePlanCode()

    End Sub

    Private Sub PopulateBenefitStatus()

    End Sub

    Private Sub PopulatePackageCode()

    End Sub

    Private Sub PopulateReportCode()

    End Sub

    Private Sub PopulateLeaveGroup()

    End Sub

    Private Sub PopulateCmnType()

    End Sub

    Private Sub PopulatePayLocation()

    End Sub

    Private Sub PopulateCtrlGp()

    End Sub

    Private Function PopulateEmpType() As String
        Return ""
    End Function

    Private Function PopulateBargainingUnit() As String
        Return ""
    End Function

    Private Sub PopulateField()

    End Sub

    Private Function PopulateStaDed() As String
        Return ""
    End Function

#End Region

    ''' <summary>
    ''' Copies the selected source items to the target. Certain plan, level and package types from
    ''' specific calling forms go through AddToLevel instead of AddTo.
    ''' </summary>
    Private Sub qbttnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim qlstBox As System.Windows.Forms.ListBox
        Dim lstItem As Object

        ' With no selection, only a status prompt is shown and nothing is copied.
        If qlstBxFrom.SelectedItems.Count = 0 Then
            Me.DisplayStatus("Please select items")
            Exit Sub
        End If

        ' Only the three plan, level and package groups can divert items to AddToLevel. Every
        ' other type falls through to the plain AddTo loop.
        Select Case strMFType
            Case "plan code", "plan range", "plan code from", "plan code new", "plan code add"
                ' Select Case compares exactly, so strCallingForm must already be lowercase to
                ' match these names, unlike the ToLower checks in the populate routines.
                Select Case strCallingForm
                    Case "bm0200", "bm0210", "bm0220", "bm0230", "bm0240", "bm0260", "bm0270", "bm0810", "bm0830", "bm0850", "bm0920", "bmi010", "bmi100"
                        For Each lstItem In qlstBxFrom.SelectedItems
                            AddToLevel(lstItem)
                            DisplayStatus("")
                        Next
                        ' Leaving here stops the diverted items from also being passed to AddTo
                        ' below.
                        Exit Sub
                    Case Else
                        'do nothing at this case.
                End Select
            Case "level code", "package level code"
                Select Case strCallingForm
                    Case "bm0200", "bm0210", "bm0220", "bm0230", "bm0240", "bm0260", "bm0270", "bm0800", "bm0850", "bm0920", "bmi010", "bmi100"
                        For Each lstItem In qlstBxFrom.SelectedItems
                            AddToLevel(lstItem)
                            DisplayStatus("")
                        Next
                        Exit Sub
                    Case Else
                        'do nothing at this case.
                End Select
            Case "package code"
                Select Case strCallingForm
                    Case "bm0230", "bm0800", "bm0850", "bmi010" 'wrong workaround
                        For Each lstItem In qlstBxFrom.SelectedItems
                            AddToLevel(lstItem)
                            DisplayStatus("")
                        Next
                        Exit Sub
                    Case Else
                        'do nothing at this case.
                End Select
        End Select

        Dim booFound As Boolean
        booFound = True

        ' Default path: each selected item is passed to AddTo in selection order.
        For Each lstItem In qlstBxFrom.SelectedItems
            AddTo(lstItem)
        Next
    End Sub


End Class
