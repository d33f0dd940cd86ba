' A user control that shows up to ten code text boxes named qtbCode1 to qtbCode10 and finds each
' one by building its name in a loop. The Count, CurrSelectionType and CurrCodeDef properties
' decide which boxes are visible, where they sit, how they align, their maximum length and whether
' input is filtered and formatted as numeric. Values come in through SetValues or through a
' frmMasterFileSelect dialog opened by the button. They go out through GetValues, or through the
' SetupData event when the dialog asks for them. Numeric formatting, padding and key filtering all
' branch on CurrCodeDef, so it should be set before values are read or written.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Public Class ucJobCategory

#Region " Private Variables"
    ''' <summary>
    ''' Declared WithEvents so the ReturnData and SetupData handlers below attach to it; each button
    ''' click replaces it with a new dialog.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Number of boxes in use, kept between 1 and 10; the Count setter stores 10 for any value
    ''' outside that range.
    ''' </summary>
    Private _Count As Integer = 10
    ''' <summary>
    ''' Passed to the selector dialog when it opens; the control itself never reads the table.
    ''' </summary>
    Private _currDataTable As DataTable
    ''' <summary>
    ''' Setting the matching property moves the boxes, through ChangeSelectionType.
    ''' </summary>
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    ''' <summary>
    ''' Only stored, then passed to the selector dialog when the button is clicked.
    ''' </summary>
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode

#End Region


#Region " Constructors and Destructors"

    Public Sub New()
        InitializeComponent()
        On Error Resume Next

        ' Empties all ten boxes, whatever Count is.
        Me.ClearField()

    End Sub

#End Region

#Region " Public Properties"

    <System.ComponentModel.Category("Custom")> _
    <System.ComponentModel.DefaultValue(10)> _
    <System.ComponentModel.Browsable(True)> _
    Public Property Count() As Integer
        Get
            Return Me._Count
        End Get
        Set(ByVal value As Integer)
            Me._Count = value

            ' Shrinks the control to the right edge of the last visible box plus one pixel; for
            ' example, Count 3 gives Width = qtbCode3.Left + qtbCode3.Width + 1. Out-of-range
            ' values leave Width unchanged. Setting CurrSelectionType later replaces this width
            ' with a fixed size.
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
                Case Else
                    Me._Count = 10
            End Select

            On Error Resume Next

            Dim i As Integer
            Dim strcontrolName As String
            ' Repeats the out-of-range fallback, so the loops below always run with a Count from 1
            ' to 10.
            If value <= 0 OrElse value > 10 Then Me._Count = 10

            ' Shows boxes 1 to Count here; the second loop hides the boxes from Count + 1 up to
            ' 10.
            For i = 1 To Me._Count
                strcontrolName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strcontrolName) Then
                    Dim qtbValue As TELTANORTextBox = CType(Me.Controls(strcontrolName), TELTANORTextBox)
                    qtbValue.Visible = True
                End If
            Next i

            ' With all ten boxes in use, there is nothing to hide.
            If Me._Count = 10 Then Exit Property

            For i = Me._Count + 1 To 10
                strcontrolName = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strcontrolName) Then
                    Dim qtbValue As TELTANORTextBox = CType(Me.Controls(strcontrolName), TELTANORTextBox)
                    qtbValue.Visible = False
                End If
            Next
        End Set
    End Property

#End Region

