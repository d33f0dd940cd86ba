' Provides a user control of up to ten code text boxes (qtbCode1 to qtbCode10) for entering
' termination reason codes, either as single values or in pairs separated by copies of lblRange,
' plus a button that opens a frmMasterFileSelect picker. CurrCodeDef sets the boxes' alignment and
' maximum length, and decides whether numeric formatting and digit-only typing apply. Count and
' CurrSelectionType decide how many boxes show and where they sit. Values come in through
' SetValues and the picker's ReturnData event, and go out through GetValues and the SetupData
' event, each path finding a box by building "qtbCode" plus a 1-based index. Count and
' CurrSelectionType both set the control's width, so whichever is set last decides it.
Imports TELTANORSystem.TELTANORNetBase

Public Class ucTerminationReason

#Region " Construction/Definition "

    ''' <summary>
    ''' Clears every box once the designer controls exist; On Error Resume Next keeps a failure in
    ''' ClearField from aborting construction.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next
        ClearField()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the picker's ReturnData and SetupData events reach the handlers
    ''' below; each button click replaces it with a new dialog.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect

#End Region

    ''' <summary>
    ''' Number of boxes in use, 1 to 10; it sizes the arrays in GetValues and the SetupData handler
    ''' and bounds their loops.
    ''' </summary>
    Private _Count As Integer = 10
    <System.ComponentModel.Browsable(True), System.ComponentModel.DefaultValue(10), System.ComponentModel.Category("Custom")> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The value is stored first and corrected below if it is out of range.
            _Count = value
            ' Width is trimmed to end one pixel past the last box in use, e.g. a value of 3 gives
            ' qtbCode3.Left + qtbCode3.Width + 1.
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
                ' For 0, negative values or values above 10 the width is left unchanged, and all
                ' ten boxes end up visible.
                Case Else
                    _Count = 10
            End Select

            On Error Resume Next
            If value <= 0 OrElse value > 10 Then
                _Count = 10
            End If
            Dim i As Integer
            ' Shows boxes 1 to _Count; a name without a matching control is skipped.
            For i = 1 To _Count Step 1
                Dim oName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(oName) Then
                    Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                    txt.Visible = True
                End If
            Next
            ' With all ten boxes in use, nothing needs hiding.
            If _Count = 10 Then
                Return
            End If
            ' Hides the remaining boxes, e.g. a count of 3 hides qtbCode4 to qtbCode10.
            For i = _Count + 1 To 10 Step 1
                Dim oName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(oName) Then
                    Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                    txt.Visible = False
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Empties all ten boxes, hidden ones included, whatever Count is.
    ''' </summary>
    Public Sub ClearField()
        On Error Resume Next


        Dim chrArray(Count - 1) As String
        Dim i As Integer
        For i = 1 To 10 Step 1
            Dim oName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(oName) Then
                Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                txt.Clear()
            End If
        Next
    End Sub

#Region " Value Management "

    ''' <summary>
    ''' Loads values in order into qtbCode1, qtbCode2 and so on; entries past the tenth find no box
    ''' and are dropped, and entries past Count still go into hidden boxes.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ' Clearing first leaves boxes beyond the array's length empty, and a Nothing array just
        ' clears the control.
        ClearField()

        If values Is Nothing Then
            Return
        End If

        ' Any exception stops loading at that point and is swallowed, keeping the boxes filled so
        ' far.
        Try
            Dim i As Integer
            For i = 1 To values.Length Step 1
                Dim oName As String = "qtbCode" & CStr(i)
                If Me.Controls.ContainsKey(oName) Then
                    Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                    Dim value As String = values(i - 1)
                    txt.Text = value
                    ' Numeric codes are reformatted right after loading, in the same way as when a
                    ' box is validated.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        FormatNumericTextBox(txt)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns one string per box up to Count, in box order, and a missing box leaves Nothing in
    ''' its slot. Numeric codes come back as FormatNumericTextBox returns them. Other codes are
    ''' fixed to CurrCodeDef.Length with spaces, or returned as raw text when padvalues is False.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next : Dim values(Count - 1) As String
        Dim i As Integer
        For i = 1 To Count Step 1
            Dim oName As String = "qtbCode" & CStr(i)
            If Me.Controls.ContainsKey(oName) Then
                Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                With CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        values(i - 1) = FormatNumericTextBox(txt)
                    Else
                        If padvalues Then
                            values(i - 1) = CoreRoutines.GetFixedLengthString(txt.Text, .Length, " "c, True)
                        Else
                            values(i - 1) = txt.Text
                        End If
                    End If
                End With
            End If
        Next
        Return values
    End Function

