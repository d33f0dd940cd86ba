' Manages a selection form: codes are picked from the source list box qlstBxFrom into twenty
' destination list boxes, qlstbx0 through qlstbx19, and each destination is later read by its
' first item only. Double-click or Enter on the source presses btnAdd, while the same gestures on
' a destination remove its selected item and call Reorder so the remaining entries move into the
' lowest-numbered boxes. The two sort commands rebuild the source list and share the flags
' booSortByCode and booSortByDesc, which decide whether a repeated press reverses the order. On
' Return, Submit turns each destination into a fixed-width code chosen by strMFType and raises
' ReturnData, but only when strCallingForm is useevents; SetValues is the matching inbound path
' into arrayEntryValue.
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

#Region "Private Data"

#End Region

#Region " Private Procedures "
  ''' <summary>
  ''' Only the first destination box with a selection, checked from 0 upward, is affected. A " "
  ''' item is added after the removal instead of compacting. Because Reorder counts any box with
  ''' Count &gt; 0, such a box is not closed up later, and GetListBoxValue returns blanks for it
  ''' since the text trims to empty.
  ''' </summary>
  Private Sub RemoveSpecific()
    If qlstbx0.SelectedItem IsNot Nothing Then
      qlstbx0.Items.Remove(qlstbx0.SelectedItem)
      qlstbx0.Items.Add(" ")
    ElseIf qlstbx1.SelectedItem IsNot Nothing Then
      qlstbx1.Items.Remove(qlstbx1.SelectedItem)
      qlstbx1.Items.Add(" ")
    ElseIf qlstbx2.SelectedItem IsNot Nothing Then
      qlstbx2.Items.Remove(qlstbx2.SelectedItem)
      qlstbx2.Items.Add(" ")
    ElseIf qlstbx3.SelectedItem IsNot Nothing Then
      qlstbx3.Items.Remove(qlstbx3.SelectedItem)
      qlstbx3.Items.Add(" ")
    ElseIf qlstbx4.SelectedItem IsNot Nothing Then
      qlstbx4.Items.Remove(qlstbx4.SelectedItem)
      qlstbx4.Items.Add(" ")
    ElseIf qlstbx5.SelectedItem IsNot Nothing Then
      qlstbx5.Items.Remove(qlstbx5.SelectedItem)
      qlstbx5.Items.Add(" ")
    ElseIf qlstbx6.SelectedItem IsNot Nothing Then
      qlstbx6.Items.Remove(qlstbx6.SelectedItem)
      qlstbx6.Items.Add(" ")
    ElseIf qlstbx7.SelectedItem IsNot Nothing Then
      qlstbx7.Items.Remove(qlstbx7.SelectedItem)
      qlstbx7.Items.Add(" ")
    ElseIf qlstbx8.SelectedItem IsNot Nothing Then
      qlstbx8.Items.Remove(qlstbx8.SelectedItem)
      qlstbx8.Items.Add(" ")
    ElseIf qlstbx9.SelectedItem IsNot Nothing Then
      qlstbx9.Items.Remove(qlstbx9.SelectedItem)
      qlstbx9.Items.Add(" ")
    ElseIf qlstbx10.SelectedItem IsNot Nothing Then
      qlstbx10.Items.Remove(qlstbx10.SelectedItem)
      qlstbx10.Items.Add(" ")
    ElseIf qlstbx11.SelectedItem IsNot Nothing Then
      qlstbx11.Items.Remove(qlstbx11.SelectedItem)
      qlstbx11.Items.Add(" ")
    ElseIf qlstbx12.SelectedItem IsNot Nothing Then
      qlstbx12.Items.Remove(qlstbx12.SelectedItem)
      qlstbx12.Items.Add(" ")
    ElseIf qlstbx13.SelectedItem IsNot Nothing Then
      qlstbx13.Items.Remove(qlstbx13.SelectedItem)
      qlstbx13.Items.Add(" ")
    ElseIf qlstbx14.SelectedItem IsNot Nothing Then
      qlstbx14.Items.Remove(qlstbx14.SelectedItem)
      qlstbx14.Items.Add(" ")
    ElseIf qlstbx15.SelectedItem IsNot Nothing Then
      qlstbx15.Items.Remove(qlstbx15.SelectedItem)
      qlstbx15.Items.Add(" ")
    ElseIf qlstbx16.SelectedItem IsNot Nothing Then
      qlstbx16.Items.Remove(qlstbx16.SelectedItem)
      qlstbx16.Items.Add(" ")
    ElseIf qlstbx17.SelectedItem IsNot Nothing Then
      qlstbx17.Items.Remove(qlstbx17.SelectedItem)
      qlstbx17.Items.Add(" ")
    ElseIf qlstbx18.SelectedItem IsNot Nothing Then
      qlstbx18.Items.Remove(qlstbx18.SelectedItem)
      qlstbx18.Items.Add(" ")
    ElseIf qlstbx19.SelectedItem IsNot Nothing Then
      qlstbx19.Items.Remove(qlstbx19.SelectedItem)
      qlstbx19.Items.Add(" ")
    End If
  End Sub

  ''' <summary>
  ''' This is the path used by both destination handlers. Reorder runs even when nothing was
  ''' selected, so the boxes are compacted on every call.
  ''' </summary>
  Private Sub RemoveOne(ByVal lb As ListBox)
    If lb Is Nothing Then Exit Sub
    If lb.SelectedItem IsNot Nothing Then
      lb.Items.Remove(lb.SelectedItem)
    End If
    'reorder the contents of the to list box, removing gaps left by removed items
    Reorder()
  End Sub

  ''' <summary>
  ''' Each of the twenty boxes is given its own selection to remove, so several boxes can lose an
  ''' item in one call. A single Reorder then closes every gap at once.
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
    'reorder the contents of the to list box, removing gaps left by removed items
    Reorder()
  End Sub

  ''' <summary>
  ''' The parameter is untyped and is passed straight to Items.Contains, which uses the item's
  ''' equality. The search returns True at the first box holding the value, so the result only says
  ''' whether the value exists somewhere, not where.
  ''' </summary>
  Private Function FindInTo(ByVal fromCode) As Boolean
    If qlstbx0.Items.Contains(fromCode) Then Return True
    If qlstbx1.Items.Contains(fromCode) Then Return True
    If qlstbx2.Items.Contains(fromCode) Then Return True
    If qlstbx3.Items.Contains(fromCode) Then Return True
    If qlstbx4.Items.Contains(fromCode) Then Return True
    If qlstbx5.Items.Contains(fromCode) Then Return True
    If qlstbx6.Items.Contains(fromCode) Then Return True
    If qlstbx7.Items.Contains(fromCode) Then Return True
    If qlstbx8.Items.Contains(fromCode) Then Return True
    If qlstbx9.Items.Contains(fromCode) Then Return True
    If qlstbx10.Items.Contains(fromCode) Then Return True
    If qlstbx11.Items.Contains(fromCode) Then Return True
    If qlstbx12.Items.Contains(fromCode) Then Return True
    If qlstbx13.Items.Contains(fromCode) Then Return True
    If qlstbx14.Items.Contains(fromCode) Then Return True
    If qlstbx15.Items.Contains(fromCode) Then Return True
    If qlstbx16.Items.Contains(fromCode) Then Return True
    If qlstbx17.Items.Contains(fromCode) Then Return True
    If qlstbx18.Items.Contains(fromCode) Then Return True
    If qlstbx19.Items.Contains(fromCode) Then Return True
    Return False
  End Function

  ''' <summary>
  ''' The twenty sequential Ifs visit boxes in order and advance i only for a non-empty box, so i is
  ''' always the next free slot. For example, if box 0 and box 2 hold items and box 1 is empty, box
  ''' 0 fills slot 0 and box 2 fills slot 1. After ClearTo and the re-adds, those values sit in
  ''' boxes 0 and 1, and box 2 is empty.
  ''' </summary>
  Private Sub Reorder()
    'compact the items in the To list box after a removal
    Dim aryStr(19) As String
    Dim i As Integer = 0
    If qlstbx0.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx0)
      i = i + 1
    End If
    If qlstbx1.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx1)
      i = i + 1
    End If
    If qlstbx2.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx2)
      i = i + 1
    End If
    If qlstbx3.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx3)
      i = i + 1
    End If
    If qlstbx4.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx4)
      i = i + 1
    End If
    If qlstbx5.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx5)
      i = i + 1
    End If
    If qlstbx6.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx6)
      i = i + 1
    End If
    If qlstbx7.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx7)
      i = i + 1
    End If
    If qlstbx8.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx8)
      i = i + 1
    End If
    If qlstbx9.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx9)
      i = i + 1
    End If
    If qlstbx10.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx10)
      i = i + 1
    End If
    If qlstbx11.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx11)
      i = i + 1
    End If
    If qlstbx12.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx12)
      i = i + 1
    End If
    If qlstbx13.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx13)
      i = i + 1
    End If
    If qlstbx14.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx14)
      i = i + 1
    End If
    If qlstbx15.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx15)
      i = i + 1
    End If
    If qlstbx16.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx16)
      i = i + 1
    End If
    If qlstbx17.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx17)
      i = i + 1
    End If
    If qlstbx18.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx18)
      i = i + 1
    End If
    If qlstbx19.Items.Count > 0 Then
      FillArray(aryStr(i), qlstbx19)
      i = i + 1
    End If
    'clear the To list box
    ClearTo()
    ' Slots that FillArray left Nothing are skipped, which keeps the boxes after the last filled
    ' slot empty.
    If aryStr(0) IsNot Nothing Then qlstbx0.Items.Add(aryStr(0))
    If aryStr(1) IsNot Nothing Then qlstbx1.Items.Add(aryStr(1))
    If aryStr(2) IsNot Nothing Then qlstbx2.Items.Add(aryStr(2))
    If aryStr(3) IsNot Nothing Then qlstbx3.Items.Add(aryStr(3))
    If aryStr(4) IsNot Nothing Then qlstbx4.Items.Add(aryStr(4))
    If aryStr(5) IsNot Nothing Then qlstbx5.Items.Add(aryStr(5))
    If aryStr(6) IsNot Nothing Then qlstbx6.Items.Add(aryStr(6))
    If aryStr(7) IsNot Nothing Then qlstbx7.Items.Add(aryStr(7))
    If aryStr(8) IsNot Nothing Then qlstbx8.Items.Add(aryStr(8))
    If aryStr(9) IsNot Nothing Then qlstbx9.Items.Add(aryStr(9))
    If aryStr(10) IsNot Nothing Then qlstbx10.Items.Add(aryStr(10))
    If aryStr(11) IsNot Nothing Then qlstbx11.Items.Add(aryStr(11))
    If aryStr(12) IsNot Nothing Then qlstbx12.Items.Add(aryStr(12))
    If aryStr(13) IsNot Nothing Then qlstbx13.Items.Add(aryStr(13))
    If aryStr(14) IsNot Nothing Then qlstbx14.Items.Add(aryStr(14))
    If aryStr(15) IsNot Nothing Then qlstbx15.Items.Add(aryStr(15))
    If aryStr(16) IsNot Nothing Then qlstbx16.Items.Add(aryStr(16))
    If aryStr(17) IsNot Nothing Then qlstbx17.Items.Add(aryStr(17))
    If aryStr(18) IsNot Nothing Then qlstbx18.Items.Add(aryStr(18))
    If aryStr(19) IsNot Nothing Then qlstbx19.Items.Add(aryStr(19))
  End Sub

  ''' <summary>
  ''' The array bound is Count, which gives Count + 1 slots, so one slot always stays Nothing. With
  ''' 3 items the array has 4 entries. The default string sort puts that Nothing first, and a
  ''' reverse moves it last. Either way, the IsNot Nothing test on re-add drops it.
  ''' </summary>
  Private Sub SortByAlpha()
    'sort by code number the contents of the From list box
    'array for sorting
    'Create alphabetized ListBox
    Dim items As Integer = qlstBxFrom.Items.Count
    Dim SortArray(items) As String
    Dim i As Integer = 0
    Dim Value
    'fill array with contents of From list box
    For Each Value In qlstBxFrom.Items
      SortArray(i) = Value.ToString
      i = i + 1
    Next
    Array.Sort(SortArray)

    ' Clearing the description flag means a later description sort always starts ascending. The
    ' code flag alternates, so the first press sorts ascending, the second descending, the third
    ' ascending again.
    booSortByDesc = False
    If booSortByCode Then  'if sorting by code again, reverse the sort order from the prior sort
      Array.Reverse(SortArray)
      booSortByCode = False
    Else
      booSortByCode = True
    End If
    qlstBxFrom.Items.Clear()
    For i = 0 To items
      If SortArray(i) IsNot Nothing Then
        qlstBxFrom.Items.Add(SortArray(i))
      End If
    Next
  End Sub

  ''' <summary>
  ''' Unlike SortByAlpha, the bound here is Count - 1, so the array is exactly as long as the list.
  ''' An empty list gives a zero-length array, and the loop from 0 to -1 does not run.
  ''' </summary>
  Private Sub SortByDesc()
    'sort by description name the contents of the From list box using compare method
    'array for sorting
    'Create alphabetized ListBox
    Dim items As Integer = qlstBxFrom.Items.Count - 1
    Dim SortArray(items) As String
    Dim i As Integer = 0
    Dim Value
    'fill array with contents of From list box
    For Each Value In qlstBxFrom.Items
      SortArray(i) = Value.ToString
      i = i + 1
    Next

    ' The order comes entirely from this comparer's Compare, which Array.Sort calls for each pair
    ' of strings.
    Dim skillCompare As New MasterFileDescComparer
    Array.Sort(SortArray, skillCompare)

    ' This mirrors SortByAlpha: it resets the other sort's flag and alternates its own, so
    ' pressing it twice in a row reverses the description order.
    booSortByCode = False
    If booSortByDesc Then  'if sorting by description again, reverse the sort order from the prior sort
      Array.Reverse(SortArray)
      booSortByDesc = False
    Else
      booSortByDesc = True
    End If
    qlstBxFrom.Items.Clear()
    For i = 0 To items
      If SortArray(i) IsNot Nothing Then
        qlstBxFrom.Items.Add(SortArray(i))
      End If
    Next
  End Sub

  ''' <summary>
  ''' The toolbar button and the menu item share this handler.
  ''' </summary>
  Private Sub tlStrpBttnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnCancel.Click, tlStrpMnItmClose.Click
    'close form
    Close()
  End Sub

  Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpMnItmClear.Click, tlStrpBttnClear.Click
    ClearTo()
  End Sub

  Private Sub tlStrpBttnSortByAlpha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSortByAlpha.Click, tlStrpMnItmSortByAlpha.Click
    SortByAlpha()
  End Sub

  Private Sub tsbSortbyDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSortbyDesc.Click, tlStrpMnItmSortByDesc.Click
    SortByDesc()
  End Sub

  ''' <summary>
  ''' The form passes itself to the shared printer routine with both flags set.
  ''' </summary>
  Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click, tlStrpMnItmPrtScreen.Click
    TELTANORFormPrinter.PrintForm(Me, True, True)
  End Sub

  Private Sub tlStrpBttnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnReturn.Click, tlStrpMnItmReturn.Click
    Submit()
  End Sub

  ''' <summary>
  ''' Every case below fills an array of _itemCount entries with index i mapped to destination box
  ''' i. It then raises ReturnData with that array. The cases differ only in width and padding:
  ''' comment type, field mnemonics and columns use 2 with blanks; pay code and the two ret types
  ''' use 2 with zeroes; pay type uses 4 with blanks; pay schedule uses 6 with blanks.
  ''' </summary>
  Private Sub Submit()
    'take the data in the select and return it to originating form
    Dim CodesArray() As String
    Dim PayCodeArray() As String
    Dim PayTypeArray() As String
    Dim PaySchedArray() As String
    Dim ReturnArray() As String
    Dim FieldMnemonicsArray() As String
    Dim ColumnsArray() As String
    ' Only the calling form name is lowercased. strMFType is compared as-is against lowercase
    ' literals, so a differently cased type matches no case and no event is raised.
    Select Case strCallingForm.ToLower
      Case "useevents"
        Select Case strMFType
          Case "comment type"
            ReDim CodesArray(_itemCount - 1)
            For i As Integer = 0 To CodesArray.Length - 1
              CodesArray(i) = GetListBoxValue(i, False, 2)
            Next
            RaiseEvent ReturnData(CodesArray)
          Case "pay code"
            ReDim PayCodeArray(_itemCount - 1)
            For i As Integer = 0 To PayCodeArray.Length - 1
              PayCodeArray(i) = GetListBoxValue(i, True, 2)
            Next
            RaiseEvent ReturnData(PayCodeArray)
          Case "pay type"
            ReDim PayTypeArray(_itemCount - 1)
            For i As Integer = 0 To PayTypeArray.Length - 1
              PayTypeArray(i) = GetListBoxValue(i, False, 4)
            Next
            RaiseEvent ReturnData(PayTypeArray)
          Case "pay schedule"
            ReDim PaySchedArray(_itemCount - 1)
            For i As Integer = 0 To PaySchedArray.Length - 1
              PaySchedArray(i) = GetListBoxValue(i, False, 6)
            Next
            RaiseEvent ReturnData(PaySchedArray)
          Case "ret system", "ret account" 'yearendtaxrevision
            ReDim ReturnArray(_itemCount - 1)
            For i As Integer = 0 To ReturnArray.Length - 1
              ReturnArray(i) = GetListBoxValue(i, True, 2)
            Next
            RaiseEvent ReturnData(ReturnArray)
          Case "field mnemonics"
            ReDim FieldMnemonicsArray(_itemCount - 1)
            For i As Integer = 0 To FieldMnemonicsArray.Length - 1
              FieldMnemonicsArray(i) = GetListBoxValue(i, False, 2)
            Next
            RaiseEvent ReturnData(FieldMnemonicsArray)
          Case "columns"
            ReDim ColumnsArray(_itemCount - 1)
            For i As Integer = 0 To ColumnsArray.Length - 1
              ColumnsArray(i) = GetListBoxValue(i, False, 2)
            Next
            RaiseEvent ReturnData(ColumnsArray)
        End Select
      ' Other callers get no event, but the form still closes below.
      Case Else
    End Select
    ' Close runs on every path, so Return always dismisses the form whether or not data was
    ' raised.
    Close()
  End Sub

  ''' <summary>
  ''' The default is length blanks, and it is returned for an empty box, a Nothing first item or
  ''' text that trims to empty. An index outside 0–19 matches no Case, so lbx keeps its initial
  ''' value, qlstbx0.
  ''' </summary>
  Private Function GetListBoxValue(ByVal index As Integer, ByVal zeroes As Boolean, ByVal length As Integer) As String
    Dim lbx As ListBox = qlstbx0
    Dim strValue As String = Space(length) 'assumes blanks unless zeroes is true
    Dim iLength As Integer = length

    'Get the code in the TO list box
    Select Case index
      Case 0
        lbx = qlstbx0
      Case 1
        lbx = qlstbx1
      Case 2
        lbx = qlstbx2
      Case 3
        lbx = qlstbx3
      Case 4
        lbx = qlstbx4
      Case 5
        lbx = qlstbx5
      Case 6
        lbx = qlstbx6
      Case 7
        lbx = qlstbx7
      Case 8
        lbx = qlstbx8
      Case 9
        lbx = qlstbx9
      Case 10
        lbx = qlstbx10
      Case 11
        lbx = qlstbx11
      Case 12
        lbx = qlstbx12
      Case 13
        lbx = qlstbx13
      Case 14
        lbx = qlstbx14
      Case 15
        lbx = qlstbx15
      Case 16
        lbx = qlstbx16
      Case 17
        lbx = qlstbx17
      Case 18
        lbx = qlstbx18
      Case 19
        lbx = qlstbx19
    End Select

    ' Only Items(0) is read. Its text must be at least length characters long, because
    ' Substring(0, length) throws otherwise. For example, with length 2 the item "7 Sick" yields
    ' "7 ", which trims to "7". GetFixedLengthString then brings it back to 2 characters, using
    ' '0' as the fill when zeroes is True and ' ' when it is False.
    If lbx.Items.Count <> 0 Then
      If lbx.Items(0) IsNot Nothing Then
        If Trim(lbx.Items(0).ToString) <> "" Then
          If zeroes Then  'keep zeroes
            strValue = CoreRoutines.GetFixedLengthString(Trim(lbx.Items(0).ToString.Substring(0, iLength)), iLength, "0"c, False)
          Else
            strValue = CoreRoutines.GetFixedLengthString(Trim(lbx.Items(0).ToString.Substring(0, iLength)), iLength, " "c, True)
          End If
        End If
      End If
    End If
    Return strValue
  End Function

  ''' <summary>
  ''' Values are copied by position into arrayEntryValue, and only up to that array's length. With
  ''' five values and an array of three, the last two are dropped. Callers other than useevents
  ''' leave arrayEntryValue unchanged.
  ''' </summary>
  Public Sub SetValues(ByVal values() As String)
    'set the return values if set from useevents
    'CALL VALUES ARE FIXED LENGTH AND PADDED WITH ZEROES IF NECESSARY
    'THE DATAENTRY ARRAYVALUES ARE UNPADDED
    If values Is Nothing Then Exit Sub
    Select Case strCallingForm.ToLower
      Case "useevents"
        For i As Integer = 0 To values.Length - 1
          If arrayEntryValue.Length > i Then
            arrayEntryValue(i) = values(i)
          End If
        Next
      Case Else
    End Select
  End Sub

  ''' <summary>
  ''' One handler serves all twenty destination boxes. The sender identifies which box was
  ''' double-clicked.
  ''' </summary>
  Private Sub qlstbx0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles qlstbx9.DoubleClick, qlstbx8.DoubleClick, qlstbx7.DoubleClick, qlstbx6.DoubleClick, qlstbx5.DoubleClick, qlstbx4.DoubleClick, qlstbx3.DoubleClick, qlstbx2.DoubleClick, qlstbx1.DoubleClick, qlstbx0.DoubleClick, qlstbx14.DoubleClick, qlstbx13.DoubleClick, qlstbx12.DoubleClick, qlstbx11.DoubleClick, qlstbx10.DoubleClick, qlstbx15.DoubleClick, qlstbx19.DoubleClick, qlstbx18.DoubleClick, qlstbx17.DoubleClick, qlstbx16.DoubleClick
    'remove from the select list box
    Dim lb As ListBox = TryCast(sender, ListBox)
    If lb Is Nothing Then Exit Sub
    RemoveOne(lb)
  End Sub

  ''' <summary>
  ''' Asc(e.KeyChar) is compared with the Keys.Enter value, so only the Enter key removes. Any
  ''' exception raised during removal or Reorder is caught and ignored, which leaves the boxes in
  ''' whatever state they had reached.
  ''' </summary>
  Private Sub qlstbx0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qlstbx9.KeyPress, qlstbx8.KeyPress, qlstbx7.KeyPress, qlstbx6.KeyPress, qlstbx5.KeyPress, qlstbx4.KeyPress, qlstbx3.KeyPress, qlstbx2.KeyPress, qlstbx1.KeyPress, qlstbx0.KeyPress, qlstbx14.KeyPress, qlstbx13.KeyPress, qlstbx12.KeyPress, qlstbx11.KeyPress, qlstbx10.KeyPress, qlstbx15.KeyPress, qlstbx19.KeyPress, qlstbx18.KeyPress, qlstbx17.KeyPress, qlstbx16.KeyPress
    'remove from the select list box
    Try
      If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
        Dim lb As ListBox = TryCast(sender, ListBox)
        If lb Is Nothing Then Exit Sub
        RemoveOne(lb)
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Adding happens only when a source item is selected, so double-clicking empty space in the list
  ''' does nothing.
  ''' </summary>
  Private Sub qlstBxFrom_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles qlstBxFrom.DoubleClick
    'press add button
    Dim lbx As ListBox = qlstBxFrom
    If lbx.SelectedIndex >= 0 Then
      btnAdd.PerformClick()
    End If
    lbx = Nothing
  End Sub

  ''' <summary>
  ''' Unlike the double-click path, Enter presses Add without checking for a selection, so the add
  ''' handler receives the click even when nothing is selected.
  ''' </summary>
  Private Sub qlstBxFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qlstBxFrom.KeyPress
    'press add button
    Try
      If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
        btnAdd.PerformClick()
      End If
    Catch ex As Exception
    End Try
  End Sub

#End Region

#Region " Custom Comparer for Sorting "
  Partial Public Class MasterFileDescComparer
    Implements IComparer

  End Class
#End Region

End Class
