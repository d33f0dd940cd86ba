' Keeps a column of up to twenty single-code list boxes, qlstbx0 to qlstbx19, in step with
' per-slot entry arrays and the level labels beside them. Codes enter a box in two ways: appended
' to the first empty box allowed by _itemCount, or swapped into a box in place of its first item,
' which is either the user's selection or a " " placeholder seeded beforehand. The loops over
' arrayEntryValue and arrayEntryFound feed unmatched, non-blank entries into the boxes through
' those helpers. The first item of a box can then be copied into a text box, and the hide routines
' trim the visible boxes and labels to the number in use. The Remove button picks one of two
' removal routines from strMFType and strCallingForm.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetDatabases.DatabaseRoutines
Imports System.Data.OleDb
Imports TELTANORSystem.QSSNETControls
Imports TELTANORSystem.QSSNETShared
Imports TELTANORSystem.QSSNETBase.GeneralShared
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces one box's first item with fromCode, looking only at boxes 0 to 9. A box with a
    ''' selection wins first, scanning 0 upward. Failing that, the first box whose first item is the
    ''' " " placeholder wins. If nothing matches, fromCode is dropped. Remove then Add appends, so
    ''' the code lands at index 0 only when the box held a single item.
    ''' </summary>
    Private Sub AddToLevel(ByVal fromCode As Object)
        If qlstbx0.SelectedItem IsNot Nothing Then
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
        ElseIf qlstbx0.Items(0).ToString() = " " Then
            qlstbx0.Items.Remove(qlstbx0.Items(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.Items(0).ToString() = " " Then
            qlstbx1.Items.Remove(qlstbx1.Items(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.Items(0).ToString() = " " Then
            qlstbx2.Items.Remove(qlstbx2.Items(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.Items(0).ToString() = " " Then
            qlstbx3.Items.Remove(qlstbx3.Items(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.Items(0).ToString() = " " Then
            qlstbx4.Items.Remove(qlstbx4.Items(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.Items.Count > 0 AndAlso qlstbx5.Items(0).ToString() = " " Then
            qlstbx5.Items.Remove(qlstbx5.Items(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.Items.Count > 0 AndAlso qlstbx6.Items(0).ToString() = " " Then
            qlstbx6.Items.Remove(qlstbx6.Items(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.Items.Count > 0 AndAlso qlstbx7.Items(0).ToString() = " " Then
            qlstbx7.Items.Remove(qlstbx7.Items(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.Items.Count > 0 AndAlso qlstbx8.Items(0).ToString() = " " Then
            qlstbx8.Items.Remove(qlstbx8.Items(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.Items.Count > 0 AndAlso qlstbx9.Items(0).ToString() = " " Then
            qlstbx9.Items.Remove(qlstbx9.Items(0))
            qlstbx9.Items.Add(fromCode)
        End If
    End Sub

    ''' <summary>
    ''' Appends fromCode to the lowest-numbered empty box whose index is below _itemCount; when
    ''' FindInTo reports the code, nothing is added. For example, with _itemCount = 3 and boxes 0
    ''' and 1 occupied, the code goes to qlstbx2. If qlstbx2 is occupied too, every later test fails
    ''' and the code is not added.
    ''' </summary>
    Private Sub AddTo(ByVal fromCode As Object)
        If FindInTo(fromCode) Then
            Exit Sub
        End If
        ' Each test pairs the box's emptiness with "_itemCount > n", so _itemCount caps how many
        ' boxes can ever receive a code, up to the twenty that exist.
        If _itemCount > 0 AndAlso qlstbx0.Items.Count = 0 Then
            qlstbx0.Items.Add(fromCode)
        ElseIf _itemCount > 1 AndAlso qlstbx1.Items.Count = 0 Then
            qlstbx1.Items.Add(fromCode)
        ElseIf _itemCount > 2 AndAlso qlstbx2.Items.Count = 0 Then
            qlstbx2.Items.Add(fromCode)
        ElseIf _itemCount > 3 AndAlso qlstbx3.Items.Count = 0 Then
            qlstbx3.Items.Add(fromCode)
        ElseIf _itemCount > 4 AndAlso qlstbx4.Items.Count = 0 Then
            qlstbx4.Items.Add(fromCode)
        ElseIf _itemCount > 5 AndAlso qlstbx5.Items.Count = 0 Then
            qlstbx5.Items.Add(fromCode)
        ElseIf _itemCount > 6 AndAlso qlstbx6.Items.Count = 0 Then
            qlstbx6.Items.Add(fromCode)
        ElseIf _itemCount > 7 AndAlso qlstbx7.Items.Count = 0 Then
            qlstbx7.Items.Add(fromCode)
        ElseIf _itemCount > 8 AndAlso qlstbx8.Items.Count = 0 Then
            qlstbx8.Items.Add(fromCode)
        ElseIf _itemCount > 9 AndAlso qlstbx9.Items.Count = 0 Then
            qlstbx9.Items.Add(fromCode)
        ElseIf _itemCount > 10 AndAlso qlstbx10.Items.Count = 0 Then
            qlstbx10.Items.Add(fromCode)
        ElseIf _itemCount > 11 AndAlso qlstbx11.Items.Count = 0 Then
            qlstbx11.Items.Add(fromCode)
        ElseIf _itemCount > 12 AndAlso qlstbx12.Items.Count = 0 Then
            qlstbx12.Items.Add(fromCode)
        ElseIf _itemCount > 13 AndAlso qlstbx13.Items.Count = 0 Then
            qlstbx13.Items.Add(fromCode)
        ElseIf _itemCount > 14 AndAlso qlstbx14.Items.Count = 0 Then
            qlstbx14.Items.Add(fromCode)
        ElseIf _itemCount > 15 AndAlso qlstbx15.Items.Count = 0 Then
            qlstbx15.Items.Add(fromCode)
        ElseIf _itemCount > 16 AndAlso qlstbx16.Items.Count = 0 Then
            qlstbx16.Items.Add(fromCode)
        ElseIf _itemCount > 17 AndAlso qlstbx17.Items.Count = 0 Then
            qlstbx17.Items.Add(fromCode)
        ElseIf _itemCount > 18 AndAlso qlstbx18.Items.Count = 0 Then
            qlstbx18.Items.Add(fromCode)
        ElseIf _itemCount > 19 AndAlso qlstbx19.Items.Count = 0 Then
            qlstbx19.Items.Add(fromCode)
        End If
    End Sub

    ''' <summary>
    ''' Puts fromCode in the box whose number equals index, replacing that box's first item. That
    ''' item must exist or Items(0) throws. An index outside 0 to 9 leaves every box unchanged.
    ''' </summary>
    Private Sub AddToPlan(ByVal fromCode As Object, ByVal index As Integer)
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
    ''' Seeds boxes 0 to 4 with the " " placeholder that AddToLevel treats as a free slot; Add
    ''' appends, so it is the first item only in a box that was empty.
    ''' </summary>
    Private Sub AddItem5()
        qlstbx0.Items.Add(" ")
        qlstbx1.Items.Add(" ")
        qlstbx2.Items.Add(" ")
        qlstbx3.Items.Add(" ")
        qlstbx4.Items.Add(" ")
    End Sub

    ''' <summary>
    ''' Same seeding as AddItem5, extended to boxes 0 to 9, the full range AddToLevel can fill.
    ''' </summary>
    Private Sub AddItem10()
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
    ''' Empties all twenty boxes, which makes every box available to AddTo again. AddToLevel needs
    ''' placeholders reseeded first, since it reads Items(0) of boxes 0 to 4 without a guard.
    ''' </summary>
    Private Sub ClearTo()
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
    ''' In each HideListBoxes routine, the number in the name is the first box hidden; here boxes 0
    ''' and 1 stay as they were. None of these routines makes a box visible again.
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
    ''' Leaves only box 0 untouched.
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
    ''' Leaves boxes 0 to 4, the five that AddItem5 seeds.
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
    ''' Leaves boxes 0 to 5.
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
    ''' Leaves boxes 0 to 7.
    ''' </summary>
    Private Sub HideListBoxes8()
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
    ''' Leaves boxes 0 to 8.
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
    ''' Leaves boxes 0 to 9, the range that AddToLevel, AddToPlan and AddItem10 work in.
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
    ''' Leaves boxes 0 to 11.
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
    ''' Leaves boxes 0 to 14.
    ''' </summary>
    Private Sub HideListBoxes15()
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves boxes 0 to 15.
    ''' </summary>
    Private Sub HideListBoxes16()
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Level labels are numbered from 1, so qlblLevelN sits against box N-1; this hides all twenty
    ''' labels and the column heading.
    ''' </summary>
    Private Sub HidePlanCodes()
        With Me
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
    ''' Keeps labels 1 to 5 (boxes 0 to 4) and leaves the heading alone.
    ''' </summary>
    Private Sub HidePlanCodes5()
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
    ''' Keeps labels 1 to 10, matching boxes 0 to 9.
    ''' </summary>
    Private Sub HidePlanCodes10()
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
    ''' Walks all twenty entry slots and passes each non-blank value not marked found to AddTo,
    ''' which may drop it. When booUseOnlyExistingCodes is set, the whole loop adds nothing.
    ''' Example: values "A1", "  ", "B2" with only slot 0 found give one AddTo call, for "B2"; the
    ''' whitespace-only value counts as blank after Trim.
    ''' </summary>
    Private Sub FillTo()
        For i As Integer = 0 To 19
            If Not arrayEntryFound(i) AndAlso Not booUseOnlyExistingCodes AndAlso arrayEntryValue(i).ToString().Trim() <> "" Then
                AddTo(arrayEntryValue(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike FillTo, keeps each value at its own index and ignores booUseOnlyExistingCodes. Slots
    ''' 10 to 19 have no box in AddToPlan, so values there are dropped.
    ''' </summary>
    Private Sub FillToPos()
        For i As Integer = 0 To 19
            If Not arrayEntryFound(i) AndAlso arrayEntryValue(i).ToString().Trim() <> "" Then
                AddToPlan(arrayEntryValue(i), i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' toArray is a single ByRef string, and each non-Nothing item overwrites it. It ends holding
    ''' the last such item's text, or its old value when the box has none.
    ''' </summary>
    Private Sub FillArray(ByRef toArray As String, ByVal listB As System.Windows.Forms.ListBox)
        For Each item As Object In listB.Items
            If item IsNot Nothing Then
                toArray = item.ToString()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the first `length` characters of the box's first item into target; Mid is 1-based and
    ''' returns the whole string when it is shorter. For example, item "AB123 Desc" with length 5
    ''' gives "AB123".
    ''' </summary>
    Private Sub FillBox(ByVal target As TELTANORSystem.GUI.Controls.TELTANORTextBox, ByVal listB As System.Windows.Forms.ListBox, ByVal length As Integer, Optional ByVal leadingZeros As Boolean = False)
        Try
            If leadingZeros Then
                ' With leadingZeros, the cut text is trimmed before it goes to
                ' GetFixedLengthString with width 2 and fill '0'.
                target.Text = GetFixedLengthString(Trim(Mid(listB.Items(0).ToString(), 1, length)), 2, "0"c, False)
            Else
                target.Text = Mid(listB.Items(0).ToString(), 1, length)
            End If
        Catch ex As Exception
            target.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as FillBox for a standard TextBox, with no zero-fill option.
    ''' </summary>
    Private Sub FillBoxWin(ByVal target As System.Windows.Forms.TextBox, ByVal listB As System.Windows.Forms.ListBox, ByVal length As Integer)
        Try
            target.Text = Mid(listB.Items(0).ToString(), 1, length)
        Catch ex As Exception
            target.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' The handler is wired to btnRemove.Click whatever its own name. The strings are matched
    ''' exactly, so any strMFType not listed falls to RemoveGeneral.
    ''' </summary>
    Private Sub qbttnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Select Case strMFType
            Case "plan code", "level code", "plan range", "package level code", "plan code from", "plan code new", "plan code add"
                RemoveSpecific()
            ' "package code" takes the specific removal only when the calling form is "bm0230",
            ' and otherwise the general one.
            Case "package code"
                Select Case strCallingForm
                    Case "bm0230"
                        RemoveSpecific()
                    Case Else
                        RemoveGeneral()
                End Select
            Case Else
                RemoveGeneral()
        End Select
    End Sub
End Class