#End Region

#Region " Default Control Event Handlers "

    ''' <summary>
    ''' Filters typing for every code type except Alphanumeric.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress, qtbCode10.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then
            Exit Sub
        End If
        ' Character codes 48 to 57 are the digits 0 to 9; any other key is swallowed.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then ' Must be either numbers, or the allowed characters
            e.Handled = True
        End If
        ' Code 8 is backspace, allowed again after the digit check rejected it.
        If Asc(e.KeyChar) = 8 Then e.Handled = False ' If a backspace, do nothing
    End Sub

    ''' <summary>
    ''' Selects the whole contents on entry, so typing replaces the old code.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter
        Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If txt Is Nothing Then
            Return
        End If
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Copies picker results into the boxes in order, s(0) into qtbCode1. Entries beyond the tenth
    ''' box find no control and are skipped, and numeric codes are reformatted.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next

        If s Is Nothing Then Exit Sub
        Dim i As Integer
        For i = 0 To s.Length - 1 Step 1
            Dim oName As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(oName) Then
                Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                txt.Text = s(i)

                Select Case CurrCodeDef.Type
                    Case frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric
                        FormatNumericTextBox(txt)
                    Case Else
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Hands the picker the current entries: s is replaced with a Count-length array and itemCount
    ''' is set to Count. Unlike GetValues, non-numeric text here is always padded to
    ''' CurrCodeDef.Length.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next

        ReDim s(Count - 1)
        itemCount = Count
        Dim i As Integer
        For i = 1 To Count Step 1
            Dim oName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(oName) Then
                Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                With CurrCodeDef
                    If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = FormatNumericTextBox(txt)
                    Else
                        s(i - 1) = CoreRoutines.GetFixedLengthString(txt.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Puts the icon on the selector button and blanks its caption; if the icon cannot be loaded,
    ''' the button keeps its designer look.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap : btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Control and Data Management "

    ''' <summary>
    ''' Definition of the code being edited; its Type and Length drive formatting, key filtering,
    ''' padding and MaxLength throughout the control.
    ''' </summary>
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            ' Assigning applies the definition to the boxes at once, so set it before loading or
            ' reading values.
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' Passed to the picker's constructor when the button is clicked.
    ''' </summary>
    Private _currDataTable As DataTable
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Layout mode; setting it rearranges the boxes through ChangeSelectionType.
    ''' </summary>
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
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
    ''' Applies to all ten boxes, visible or not, so a later change to Count needs no reapplication.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Try
            Dim i As Integer
            For i = 1 To 10 Step 1
                Dim oName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(oName) Then
                    Dim textbox As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                    With textbox
                        ' Alphanumeric codes align left, all other types right.
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.teltanorText, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.teltanorText)
                        ' Caps typed length at the code's defined length.
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reformats boxes 1 to Count in place when the code is Numeric; it has an event-handler
    ''' signature but is called directly from the button click.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        On Error Resume Next
        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                Exit Sub
            End If

            For i = 1 To Count Step 1
                Dim oName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(oName) Then
                    Dim textbox As TELTANORSystem.GUI.Controls.TELTANORTextBox = Me.Controls(oName)
                    FormatNumericTextBox(textbox)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Reformats a numeric box as soon as it passes validation, so leaving a box normalizes its
    ''' text.
    ''' </summary>
    Private Sub qtbCode1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode10.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated
        On Error Resume Next
        Dim thisTextbox As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Dim value As String

        With CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                Exit Sub
            End If

            thisTextbox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            value = FormatNumericTextBox(thisTextbox)
        End With
    End Sub

    ''' <summary>
    ''' Lays the boxes out by hand. In Range mode they form pairs 78 pixels apart, with a label
    ''' between the two boxes of each pair. In any other mode they sit in one row 37 pixels apart
    ''' and the pair labels are hidden. qtbCode1 is not moved in either mode.
    ''' </summary>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try
            Dim baseCountLblName As String = "lblRange_"

            ' These fixed sizes overwrite any width that Count set earlier.
            Dim singleSize As New Drawing.Size(479, 26)
            Dim rangeSize As New Drawing.Size(524, 26)

            ' Declare constant values
            Dim txtWidth As Integer = 28
            Const txtSpacer As Integer = 9
            ' Row pitch is 28 + 9 = 37; txtHLeft, 39, is the offset of a pair's second box from
            ' its first.
            Dim txtRowSize As Integer = txtWidth + txtSpacer
            Dim txtHLeft As Integer = txtRowSize + 2
            Dim boxLeft As Integer = 117
            Dim boxTop As Integer = 3
            Dim dashLeft As Integer = boxLeft + txtWidth
            Dim dashTop As Integer = 7
            ' Pair pitch is 2 × 28 + 22 = 78.
            Dim monoRowSize As Integer = 2 * txtWidth + 22
            Dim monoFieldName As String = "qtbCode"
            ' Pair labels are shown only in Range mode.
            Dim isVisible As Boolean = (selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range)

            ' Adjust size of Me depending on selType
            Dim txt As TELTANORSystem.GUI.Controls.TELTANORTextBox
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = rangeSize

                Dim i As Integer
                For i = 2 To 10 Step 1
                    txt = Me.Controls(monoFieldName & i.ToString)
                    ' A missing box stops the layout, with the size already set.
                    If txt Is Nothing Then
                        Exit Sub
                    End If
                    If (i Mod 2) = 0 Then
                        ' Even boxes are the second of a pair: qtbCode2 goes to 117 + 39 = 156,
                        ' and qtbCode4 to 117 + 78 + 39 = 234.
                        txt.Location = New System.Drawing.Point(boxLeft + ((((i / 2) - 1) * monoRowSize) + txtHLeft), boxTop)

                        ' i is even here, so i / 2 is exact: qtbCode2 uses lblRange_1 and qtbCode4
                        ' uses lblRange_2.
                        Dim lblCount As Integer = i / 2
                        Dim lblName As String = baseCountLblName & lblCount.ToString
                        Dim lbl As System.Windows.Forms.Label = Nothing
                        If Me.Controls.ContainsKey(lblName) Then
                            lbl = Me.Controls(lblName)
                            lbl.Visible = isVisible
                            lbl.BringToFront()
                        Else
                            ' A label is created on first use with lblRange's text and font, then
                            ' reused on later switches between modes.
                            lbl = New System.Windows.Forms.Label
                            With lbl
                                .Name = lblName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With

                            Me.Controls.Add(lbl)
                            With lbl
                                ' Label n sits at 145 + 78 × (n − 1), just past the first box of
                                ' its pair, which ends at 117 + 28 = 145.
                                Dim lblHLeft As Integer = dashLeft + monoRowSize * (lblCount - 1)
                                .Location = New System.Drawing.Point(lblHLeft, dashTop)
                                .Visible = isVisible
                                .BringToFront()
                            End With
                        End If
                    Else
                        ' Odd boxes start a pair: qtbCode3 gets CInt(1) × 78, so 195, and qtbCode5
                        ' gets 273.
                        txt.Location = New System.Drawing.Point(boxLeft + (CInt((i - 1) / 2) * monoRowSize), boxTop)
                    End If
                    txt.BringToFront()
                Next
            Else
                Dim i As Integer
                For i = 2 To 10 Step 1
                    txt = Me.Controls(monoFieldName & i.ToString)
                    If txt Is Nothing Then
                        Exit For
                    End If
                    ' Single row: qtbCode2 sits at 117 + 37 = 154, and qtbCode3 at 191.
                    txt.Location = New System.Drawing.Point(boxLeft + ((i - 1) * txtRowSize), boxTop)

                    Dim lblCount As Integer
                    If (i Mod 2) = 0 Then
                        lblCount = i / 2
                        Dim lblName As String = baseCountLblName & lblCount.ToString
                        Dim lbl As System.Windows.Forms.Label = Nothing
                        ' Only labels made by an earlier Range layout exist to hide; none are
                        ' created here.
                        If Me.Controls.ContainsKey(lblName) Then
                            lbl = Me.Controls(lblName)
                            lbl.Visible = isVisible
                        End If
                    End If
                Next
                ' The size is set after the loop, so it still applies when a box is missing.
                Me.Size = singleSize
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Line Management "
    ''' <summary>
    ''' Normalizes numeric entries, then runs the picker modally; its SetupData and ReturnData
    ''' events are handled through the WithEvents field.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            With CurrCodeDef
                If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    FormatNumericTextBoxes(sender, e)
                End If
            End With

            ' A new dialog each time, given the data table and sort mode currently set on this
            ' control.
            _SelectorForm = New frmMasterFileSelect("useevents", "terminationreason", CurrDataTable, False, CurrSortMode)
            _SelectorForm.ShowDialog()
            ' Disposed once ShowDialog returns; any exception in this sequence is swallowed.
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sort mode handed to the picker on each click.
    ''' </summary>
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property

#End Region

End Class
