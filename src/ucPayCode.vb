' A user control with up to ten code boxes, qtbCode1 to qtbCode10, laid out either as single codes
' or as from/to pairs with a range label between each pair. Count sets how many boxes show and how
' wide the control is. CurrCodeDef sets each box's alignment, allowed characters and maximum
' length, and decides whether values are number-formatted or space-padded. Values come in through
' SetValues or the selector dialog's ReturnData event, and go out through GetValues or its
' SetupData event. Every member finds boxes by building the name "qtbCode" plus an index and
' looking it up in Controls, so those names must stay as they are.
Imports System.ComponentModel

Public Class ucPayCode

#Region " Members "

  ''' <summary>
  ''' Holds the dialog opened by the selections button. WithEvents routes its ReturnData and
  ''' SetupData events to the handlers below, and a new dialog replaces it on each click.
  ''' </summary>
  Private WithEvents _SelectorForm As frmMasterFileSelect

#End Region
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    On Error Resume Next
    ' Runs after InitializeComponent so the boxes exist. Count still has its default of 10 here.
    Me.ClearField()
  End Sub
  ''' <summary>
  ''' Starts at 10 to match the DefaultValue attribute, so the designer writes the property only
  ''' when it differs.
  ''' </summary>
  Private _Count As Integer = 10

  <Browsable(True), DefaultValue(10), Category("Custom")> Public Property Count() As Integer
    Get
      Return _Count
    End Get
    Set(ByVal value As Integer)
      _Count = value

      ' The width ends one pixel past the right edge of the last wanted box, so later boxes are
      ' clipped. For example, with qtbCode3 at Left 177 and Width 21, a Count of 3 gives a width
      ' of 199.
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
          ' Out-of-range values such as 0 or 12 leave the width as it was and fall back to all ten
          ' boxes.
          _Count = 10
      End Select
      On Error Resume Next
      If value <= 0 OrElse value > 10 Then _Count = 10

      Dim i As Integer
      Dim ctlName As String
      ' Boxes 1 to _Count are shown, then the rest are hidden below. With 10 there is nothing to
      ' hide.
      For i = 1 To _Count
        ctlName = "qtbCode" & i.ToString()
        If Me.Controls.ContainsKey(ctlName) Then
          Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
          qtbCode.Visible = True
        End If
      Next

      If _Count = 10 Then Exit Property

      Dim k As Integer
      Dim ctlName_ As String
      For k = _Count + 1 To 10
        ctlName_ = "qtbCode" & k.ToString()
        If Me.Controls.ContainsKey(ctlName_) Then
          Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName_)
          qtbCode.Visible = False
        End If
      Next

    End Set
  End Property

  Public Sub ClearField()
    On Error Resume Next
    Dim multiple(0 To Me.Count - 1) As String
    ' Every box is cleared, including those hidden by Count.
    For i As Integer = 1 To 10
      Dim ctlName As String = "qtbCode" & i.ToString()
      If Me.Controls.ContainsKey(ctlName) Then
        Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
        qtbCode.Clear()
      End If
    Next
  End Sub

  Public Sub SetValues(ByVal values As String())
    ' Clearing first empties any box beyond values.Length, so the result holds only the given
    ' values.
    ClearField()
    If values Is Nothing Then Exit Sub
    Try
      Dim i As Integer
      ' values(0) goes to qtbCode1. Entries past the tenth have no box and are skipped, and hidden
      ' boxes still receive values.
      For i = 1 To values.Length
        Dim ctlName As String = "qtbCode" & i.ToString()
        If Me.Controls.ContainsKey(ctlName) Then
          Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
          Dim tmpValue As String = values(i - 1)
          qtbCode.Text = tmpValue
          If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            FormatNumericTextBox(qtbCode)
          End If
        End If
      Next
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Returns exactly Count elements, one per visible box. An element stays Nothing if its box is
  ''' missing.
  ''' </summary>
  Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
    ' An error on one box skips only that statement, so the remaining boxes are still read.
    On Error Resume Next
    Dim multiple(0 To Me.Count - 1) As String
    For i As Integer = 1 To Me.Count
      Dim ctlName As String = "qtbCode" & i.ToString()
      If Me.Controls.ContainsKey(ctlName) Then
        Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls.Item(ctlName)
        With Me.CurrCodeDef
          If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            multiple(i - 1) = FormatNumericTextBox(qtbCode)
          Else
            ' Alphanumeric codes are fitted to the code definition length with spaces when padvalues is True.
            If padvalues Then
              multiple(i - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtbCode.Text, .Length, " "c, True)
            Else
              multiple(i - 1) = qtbCode.Text
            End If
          End If
        End With
      End If
    Next
    Return multiple
  End Function

  Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode9.KeyPress, qtbCode8.KeyPress, qtbCode7.KeyPress, qtbCode6.KeyPress, qtbCode5.KeyPress, qtbCode4.KeyPress, qtbCode3.KeyPress, qtbCode2.KeyPress, qtbCode10.KeyPress, qtbCode1.KeyPress
    ' Alphanumeric codes skip this filter and rely on the ContentSpec set in
    ' EnforceDataDefinition.
    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then  'Allow only decimal values {48...57}
      e.Handled = True
    End If
    ' Backspace (8) falls below 48 and is marked handled by the check above. This re-allows it, so
    ' the two checks must stay in this order.
    If Asc(e.KeyChar) = 8 Then
      e.Handled = False
    End If
  End Sub

  Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode9.Enter, qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, qtbCode3.Enter, qtbCode2.Enter, qtbCode10.Enter, qtbCode1.Enter
    Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
    If qtbCode Is Nothing Then Exit Sub
    ' Selecting all text on entry means typing replaces the existing code.
    qtbCode.SelectAll()
  End Sub

  Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
    On Error Resume Next
    If s Is Nothing Then Exit Sub
    ' s(i) goes to box i + 1. Unlike SetValues, nothing is cleared first, so boxes beyond s.Length
    ' keep their text.
    For i As Integer = 0 To s.Length - 1
      Dim ctlName As String = "qtbCode" & (i + 1).ToString()
      If Me.Controls.ContainsKey(ctlName) Then
        Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls.Item(ctlName)
        qtbCode.Text = s(i)
        With Me.CurrCodeDef
          If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            FormatNumericTextBox(qtbCode)
          End If
        End With
      End If
    Next
  End Sub

  ''' <summary>
  ''' Both parameters are ByRef outputs that give the dialog the current values. They are built the
  ''' same way as GetValues with padding, and the item count equals Count.
  ''' </summary>
  Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
    On Error Resume Next
    ReDim s(0 To Me.Count - 1)
    itemCount = Me.Count
    For i As Integer = 1 To Me.Count
      Dim ctlName As String = "qtbCode" & i.ToString()
      If Me.Controls.ContainsKey(ctlName) Then
        Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
        With Me.CurrCodeDef
          If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            s(i - 1) = FormatNumericTextBox(qtbCode)
          Else
            s(i - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtbCode.Text, .Length, " "c, True)
          End If
        End With
      End If
    Next

  End Sub

  Private Sub ucPayCode_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    Try
      btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
      ' Clearing the text leaves only the icon. If loading fails, the error is swallowed and the
      ' designer text stays.
      btnPayCodeSelections.Text = ""
    Catch ex As Exception

    End Try
  End Sub

