' Manages the twenty list boxes qlstbx0 through qlstbx19 that hold codes picked from a master
' file, along with label hiding, text box filling and dropdown sort switching for the form.
' Removal takes one of two paths, chosen by strMFType and strCallingForm. The positional path
' swaps the selected item for a blank placeholder. The general path removes every box's selection
' and then compacts the remaining codes toward qlstbx0 through Reorder. FillTo and FillToPos push
' any of the twenty arrayEntryValue entries not flagged in arrayEntryFound into the boxes. Toolbar
' buttons and menu items share handlers that close, clear, print, sort or submit, and a sort
' change rewrites the default view sort of CurrDataTable before repopulating.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports System.Windows.Forms


Partial Public Class frmMasterFileSelect
    Inherits System.Windows.Forms.Form

	'*********************************************************************
	' qedmasterfileselect.frm - select from a Master file
	'*********************************************************************

    Private Sub HidePlanCodes()
        ' For Package Plan Range entries on level 2 EDC Files only.
        ' Use for Medicare.
        With Me
            ' Hides the second column heading and all twenty level labels, so no plan code row
            ' remains visible.
            .qlblColHeading2.Visible = False
            .qlblLevel1.Visible = False
            .qlblLevel2.Visible = False
            .qlblLevel3.Visible = False
            .qlblLevel4.Visible = False
            .qlblLevel5.Visible = False
            .qlblLevel6.Visible = False
            .qlblLevel7.Visible = False
            .qlblLevel8.Visible = False
            .qlblLevel9.Visible = False
            .qlblLevel10.Visible = False
            .qlblLevel11.Visible = False
            .qlblLevel12.Visible = False
            .qlblLevel13.Visible = False
            .qlblLevel14.Visible = False
            .qlblLevel15.Visible = False
            .qlblLevel16.Visible = False
            .qlblLevel17.Visible = False
            .qlblLevel18.Visible = False
            .qlblLevel19.Visible = False
            .qlblLevel20.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Keeps level labels 1 to 5 as they are and hides 6 to 20, leaving a five-row layout.
    ''' </summary>
    Private Sub HidePlanCodes5()
        ' For Package Plan Range entries on level 2 EDC Files only.
        ' Use for Medicare.
        With Me
            .qlblLevel6.Visible = False
            .qlblLevel7.Visible = False
            .qlblLevel8.Visible = False
            .qlblLevel9.Visible = False
            .qlblLevel10.Visible = False
            .qlblLevel11.Visible = False
            .qlblLevel12.Visible = False
            .qlblLevel13.Visible = False
            .qlblLevel14.Visible = False
            .qlblLevel15.Visible = False
            .qlblLevel16.Visible = False
            .qlblLevel17.Visible = False
            .qlblLevel18.Visible = False
            .qlblLevel19.Visible = False
            .qlblLevel20.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Keeps level labels 1 to 10 as they are and hides 11 to 20, leaving a ten-row layout.
    ''' </summary>
    Private Sub HidePlanCodes10()
        ' For Package Plan Range entries on level 2 EDC Files only.
        ' Use for Medicare.
        With Me
            .qlblLevel11.Visible = False
            .qlblLevel12.Visible = False
            .qlblLevel13.Visible = False
            .qlblLevel14.Visible = False
            .qlblLevel15.Visible = False
            .qlblLevel16.Visible = False
            .qlblLevel17.Visible = False
            .qlblLevel18.Visible = False
            .qlblLevel19.Visible = False
            .qlblLevel20.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Walks the twenty slots shared by arrayEntryFound and arrayEntryValue, and passes each
    ''' unmatched, non-blank value to AddTo, which receives no slot index.
    ''' </summary>
    Private Sub FillTo()

        Dim intCount As Integer

        For intCount = 0 To 19 '20 codes
            ' An entry whose flag is already True was placed earlier, so skipping it keeps the
            ' same code from being added twice.
            If arrayEntryFound(intCount) = False Then ' If the Entry wasn't found and added - add it.
                ' Values that are empty or only spaces after trimming are skipped, so a blank slot
                ' adds nothing to the boxes.
                If Not (arrayEntryValue(intCount).ToString.Trim = "") Then
                    AddTo(arrayEntryValue(intCount))
                End If
            End If
        Next intCount

    End Sub

    ''' <summary>
    ''' Same filter as FillTo, but AddToPlan also receives the slot index, so each code can be tied
    ''' to its original position (for example, slot 3 goes in with index 3).
    ''' </summary>
    Private Sub FillToPos()
        Dim intCount As Integer

        For intCount = 0 To 19 '20 codes
            If arrayEntryFound(intCount) = False Then ' If the Entry wasn't found and added - add it.
                If Not (arrayEntryValue(intCount).ToString.Trim = "") Then
                    AddToPlan(arrayEntryValue(intCount), intCount)
                End If
            End If
        Next intCount

    End Sub

    ''' <summary>
    ''' toArray is ByRef, so a caller that passes an array element such as arrayCodes(2) gets the
    ''' text written straight into that slot.
    ''' </summary>
    Private Sub FillArray(ByRef toArray As String, ByVal listB As ListBox)
        ' Fill a array of type String with the entries in listbox

        ' Declare a variable of the same type as the controls contained in the collection.
        Dim TextBoxElement As Object
        ' Loop through each control in the collection.
        For Each TextBoxElement In listB.Items
            ' Each non-Nothing item overwrites toArray, so with several items only the last one's
            ' text is kept. If every item is Nothing, the target keeps its prior value.
            If Not (TextBoxElement Is Nothing) Then
                toArray = TextBoxElement.ToString
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies at most length characters from the first item of listB into target, using VB Mid,
    ''' which is 1-based and returns the whole string when it is shorter than length.
    ''' </summary>
    Private Sub FillBox(ByVal target As TELTANORTextBox, ByVal listB As ListBox, ByVal length As Integer, Optional ByVal leadingZeros As Boolean = False)
        ' Fill a box with the contents of a listbox item 0, up to length

        Try
            ' With leadingZeros, the cut text is trimmed and then handed to
            ' CoreRoutines.GetFixedLengthString with 2, the character "0" and False, rather than
            ' being used as is.
            If leadingZeros = True Then
                target.Text = CoreRoutines.GetFixedLengthString(Trim(Mid(listB.Items(0).ToString, 1, length)), 2, "0"c, False)
            Else
                target.Text = Mid(listB.Items(0).ToString, 1, length)
            End If
        Catch exc As Exception
            ' An empty listB makes Items(0) throw, which lands here. Any other exception in the
            ' block also ends with an empty box rather than stale text.
            target.Text = "" ' If there is no value - make sure the box is blanked out e.g. NY
        End Try
    End Sub

    ''' <summary>
    ''' Plain WinForms TextBox version of FillBox, with no padding option but the same
    ''' blank-on-error rule.
    ''' </summary>
    Private Sub FillBoxWin(ByVal target As System.Windows.Forms.TextBox, ByVal listB As ListBox, ByVal length As Integer)
        ' Fill a box with the contents of a listbox item 0, up to length

        Try
            target.Text = Mid(listB.Items(0).ToString, 1, length)
        Catch exc As Exception
            target.Text = "" ' If there is no value - make sure the box is blanked out e.g. NY
        End Try
    End Sub

    ''' <summary>
    ''' Chooses between positional removal (RemoveSpecific) and compacting removal (RemoveGeneral),
    ''' based on strMFType.
    ''' </summary>
    Private Sub qbttnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qbttnRemove.Click

        ' Alright - we are deleting a value on the From side.
        ' But we need to make sure that if that is an EDC master file,
        ' we are deleting the specific item that we choose, and not all
        ' of the codes between.
        'For EDC Files only - If we are on the From side - then we are just going to
        'delete the codes between the two that we select.
        'To delete just the specific entry.   all entries in To will have [SAME]
        Select Case strMFType

            ' Each of these master file types uses RemoveSpecific, so every box keeps its slot
            ' position after a delete.
            Case "plan code"

                Call RemoveSpecific()

            Case "level code"

                Call RemoveSpecific()

            Case "plan range"

                Call RemoveSpecific()

            Case "package level code"

                Call RemoveSpecific()

            Case "plan code from"

                Call RemoveSpecific()

            Case "plan code new"

                Call RemoveSpecific()

            Case "plan code add"

                Call RemoveSpecific()

            ' For package code, the positional path is used only when strCallingForm is exactly
            ' "bm0230". Any other caller compacts.
            Case "package code"
                Select Case strCallingForm
                    Case "bm0230"
                        Call RemoveSpecific()
                    Case Else
                        Call RemoveGeneral()

                End Select
            ' Any strMFType not matched above, including Nothing, falls through to the compacting
            ' removal.
            Case Else

                Call RemoveGeneral()

        End Select

    End Sub

    ''' <summary>
    ''' Acts only on the first box, in order 0 to 19, that has a selection, so one click deletes at
    ''' most one item. With no selection anywhere, nothing changes.
    ''' </summary>
    Private Sub RemoveSpecific()
        If qlstbx0.SelectedItem Is Nothing = False Then
            qlstbx0.Items.Remove(qlstbx0.SelectedItem)
            ' A single space is appended after the removal so the box still holds one entry.
            ' Reorder counts a box like this as filled, and the codes in later boxes keep their
            ' positions.
            qlstbx0.Items.Add(" ")
        ElseIf qlstbx1.SelectedItem Is Nothing = False Then
            qlstbx1.Items.Remove(qlstbx1.SelectedItem)
            qlstbx1.Items.Add(" ")
        ElseIf qlstbx2.SelectedItem Is Nothing = False Then
            qlstbx2.Items.Remove(qlstbx2.SelectedItem)
            qlstbx2.Items.Add(" ")
        ElseIf qlstbx3.SelectedItem Is Nothing = False Then
            qlstbx3.Items.Remove(qlstbx3.SelectedItem)
            qlstbx3.Items.Add(" ")
        ElseIf qlstbx4.SelectedItem Is Nothing = False Then
            qlstbx4.Items.Remove(qlstbx4.SelectedItem)
            qlstbx4.Items.Add(" ")
        ElseIf qlstbx5.SelectedItem Is Nothing = False Then
            qlstbx5.Items.Remove(qlstbx5.SelectedItem)
            qlstbx5.Items.Add(" ")
        ElseIf qlstbx6.SelectedItem Is Nothing = False Then
            qlstbx6.Items.Remove(qlstbx6.SelectedItem)
            qlstbx6.Items.Add(" ")
        ElseIf qlstbx7.SelectedItem Is Nothing = False Then
            qlstbx7.Items.Remove(qlstbx7.SelectedItem)
            qlstbx7.Items.Add(" ")
        ElseIf qlstbx8.SelectedItem Is Nothing = False Then
            qlstbx8.Items.Remove(qlstbx8.SelectedItem)
            qlstbx8.Items.Add(" ")
        ElseIf qlstbx9.SelectedItem Is Nothing = False Then
            qlstbx9.Items.Remove(qlstbx9.SelectedItem)
            qlstbx9.Items.Add(" ")
        ElseIf qlstbx10.SelectedItem Is Nothing = False Then
            qlstbx10.Items.Remove(qlstbx10.SelectedItem)
            qlstbx10.Items.Add(" ")
        ElseIf qlstbx11.SelectedItem Is Nothing = False Then
            qlstbx11.Items.Remove(qlstbx11.SelectedItem)
            qlstbx11.Items.Add(" ")
        ElseIf qlstbx12.SelectedItem Is Nothing = False Then
            qlstbx12.Items.Remove(qlstbx12.SelectedItem)
            qlstbx12.Items.Add(" ")
        ElseIf qlstbx13.SelectedItem Is Nothing = False Then
            qlstbx13.Items.Remove(qlstbx13.SelectedItem)
            qlstbx13.Items.Add(" ")
        ElseIf qlstbx14.SelectedItem Is Nothing = False Then
            qlstbx14.Items.Remove(qlstbx14.SelectedItem)
            qlstbx14.Items.Add(" ")
        ElseIf qlstbx15.SelectedItem Is Nothing = False Then
            qlstbx15.Items.Remove(qlstbx15.SelectedItem)
            qlstbx15.Items.Add(" ")
        ElseIf qlstbx16.SelectedItem Is Nothing = False Then
            qlstbx16.Items.Remove(qlstbx16.SelectedItem)
            qlstbx16.Items.Add(" ")
        ElseIf qlstbx17.SelectedItem Is Nothing = False Then
            qlstbx17.Items.Remove(qlstbx17.SelectedItem)
            qlstbx17.Items.Add(" ")
        ElseIf qlstbx18.SelectedItem Is Nothing = False Then
            qlstbx18.Items.Remove(qlstbx18.SelectedItem)
            qlstbx18.Items.Add(" ")
        ElseIf qlstbx19.SelectedItem Is Nothing = False Then
            qlstbx19.Items.Remove(qlstbx19.SelectedItem)
            qlstbx19.Items.Add(" ")

        End If

    End Sub

    ''' <summary>
    ''' Removes the selected item from every box that has one, then shifts the surviving codes down
    ''' so no empty box sits between filled ones.
    ''' </summary>
    Private Sub RemoveGeneral()

        qlstbx0.Items.Remove(qlstbx0.SelectedItem)
        qlstbx1.Items.Remove(qlstbx1.SelectedItem)
        qlstbx2.Items.Remove(qlstbx2.SelectedItem)
        qlstbx3.Items.Remove(qlstbx3.SelectedItem)
        qlstbx4.Items.Remove(qlstbx4.SelectedItem)
        qlstbx5.Items.Remove(qlstbx5.SelectedItem)
        qlstbx6.Items.Remove(qlstbx6.SelectedItem)
        qlstbx7.Items.Remove(qlstbx7.SelectedItem)
        qlstbx8.Items.Remove(qlstbx8.SelectedItem)
        qlstbx9.Items.Remove(qlstbx9.SelectedItem)
        qlstbx10.Items.Remove(qlstbx10.SelectedItem)
        qlstbx11.Items.Remove(qlstbx11.SelectedItem)
        qlstbx12.Items.Remove(qlstbx12.SelectedItem)
        qlstbx13.Items.Remove(qlstbx13.SelectedItem)
        qlstbx14.Items.Remove(qlstbx14.SelectedItem)
        qlstbx15.Items.Remove(qlstbx15.SelectedItem)
        qlstbx16.Items.Remove(qlstbx16.SelectedItem)
        qlstbx17.Items.Remove(qlstbx17.SelectedItem)
        qlstbx18.Items.Remove(qlstbx18.SelectedItem)
        qlstbx19.Items.Remove(qlstbx19.SelectedItem)

        ' Compaction has to follow the removals, because Reorder decides which boxes are filled
        ' from their item counts.
        Call Reorder()

    End Sub

    ''' <summary>
    ''' Returns True as soon as any of the twenty boxes holds an item that Items.Contains reports as
    ''' equal to fromCode. Boxes are checked from 0 up to 19, and False means no box holds it.
    ''' </summary>
    Private Function FindInTo(ByVal fromCode) As Boolean

        'see if the items selected on from are in the To list box to delete

        If qlstbx0.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx1.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx2.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx3.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx4.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx5.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx6.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx7.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx8.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx9.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx10.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx11.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx12.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx13.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx14.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx15.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx16.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx17.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx18.Items.Contains(fromCode) Then
            Return (True)
        ElseIf qlstbx19.Items.Contains(fromCode) Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Compacts the boxes in two passes. First it gathers one code from each non-empty box into
    ''' consecutive array slots, then it clears the boxes and writes slot i back into box i. For
    ''' example, boxes 0 = "A", 1 empty, 2 = "C" give arrayCodes {"A","C"}, and the boxes end up as
    ''' 0 = "A", 1 = "C".
    ''' </summary>
    Private Sub Reorder()

        Dim intCount As Integer
        ' Twenty slots (0 to 19), one per box. intCount only moves on a non-empty box, so it can
        ' never pass 19.
        Dim arrayCodes(19) As String

        intCount = 0
        'once there is an item selected, then the helpmark will display
        If qlstbx0.Items.Count > 0 Then
            ' Uses FillArray, so a box holding several items gives up only the text of its last
            ' non-Nothing item.
            Call FillArray(arrayCodes(intCount), qlstbx0)
            intCount = intCount + 1
        End If
        If qlstbx1.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx1)
            intCount = intCount + 1
        End If
        If qlstbx2.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx2)
            intCount = intCount + 1
        End If
        If qlstbx3.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx3)
            intCount = intCount + 1
        End If
        If qlstbx4.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx4)
            intCount = intCount + 1
        End If
        If qlstbx5.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx5)
            intCount = intCount + 1
        End If
        If qlstbx6.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx6)
            intCount = intCount + 1
        End If
        If qlstbx7.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx7)
            intCount = intCount + 1
        End If
        If qlstbx8.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx8)
            intCount = intCount + 1
        End If
        If qlstbx9.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx9)
            intCount = intCount + 1
        End If
        If qlstbx10.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx10)
            intCount = intCount + 1
        End If
        If qlstbx11.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx11)
            intCount = intCount + 1
        End If
        If qlstbx12.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx12)
            intCount = intCount + 1
        End If
        If qlstbx13.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx13)
            intCount = intCount + 1
        End If
        If qlstbx14.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx14)
            intCount = intCount + 1
        End If
        If qlstbx15.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx15)
            intCount = intCount + 1
        End If
        If qlstbx16.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx16)
            intCount = intCount + 1
        End If
        If qlstbx17.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx17)
            intCount = intCount + 1
        End If
        If qlstbx18.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx18)
            intCount = intCount + 1
        End If
        If qlstbx19.Items.Count > 0 Then
            Call FillArray(arrayCodes(intCount), qlstbx19)
            intCount = intCount + 1
        End If

        ' All twenty boxes must be emptied before the refill below, otherwise the collected codes
        ' would be added next to the old items.
        Call ClearTo()

        ' Slots past the last collected code are still Nothing and are skipped, so the trailing
        ' boxes stay empty.
        If arrayCodes(0) Is Nothing = False Then
            qlstbx0.Items.Add(arrayCodes(0))
        End If
        If arrayCodes(1) Is Nothing = False Then
            qlstbx1.Items.Add(arrayCodes(1))
        End If
        If arrayCodes(2) Is Nothing = False Then
            qlstbx2.Items.Add(arrayCodes(2))
        End If
        If arrayCodes(3) Is Nothing = False Then
            qlstbx3.Items.Add(arrayCodes(3))
        End If
        If arrayCodes(4) Is Nothing = False Then
            qlstbx4.Items.Add(arrayCodes(4))
        End If
        If arrayCodes(5) Is Nothing = False Then
            qlstbx5.Items.Add(arrayCodes(5))
        End If
        If arrayCodes(6) Is Nothing = False Then
            qlstbx6.Items.Add(arrayCodes(6))
        End If
        If arrayCodes(7) Is Nothing = False Then
            qlstbx7.Items.Add(arrayCodes(7))
        End If
        If arrayCodes(8) Is Nothing = False Then
            qlstbx8.Items.Add(arrayCodes(8))
        End If
        If arrayCodes(9) Is Nothing = False Then
            qlstbx9.Items.Add(arrayCodes(9))
        End If
        If arrayCodes(10) Is Nothing = False Then
            qlstbx10.Items.Add(arrayCodes(10))
        End If
        If arrayCodes(11) Is Nothing = False Then
            qlstbx11.Items.Add(arrayCodes(11))
        End If
        If arrayCodes(12) Is Nothing = False Then
            qlstbx12.Items.Add(arrayCodes(12))
        End If
        If arrayCodes(13) Is Nothing = False Then
            qlstbx13.Items.Add(arrayCodes(13))
        End If
        If arrayCodes(14) Is Nothing = False Then
            qlstbx14.Items.Add(arrayCodes(14))
        End If
        If arrayCodes(15) Is Nothing = False Then
            qlstbx15.Items.Add(arrayCodes(15))
        End If
        If arrayCodes(16) Is Nothing = False Then
            qlstbx16.Items.Add(arrayCodes(16))
        End If
        If arrayCodes(17) Is Nothing = False Then
            qlstbx17.Items.Add(arrayCodes(17))
        End If
        If arrayCodes(18) Is Nothing = False Then
            qlstbx18.Items.Add(arrayCodes(18))
        End If
        If arrayCodes(19) Is Nothing = False Then
            qlstbx19.Items.Add(arrayCodes(19))
        End If

    End Sub

    ''' <summary>
    ''' Writes theMsg to the message panel of _SSManager. Any exception, such as the manager or
    ''' panel being absent, is swallowed, so showing status never stops the caller.
    ''' </summary>
    Private Sub DisplayMessage(theMsg As String)
        Try
            _SSManager.MessagePanel.Text = theMsg
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sets the panel text to Nothing, which clears the status line.
    ''' </summary>
    Private Sub ClearMessage()
        ' Display an empty message
        DisplayMessage(Nothing)
    End Sub
    ''' <summary>
    ''' Applies a new sort mode to the dropdown data. The form stays disabled for the whole re-sort
    ''' so no input arrives halfway through.
    ''' </summary>
    Private Sub HandleSortModeChange(theSortMode As SortMode)
        With Me
            .Enabled = False
            .DisplayMessage("Sorting dropdown data. Please wait...")
            ' CurrSortMode must be set before the next line, because the sort expression is chosen
            ' by reading it back.
            .CurrSortMode = theSortMode
            If .CurrDataTable IsNot Nothing Then
                ' ByCode sorts the view on the Value column, and every other mode sorts on the D
                ' column, in ascending order in both cases. IIf evaluates both strings, but each
                ' is a constant.
                .CurrDataTable.DefaultView.Sort = IIf(.CurrSortMode = SortMode.ByCode, "Value ASC", "D ASC")
                ' The view sort only changes row order, so repopulating is what carries the new
                ' order into the dropdown. With no CurrDataTable, only the mode is stored.
                .PopulateGenericDataTable()
            End If
            .ClearMessage()
            .Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' Switches to code order. It returns early when already in that mode, so the table is not
    ''' sorted and repopulated again for no change.
    ''' </summary>
    Private Sub SortByAlpha()
        With Me
            If .CurrSortMode = SortMode.ByCode Then
                ' already in this mode
                Return
            Else
                HandleSortModeChange(SortMode.ByCode)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Switches to description order (SortMode.ByName), with the same early return as SortByAlpha.
    ''' </summary>
    Private Sub SortByDesc()
        With Me
            If .CurrSortMode = SortMode.ByName Then
                ' already in this mode
                Return
            Else
                HandleSortModeChange(SortMode.ByName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The Close menu item and the Cancel button both close the form without calling Submit.
    ''' </summary>
    Private Sub tlStrpBttnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmClose.Click, tlStrpBttnCancel.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Menu and toolbar Clear both empty the twenty boxes through ClearTo, with no compacting or
    ''' placeholders.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmClear.Click, tlStrpBttnClear.Click
        Call ClearTo()
    End Sub

    ''' <summary>
    ''' Menu and toolbar Sort by Alpha share this handler, which calls SortByAlpha.
    ''' </summary>
    Private Sub tlStrpBttnSortByAlpha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmSortByAlpha.Click, tlStrpBttnSortByAlpha.Click
        SortByAlpha()
    End Sub

    Private Sub tsbSortbyDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmSortByDesc.Click, tlStrpBttnSortbyDesc.Click
        SortByDesc()
    End Sub
    ''' <summary>
    ''' Sends the form to TELTANORFormPrinter.PrintForm with both flags set to True.
    ''' </summary>
    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmPrtScreen.Click, tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Return hands the current selections back through Submit. Unlike Cancel, it does not close
    ''' the form here.
    ''' </summary>
    Private Sub tlStrpBttnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmReturn.Click, tlStrpBttnReturn.Click
        Call Submit()
    End Sub

End Class
