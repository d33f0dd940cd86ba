' A user control holding up to ten code text boxes, qtbCode1 to qtbCode10, which every method
' finds by name in Me.Controls, so those names must not change. Count decides how many boxes are
' shown and read. CurrCodeDef sets each box's alignment and maximum length, and for numeric types
' it also turns on digit-only typing and FormatNumericTextBox calls. CurrSelectionType lays the
' boxes out either as a single row or as pairs with range labels. Values enter through SetValues
' or the selector dialog's ReturnData event, and leave through GetValues or its SetupData event.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls


Public Class ucPaySchedule

#Region "Constructor"
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
On Error Resume Next
    ' Runs before any CurrCodeDef is assigned; On Error Resume Next lets the constructor finish
    ' even if clearing fails.
    ClearField()
  End Sub
#End Region

#Region "Public interface"
  <System.ComponentModel.Category("Custom")> _
  <System.ComponentModel.DefaultValue(10)> _
  <System.ComponentModel.Browsable(True)> _
  Public Property Count() As Integer
    Get
      Return _Count
    End Get

    Set(ByVal value As Integer)
      _Count = value
      ' Sets the width to end one pixel past the last shown box; for example, Count = 3 stops just
      ' right of qtbCode3.
      Select Case value
        Case 1
          Me.Width = qtbCode1.Left + qtbCode1.Width + 1
        Case 2
          Me.Width = qtbCode2.Left + qtbCode2.Width + 1
        Case 3
          Me.Width = qtbCode3.Left + qtbCode3.Width + 1
        Case 4
          Me.Width = qtbCode4.Left + qtbCode4.Width + 1
        Case 5
          Me.Width = qtbCode5.Left + qtbCode5.Width + 1
        Case 6
          Me.Width = qtbCode6.Left + qtbCode6.Width + 1
        Case 7
          Me.Width = qtbCode7.Left + qtbCode7.Width + 1
        Case 8
          Me.Width = qtbCode8.Left + qtbCode8.Width + 1
        Case 9
          Me.Width = qtbCode9.Left + qtbCode9.Width + 1
        Case 10
          Me.Width = qtbCode10.Left + qtbCode10.Width + 1
        Case Else
          _Count = 10
      End Select

On Error Resume Next

      ' Any value outside 1 to 10, such as 0 or 12, falls back to showing all ten boxes.
      If value <= 0 OrElse value > 10 Then
        _Count = 10
      End If

      Dim i As Integer

      For i = 1 To _Count
        Dim strBoxName As String = "qtbCode" & i.ToString

        If Me.Controls.ContainsKey(strBoxName) Then
          Dim currQtbCode As TELTANORTextBox = Me.Controls(strBoxName)
          currQtbCode.Visible = True
        End If
      Next

      ' With all ten shown there is nothing left to hide.
      If _Count = 10 Then Exit Property

      ' Boxes past _Count are hidden, so a later smaller Count reverses an earlier larger one.
      For i = _Count + 1 To 10
        Dim strBoxName As String = "qtbCode" & i.ToString
        If Me.Controls.ContainsKey(strBoxName) Then
          Dim currQtbCode As TELTANORTextBox = Me.Controls(strBoxName)
          currQtbCode.Visible = False
        End If
      Next
    End Set
  End Property

  Public Sub ClearField()
On Error Resume Next
    Dim values(Count - 1) As String
    Dim num As Integer = 1
    ' Clears all ten boxes whatever Count is, so hidden boxes lose their old text too.
    Do
      Dim strboxname As String = "qtbCode" + num.ToString
      If Me.Controls.ContainsKey(strboxname) Then
        Dim txtbox As TELTANORTextBox = Me.Controls(strboxname)
        txtbox.Clear()
      End If
      num += 1
    Loop While num <= 10
  End Sub

  Public Sub SetValues(ByVal values As String())
    ' Clearing first means boxes beyond the array's length end up empty rather than keeping stale
    ' text.
    Me.ClearField()
    If values Is Nothing Then Exit Sub
    Try
      ' Entries past the tenth find no qtbCode box and are skipped; an exception such as a failing
      ' CurrCodeDef access is swallowed and leaves the remaining boxes unfilled.
      For i As Integer = 1 To values.Length
        Dim strboxName As String = "qtbCode" + i.ToString
        If Me.Controls.ContainsKey(strboxName) Then
          Dim txtbox As TELTANORTextBox = CType(Me.Controls(strboxName), TELTANORTextBox)
          Dim value As String = values(i - 1)

          txtbox.Text = value

          If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            FormatNumericTextBox(txtbox)
          End If
        End If
      Next
    Catch ex As Exception

    End Try
  End Sub

  Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
