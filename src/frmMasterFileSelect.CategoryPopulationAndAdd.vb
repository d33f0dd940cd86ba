' Fills the From list box with master-file codes from a dictionary and moves chosen codes into the
' numbered To list boxes qlstbx0 to qlstbx19. A populate method lists each dictionary entry as
' "code - name", marks which entries of arrayEntryValue matched a code, sends each input through
' AddTo and then calls FillTo. AddTo fills the first empty To box, and the Add button sends the
' user's selections through the same path. AddToLevel and AddToPlan instead replace the first item
' of a box, which relies on the " " placeholders that AddItem5 and AddItem10 put there. The
' HideListBoxes methods hide every box from a given number up to qlstbx19; all of these share
' arrayEntryValue, arrayEntryFound, booUseOnlyExistingCodes, strCallingForm and _itemCount.
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.QSSNETShared
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMasterFileSelect
    Inherits System.Windows.Forms.Form

#Region "Populate Individual Categories"
#Region "Employee"
    ''' <summary>
    ''' Lists every pay code in the From box and preselects the codes given in arrayEntryValue; it
    ''' always returns "".
    ''' </summary>
    Private Function PopulatePayCode() As String

        Dim entryValue As Integer
        Dim nextPayCode As String
        Dim theCodeList() As String
        Dim code As String
        Dim theCodeString() As String

        'unique data...what is called by form...
        HidePlanCodes()

        ' The caller name is lowercased, so "UseEvents" and "useevents" both take the event
        ' branch, and the listed report callers leave the inputs as they are.
        Select Case strCallingForm.ToLower
            Case "rca610", "rca620", "rca630", "rca640"
                ' do nothing.
            Case "useevents"
                ' Handlers get a one-element array to fill. _itemCount as it stands after the
                ' event picks the visible To boxes: 5 keeps qlstbx0 to qlstbx4, 10 keeps qlstbx0
                ' to qlstbx9, and any other value hides none here.
                ReDim theCodeList(0)
                RaiseEvent SetupData(theCodeList, _itemCount)
                SetValues(theCodeList)
                If _itemCount = 5 Then HideListBoxes5()
                If _itemCount = 10 Then HideListBoxes10()
        End Select


        'get names and codes
        With qlstBxFrom
            ' theCodeString runs parallel to arrayEntryValue, so slot i holds the display text for
            ' input i once that input matches a dictionary code.
            ReDim theCodeString(arrayEntryValue.Length - 1)

            For Each aKey As KeyValuePair(Of String, IMasterfileRetriever) In _PayCodesDictionary
                Dim aPayCode As M_PAY_CODE = aKey.Value
                nextPayCode = aPayCode.No
                ' PadRight(2) lines up one- and two-character codes. Code "7" gives "7  - " plus
                ' the name, and code "12" gives "12 - " plus the name.
                .Items.Add(nextPayCode.ToString.PadRight(2, " "c) & " - " & CType(aKey.Value, M_PAY_CODE).Name)
                ' Each dictionary code marks only the first input slot that equals it, so a code
                ' repeated in the input leaves its later copies unmatched.
                For iIterator As Integer = 0 To arrayEntryValue.Length - 1
                    If Trim(arrayEntryValue(iIterator)) = "" Then
                        Continue For
                    End If
                    ' The match compares trimmed strings, so " 7" matches code "7", but "07" does
                    ' not.
                    If arrayEntryValue(iIterator).ToString.Trim = nextPayCode.ToString.Trim Then
                        arrayEntryFound(iIterator) = True
                        theCodeString(iIterator) = nextPayCode.ToString.PadRight(2, " "c) & " - " & CType(aKey.Value, M_PAY_CODE).Name
                        Exit For
                    End If
                Next
            Next
        End With

        'get codes from input list
        For iIterator As Integer = 0 To arrayEntryValue.Length - 1
            ' With an empty style, Format turns a Nothing entry into "", so both missing and blank
            ' inputs are skipped.
            If Trim(Format(arrayEntryValue(iIterator), "")) = "" Then
                Continue For
            End If

            ' When only existing codes are allowed, an input that matched no dictionary entry is
            ' dropped. Otherwise it is still added as a bare code.
            If booUseOnlyExistingCodes Then
                If arrayEntryFound(iIterator) = False Then
                    Continue For
                End If
            End If

            ' A matched entry is "code - name", at least five characters, so a length over 5 means
            ' a name is present. "12 - Hourly" (11) is used as is, while an unmatched slot holds
            ' Nothing, which gives "" (0) and falls back to the raw code.
            If Format(theCodeString(iIterator), "").Length > 5 Then
                code = theCodeString(iIterator)
            Else
                ' The bare code is padded the same way, so "7" becomes "7 ".
                code = arrayEntryValue(iIterator).ToString.PadRight(2, " "c)
            End If
            AddTo(code)
        Next

        'display to the to listbox
        FillTo()

        Return ""

    End Function