#Region " Properties "
  Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
  Private _currDataTable As DataTable
  Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
  Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

  ''' <summary>
  ''' Code Definition Of item, used to determine properties of TextBoxes
  '''  for values will will insert into the items TextBoxes.
  ''' </summary> 
  Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
      _currCodeDef = Value
      ' The definition is pushed into the boxes as soon as it is set, so later typing obeys the
      ' new type and length.
      EnforceDataDefinition(Value)
    End Set
    Get
      Return _currCodeDef
    End Get
  End Property
  ''' <summary>
  ''' Contains values of the items that will populate the
  '''  TextBoxes.
  ''' </summary> 
  Property CurrDataTable() As DataTable
    Set(ByVal Value As DataTable)
      _currDataTable = Value
    End Set
    Get
      Return _currDataTable
    End Get
  End Property
  ''' <summary>
  ''' Selection type that specifies if the control will be
  '''  single select, range select, or multiple select.
  ''' </summary> 
  Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
      _currSelectionType = Value
      ' Setting the selection type immediately moves the boxes and labels.
      ChangeSelectionType(Value)
    End Set
    Get
      Return _currSelectionType
    End Get
  End Property

#End Region
#Region " Private Methods "

  Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
    Try
      ' The definition is applied to all ten boxes, whatever Count is. Alphanumeric gives
      ' left-aligned letters and digits. Any other type gives right-aligned digits only, with
      ' MaxLength taken from def.Length.
      For i As Integer = 1 To 10
        Dim ctlName As String = "qtbCode" & i.ToString()
        If Me.Controls.ContainsKey(ctlName) Then
          Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
          With qtbCode
            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RawNumbersOrLetters, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.RawNumbersOnly)
            .MaxLength = def.Length
          End With
        End If
      Next
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Has an event-handler signature but is called directly from the button click.
  ''' </summary>
  Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As EventArgs)
    On Error Resume Next
    If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
    ' Only boxes 1 to Count are formatted, and only for Numeric definitions.
    For i As Integer = 1 To Me.Count
      Dim ctlName As String = "qtbCode" & i.ToString()
      If Me.Controls.ContainsKey(ctlName) Then
        Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName)
        FormatNumericTextBox(qtbCode)
      End If
    Next
  End Sub

  '####################################################################################################

  Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode9.Validated, qtbCode8.Validated, qtbCode7.Validated, qtbCode6.Validated, qtbCode5.Validated, qtbCode4.Validated, qtbCode3.Validated, qtbCode2.Validated, qtbCode10.Validated, qtbCode1.Validated
    On Error Resume Next
    ' Numeric boxes are reformatted each time focus leaves them after validation.
    If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
    Dim qtbCode As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
    FormatNumericTextBox(qtbCode)
  End Sub

  Private Sub btnPayCodeSelections_Click(sender As System.Object, e As System.EventArgs) Handles btnPayCodeSelections.Click
    Try
      If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
        FormatNumericTextBoxes(sender, e)
      End If
      ' CurrDataTable and CurrSortMode are read at click time, so they must be set before the
      ' button is used.
      _SelectorForm = New frmMasterFileSelect("useevents", "paycode", Me.CurrDataTable, False, Me.CurrSortMode)
      ' ShowDialog blocks until the dialog closes. SetupData and ReturnData arrive through the
      ' handlers above while it is open, and the dialog is disposed afterwards.
      _SelectorForm.ShowDialog()
      _SelectorForm.Dispose()
    Catch ex As Exception

    End Try
  End Sub

  '####################################################################################################

  Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
    Try

      ' In range mode the control grows from 409 to 454 pixels wide. Setting Size here replaces
      ' any width set by Count, so whichever of the two setters runs last decides the width.
      Dim origSize As New System.Drawing.Size(409, 26)
      Dim newSize As New System.Drawing.Size(454, 26)

      Dim qtbDefaultWidth As Integer = 21
      Dim qtbDefaultPitch As Integer = qtbDefaultWidth + 9
      Const spacerGap As Integer = 2
      ' The gap from a "from" box to its paired "to" box is 21 + 9 + 2 = 32.
      Dim relPosRange As Integer = qtbDefaultPitch + spacerGap

      Dim rangeSpacer As Integer = 7
      Dim qtbCode_Left As Integer = 117
      Dim qtbCode_Top As Integer = 3

      Dim lblRange_Left As Integer = qtbCode_Left + qtbDefaultWidth
      ' Each from/to pair occupies 2 × 21 + 22 = 64 pixels.
      Dim qtbCode_Pitch As Integer = 2 * qtbDefaultWidth + 22

      Dim ctlName As String = "qtbCode"
      Dim lblName As String = "lblRange_"
      Dim vis As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

      If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
        Me.Size = newSize

        ' Box 1 is never moved. The loop stops at the first box name not found, because the string
        ' indexer returns Nothing for a missing key.
        For i = 2 To 10

          Dim qtb_curr As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName & i.ToString())
          If qtb_curr Is Nothing Then Exit For

          If (i Mod 2 = 0) Then
            ' Even boxes are the "to" half of a pair. For i = 4, Left is 117 + (2 − 1) × 64 + 32 =
            ' 213.
            qtb_curr.Location = New Point(qtbCode_Left + ((CInt(i / 2) - 1) * qtbCode_Pitch + relPosRange), qtbCode_Top)
            Dim index As Integer = i / 2

            Dim lblName_curr As String = lblName & index.ToString()

            Dim lbl_curr As System.Windows.Forms.Label = Nothing
            ' Labels are created once per pair and later reused by name, so repeated switching
            ' does not add duplicates.
            If Me.Controls.ContainsKey(lblName_curr) Then

              lbl_curr = Me.Controls.Item(lblName_curr)
              lbl_curr.Visible = vis
              ' BringToFront keeps the label above any box it overlaps.
              lbl_curr.BringToFront()

            Else

              lbl_curr = New Windows.Forms.Label
              With lbl_curr
                .Name = lblName_curr
                .Text = lblRange.Text
                .Font = lblRange.Font
              End With
              Me.Controls.Add(lbl_curr)
              With lbl_curr
                ' Label index 1 sits at 117 + 21 = 138, just right of box 1's left edge plus its
                ' width. Index 2 sits at 202.
                Dim itemLocation As Integer = lblRange_Left + qtbCode_Pitch * (index - 1)
                .Location = New Point(itemLocation, rangeSpacer)
                .Visible = vis
                .BringToFront()
              End With

            End If

          Else
            ' Odd boxes start a pair. For i = 3, Left is 117 + 1 × 64 = 181, so the pairs sit at
            ' 117/149, 181/213 and so on.
            qtb_curr.Location = New Point(qtbCode_Left + CInt((i - 1) / 2) * qtbCode_Pitch, qtbCode_Top)
          End If

          qtb_curr.BringToFront()
        Next

      Else

        For i = 2 To 10
          Dim qtb_curr As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(ctlName & i.ToString())
          If qtb_curr Is Nothing Then Exit For

          ' In single mode the boxes are evenly spaced 30 pixels apart, so box 2 is at 147 and box
          ' 10 at 387.
          qtb_curr.Location = New Point(qtbCode_Left + ((i - 1) * qtbDefaultPitch), qtbCode_Top)

          If i Mod 2 = 0 Then

            Dim index As Integer = i / 2
            Dim lblName_curr As String = lblName & index.ToString()

            Dim lbl_curr As System.Windows.Forms.Label = Nothing
            ' Only labels that already exist are hidden here. None are created outside range mode.
            If Me.Controls.ContainsKey(lblName_curr) Then

              lbl_curr = Me.Controls.Item(lblName_curr)
              lbl_curr.Visible = vis

            End If

          End If
        Next
        Me.Size = origSize
      End If

    Catch ex As Exception
    End Try
  End Sub

  '####################################################################################################

#End Region

  ''' <summary>
  ''' Stored only for the selector dialog, which receives it on each button click.
  ''' </summary>
  Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
    Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
      _currSortMode = Value
    End Set
    Get
      Return _currSortMode
    End Get
  End Property
End Class