On Error Resume Next
    ' The result has exactly Count entries; hidden boxes are never read.
    Dim values(Count - 1) As String
    For i As Integer = 1 To Count
      Dim strboxName As String = "qtbCode" + i.ToString
      If Me.Controls.ContainsKey(strboxName) Then
        Dim txtbox As TELTANORTextBox = Me.Controls(strboxName)
        Select Case Me.CurrCodeDef.Type
          Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
            ' For numeric codes the entry is the string FormatNumericTextBox returns for the box.
            values(i - 1) = FormatNumericTextBox(txtbox)
          Case Else
            ' When padvalues is True, non-numeric codes are passed with CurrCodeDef.Length and a
            ' space fill, so entries share one width.
            If padvalues Then
              values(i - 1) = GetFixedLengthString(txtbox.Text, Me.CurrCodeDef.Length, " "c, True)
            Else
              values(i - 1) = txtbox.Text
            End If
        End Select
      End If
    Next

    Return values
  End Function

  Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode10.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress
    ' Every code type except Alphanumeric gets digit-only filtering.
    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
    ' Characters outside 48 to 57, the ASCII digits 0 to 9, are swallowed by marking the key
    ' handled.
    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
      e.Handled = True
    End If

    ' Backspace is let through again so digits can still be deleted.
    If Asc(e.KeyChar) = 8 Then 'backspace
      e.Handled = False
    End If
  End Sub

  Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter
    Dim sendingTxt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
    If sendingTxt Is Nothing Then Exit Sub
    ' Selecting all on entry lets a new code overwrite the old one instead of being appended.
    sendingTxt.SelectAll()
  End Sub

  ''' <summary>
  ''' Raised by the selector dialog while it is shown; element i goes into box i + 1, and boxes past
  ''' the array's length keep their text.
  ''' </summary>
  Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
On Error Resume Next
    If s Is Nothing Then Exit Sub
    For i As Integer = 0 To s.Length - 1
      Dim strboxName As String = "qtbCode" + (i + 1).ToString
      If Me.Controls.ContainsKey(strboxName) Then
        Dim txtbox As TELTANORTextBox = Me.Controls(strboxName)
        txtbox.Text = s(i)

        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
          FormatNumericTextBox(txtbox)
        End If
      End If
    Next
  End Sub

  Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