#End Region

    ''' <summary>
    ''' Adds no entries, so calling it leaves both the From and To lists unchanged.
    ''' </summary>
    Private Sub PopulateCommentTypes()

    End Sub

    ''' <summary>
    ''' Works like PopulatePayCode for retirement systems, except that input and code are compared
    ''' as integers rather than as trimmed text.
    ''' </summary>
    Private Sub PopulateRetSystem()

        Dim MRSList As List(Of M_RET_SYSTEM)
        Dim entryValue As Integer
        Dim entryCode As Integer
        Dim nextCode As String
        Dim theCodeList() As String
        Dim code As String
        Dim theCodeString() As String

        'unique data...what is called by form...
        HidePlanCodes()

        ' Unlike PopulatePayCode, the caller name is compared without lowercasing. The event
        ' branch passes a five-element array and always keeps five To boxes, whatever _itemCount
        ' comes back as.
        Select Case strCallingForm
            Case "useevents"
                ReDim theCodeList(4)
                RaiseEvent SetupData(theCodeList, _itemCount)
                SetValues(theCodeList)
                HideListBoxes5()
            Case "rca620", "rca630", "rca640", "rca650", "rca710"
                'do nothing
        End Select

        'get names and codes
        With qlstBxFrom
            ReDim theCodeString(arrayEntryValue.Length - 1)
            'first part


            For Each aKey As KeyValuePair(Of String, IMasterfileRetriever) In _RetirementSystemDictionary
                Dim aRetSystem As M_RET_SYSTEM = aKey.Value
                nextCode = aRetSystem.MrsCode.ToString
                ' If MrsCode does not parse, TryParse sets entryCode to 0, and since inputs must
                ' be above 0 to match, that code can never match an input.
                Integer.TryParse(nextCode, entryCode)
                .Items.Add(nextCode.ToString.PadRight(2, " "c) & " - " & CType(aKey.Value, M_RET_SYSTEM).MrsName)
                ' code matches
                For lIterator As Integer = 0 To arrayEntryValue.Length - 1
                    ' TryParse resets entryValue on every slot, so a failed parse gives 0 rather
                    ' than the last slot's value. Blank, non-numeric, zero and negative inputs
                    ' never match, while "07" matches code 7 because both become 7.
                    Integer.TryParse(arrayEntryValue(lIterator), entryValue)
                    If entryValue > 0 Then
                        If entryValue = entryCode Then
                            arrayEntryFound(lIterator) = True
                            theCodeString(lIterator) = nextCode.ToString.PadRight(2, " "c) & " - " & CType(aKey.Value, M_RET_SYSTEM).MrsName
                            Exit For
                        End If
                    End If
                Next
            Next
        End With

        'get codes from input list
        For iIterator As Integer = 0 To arrayEntryValue.Length - 1
            ' The rest follows the same skip, filter and fallback rules as in PopulatePayCode,
            ' with theCodeString holding "code - MrsName" for matched slots.
            If Trim(Format(arrayEntryValue(iIterator), "")) = "" Then
                Continue For
            End If

            If booUseOnlyExistingCodes Then
                If arrayEntryFound(iIterator) = False Then
                    Continue For
                End If
            End If

            If Format(theCodeString(iIterator), "").Length > 5 Then
                code = theCodeString(iIterator)
            Else
                code = arrayEntryValue(iIterator).ToString.PadRight(2, " "c)
            End If
            AddTo(code)
        Next

        'display results to the selected list box
        FillTo()

    End Sub


#Region "Pay"

#End Region

#Region "Attendance"

#End Region

#Region "Job"

#End Region

#Region "Benefit"

#End Region

#Region "Communication"

    ''' <summary>
    ''' The category populate methods from here on are empty, so selecting one of these categories
    ''' fills neither list.
    ''' </summary>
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

#End Region

    ''' <summary>
    ''' Returns "" without touching either list.
    ''' </summary>
    Private Function PopulateBargainingUnit() As String
        Return ""
    End Function
    Private Sub PopulateField()

    End Sub

