' Provides a row of up to ten code text boxes (qtbCode1 to qtbCode10) for entering master-file
' codes, either one after another or as from/to range pairs with a label between each pair. Count
' decides how many boxes show, CurrCodeDef sets their alignment, length and numeric handling, and
' CurrSelectionType rearranges them into single or range layout. Values go in through SetValues or
' the selector's ReturnData event and come out through GetValues or the SetupData event. The
' button opens frmMasterFileSelect over CurrDataTable in CurrSortMode, and that form talks back
' through the WithEvents field _SelectorForm.
Imports TELTANORSystem
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class ucRetSys

    ''' <summary>
    ''' Holds the selector form only while its dialog is open. WithEvents lets the SetupData and
    ''' ReturnData handlers below receive its events.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Number of visible code boxes, kept between 1 and 10. It starts at 10, so a new control shows
    ''' every box.
    ''' </summary>
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

    Public Sub New()

        ' Correo llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        On Error Resume Next
        ' ClearField clears all ten boxes whatever Count is. The On Error above keeps any failure
        ' here from stopping construction.
        ClearField()

    End Sub

    <System.ComponentModel.DefaultValue(10)> _
  <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Custom")> _
  Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The width is the right edge of the last visible box plus one pixel. For example,
            ' Count = 3 ends the control just past qtbCode3. Out-of-range values fall back to 10
            ' and leave Width as it was. ChangeSelectionType also sets Size, so whichever of the
            ' two runs last decides the final width.
            _Count = value
            Select Case value
                Case 1
                    Width = qtbCode1.Left + qtbCode1.Width + 1
                Case 2
                    Width = qtbCode2.Left + qtbCode2.Width + 1
                Case 3
                    Width = qtbCode3.Left + qtbCode3.Width + 1
                Case 4
                    Width = qtbCode4.Left + qtbCode4.Width + 1
                Case 5
                    Width = qtbCode5.Left + qtbCode5.Width + 1
                Case 6
                    Width = qtbCode6.Left + qtbCode6.Width + 1
                Case 7
                    Width = qtbCode7.Left + qtbCode7.Width + 1
                Case 8
                    Width = qtbCode8.Left + qtbCode8.Width + 1
                Case 9
                    Width = qtbCode9.Left + qtbCode9.Width + 1
                Case 10
                    Width = qtbCode10.Left + qtbCode10.Width + 1
                Case Else
                    _Count = 10
            End Select

            With Me
                On Error Resume Next
                ' _Count is corrected before the loops, so 0, negative or values above 10 show all
                ' ten boxes.
                If value <= 0 OrElse value > 10 Then _Count = 10

                For i As Integer = 1 To _Count
                    Dim qtbName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(qtbName) Then
                        Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                        qtb.Visible = True
                    End If
                Next i

                ' With all ten shown, there are no boxes left to hide.
                If _Count = 10 Then Return
                For i As Integer = _Count + 1 To 10
                    Dim qtbName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(qtbName) Then
                        Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                        qtb.Visible = False
                    End If
                Next i
            End With
        End Set
    End Property

    Public Sub ClearField()
        With Me
            On Error Resume Next
            ' Clears every box, not only the visible ones, so hidden boxes hold no leftover text
            ' either.
            Dim parr(Count - 1) As String
            For i As Integer = 1 To 10
                Dim qtbName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(qtbName) Then
                    Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                    qtb.Clear()
                End If
            Next i
        End With
    End Sub


    Public Sub SetValues(ByVal values As String())
        ' Clearing first means boxes with no matching entry in values end up empty. Entries past
        ' the tenth are skipped because no box with that name exists. Entries past Count still go
        ' into hidden boxes.
        ClearField()
        If values Is Nothing Then Return
        With Me
            Try
                For i As Integer = 1 To values.Length
                    Dim qtbName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(qtbName) Then
                        Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                        Dim value As String = values(i - 1)
                        qtb.Text = value
                        ' Numeric codes are reformatted as soon as they are set, so the displayed
                        ' text matches what GetValues returns.
                        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            FormatNumericTextBox(qtb)
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Returns exactly Count entries, one for each visible box in order. Numeric entries hold the
    ''' result of FormatNumericTextBox, which is also applied to the box itself. With On Error
    ''' Resume Next, a failing box leaves its entry as Nothing and the loop goes on to the next box.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim parr() As String

        With Me
            On Error Resume Next
            ReDim parr(Count - 1)
            For i As Integer = 1 To Count
                Dim qtbName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(qtbName) Then
                    Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                    With CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            parr(i - 1) = FormatNumericTextBox(qtb)
                        Else
                            ' When padvalues is True, alphanumeric codes are brought to exactly CurrCodeDef.Length
                            ' characters with spaces, so every entry has the same width.
                            If padvalues Then
                                parr(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, CurrCodeDef.Length, " "c, True)
                            Else
                                parr(i - 1) = qtb.Text
                            End If
                        End If
                    End With
                End If
            Next i
            Return parr
        End With
    End Function



    ''' <summary>
    ''' Runs only for numeric code definitions. Any key outside the digits 0 to 9 (codes 48 to 57)
    ''' is swallowed, except backspace (code 8), which is allowed through so entries can still be
    ''' edited.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress, qtbCode1.KeyPress
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Return
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode9.Enter, qtbCode8.Enter, qtbCode7.Enter, qtbCode6.Enter, qtbCode5.Enter, qtbCode4.Enter, qtbCode3.Enter, qtbCode2.Enter
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb Is Nothing Then Return
        ' Selecting all the text on entry lets a new code replace the old one by simply typing
        ' over it.
        tb.SelectAll()
    End Sub


    ''' <summary>
    ''' Copies the selector's result into the boxes in order: s(0) goes to qtbCode1 and so on.
    ''' Unlike SetValues, nothing is cleared first, so boxes past s.Length keep their earlier text.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        With Me
            On Error Resume Next
            If s Is Nothing Then Return
            For i As Integer = 0 To s.Length - 1
                Dim qtbName As String = "qtbCode" & (i + 1).ToString
                If .Controls.ContainsKey(qtbName) Then
                    Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                    qtb.Text = s(i)
                    If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(qtb)
                    End If
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Hands the selector the current entries. s is resized to Count and itemCount is set to match.
    ''' Alphanumeric codes are always padded with spaces to CurrCodeDef.Length here, as GetValues
    ''' does with its default argument.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData

        With Me
            On Error Resume Next
            ReDim s(Count - 1)
            itemCount = Count
            For i As Integer = 1 To Count
                Dim qtbName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(qtbName) Then
                    Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                    With CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            s(i - 1) = FormatNumericTextBox(qtb)
                        Else
                            s(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, CurrCodeDef.Length, " "c, True)
                        End If
                    End With
                End If
            Next i
        End With

    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If the icon cannot be loaded, the exception is ignored and the button keeps its
            ' designer text and image.
            btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap()
            btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Setting the definition applies it straight away to all ten boxes, hidden ones included,
    ''' through EnforceDataDefinition.
    ''' </summary>
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal WithEventsValue As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = WithEventsValue
            EnforceDataDefinition(WithEventsValue)
        End Set
    End Property
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal WithEventsValue As DataTable)
            _currDataTable = WithEventsValue
        End Set
    End Property
    ''' <summary>
    ''' Setting this rearranges the boxes and resizes the control through ChangeSelectionType.
    ''' </summary>
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal WithEventsValue As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = WithEventsValue
            ChangeSelectionType(WithEventsValue)
        End Set
    End Property

    ''' <summary>
    ''' Alphanumeric codes are left-aligned and any other type is right-aligned. MaxLength is set to
    ''' def.Length so typing cannot go past the code's defined width. Any exception ends the loop
    ''' silently, leaving later boxes unchanged.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        With Me
            Try
                For i As Integer = 1 To 10
                    Dim qtbName As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(qtbName) Then
                        Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                        With qtb
                            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANOREnumerations.TELTANORTextSpec.Text_NoRestriction, TELTANOREnumerations.TELTANORTextSpec.Text_NoRestriction)
                            .MaxLength = def.Length
                        End With
                    End If
                Next i

            Catch ex As Exception

            End Try
        End With

    End Sub

    ''' <summary>
    ''' Reformats every visible box, but only when the current definition is numeric. It is called
    ''' before the selector opens, so the boxes show formatted values while the dialog is up.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me
            On Error Resume Next
            If .CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Return
            For i As Integer = 1 To .Count
                Dim qtbName As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(qtbName) Then
                    Dim qtb As TELTANORTextBox = CType(.Controls(qtbName), TELTANORTextBox)
                    modGlobal.FormatNumericTextBox(qtb)
                End If
            Next i
        End With
    End Sub


    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated
        With Me
            On Error Resume Next
            ' Numeric boxes are reformatted as soon as validation completes, so users see the
            ' normalised value before moving on.
            If .CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Return
            Dim qtb As TELTANORTextBox = CType(sender, TELTANORTextBox)
            modGlobal.FormatNumericTextBox(qtb)
        End With
    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        With Me
            Try
                If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    .FormatNumericTextBoxes(sender, e)
                End If
                ' Shows the selector as a modal dialog over CurrDataTable in CurrSortMode. While
                ' it is open, its SetupData and ReturnData events reach the handlers above through
                ' _SelectorForm. It is disposed once the dialog closes, and any exception is
                ' swallowed.
                _SelectorForm = New frmMasterFileSelect("useevents", "retsys", .CurrDataTable, False, .CurrSortMode)
                _SelectorForm.ShowDialog()
                _SelectorForm.Dispose()

            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Lays out qtbCode2 to qtbCode10 relative to a left origin of 117 and a top of 3. qtbCode1 is
    ''' not moved here. In range mode, boxes are paired with a step of 64 between pairs (21 + 21 +
    ''' 22). The even box of each pair sits 32 past the odd one, and a range label sits at 138 plus
    ''' 64 for each earlier pair, at top 7. For example, box 2 goes to 149, box 3 to 181 and box 4
    ''' to 213, while label 1 goes to 138 and label 2 to 202. Otherwise boxes step by 30, so box 2
    ''' is at 147 and box 3 at 177.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        With Me

            Try
                Dim _singleControlSize As New System.Drawing.Size(409, 26)
                Dim _DoubleControlSize As New System.Drawing.Size(454, 26)
                Const _originalWidth As Integer = 21
                Const _qtbCode1_Left As Integer = _originalWidth + 9
                Const _qtbCode2_Left As Integer = _qtbCode1_Left + 2
                Const _qtbCode1_absLeft As Integer = 117
                Const _lblRange_kabs_left As Integer = _qtbCode1_absLeft + _originalWidth
                Const _qtbCode1_top As Integer = 3
                Const _lblRange_kabs_top As Integer = 7
                Const _qtbCodeX_Left As Integer = _originalWidth + _originalWidth + 22
                Const _qtbTextPrefix As String = "qtbCode"
                Const _lblRangePrefix As String = "lblRange_"
                Dim showRange As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
                If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                    .Size = _DoubleControlSize
                    For i As Integer = 2 To 10

                        ' A box name that is not found gives Nothing, which stops the layout at
                        ' the first missing box.
                        Dim qtb As TELTANORTextBox = CType(.Controls(_qtbTextPrefix & i.ToString), TELTANORTextBox)
                        If qtb Is Nothing Then Exit For
                        If i Mod 2 = 0 Then
                            With qtb
                                .Location = New System.Drawing.Point(_qtbCode1_absLeft + ((CInt(i / 2) - 1) * _qtbCodeX_Left) + _qtbCode2_Left, _qtbCode1_top)
                            End With
                            ' Both i / 2 here and (i - 1) / 2 below are whole numbers for even and
                            ' odd i respectively, so CInt does no rounding.
                            Dim slabel As Integer = CInt(i / 2)
                            Dim lblName As String = _lblRangePrefix & slabel.ToString
                            Dim lblRange As Label = Nothing
                            If .Controls.ContainsKey(lblName) Then
                                lblRange = CType(.Controls(lblName), Label)
                                lblRange.Visible = showRange
                                lblRange.BringToFront()
                            Else
                                ' A missing label is created by copying the text and font of the
                                ' designer's lblRange, so every pair shows the same separator.
                                lblRange = New Label
                                With lblRange
                                    .Name = lblName
                                    .Text = Me.lblRange.Text
                                    .Font = Me.lblRange.Font
                                End With
                                .Controls.Add(lblRange)
                                With lblRange
                                    Dim aleft As Integer = _lblRange_kabs_left + (_qtbCodeX_Left * (slabel - 1))
                                    .Location = New System.Drawing.Point(aleft, _lblRange_kabs_top)
                                    .Visible = showRange
                                    .BringToFront()
                                End With

                            End If
                        Else
                            With qtb
                                .Location = New System.Drawing.Point(_qtbCode1_absLeft + (CInt((i - 1) / 2) * _qtbCodeX_Left), _qtbCode1_top)
                            End With
                        End If
                        ' Bringing each box to the front keeps it on top of any range label that
                        ' overlaps it.
                        qtb.BringToFront()
                    Next
                Else
                    Dim j As Integer = 2
                    While j <= 10
                        Dim qtb As TELTANORTextBox = CType(.Controls(_qtbTextPrefix & j.ToString), TELTANORTextBox)
                        If qtb Is Nothing Then Exit While
                        With qtb
                            .Location = New System.Drawing.Point(_qtbCode1_absLeft + ((j - 1) * _qtbCode1_Left), _qtbCode1_top)
                        End With
                        If j Mod 2 = 0 Then
                            Dim slabel As Integer = CInt(j / 2)
                            Dim lblName As String = _lblRangePrefix & slabel.ToString
                            Dim lblRange As Label = Nothing
                            If .Controls.ContainsKey(lblName) Then
                                lblRange = CType(.Controls(lblName), Label)
                                ' In single mode existing labels are only hidden, never created.
                                ' showRange is False on this branch.
                                lblRange.Visible = showRange
                            End If
                        End If
                        j += 1
                    End While
                    ' 409x26 in single mode against 454x26 in range mode, which makes room for the
                    ' labels between pairs.
                    .Size = _singleControlSize

                End If

            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Stored only so it can be passed to the selector form when the button opens it.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal WithEventsValue As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = WithEventsValue
        End Set
    End Property
End Class