On Error Resume Next
    ' The dialog's array is replaced ByRef with one sized to Count, and itemCount tells it how
    ' many entries to expect.
    ReDim s(Count - 1)
    itemCount = Me.Count
    For i As Integer = 1 To Count
      Dim strboxName As String = "qtbCode" + i.ToString
      If Me.Controls.ContainsKey(strboxName) Then
        Dim txtbox As TELTANORTextBox = Me.Controls(strboxName)
        Select Case Me.CurrCodeDef.Type
          Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
            s(i - 1) = FormatNumericTextBox(txtbox)
          Case Else
            ' Always padded to CurrCodeDef.Length, matching GetValues with padvalues True.
            s(i - 1) = GetFixedLengthString(txtbox.Text, Me.CurrCodeDef.Length, " "c, True)
        End Select
      End If
    Next

  End Sub

  Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' Replaces the button caption with an icon; any failure loading it is ignored, and the
      ' button keeps its designer look.
      Me.btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
      Me.btnPayCodeSelections.Text = ""
    Catch ex As Exception

    End Try
  End Sub

  Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Get
      Return _currCodeDef
    End Get
    Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
      _currCodeDef = value
      ' Setting a definition reapplies it immediately to all ten boxes, hidden ones included.
      EnforceDataDefinition(value)
    End Set
  End Property

  Public Property CurrDataTable() As DataTable
    Get
      Return _currDataTable
    End Get
    Set(ByVal value As DataTable)
      _currDataTable = value
    End Set
  End Property

  Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Get
      Return _currSelectionType
    End Get
    Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
      _currSelectionType = value
      ' Setting the type relays the boxes out at once.
      ChangeSelectionType(value)
    End Set
  End Property

  Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
    Try
      For i As Integer = 1 To 10
        Dim strboxName As String = "qtbCode" + i.ToString
        If Me.Controls.ContainsKey(strboxName) Then
          Dim txtbox As TELTANORTextBox = Me.Controls(strboxName)
          With txtbox
            ' Alphanumeric codes are left-aligned, and every other type is right-aligned like
            ' numbers.
            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANOREnumerations.TELTANORTextSpec.AllChars, TELTANOREnumerations.TELTANORTextSpec.AllChars)
            ' Limits typing to the same width that GetValues pads non-numeric values to.
            .MaxLength = def.Length
          End With
        End If
      Next
    Catch ex As Exception

    End Try
  End Sub

  Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
On Error Resume Next
    ' Only numeric definitions are reformatted, and only the Count visible boxes.
    If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
    For i As Integer = 1 To Me.Count
      Dim strboxName As String = "qtbCode" + i.ToString
      If Me.Controls.ContainsKey(strboxName) Then
        Dim txtbox As TELTANORTextBox = Me.Controls(strboxName)
        FormatNumericTextBox(txtbox)
      End If
    Next
  End Sub

