' Drives a row of up to ten code text boxes, qtbCode1 to qtbCode10, used to enter or pick codes,
' with a button that opens a frmMasterFileSelect picker. The current code definition decides
' whether the boxes take digits only, how they are aligned, their maximum length, and how values
' are formatted or padded when read back. Count decides how many boxes are visible and how many
' values GetValues and the picker exchange. Switching the selection type re-lays the boxes out as
' free-standing fields or as pairs joined by copies of lblRange. Set CurrCodeDef before loading or
' reading values, since nearly every path reads its Type.
Imports TELTANORSystem.ConstantsAndStructures

Public Class ucRaceEthnic

#Region "Directives"

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Recreated on every button click and disposed after its dialog closes; WithEvents lets its
    ''' ReturnData and SetupData events reach the handlers below.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

    ''' <summary>
    ''' Number of boxes in use; it always ends up between 1 and 10, matching the DefaultValue of 10
    ''' on the Count property.
    ''' </summary>
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
#End Region

    Public Sub New()

        InitializeComponent()

        With Me
            On Error Resume Next
            ' Clears all ten boxes; any error during construction is ignored.
            .ClearField()
        End With
    End Sub

#Region "Control Public Properties"
    <ComponentModel.Category("Custom")> _
    <ComponentModel.DefaultValue(10)> _
    <ComponentModel.Browsable(True)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)

            ' The raw value is stored first; values outside 1 to 10 are reset to 10 below.
            Me._Count = value

            ' The control's width is trimmed to end one pixel past the last visible box, e.g.
            ' Count = 3 gives qtbCode3.Left + qtbCode3.Width + 1. An out-of-range value such as 0
            ' or 11 leaves the width as it was.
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
                    Me._Count = 10
            End Select

            On Error Resume Next
            If value <= 0 OrElse value > 10 Then
                Me._Count = 10
            End If
            Dim ind As Integer
            Dim txtID As String

            Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

            ' Shows boxes 1 to Count. Boxes missing from Controls are skipped.
            For ind = 1 To _Count
                txtID = String.Concat("qtbCode", ind.ToString)
                If Me.Controls.ContainsKey(txtID) Then
                    txtBox = DirectCast(Me.Controls.Item(txtID), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    txtBox.Visible = True
                End If
            Next

            ' With all ten boxes shown there is nothing to hide.
            If _Count = 10 Then Exit Property

            Dim i As Integer
            Dim keyTxt As String
            Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

            ' Hides the boxes past Count, e.g. Count = 3 hides qtbCode4 to qtbCode10.
            For i = _Count + 1 To 10
                keyTxt = String.Concat("qtbCode", i.ToString)
                If Me.Controls.ContainsKey(keyTxt) Then
                    currTextBox = DirectCast(Me.Controls.Item(keyTxt), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    currTextBox.Visible = False
                End If
            Next

        End Set
    End Property
#End Region

#Region "Control Static Procedures"

    ''' <summary>
    ''' Empties every one of the ten boxes, including hidden ones past Count; errors are ignored.
    ''' </summary>
    Public Sub ClearField()
        On Error Resume Next
        Dim s(Me.Count - 1) As String
        Dim ind As Integer
        Dim txtID As String

        Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

        For ind = 1 To 10
            txtID = String.Concat("qtbCode", ind.ToString)
            If Me.Controls.ContainsKey(txtID) Then
                txtBox = DirectCast(Me.Controls.Item(txtID), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                txtBox.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears all boxes, then writes values(0) into qtbCode1, values(1) into qtbCode2 and so on. A
    ''' Nothing array leaves the boxes empty.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()

        If values Is Nothing Then Exit Sub
        Dim i As Integer
        Dim txtBoxKey As String
        Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Dim currVal As String

        Try
            ' Loops over the whole array, not just Count, so entries can land in hidden boxes;
            ' entries past the tenth find no box and are skipped.
            For i = 1 To values.Length
                txtBoxKey = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(txtBoxKey) Then
                    currTextBox = DirectCast(Me.Controls.Item(txtBoxKey), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    currVal = values(i - 1)
                    currTextBox.Text = currVal
                    ' Numeric definitions get each box formatted as it is filled, the same as
                    ' after a picker return or validation.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(currTextBox)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns exactly Count values, one per visible box in order, e.g. Count = 3 gives a
    ''' three-element array from qtbCode1 to qtbCode3. Numeric values come from
    ''' FormatNumericTextBox, which also updates the box. Because errors are ignored, a failing box
    ''' leaves its element as Nothing rather than stopping the call.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        Dim s() As String
        ReDim s(Me.Count - 1)
        Dim ind As Integer
        Dim txtID As String
        Dim txtBox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        For ind = 1 To Me.Count
            txtID = String.Concat("qtbCode", ind.ToString)
            If Me.Controls.ContainsKey(txtID) Then
                txtBox = DirectCast(Me.Controls.Item(txtID), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(ind - 1) = FormatNumericTextBox(txtBox)
                    Else
                        ' Alphanumeric codes are padded with spaces to the defined code length when padvalues is True.
                        If padvalues Then
                            s(ind - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(
                                txtBox.Text, .Length, " "c, True)
                        Else
                            s(ind - 1) = txtBox.Text
                        End If
                    End If
                End With

            End If
        Next

        Return s

    End Function

#End Region

#Region "Control Event Handlers"

    ''' <summary>
    ''' Applies only when the definition is not Alphanumeric: any character outside ASCII 48 to 57
    ''' (the digits) is swallowed.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode10.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (ASCII 8) is let through again after the digit check has rejected it, so users
        ' can still delete.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If


    End Sub

    ''' <summary>
    ''' Selects the whole contents on entry so typing replaces the old code.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter
        Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If currTextBox Is Nothing Then Exit Sub
        currTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Raised by the picker with the chosen codes; s(0) goes into qtbCode1, s(1) into qtbCode2, and
    ''' so on. Existing boxes are overwritten but not cleared first, so boxes past the end of s keep
    ''' their text.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub
        Dim i As Integer
        Dim txtBoxKey As String

        Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

        For i = 0 To s.Length - 1
            txtBoxKey = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(txtBoxKey) Then
                currTextBox = DirectCast(Me.Controls.Item(txtBoxKey), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                currTextBox.Text = s(i)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(currTextBox)
                    End If
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Answers the picker's request for the current codes. The array is resized to Count and
    ''' itemCount reports Count. Alphanumeric values are always padded here, unlike GetValues, where
    ''' padding can be turned off.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Me.Count
        Dim i As Integer
        Dim txtBoxKey As String
        Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

        For i = 1 To Me.Count
            txtBoxKey = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(txtBoxKey) Then
                currTextBox = DirectCast(Me.Controls.Item(txtBoxKey), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(currTextBox)
                    Else
                        s(i - 1) = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(
                            currTextBox.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next

    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If the icon cannot be loaded the exception is swallowed, so the button keeps its
            ' designer text and image.
            btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Setting a definition immediately restyles all ten boxes. The key filter, the formatting and
    ''' the padding read this property each time they run.
    ''' </summary>
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' Handed to the picker as its data source when the button is clicked; it is only stored here.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this re-lays the boxes out at once through ChangeSelectionType.
    ''' </summary>
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value

            ChangeSelectionType(value)


        End Set
    End Property
    ''' <summary>
    ''' Applies the definition to all ten boxes, visible or not: left-aligned for Alphanumeric,
    ''' right-aligned otherwise, and MaxLength equal to def.Length. Any exception stops the loop and
    ''' is swallowed, so later boxes keep their old settings.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Dim i As Integer
        Dim txtBoxKey As String
        Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Try
            For i = 1 To 10
                txtBoxKey = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(txtBoxKey) Then
                    currTextBox = DirectCast(Me.Controls.Item(txtBoxKey), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    With currTextBox
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                         HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                           TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qstsDefault, _
                                            TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qstsDefault)
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reformats every visible box when the definition is Numeric, and does nothing otherwise. It
    ''' is called directly from the button click, not wired to an event.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub

            Dim i As Integer
            Dim txtBoxKey As String
            Dim currTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox

            For i = 1 To Me.Count
                txtBoxKey = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(txtBoxKey) Then
                    currTextBox = DirectCast(Me.Controls.Item(txtBoxKey), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    FormatNumericTextBox(currTextBox)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Shared by all ten boxes; after a numeric box passes validation its text is reformatted.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode10.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated
        On Error Resume Next
        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            ' sender is cast because one handler serves every box.
            Dim currTextbox As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
            FormatNumericTextBox(currTextbox)

        End With
    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try

            ' Numeric boxes are formatted before the picker opens.
            If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)

            ' The stored sort mode is cast to the picker's own SortMode enum, so the mapping
            ' depends on the two enums sharing numeric values.
            _SelectorForm = New frmMasterFileSelect("useevents", "raceethnic", CurrDataTable, False, CType(CurrSortMode, frmMasterFileSelect.SortMode))


            ' Modal: while the dialog is open, the SetupData and ReturnData handlers above fill
            ' the picker and receive its result. The form is disposed right after it closes.
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Positions qtbCode2 to qtbCode10 for the given mode; qtbCode1 is never moved and acts as the
    ''' anchor at x = 117.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try
            ' sz1 (524 wide) is for range mode and sz2 (479 wide) for list mode; both are 26 high.
            Dim sz2 As New System.Drawing.Size(479, 26)
            Dim sz1 As New System.Drawing.Size(524, 26)
            Dim lblWidth As Integer = 28
            Dim txtWidth As Integer = lblWidth + 9
            Dim txtInitialX As Integer = txtWidth + 2
            Dim txtStartX As Integer = 117
            Dim txtInitialY As Integer = 3
            Dim lblInitialX As Integer = txtStartX + lblWidth
            Dim lblInitialY As Integer = 7
            ' rangeStep = 2 * 28 + 22 = 78 pixels between the starts of consecutive box pairs.
            Dim rangeStep As Integer = 2 * lblWidth + 22
            Dim txtBoxKeyRoot As String = "qtbCode"
            Dim lblKeyRoot As String = "lblRange_"

            ' Range labels are visible only in Range mode.
            Dim viz As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then

                Me.Size = sz1


                Dim i As Integer
                Dim currTextbox As TELTANORSystem.GUI.Controls.TELTANORTextBox

                ' Odd boxes start a pair and even boxes end it. For example qtbCode2 goes to 117 +
                ' 0 * 78 + 39 = 156, qtbCode3 to 117 + 1 * 78 = 195, and qtbCode4 to 117 + 78 + 39
                ' = 234.
                For i = 2 To 10
                    currTextbox = DirectCast(Me.Controls(txtBoxKeyRoot & i.ToString), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)

                    ' A missing box jumps past the rest of the layout. The width has already been
                    ' set to sz1, so the later boxes keep their old places.
                    If currTextbox Is Nothing Then GoTo ErrorHandler
                    If i Mod 2 = 0 Then

                        currTextbox.Location = New Point(txtStartX + ((CInt(i / 2) - 1) * rangeStep + txtInitialX), txtInitialY)


                        ' i is even here, so i / 2 is exact; lblRange_1 sits between boxes 1 and
                        ' 2, lblRange_2 between 3 and 4, and so on up to lblRange_5.
                        Dim j As Integer = i / 2
                        Dim keySpec As String = lblKeyRoot & j.ToString
                        Dim currLabel As System.Windows.Forms.Label = Nothing
                        If Me.Controls.ContainsKey(keySpec) Then
                            currLabel = DirectCast(Me.Controls.Item(keySpec), Windows.Forms.Label)
                            currLabel.Visible = viz
                            currLabel.BringToFront()
                        Else
                            ' Labels are created once, copying the text and font of the designer's
                            ' lblRange, and then reused on later switches.
                            currLabel = New Label
                            With currLabel
                                .Name = keySpec
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With

                            Me.Controls.Add(currLabel)
                            With currLabel
                                ' Label x is 145 + 78 * (j - 1), e.g. 145 for j = 1 and 223 for j
                                ' = 2, which places it between the pair's two boxes.
                                Dim xx As Integer = lblInitialX + rangeStep * (j - 1)
                                .Location = New Point(xx, lblInitialY)
                                .Visible = viz
                                .BringToFront()

                            End With
                        End If
                    Else
                        currTextbox.Location = New Point(txtStartX + CInt((i - 1) / 2) * rangeStep, txtInitialY)

                    End If
                    ' Brings each box above any label it overlaps.
                    currTextbox.BringToFront()
                Next

            Else
                Dim i As Integer
                Dim currTextbox As TELTANORSystem.GUI.Controls.TELTANORTextBox


                For i = 2 To 10
                    currTextbox = DirectCast(Me.Controls(txtBoxKeyRoot & i.ToString), Global.TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    If currTextbox Is Nothing Then Exit For

                    ' In list mode the boxes are spaced 37 pixels apart, e.g. qtbCode2 at 154 and
                    ' qtbCode10 at 450.
                    currTextbox.Location = New Point(txtStartX + ((i - 1) * txtWidth), txtInitialY)


                    If i Mod 2 = 0 Then
                        'we have to hide our lblRange
                        Dim j As Integer = i / 2
                        Dim keySpec As String = lblKeyRoot & j.ToString
                        Dim currLabel As System.Windows.Forms.Label = Nothing
                        If Me.Controls.ContainsKey(keySpec) Then
                            currLabel = DirectCast(Me.Controls.Item(keySpec), Windows.Forms.Label)
                            ' Existing range labels are hidden; none are created in this mode.
                            currLabel.Visible = viz
                        End If
                    End If
                Next

                ' The width is set after the loop, so it is applied even when a missing box ended
                ' the loop early.
                Me.Size = sz2

            End If


ErrorHandler:
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stored only so that the button click can pass it to the picker.
    ''' </summary>
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return Me._currSortMode
        End Get
        Set(ByVal Value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            Me._currSortMode = Value
        End Set
    End Property

#End Region

End Class