#Region " Public Methods"

    Public Sub ClearField()
        On Error Resume Next

        Dim pValues(Me.Count - 1) As String


        ' Clears all ten boxes, not just the first Count, so hidden boxes do not keep stale text.
        For i As Integer = 1 To 10
            Dim strControlName As String = "qtbCode" & i.ToString
            Dim qtbPayCode As TELTANORTextBox

            If Me.Controls.ContainsKey(strControlName) Then
                qtbPayCode = CType(Me.Controls(strControlName), TELTANORTextBox)
                qtbPayCode.Clear()
            End If
        Next

    End Sub

    Public Sub SetValues(ByVal values() As String)
        ' Clearing first means boxes past the end of values come out empty.
        ClearField()
        If (values Is Nothing) Then Exit Sub
        Try
            ' values(i - 1) goes into box i. Entries past the tenth have no matching box and are
            ' skipped, and entries can fill boxes beyond Count that are hidden.
            For i As Integer = 1 To values.Length
                Dim strControlName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(strControlName) Then
                    Dim qtbPayCode As TELTANORTextBox = CType(Me.Controls(strControlName), TELTANORTextBox)

                    qtbPayCode.Text = values(i - 1)
                    ' Any exception, including one while reading CurrCodeDef, ends the loop
                    ' through the empty Catch, so boxes filled before it keep their text.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(qtbPayCode)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        ' The result always has exactly Count entries; with On Error Resume Next, an entry whose
        ' box is missing or fails stays Nothing.
        Dim pValues(Me.Count - 1) As String

        For i As Integer = 1 To Me.Count
            Dim strControlName As String = "qtbCode" & i.ToString
            Dim qtbPayCode As TELTANORTextBox
            If Me.Controls.ContainsKey(strControlName) Then
                qtbPayCode = CType(Me.Controls(strControlName), TELTANORTextBox)

                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        pValues(i - 1) = FormatNumericTextBox(qtbPayCode)
                    Else
                        ' Unless padvalues is False, alphanumeric codes are padded with spaces to
                        ' the definition's length, so callers get fixed-width values.
                        If padvalues Then
                            pValues(i - 1) = GetFixedLengthString(qtbPayCode.Text, .Length, " "c, True)
                        Else
                            pValues(i - 1) = qtbPayCode.Text
                        End If
                    End If
                End With
            End If
        Next
        Return pValues
    End Function

#End Region