#Region "variables"

  ''' <summary>
  ''' Declared WithEvents so that assigning a new dialog wires its ReturnData and SetupData events
  ''' to the handlers above.
  ''' </summary>
  Private WithEvents _SelectorForm As frmMasterFileSelect
  ''' <summary>
  ''' Starts at 10, matching the DefaultValue attribute on Count.
  ''' </summary>
  Private _Count As Integer = 10
  Private _currDataTable As DataTable
  Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
  Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
#End Region

#End Region

  Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode10.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated
On Error Resume Next
    ' Reformats a numeric box once its input has been validated, so typed digits take the same
    ' form as loaded ones.
    If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
    Dim sendingTxt As TELTANORTextBox = CType(sender, TELTANORTextBox)

    FormatNumericTextBox(sendingTxt)
  End Sub

  Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
    Try

      If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
        FormatNumericTextBoxes(sender, e)
      End If

      ' A fresh dialog is built on each click from CurrDataTable and CurrSortMode; it raises
      ' SetupData and ReturnData while modal, and is disposed once it closes.
      _SelectorForm = New frmMasterFileSelect("useevents", "payschedule", CurrDataTable, False, CurrSortMode)
      _SelectorForm.ShowDialog()
      _SelectorForm.Dispose()
    Catch ex As Exception

    End Try
  End Sub

#Region "Changed selection"
  Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
    Try
      Dim desiredSize, adjSize As Size
      Dim boxWidth, columnWidth, rangeDelimiterLeft, rows As Integer
      Const baseObjName As String = "qtbCode"
      Const baseLabelObjName As String = "lblRange_"
      Dim isRange As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

      ' Range layout needs 964 pixels of width against 930 for the single row, leaving room for
      ' the range labels.
      adjSize = New Size(930, 26)
      desiredSize = New Size(964, 26)
      boxWidth = 73
      ' With these numbers columnWidth is 82, rangeDelimiterLeft is 84, rangeLabelsLeft is 190 and
      ' boxGap is 168.
      columnWidth = boxWidth + 9
      rangeDelimiterLeft = columnWidth + 2
      Dim firstColumnBoxLeft As Integer = 117
      Dim firstlineTop As Integer = 3
      Dim rangeLabelsLeft As Integer = firstColumnBoxLeft + boxWidth
      Dim rangeLabelsTop As Integer = 7
      Dim boxGap As Integer = 2 * boxWidth + 22

      If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
        Me.Size = desiredSize

        ' Box 1 is never moved; the loop places boxes 2 to Count.
        For i As Integer = 2 To Me.Count
          Dim currBox As TELTANORTextBox = CType(Me.Controls(baseObjName + i.ToString), TELTANORTextBox)
          ' A missing box ends the layout at diagnose_return; the size has already been set by
          ' then.
          If currBox Is Nothing Then GoTo diagnose_return

          'Show the range separators
          If i Mod 2 = 0 Then
            With currBox
              ' Even boxes are the upper end of a pair; for example, i = 2 gives 117 + 0 + 84 =
              ' 201, and i = 4 gives 117 + 168 + 84 = 369.
              .Location = New Point(firstColumnBoxLeft + ((CInt(i / 2) - 1) * boxGap + rangeDelimiterLeft), firstlineTop)
            End With

            rows = CInt(i / 2)
            Dim currLblName As String = baseLabelObjName + (rows).ToString
            Dim currIndicator As Label = Nothing
            ' Each pair has one label named lblRange_ plus the pair number; it is reused if it
            ' already exists and is otherwise created once from lblRange's text and font.
            If Me.Controls.ContainsKey(currLblName) Then
              currIndicator = CType(Me.Controls(currLblName), Label)
              currIndicator.Visible = isRange
              currIndicator.BringToFront()
            Else
              currIndicator = New Label
              With currIndicator
                .Name = currLblName
                .Text = lblRange.Text
                .Font = lblRange.Font
              End With
              Me.Controls.Add(currIndicator)

              ' Pair 1's label sits at 190, right after box 1 ends (117 + 73) and before box 2 at
              ' 201; each later pair's label is 168 further right.
              Dim c As Integer = rangeLabelsLeft + boxGap * (rows - 1)
              With currIndicator
                .Location = New Point(c, rangeLabelsTop)
                .Visible = isRange
                .BringToFront()
              End With
            End If
          Else
            'Reposition box
            With currBox
              ' Odd boxes start a pair; for example, i = 3 gives 117 + 1 * 168 = 285.
              .Location = New Point(firstColumnBoxLeft + CInt((i - 1) / 2) * boxGap, firstlineTop)
            End With
          End If
          ' Raising the box after its label keeps the text box on top where the two overlap.
          currBox.BringToFront()
        Next
      Else
        For i As Integer = 2 To Me.Count
          Dim currBox As TELTANORTextBox = CType(Me.Controls(baseObjName + i.ToString), TELTANORTextBox)
          If currBox Is Nothing Then Exit For

          'Hide the range separators if any        
          'Reposition box
          With currBox
            ' Single-row layout spaces boxes 82 apart; for example, i = 2 gives 199 and i = 10
            ' gives 855.
            .Location = New Point(firstColumnBoxLeft + ((i - 1) * columnWidth), firstlineTop)
          End With

          If i Mod 2 = 0 Then
            rows = CInt(i / 2)
            Dim currLblName As String = baseLabelObjName + (rows).ToString
            Dim currIndicator As Label = Nothing
            If Me.Controls.ContainsKey(currLblName) Then
              currIndicator = CType(Me.Controls(currLblName), Label)
              ' isRange is False here, so existing range labels are hidden; none are created in
              ' this mode.
              currIndicator.Visible = isRange
            End If
          End If
        Next
        Me.Size = adjSize
      End If
    Catch ex As Exception

    End Try

diagnose_return:
  End Sub
#End Region

#Region "variables"

  ''' <summary>
  ''' Only passed to the selector dialog's constructor, to set its sort order.
  ''' </summary>
  Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
    Get
      Return _currSortMode
    End Get
    Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
      _currSortMode = value
    End Set
  End Property
  Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

#End Region

End Class
