''' <summary>
''' A user control that holds up to ten code text boxes, shows the first Count of them, and lays
''' them out either as a plain row or as from/to pairs with a range label between each pair. Callers
''' set CurrCodeDef for the alignment, length and numeric rules, then Count and CurrSelectionType,
''' and move values in and out through SetValues and GetValues. The button opens
''' frmMasterFileSelect, which pulls the current values through SetupData and pushes chosen ones
''' back through ReturnData. Every member finds its boxes by the name "qtbCode" &amp; n, so renaming
''' a box silently removes it from all of these paths.
''' </summary>
Public Class ucEthnicCode

    ''' <summary>
    ''' Number of visible code boxes; GetValues, SetupData and FormatNumericTextBoxes read only
    ''' boxes 1 to this value.
    ''' </summary>
    Private _Count As Integer = 10

    Public Sub New()
        InitializeComponent()

        On Error Resume Next
        ' ClearField does not touch CurrCodeDef, so it can run here before any code definition has
        ' been assigned.
        ClearField()
    End Sub


    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DefaultValue(10), _
    System.ComponentModel.Category("Custom")> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            _Count = value
            ' The control is narrowed to end one pixel past the last visible box; for example,
            ' Count = 3 gives a width of qtbCode3.Left + qtbCode3.Width + 1.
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
                    ' An out-of-range value falls back to ten boxes but leaves Me.Width as it was.
                    _Count = 10
            End Select
            Dim i As Integer

            On Error Resume Next
            If value <= 0 OrElse value > 10 Then _Count = 10
            ' Boxes 1 to _Count are shown; the loop below hides the rest, so lowering Count hides
            ' boxes without clearing their text.
            For i = 1 To _Count
                Dim _ctlName As String
                _ctlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(_ctlName) Then
                    Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    novoCtl = Me.Controls.Item(_ctlName)
                    novoCtl.Visible = True
                End If
            Next

            If _Count = 10 Then Exit Property
            Dim k As Integer
            For k = _Count + 1 To 10
                Dim _ctlName As String
                _ctlName = "qtbCode" & k.ToString
                If Me.Controls.ContainsKey(_ctlName) Then
                    Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    novoCtl = Me.Controls.Item(_ctlName)
                    novoCtl.Visible = False
                End If
            Next

        End Set
    End Property

    ''' <summary>
    ''' Empties all ten boxes, including hidden ones, so text cannot carry over into boxes that a
    ''' later Count change shows again.
    ''' </summary>
    Public Sub ClearField()
        Dim values() As String

        On Error Resume Next
        ReDim values(Count - 1)

        Dim i As Integer
        For i = 1 To 10
            Dim _ctlName As String
            _ctlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(_ctlName) Then
                Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                novoCtl = Me.Controls.Item(_ctlName)
                novoCtl.Clear()
            End If
        Next

    End Sub

    Public Sub SetValues(ByVal values() As String)
        ' Clearing first means boxes beyond values.Length end up empty instead of keeping old
        ' text.
        Call ClearField()
        If values Is Nothing Then Exit Sub
        Try
            Dim i As Integer
            ' Entries past the tenth have no matching box and are skipped. Count is not checked
            ' here, so hidden boxes can also receive values.
            For i = 1 To values.Length
                Dim _ctlName As String
                _ctlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(_ctlName) Then
                    Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    novoCtl = Me.Controls.Item(_ctlName)
                    Dim sval As String = values.GetValue(i - 1)
                    novoCtl.Text = sval
                    ' Reads CurrCodeDef for every entry, so it must be set before this call; any
                    ' exception ends the loop silently and leaves the remaining boxes unfilled.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(novoCtl)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Returns exactly Count entries, one per visible box. Numeric codes come back as
    ''' FormatNumericTextBox returns them, and other codes are padded or left raw depending on
    ''' padvalues.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim valores() As String
        ' With Resume Next, a failure while reading one box leaves its slot as Nothing and the
        ' loop carries on with the next box.
        On Error Resume Next
        ReDim valores(Count - 1)
        Dim i As Integer
        For i = 1 To Count
            Dim _ctlName As String
            _ctlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(_ctlName) Then
                Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                novoCtl = Me.Controls.Item(_ctlName)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        valores.SetValue(FormatNumericTextBox(novoCtl), i - 1)
                    Else
                        ' When padvalues is True, non-numeric codes are fixed to CurrCodeDef.Length with spaces (Chr(32))
                        ' as fill.
                        If padvalues Then
                            valores.SetValue(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(novoCtl.Text, .Length, Chr(32), True), i - 1)
                        Else
                            valores.SetValue(novoCtl.Text, i - 1)
                        End If
                    End If
                End With

            End If
        Next
        Return valores
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress
        ' Only alphanumeric codes accept any key. For every other code type, characters outside
        ' '0' to '9' (48 to 57) are swallowed, so '-' (45) is blocked.
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (8) falls in the blocked range above and is let through again here so the user
        ' can still delete.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, qtbCode10.Enter
        Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If txt Is Nothing Then Exit Sub
        ' Selecting all on entry lets a new code typed into a filled box replace the old one.
        txt.SelectAll()
    End Sub


    ''' <summary>
    ''' Declared WithEvents so the ReturnData and SetupData handlers below attach to each selector
    ''' form that btnPayCodeSelections_Click assigns here.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect


    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub

        Dim i As Integer

        ' Writes s(i) into box i + 1 without clearing the others. When s is shorter than ten, the
        ' boxes after it keep their text, and Count is not checked.
        For i = 0 To s.Length - 1
            Dim _ctlName As String
            _ctlName = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(_ctlName) Then
                Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                novoCtl = Me.Controls.Item(_ctlName)
                novoCtl.Text = s.GetValue(i)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(novoCtl)
                    End If
                End With

            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the selector's ByRef array with Count values built the same way as GetValues(True):
    ''' numeric codes are formatted, and other codes are fixed to CurrCodeDef.Length with spaces.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next


        ReDim s(Count - 1)
        itemCount = Count
        Dim i As Integer
        For i = 1 To Count
            Dim _ctlName As String
            _ctlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(_ctlName) Then
                Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                novoCtl = Me.Controls.Item(_ctlName)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(novoCtl)
                    Else
                        s(i - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(novoCtl.Text, .Length, Chr(32), True)
                    End If
                End With
            End If
        Next

    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Replaces the button caption with an icon; if the icon lookup fails, the button keeps
            ' its designer caption.
            btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Selector state shared across the control. The code definition drives formatting and key
    ''' filtering, while the table and sort mode are handed to frmMasterFileSelect when the button
    ''' is clicked.
    ''' </summary>
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            ' Applying the definition at assignment time means alignment and MaxLength change
            ' immediately, before any value is loaded.
            EnforceDataDefinition(value)

        End Set
    End Property

    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            ' Stored only; it is first used when the selector button passes it to
            ' frmMasterFileSelect.
            _currDataTable = value

        End Set
    End Property

    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Each assignment re-runs the layout, so setting Range repositions the boxes and shows
            ' the range labels straight away.
            ChangeSelectionType(value)
        End Set
    End Property

    ''' <summary>
    ''' Applies the definition to all ten boxes, hidden or not. Alphanumeric codes align left and
    ''' every other type aligns right, and each box's MaxLength becomes def.Length.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Try
            Dim i As Integer
            For i = 1 To 10
                Dim _ctlName As String
                _ctlName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(_ctlName) Then
                    Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    novoCtl = Me.Controls.Item(_ctlName)
                    With novoCtl
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text)
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has an event-handler signature but is called directly from btnPayCodeSelections_Click, and
    ''' it formats only the Count visible boxes.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub

        Dim i As Integer
        For i = 1 To Count
            Dim _ctlName As String
            _ctlName = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(_ctlName) Then
                Dim novoCtl As TELTANORSystem.GUI.Controls.TELTANORTextBox
                novoCtl = Me.Controls.Item(_ctlName)
                FormatNumericTextBox(novoCtl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reformats a numeric box after it passes validation, so typed digits take the same form as
    ''' values loaded through SetValues or ReturnData.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox
        txt = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        FormatNumericTextBox(txt)

    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            ' Formatting the visible boxes first means SetupData hands the selector the normalised
            ' values.
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                Me.FormatNumericTextBoxes(sender, e)
            End If
            _SelectorForm = New frmMasterFileSelect("useevents", "ethniccode", CurrDataTable, False, CType(CurrSortMode, frmMasterFileSelect.SortMode))
            ' ShowDialog blocks until the selector closes. Any ReturnData or SetupData events it
            ' raises in the meantime reach the handlers above, and the form is disposed once the
            ' dialog returns.
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Positions boxes 2 to 10 (box 1 is not moved) and shows or hides the lblRange_n labels. Range
    ''' mode widens the control to 524 pixels; any other mode sets it to 479.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try
            Dim sizer1 As New System.Drawing.Size(479, 26)
            Dim sizer2 As New System.Drawing.Size(524, 26)
            Dim codeWidth As Integer = 28
            ' In the plain layout each box starts 37 pixels after the previous one, for example
            ' box 2 at 117 + 37 = 154 and box 10 at 117 + 9 * 37 = 450.
            Dim rangeWidth As Integer = codeWidth + 9
            Dim lbl1 As Integer = rangeWidth + 2
            Dim lbl1Left As Integer = 117
            Dim lbl1Top As Integer = 3
            Dim lbl2Left As Integer = lbl1Left + codeWidth
            Dim lbl2Top As Integer = 7
            ' In range mode each from/to pair takes 78 pixels, which is 2 * 28 + 22.
            Dim pasoLabel As Integer = 2 * codeWidth + 22
            Dim CtrlName As String = "qtbCode"
            Dim rangeCtrlName As String = "lblRange_"
            Dim show As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = sizer2
                Dim i As Integer
                For i = 2 To 10 Step 1
                    Dim txtCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    txtCode = Me.Controls(CtrlName & i.ToString)
                    If txtCode Is Nothing Then Exit Sub
                    ' Even boxes are the "to" half of a pair, placed 39 pixels after their odd
                    ' partner. Box 2 lands at 117 + 0 * 78 + 39 = 156, and box 4 at 117 + 78 + 39
                    ' = 234.
                    If i Mod 2 = 0 Then
                        With txtCode


                            Dim scanLeft As Integer = lbl1Left + ((CInt(i / 2) - 1) * pasoLabel + lbl1)

                            .Location = New System.Drawing.Point(scanLeft, lbl1Top)
                        End With
                        Dim LblIndex As Integer = (i / 2)
                        Dim RangeLblName As String = rangeCtrlName & LblIndex.ToString
                        Dim lblControl As System.Windows.Forms.Label = Nothing

                        ' Range labels are created once from the lblRange template and reused on
                        ' later calls. Label n sits at 145 + 78 * (n - 1), top 7, so label 1 is at
                        ' 145, between box 1 at 117 and box 2 at 156.
                        If Me.Controls.ContainsKey(RangeLblName) Then
                            lblControl = Me.Controls.Item(RangeLblName)
                            lblControl.Visible = show
                            lblControl.BringToFront()
                        Else
                            lblControl = New System.Windows.Forms.Label
                            With lblControl
                                .Name = RangeLblName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With
                            Me.Controls.Add(lblControl)
                            With lblControl
                                Dim mlft As Integer = lbl2Left + pasoLabel * (LblIndex - 1)
                                .Location = New System.Drawing.Point(mlft, lbl2Top)
                                .Visible = show
                                .BringToFront()
                            End With
                        End If

                    Else
                        With txtCode
                            ' Odd boxes start each pair: box 3 is at 117 + 1 * 78 = 195 and box 9
                            ' at 117 + 4 * 78 = 429.
                            Dim scanLeft As Integer = lbl1Left + CInt((i - 1) / 2) * pasoLabel
                            .Location = New System.Drawing.Point(scanLeft, lbl1Top)
                        End With
                    End If

                    ' Bringing each box to the front keeps it above the range labels created for
                    ' the pair.
                    txtCode.BringToFront()
                Next i
            Else
                Dim i As Integer
                For i = 2 To 10 Step 1
                    Dim txtCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
                    txtCode = Me.Controls(CtrlName & i.ToString)
                    ' Unlike the range branch, which leaves the whole method when a box is
                    ' missing, this branch only leaves the loop, so the resize to sizer1 below
                    ' still runs.
                    If txtCode Is Nothing Then Exit For
                    With txtCode
                        Dim scanLeft As Integer = lbl1Left + (i - 1) * rangeWidth
                        .Location = New System.Drawing.Point(scanLeft, lbl1Top)
                    End With
                    If i Mod 2 = 0 Then
                        Dim ltop As Integer = i / 2
                        Dim RangeLblName As String = rangeCtrlName & (ltop).ToString
                        Dim lblControl As System.Windows.Forms.Label = Nothing
                        ' Only labels that already exist are hidden; none are created while the
                        ' control is out of range mode.
                        If Me.Controls.ContainsKey(RangeLblName) Then
                            lblControl = Me.Controls.Item(RangeLblName)
                            lblControl.Visible = show
                        End If
                    End If
                Next
                Me.Size = sizer1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stored only; it is cast to frmMasterFileSelect.SortMode when the selector form is created.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value

        End Set
    End Property

End Class