#Region "Test functions"

    Private Sub NumericKeyPressCheck(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles qtbCode1.KeyPress, _
        qtbCode2.KeyPress, _
        qtbCode3.KeyPress, _
        qtbCode4.KeyPress, _
        qtbCode5.KeyPress, _
        qtbCode6.KeyPress, _
        qtbCode7.KeyPress, _
        qtbCode8.KeyPress, _
        qtbCode9.KeyPress, _
        qtbCode10.KeyPress
        ' Only alphanumeric definitions skip the filter; every other code type is limited to
        ' digits.
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then
            Exit Sub
        End If

        ' Marking the key Handled swallows it, so signs, decimal points and control characters are
        ' rejected along with letters.
        If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If

        ' Backspace (character code 8) is allowed again so the user can still delete digits.
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles qtbCode1.Enter, _
    qtbCode2.Enter, _
    qtbCode3.Enter, _
    qtbCode4.Enter, _
    qtbCode5.Enter, _
    qtbCode6.Enter, _
    qtbCode7.Enter, _
    qtbCode8.Enter, _
    qtbCode9.Enter, _
    qtbCode10.Enter
        ' Returns early when the sender is not a TELTANORTextBox; otherwise selecting all the text
        ' lets typing replace the whole code.
        Dim qtbCode As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If (qtbCode Is Nothing) Then
            Exit Sub
        End If
        qtbCode.SelectAll()
    End Sub

#End Region

    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData

        On Error Resume Next
        ' Nothing from the dialog leaves every box as it was.
        If (s Is Nothing) Then Exit Sub
        Dim i As Integer
        ' s(i) goes into box i + 1. Unlike SetValues there is no ClearField first, so boxes past
        ' s.Length keep their old text. There is also no Count check, so hidden boxes can receive
        ' values.
        For i = 0 To s.Length - 1
            Dim strControlName As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(strControlName) Then
                Dim qtbPayCode As TELTANORTextBox = CType(Me.Controls(strControlName), TELTANORTextBox)

                qtbPayCode.Text = s(i)
                If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    FormatNumericTextBox(qtbPayCode)
                End If


            End If
        Next

    End Sub

    ''' <summary>
    ''' Both arguments are ByRef so the dialog receives the new array and the number of items in
    ''' use.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ' The array is resized to Count entries, one per visible box.
        ReDim s(Me.Count - 1)

        itemCount = Me.Count
        For i As Integer = 1 To Me.Count
            Dim strControlName As String = "qtbCode" & i.ToString
            Dim qtbcode As TELTANORTextBox
            If Me.Controls.ContainsKey(strControlName) Then
                qtbcode = CType(Me.Controls(strControlName), TELTANORTextBox)

                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(qtbcode)
                    Else
                        ' Alphanumeric codes are always padded here, while GetValues pads them
                        ' only when padvalues is True.
                        s(i - 1) = GetFixedLengthString(qtbcode.Text, .Length, " "c, True)
                    End If
                End With


            End If
        Next


    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Loads the icon by name; if that fails, the empty Catch leaves the button's designer
            ' image and text in place.
            Me.btnPayCodeSelections.Image = (TELTANORGlobal.GetTELTANORIcon("icoPROPS16")).ToBitmap()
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
            ' Setting a definition immediately reapplies alignment and maximum length to all ten
            ' boxes.
            EnforceDataDefinition(value)
        End Set
    End Property

    Public Property CurrDataTable() As System.Data.DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As System.Data.DataTable)
            _currDataTable = value
        End Set
    End Property

    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Setting the type repositions the boxes and range labels right away and resets the
            ' control's size.
            ChangeSelectionType(value)
        End Set
    End Property


    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)

        Try
            For i As Integer = 1 To 10
                Dim strControlName As String = "qtbCode" & i.ToString

                If Me.Controls.ContainsKey(strControlName) Then
                    Dim qtbPayCode As TELTANORTextBox
                    qtbPayCode = CType(Me.Controls(strControlName), TELTANORTextBox)
                    With qtbPayCode
                        ' Alphanumeric codes are left-aligned; any other type is right-aligned.
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORTextSpec.teltanorAllCharacters, TELTANORTextSpec.teltanorAllCharacters)
                        ' The same Length is used when GetValues and SetupData pad alphanumeric
                        ' codes with spaces.
                        .MaxLength = def.Length
                    End With
                End If

            Next
        Catch ex As Exception
            'do nothing.  Any unset variable will simply not be set
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause; the button click calls it directly and passes along its own sender
    ''' and arguments.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        Dim definition As frmEmployeeAdvancedSearchEx.MasterfileCodeDef = Me.CurrCodeDef
        If definition.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            Exit Sub
        End If

        ' Only boxes 1 to Count are reformatted; hidden boxes stay as they are.
        For i As Integer = 1 To Me.Count
            Dim strControlName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(strControlName) Then
                Dim qtbPayCode As TELTANORTextBox
                qtbPayCode = CType(Me.Controls(strControlName), TELTANORTextBox)
                FormatNumericTextBox(qtbPayCode)
            End If

        Next
    End Sub

    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles qtbCode1.Validated, _
        qtbCode2.Validated, _
        qtbCode3.Validated, _
        qtbCode4.Validated, _
        qtbCode5.Validated, _
        qtbCode6.Validated, _
        qtbCode7.Validated, _
        qtbCode8.Validated, _
        qtbCode9.Validated, _
        qtbCode10.Validated

        On Error Resume Next

        ' Numeric boxes are reformatted when focus leaves them; other code types are left as
        ' typed.
        Dim definition As frmEmployeeAdvancedSearchEx.MasterfileCodeDef = Me.CurrCodeDef
        If definition.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
            Exit Sub
        End If

        Dim qtbPayCode As TELTANORTextBox = CType(sender, TELTANORTextBox)
        FormatNumericTextBox(qtbPayCode)

    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPayCodeSelections.Click
        Try

            ' Visible numeric boxes are reformatted before the dialog opens.
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                FormatNumericTextBoxes(sender, e)
            End If


            ' The dialog gets the current table and sort mode, and gets this control's values
            ' through SetupData rather than as a constructor argument.
            _SelectorForm = New frmMasterFileSelect("useevents", "jobcat", Me.CurrDataTable, False, Me.CurrSortMode)

            ' ShowDialog blocks until the dialog closes. It is disposed right after, and the field
            ' keeps referring to the disposed instance until the next click.
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try

#Region "Variables"
            Dim qtbLocationCode As TELTANORTextBox
            Dim ctr As Integer
            Dim curraxis As Integer


            ' size variables
            Dim origsize As New Size(500, 26)
            ' The range layout is 17 pixels wider than the single layout (517 versus 500) to fit
            ' the range labels.
            Dim rangesize As New Size(500 + 17, 26)
            Dim basicWidth As Integer = 30
            Dim basicGap As Integer = basicWidth + 9
            Dim origGap As Integer = basicGap + 2
            Dim firstGap As Integer = 117
            Dim firstAxis As Integer = 3
            Dim firstLabel As Integer = firstGap + basicWidth
            Dim labelsecondaryaxis As Integer = 7
            ' Each pair of boxes with its label takes 2 * 30 + 22 = 82 pixels; origGap works out
            ' to 41 and basicGap to 39.
            Dim rangeGap As Integer = 2 * basicWidth + 22
            Dim qtbTxtboxstr As String = "qtbCode"
            Dim rangestrLabelstr As String = "lblRange_"
            Dim isrange As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

#End Region

            ' In range mode the boxes are treated as from/to pairs, and a label goes between box
            ' 2k - 1 and box 2k.
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                'set to size larger by 17 pixels and expand
                Me.Size = rangesize

                ' Box 1 keeps its designer position; boxes beyond Count are not moved.
                For ctr = 2 To Me.Count
                    ' The ControlCollection string indexer returns Nothing for a missing name, so
                    ' the check below ends the loop at the first missing box.
                    qtbLocationCode = CType(Me.Controls(qtbTxtboxstr & ctr.ToString), TELTANORTextBox)
                    If qtbLocationCode Is Nothing Then Exit For

                    If ctr Mod 2 = 0 Then
                        With qtbLocationCode
                            ' An even box is placed 41 pixels into its pair slot: box 2 at 117 + 0
                            ' + 41 = 158 and box 4 at 117 + 82 + 41 = 240.
                            .Location = New Point(firstGap + ((CInt(ctr / 2) - 1) * rangeGap + origGap), firstAxis)
                        End With

                        curraxis = ctr / 2
                        Dim rangestr As String = rangestrLabelstr & curraxis.ToString
                        Dim curRangeControl As Label = Nothing
                        If Me.Controls.ContainsKey(rangestr) Then
                            curRangeControl = CType(Me.Controls(rangestr), Label)
                            With curRangeControl
                                .Visible = isrange
                                .BringToFront()
                            End With
                        Else
                            ' The label is created only once and named so later calls find it
                            ' through ContainsKey; it copies the text and font of lblRange.
                            curRangeControl = New Label()
                            With curRangeControl
                                .Name = rangestr
                                .Text = Me.lblRange.Text
                                .Font = Me.lblRange.Font
                            End With
                            Me.Controls.Add(curRangeControl)
                            'set its location
                            Dim thisLabelLocation As Integer = firstLabel + rangeGap * (curraxis - 1)
                            With curRangeControl
                                .Location = New Point(thisLabelLocation, labelsecondaryaxis)
                                .Visible = isrange
                                .BringToFront()
                            End With
                        End If
                    Else
                        With qtbLocationCode
                            ' An odd box starts its pair slot: box 3 at 117 + 1 * 82 = 199 and box
                            ' 5 at 117 + 2 * 82 = 281.
                            .Location = New Point(firstGap + (CInt((ctr - 1) / 2) * rangeGap), firstAxis)
                        End With
                    End If
                    qtbLocationCode.BringToFront()
                Next
                ' Returns here so the single-mode size set at the end does not replace the range
                ' size.
                Exit Sub
            End If

            For ctr = 2 To Me.Count
                qtbLocationCode = CType(Me.Controls(qtbTxtboxstr & ctr.ToString), TELTANORTextBox)
                If qtbLocationCode Is Nothing Then Exit For
                With qtbLocationCode
                    ' Single mode puts boxes 39 pixels apart: box 2 at 117 + 39 = 156 and box 10
                    ' at 117 + 9 * 39 = 468.
                    .Location = New Point(firstGap + ((ctr - 1) * basicGap), firstAxis)
                End With
                ' Range labels that already exist are hidden here because isrange is False; single
                ' mode never creates them.
                If ctr Mod 2 = 0 Then
                    curraxis = ctr / 2
                    Dim strRangeName As String = rangestrLabelstr & curraxis.ToString
                    Dim curRangeControl As Label = Nothing
                    If Me.Controls.ContainsKey(strRangeName) Then
                        curRangeControl = CType(Me.Controls(strRangeName), Label)
                        With curRangeControl
                            .Visible = isrange
                        End With
                    End If
                End If
            Next
            ' This fixed size replaces any width set earlier by the Count setter.
            Me.Size = origsize

        Catch ex As Exception

        End Try
    End Sub

    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            ' The setter only stores the value; nothing is re-laid out.
            _currSortMode = value

        End Set
    End Property


End Class