#Region "Masterfile Administration Codes"
    ''' <summary>
    ''' Each administration-code populate function returns "" and adds nothing.
    ''' </summary>
    Private Function PopulatePaySched() As String
        Return ""
    End Function

    Private Function PopulateStaDed() As String
        Return ""
    End Function

    Private Function PopulatePayType() As String
        Return ""
    End Function


#End Region
#End Region


#Region "Buttons"

    Private Sub qbttnAdd_Click(sender As System.Object, e As System.EventArgs) Handles qbttnAdd.Click

        ' Without a selection, only a status message is shown and neither list changes.
        If qlstBxFrom.SelectedItems.Count = 0 Then
            Call DisplayStatus("Please select items")
            Exit Sub
        End If

        ' Every selected item goes through AddTo, so an item is skipped when FindInTo returns True
        ' or when all twenty To boxes already hold something.
        For Each anItem In qlstBxFrom.SelectedItems
            ' DataRowView rows are moved by their Description. Other items, such as the
            ' strings the From list is filled with, are moved as they are.
            Dim drv As Data.DataRowView = TryCast(anItem, Data.DataRowView)
            If drv IsNot Nothing Then
                Dim desc = drv("Description")
                AddTo(desc)
            Else
                AddTo(anItem)
            End If
        Next

    End Sub


#End Region

#Region "General Methods"

    ''' <summary>
    ''' Puts the selected level item into the next available box.
    ''' </summary>
    ''' <param name="fromCode">The value to be added.</param>
    ''' <remarks></remarks>
    Private Sub AddToLevel(ByVal fromCode As Object)

        'try and add at selectedindex
        If qlstbx0.SelectedItem IsNot Nothing Then
            ' A box that has a selected item takes priority, checked from qlstbx0 to qlstbx9. Its
            ' first item is removed and the new code is appended, so a box that holds one item
            ' ends up holding just the new code.
            qlstbx0.Items.Remove(qlstbx0.Items(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.SelectedItem IsNot Nothing Then
            qlstbx1.Items.Remove(qlstbx1.Items(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.SelectedItem IsNot Nothing Then
            qlstbx2.Items.Remove(qlstbx2.Items(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.SelectedItem IsNot Nothing Then
            qlstbx3.Items.Remove(qlstbx3.Items(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.SelectedItem IsNot Nothing Then
            qlstbx4.Items.Remove(qlstbx4.Items(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.SelectedItem IsNot Nothing Then
            qlstbx5.Items.Remove(qlstbx5.Items(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.SelectedItem IsNot Nothing Then
            qlstbx6.Items.Remove(qlstbx6.Items(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.SelectedItem IsNot Nothing Then
            qlstbx7.Items.Remove(qlstbx7.Items(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.SelectedItem IsNot Nothing Then
            qlstbx8.Items.Remove(qlstbx8.Items(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.SelectedItem IsNot Nothing Then
            qlstbx9.Items.Remove(qlstbx9.Items(0))
            qlstbx9.Items.Add(fromCode)
        ElseIf qlstbx0.Items(0).ToString = " " Then
            qlstbx0.Items.Remove(qlstbx0.Items(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.Items(0).ToString = " " Then
            qlstbx1.Items.Remove(qlstbx1.Items(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.Items(0).ToString = " " Then
            qlstbx2.Items.Remove(qlstbx2.Items(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.Items(0).ToString = " " Then
            qlstbx3.Items.Remove(qlstbx3.Items(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.Items(0).ToString = " " Then
            qlstbx4.Items.Remove(qlstbx4.Items(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.Items(0).ToString = " " Then
            qlstbx5.Items.Remove(qlstbx5.Items(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.Items(0).ToString = " " Then
            qlstbx6.Items.Remove(qlstbx6.Items(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.Items(0).ToString = " " Then
            qlstbx7.Items.Remove(qlstbx7.Items(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.Items(0).ToString = " " Then
            qlstbx8.Items.Remove(qlstbx8.Items(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.Items(0).ToString = " " Then
            qlstbx9.Items.Remove(qlstbx9.Items(0))
            qlstbx9.Items.Add(fromCode)
        End If

    End Sub

    ''' <summary>
    ''' Puts the selected item into the first available box.
    ''' </summary>
    ''' <param name="fromCode">The value to be added.</param>
    ''' <remarks></remarks>
    Private Sub AddTo(ByVal fromCode As Object)

        ' When FindInTo returns True the value is not added again. Otherwise the first box with no
        ' items takes it; for example, with qlstbx0 and qlstbx1 filled the value goes into
        ' qlstbx2. A " " placeholder counts as an item, so boxes filled by AddItem5 are passed
        ' over.
        If FindInTo(fromCode) Then Exit Sub

        If qlstbx0.Items.Count = 0 Then
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.Items.Count = 0 Then
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.Items.Count = 0 Then
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.Items.Count = 0 Then
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.Items.Count = 0 Then
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.Items.Count = 0 Then
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.Items.Count = 0 Then
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.Items.Count = 0 Then
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.Items.Count = 0 Then
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.Items.Count = 0 Then
            qlstbx9.Items.Add(fromCode)
            ' 2020 Jun 11; Built to accomadate 10 items
        ElseIf qlstbx10.Items.Count = 0 Then
            qlstbx10.Items.Add(fromCode)
        ElseIf qlstbx11.Items.Count = 0 Then
            qlstbx11.Items.Add(fromCode)
            ' 2024 Apr 14; Built to accomadate 20 items
        ElseIf qlstbx12.Items.Count = 0 Then
            qlstbx12.Items.Add(fromCode)
        ElseIf qlstbx13.Items.Count = 0 Then
            qlstbx13.Items.Add(fromCode)
        ElseIf qlstbx14.Items.Count = 0 Then
            qlstbx14.Items.Add(fromCode)
        ElseIf qlstbx15.Items.Count = 0 Then
            qlstbx15.Items.Add(fromCode)
        ElseIf qlstbx16.Items.Count = 0 Then
            qlstbx16.Items.Add(fromCode)
        ElseIf qlstbx17.Items.Count = 0 Then
            qlstbx17.Items.Add(fromCode)
        ElseIf qlstbx18.Items.Count = 0 Then
            qlstbx18.Items.Add(fromCode)
        ElseIf qlstbx19.Items.Count = 0 Then
            qlstbx19.Items.Add(fromCode)
        End If

    End Sub

    Private Sub AddToPlan(ByVal fromCode As Object, ByVal index As Integer)

        ' Replaces the first item of the box with the given index, 0 to 9. Any other index changes
        ' nothing, and the target box must already hold an item.
        If index = 0 Then
            qlstbx0.Items.Remove(qlstbx0.Items(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf index = 1 Then
            qlstbx1.Items.Remove(qlstbx1.Items(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf index = 2 Then
            qlstbx2.Items.Remove(qlstbx2.Items(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf index = 3 Then
            qlstbx3.Items.Remove(qlstbx3.Items(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf index = 4 Then
            qlstbx4.Items.Remove(qlstbx4.Items(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf index = 5 Then
            qlstbx5.Items.Remove(qlstbx5.Items(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf index = 6 Then
            qlstbx6.Items.Remove(qlstbx6.Items(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf index = 7 Then
            qlstbx7.Items.Remove(qlstbx7.Items(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf index = 8 Then
            qlstbx8.Items.Remove(qlstbx8.Items(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf index = 9 Then
            qlstbx9.Items.Remove(qlstbx9.Items(0))
            qlstbx9.Items.Add(fromCode)
        End If

    End Sub

    ''' <summary>
    ''' Adds 5 items to the To group.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddItem5()

        ' The " " placeholders give AddToLevel and AddToPlan an item to replace, and they make
        ' AddTo skip these boxes.
        qlstbx0.Items.Add(" ")
        qlstbx1.Items.Add(" ")
        qlstbx2.Items.Add(" ")
        qlstbx3.Items.Add(" ")
        qlstbx4.Items.Add(" ")

    End Sub

    ''' <summary>
    ''' Adds 10 items to the To group.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddItem10()

        ' Same as AddItem5, but covers qlstbx0 to qlstbx9.
        qlstbx0.Items.Add(" ")
        qlstbx1.Items.Add(" ")
        qlstbx2.Items.Add(" ")
        qlstbx3.Items.Add(" ")
        qlstbx4.Items.Add(" ")
        qlstbx5.Items.Add(" ")
        qlstbx6.Items.Add(" ")
        qlstbx7.Items.Add(" ")
        qlstbx8.Items.Add(" ")
        qlstbx9.Items.Add(" ")

    End Sub

    ''' <summary>
    ''' Clears all List Boxes on the To screen.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearTo()

        ' Empties all twenty boxes, placeholders included, so AddTo starts again from qlstbx0.
        qlstbx0.Items.Clear()
        qlstbx1.Items.Clear()
        qlstbx2.Items.Clear()
        qlstbx3.Items.Clear()
        qlstbx4.Items.Clear()
        qlstbx5.Items.Clear()
        qlstbx6.Items.Clear()
        qlstbx7.Items.Clear()
        qlstbx8.Items.Clear()
        qlstbx9.Items.Clear()
        qlstbx10.Items.Clear()
        qlstbx11.Items.Clear()
        qlstbx12.Items.Clear()
        qlstbx13.Items.Clear()
        qlstbx14.Items.Clear()
        qlstbx15.Items.Clear()
        qlstbx16.Items.Clear()
        qlstbx17.Items.Clear()
        qlstbx18.Items.Clear()
        qlstbx19.Items.Clear()

    End Sub

    ''' <summary>
    ''' Hides qlstbx2 through qlstbx19, leaving two boxes. None of the HideListBoxes methods makes a
    ''' box visible again, so a box hidden earlier stays hidden.
    ''' </summary>
    Private Sub HideListBoxes2()
        qlstbx2.Visible = False
        qlstbx3.Visible = False
        qlstbx4.Visible = False
        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False

        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub
    ''' <summary>
    ''' Hides qlstbx1 through qlstbx19, leaving only qlstbx0 visible.
    ''' </summary>
    Private Sub HideListBoxes1()
        qlstbx1.Visible = False
        qlstbx2.Visible = False
        qlstbx3.Visible = False
        qlstbx4.Visible = False
        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False

        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx4 visible, matching the five placeholders from AddItem5.
    ''' </summary>
    Private Sub HideListBoxes5()

        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False

        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx5 visible.
    ''' </summary>
    Private Sub HideListBoxes6()


        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False

        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub
    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx8 visible.
    ''' </summary>
    Private Sub HideListBoxes9()


        qlstbx9.Visible = False

        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx9 visible, matching AddItem10.
    ''' </summary>
    Private Sub HideListBoxes10()

        qlstbx10.Visible = False

        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx11 visible.
    ''' </summary>
    Private Sub HideListBoxes12()


        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub
    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx14 visible.
    ''' </summary>
    Private Sub HideListBoxes15()


        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub
    ''' <summary>
    ''' Leaves qlstbx0 to qlstbx15 visible. Hiding does not clear items, so AddTo can still put
    ''' codes into hidden boxes.
    ''' </summary>
    Private Sub HideListBoxes16()


        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub
#End Region


End Class
