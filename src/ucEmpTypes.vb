' Lets the user enter up to ten codes in a row of text boxes named qtbCode1 to qtbCode10, either
' by typing or by picking them in a frmMasterFileSelect dialog. Every routine finds a box by
' building "qtbCode" plus a number and looking that name up in Controls, so a renamed box drops
' out of all of them. Count sets how many boxes are shown and how many values GetValues and the
' selector exchange. CurrCodeDef sets numeric or alphanumeric handling, alignment and maximum
' length, and most paths read its Type, so it should be set before values are read or written.
' CurrSelectionType arranges the boxes either in a plain row or in pairs joined by range labels.
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
''' <summary>
''' Only the Count, CurrCodeDef and CurrSelectionType setters change the boxes when set; the other
''' properties are only stored for the selector dialog.
''' </summary>
Public Class ucEmpTypes
    ''' <summary>
    ''' Declared WithEvents, so each new form assigned in btnPayCodeSelections_Click has its
    ''' SetupData and ReturnData events routed to the handlers below.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

    ''' <summary>
    ''' The DefaultValue of 10 matches the _Count initializer, so the designer treats 10 as
    ''' unchanged and does not serialize it.
    ''' </summary>
    <Category("Custom"), Browsable(True), DefaultValue(10)> _
    Public Property Count As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            _Count = value
            ' Width is cut to one pixel past the right edge of the last visible box; for example,
            ' a Count of 3 gives qtbCode3.Left + qtbCode3.Width + 1.
            Select Case value
                Case 1
                    Me.Width = Me.qtbCode1.Left + Me.qtbCode1.Width + 1
                Case 2
                    Me.Width = Me.qtbCode2.Left + Me.qtbCode2.Width + 1
                Case 3
                    Me.Width = Me.qtbCode3.Left + Me.qtbCode3.Width + 1
                Case 4
                    Me.Width = Me.qtbCode4.Left + Me.qtbCode4.Width + 1
                Case 5
                    Me.Width = Me.qtbCode5.Left + Me.qtbCode5.Width + 1
                Case 6
                    Me.Width = Me.qtbCode6.Left + Me.qtbCode6.Width + 1
                Case 7
                    Me.Width = Me.qtbCode7.Left + Me.qtbCode7.Width + 1
                Case 8
                    Me.Width = Me.qtbCode8.Left + Me.qtbCode8.Width + 1
                Case 9
                    Me.Width = Me.qtbCode9.Left + Me.qtbCode9.Width + 1
                Case 10
                    Me.Width = Me.qtbCode10.Left + Me.qtbCode10.Width + 1
                ' An out-of-range value (zero, negative or above 10) stores 10 but leaves Width as
                ' it was.
                Case Else
                    _Count = 10
            End Select

            With Me
                ' Under Resume Next, an error on one box moves on to the next statement instead of
                ' ending the setter.
                On Error Resume Next
                'Show/hide my code boxes
                If value <= 0 OrElse value > 10 Then _Count = 10
                Dim i As Integer
                ' Boxes 1 to _Count are shown, and a name that is not found is skipped.
                For i = 1 To _Count
                    Dim controlName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(controlName) Then
                        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                        qtb.Visible = True
                    End If
                Next

                ' At 10 every box has just been made visible, so there is nothing left to hide.
                If _Count = 10 Then Exit Property

                ' For a Count of 4, boxes 5 to 10 are hidden; their text stays in them.
                For j As Integer = _Count + 1 To 10
                    Dim controlName As String = "qtbCode" & j.ToString
                    If .Controls.ContainsKey(controlName) Then
                        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                        qtb.Visible = False
                    End If
                Next

            End With
        End Set
    End Property
    ''' <summary>
    ''' The initializer does not run the setter, so the starting width and visibility come from the
    ''' designer layout.
    ''' </summary>
    Private _Count As Integer = 10

    ''' <summary>
    ''' Empties all ten boxes, hidden ones included, whatever Count is.
    ''' </summary>
    Public Sub ClearField()
        With Me
            On Error Resume Next
            Dim sVal(Me.Count - 1) As String
            For i As Integer = 1 To 10
                Dim controlName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(controlName) Then
                    Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                    qtb.Clear()
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' After clearing every box, writes values(0) into qtbCode1, values(1) into qtbCode2 and so on.
    ''' The number filled is values.Length, not Count, so hidden boxes can receive text, and entries
    ''' past the tenth find no box and are dropped.
    ''' </summary>
    Public Sub SetValues(ByVal values As String())
        ClearField()
        ' A Nothing array leaves every box empty.
        If values Is Nothing Then Exit Sub
        With Me
            ' Any exception ends the loop silently; boxes already written keep their text and the
            ' later values are not applied.
            Try
                For i As Integer = 1 To values.Length

                    Dim controlName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(controlName) Then
                        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                        Dim s As String = values(i - 1)
                        qtb.Text = s

                        'added 4-28-2013
                        If (Me.CurrCodeDef).Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            ' For numeric codes each box goes through the same
                            ' FormatNumericTextBox call that GetValues uses, right after its text
                            ' is set.
                            FormatNumericTextBox(qtb)
                        End If
                        'end added

                    End If
                Next
            Catch generatedExceptionName As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Returns Count entries, in order from qtbCode1; the array is sized from Count, so hidden
    ''' boxes are never read.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        With Me
            ' Under Resume Next, a box that fails leaves its entry as Nothing and the loop goes
            ' on.
            On Error Resume Next
            Dim s(Me.Count - 1) As String
            For i As Integer = 1 To Me.Count

                Dim controlName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(controlName) Then
                    Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                    With Me.CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            ' Numeric codes come back in the form FormatNumericTextBox gives them.
                            ' Other codes are padded with spaces to the definition length when padvalues is True.
                            s(i - 1) = FormatNumericTextBox(qtb)
                        Else
                            If padvalues Then
                                ' The length comes from CurrCodeDef.Length and the fill character
                                ' is a space; with padvalues False the text is returned exactly as
                                ' typed.
                                s(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, .Length, " "c, True)
                            Else
                                s(i - 1) = qtb.Text
                            End If
                        End If
                    End With
                End If
            Next
            Return s
        End With
    End Function

    ''' <summary>
    ''' Unless the definition is alphanumeric, only keys whose character code is 48 to 57, the
    ''' digits 0 to 9, get through; every other key is marked handled and dropped.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode10.KeyPress, qtbCode9.KeyPress, qtbCode8.KeyPress, qtbCode7.KeyPress, qtbCode6.KeyPress, qtbCode5.KeyPress, qtbCode4.KeyPress, qtbCode3.KeyPress, qtbCode2.KeyPress, qtbCode1.KeyPress
        With Me

            If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If

            ' Backspace, code 8, is allowed again after the digit check has blocked it, so
            ' deleting still works in numeric boxes.
            If Asc(e.KeyChar) = 8 Then
                e.Handled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Selecting all the text on entry lets a typed value replace the old one in one pass.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode10.Enter, qtbCode9.Enter, qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, qtbCode3.Enter, qtbCode2.Enter, qtbCode1.Enter
        With Me
            Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            If qtb Is Nothing Then Exit Sub
            qtb.SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' Receives the codes chosen in the selector; an array of three fills boxes 1 to 3 whatever
    ''' Count is, and values past the tenth find no box.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        With Me
            On Error Resume Next
            ' A Nothing result leaves the current boxes untouched, because ClearField has not yet
            ' run.
            If s Is Nothing Then Exit Sub
            ' All boxes are cleared first, then boxes 1 to n are set. Boxes after the returned values stay empty.
            .ClearField()
            For i As Integer = 0 To s.Length - 1
                Dim controlName As String = "qtbCode" & (i + 1).ToString
                If .Controls.ContainsKey(controlName) Then
                    Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                    qtb.Text = s(i)

                    'added 4-28-2013
                    If (Me.CurrCodeDef).Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(qtb)
                    End If
                    'end added

                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Hands the selector the current values through ByRef: s is replaced by a new array of Count
    ''' entries and itemCount is set to Count.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        With Me
            On Error Resume Next
            ReDim s(Me.Count - 1)
            itemCount = Me.Count
            For i As Integer = 1 To Me.Count
                Dim controlName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(controlName) Then
                    Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                    With Me.CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            s(i - 1) = FormatNumericTextBox(qtb)
                        Else
                            ' Unlike GetValues, non-numeric values are always padded here; there
                            ' is no unpadded option.
                            s(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, .Length, " "c, True)
                        End If
                    End With
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Puts an icon on the selector button and clears its caption; if the icon lookup fails, the
    ''' button keeps its designer text.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me
            Try
                .btnPayCodeSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap
                .btnPayCodeSelections.Text = ""
            Catch generatedExceptionName As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Setting the definition at once applies its alignment and maximum length to all ten boxes
    ''' through EnforceDataDefinition; key handling, formatting and value exchange all read it back
    ''' through the getter.
    ''' </summary>
    Public Property CurrCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef

    ''' <summary>
    ''' Only stored; it is passed to the frmMasterFileSelect constructor when the button is clicked.
    ''' </summary>
    Public Property CurrDataTable As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property
    Private _currDataTable As DataTable

    ''' <summary>
    ''' Setting this lays the boxes out again at once through ChangeSelectionType.
    ''' </summary>
    Public Property CurrSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ChangeSelectionType(value)
        End Set
    End Property
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType

    ''' <summary>
    ''' Applies the definition to every box from 1 to 10, not only the visible ones: alphanumeric
    ''' codes are left-aligned and any other type right-aligned. MaxLength becomes def.Length, so a
    ''' Length of 3 stops typing after three characters.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        With Me
            Try
                For i As Integer = 1 To 10
                    Dim controlName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(controlName) Then
                        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                        With qtb
                            .TextAlign = CType(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right), HorizontalAlignment)
                            .ContentSpec = CType(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qSStextNormal, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qSStextNormal), TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
                            .MaxLength = def.Length
                        End With
                    End If
                Next
            Catch generatedExceptionName As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Formats boxes 1 to Count in place when the code is numeric; hidden boxes are left as they
    ''' are.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            On Error Resume Next
            With Me.CurrCodeDef
                If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            End With

            For i As Integer = 1 To .Count
                Dim controlName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(controlName) Then
                    Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls(controlName)
                    FormatNumericTextBox(qtb)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Each box is reformatted once it validates, so a numeric entry takes its formatted form as
    ''' soon as focus leaves the box.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode10.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated
        With Me
            On Error Resume Next
            If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            FormatNumericTextBox(qtb)
        End With
    End Sub

    ''' <summary>
    ''' Numeric boxes are formatted first, then a new selector opens modally, given the current data
    ''' table and sort mode.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        With Me
            Try
                If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)
                Me._SelectorForm = New frmMasterFileSelect("useevents", "EmpType", Me.CurrDataTable, False, Me.CurrSortMode)
                Me._SelectorForm.ShowDialog()
                ' The form is disposed after ShowDialog returns; any exception from opening or
                ' running it is swallowed without a message.
                Me._SelectorForm.Dispose()
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Repositions boxes 2 to 10 for a plain row or for range pairs and resizes the control;
    ''' qtbCode1 is never moved. Each loop stops at the first box number not found, because the
    ''' string indexer then returns Nothing.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        With Me
            Try
                Dim codeBoxName As String = "qtbCode"
                Dim RangeLabelNameBase As String = "lblRange_"

                'define stardard range separator size and location
                Dim singleSize As Drawing.Size = New Drawing.Size(479, 26)
                Dim rangeSize As Drawing.Size = New Drawing.Size(524, 26)
                Dim BoxWidth As Integer = 28
                Dim BoxSpacing As Integer = BoxWidth + 9
                Dim RangeSeparatorSpacing As Integer = BoxSpacing + 2
                Dim PairStart As Integer = 117
                Dim PairTop As Integer = 3
                Dim SeparatorStart As Integer = PairStart + BoxWidth
                Dim SeparatorTop As Integer = 7
                ' In range mode each pair takes 2 * 28 + 22 = 78, and the second box of a pair is
                ' pushed a further 39 (RangeSeparatorSpacing) right to leave room for its
                ' separator label.
                Dim SpacingWithRange As Integer = 2 * (BoxWidth) + 22
                Dim codeBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

                ' doRange is True only for Range, so labels reused in range mode are shown and
                ' labels found in the plain branch are hidden.
                Dim doRange As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
                If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                    .Size = rangeSize

                    'change controls to acommodate extra separator
                    For i As Integer = 2 To 10
                        codeBox = CType(.Controls(codeBoxName & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                        If codeBox Is Nothing Then Exit For
                        If i Mod 2 = 0 Then
                            ' Even-numbered boxes close a pair: box 2 goes to 117 + 0 * 78 + 39 =
                            ' 156 and box 4 to 117 + 78 + 39 = 234.
                            codeBox.Location = New Drawing.Point(PairStart + ((CInt(i / 2) - 1) * SpacingWithRange + RangeSeparatorSpacing), PairTop)
                            Dim RangeNum As Integer = CInt(i / 2)
                            Dim RangeLabelName As String = RangeLabelNameBase & RangeNum.ToString
                            Dim RangeLabel3 As Label = Nothing
                            ' Range labels lblRange_1 to lblRange_5 are created on the first range
                            ' layout and found by name on later ones.
                            If .Controls.ContainsKey(RangeLabelName) Then
                                RangeLabel3 = CType(.Controls(RangeLabelName), Label)
                                RangeLabel3.Visible = doRange
                                RangeLabel3.BringToFront()
                            Else
                                ' A new label copies the text and font of the designer's lblRange.
                                RangeLabel3 = New Label
                                With RangeLabel3
                                    .Name = RangeLabelName
                                    .Text = Me.lblRange.Text
                                    .Font = Me.lblRange.Font
                                End With
                                .Controls.Add(RangeLabel3)
                                With RangeLabel3
                                    ' Label n goes to 145 + 78 * (n - 1) at top 7; lblRange_1 at
                                    ' 145 starts where a 28-wide box at 117 ends.
                                    Dim sepLoc As Integer = SeparatorStart + SpacingWithRange * (RangeNum - 1)
                                    .Location = New Drawing.Point(sepLoc, SeparatorTop)
                                    .Visible = doRange
                                    .BringToFront()
                                End With
                            End If
                        Else
                            ' Odd-numbered boxes open a pair: box 3 goes to 117 + 1 * 78 = 195 and
                            ' box 5 to 273.
                            codeBox.Location = New Drawing.Point(PairStart + CInt((i - 1) / 2) * SpacingWithRange, PairTop)
                        End If
                        codeBox.BringToFront()
                    Next
                Else
                    ' The plain layout never creates labels; it only hides ones that already
                    ' exist.
                    For j As Integer = 2 To 10
                        Dim codeBox2 As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(.Controls(codeBoxName & j.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                        If codeBox2 Is Nothing Then Exit For
                        ' The plain-row step is 28 + 9 = 37, so box 2 sits at 154 and box 3 at
                        ' 191.
                        codeBox2.Location = New Drawing.Point(PairStart + (j - 1) * BoxSpacing, PairTop)
                        If j Mod 2 = 0 Then
                            Dim RangeNum As Integer = CInt(j / 2)
                            Dim RangeLabelName As String = RangeLabelNameBase & RangeNum.ToString
                            Dim RangeLabel2 As Label = Nothing
                            If .Controls.ContainsKey(RangeLabelName) Then
                                RangeLabel2 = CType(.Controls(RangeLabelName), Label)
                                RangeLabel2.Visible = doRange
                            End If
                        End If
                    Next
                    ' The control shrinks to 479 by 26 after the boxes move; range mode instead
                    ' grows to 524 by 26 before moving them.
                    .Size = singleSize
                End If
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Only stored, to be passed to the frmMasterFileSelect constructor.
    ''' </summary>
    Public Property CurrSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

    ''' <summary>
    ''' ClearField runs after InitializeComponent, so every box starts empty whatever text the
    ''' designer gave it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        With Me
            On Error Resume Next
            .ClearField()
        End With

    End Sub

End Class
