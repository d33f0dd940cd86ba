' A user control that edits one code, or a set of code ranges, in up to ten text boxes named
' qtbCode1 to qtbCode10, plus a button that opens frmMasterFileSelect. Count decides how many
' boxes are visible. CurrCodeDef decides alignment, allowed keystrokes, maximum length and numeric
' formatting. CurrSelectionType decides whether the boxes sit in a plain row or in pairs with
' separator labels between them. Values come in through SetValues or the selector's ReturnData
' event, and go out through GetValues or its SetupData event. Every method finds a box by building
' its name and looking it up in Controls, so a box that is renamed is silently skipped.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Public Class ucRace
    Public Sub New()
        Me.InitializeComponent()
        ' Errors raised while clearing the boxes during construction are ignored.
        On Error Resume Next
        Me.ClearField()
    End Sub

    ''' <summary>
    ''' DefaultValue only tells the designer which value not to serialize; the starting value of 10
    ''' comes from the field initializer of _Count.
    ''' </summary>
    <DefaultValue(10)> _
    <Browsable(True)> _
    <Category("Custom")> _
    Public Property Count As Integer
        Get
            Return _Count
        End Get
        Set(value As Integer)
            _Count = value
            ' The width ends one pixel past the right edge of the last visible box; for example,
            ' value 3 gives qtbCode3.Left + qtbCode3.Width + 1.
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
                ' Values outside 1 to 10 fall back to ten boxes, but the control's width is left
                ' as it was.
                Case Else
                    _Count = 10
            End Select

            On Error Resume Next
            If value <= 0 Or value > 10 Then _Count = 10
            ' Boxes 1 to _Count are shown first; the loop below then hides the rest. For example,
            ' Count = 4 shows boxes 1 to 4 and hides boxes 5 to 10.
            For i As Integer = 1 To _Count
                Dim ctlName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctlName) Then
                    Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                    currCtl.Visible = True
                End If
            Next

            If _Count = 10 Then Exit Property
            For i = _Count + 1 To 10
                Dim ctlName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctlName) Then
                    Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                    currCtl.Visible = False
                End If
            Next


        End Set
    End Property

  

    Private _Count As Integer = 10

    Public Sub ClearField()
        On Error Resume Next
        Dim ss(Count - 1) As String
        'remove first any existing value
        For i = 1 To 10
            Dim ctlName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctlName) Then
                Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                currCtl.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The boxes are cleared first, so a shorter array leaves the later boxes empty. Entries beyond
    ''' the tenth find no control and are ignored. Entries past Count fill hidden boxes.
    ''' </summary>
    Public Sub SetValues(values As String())
        ClearField()
        If values Is Nothing Then Exit Sub
        Try
            For i = 1 To values.Length
                Dim ctlName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctlName) Then
                    Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                    Dim value As String = values(i - 1)
                    currCtl.Text = value
                    ' Numeric codes are reformatted box by box as they are filled.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBox(currCtl)
                End If
            Next
        Catch ex As Exception
            ' Any failure stops filling; boxes already filled keep their values.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns exactly Count entries. Numeric codes are formatted, and other codes are padded with
    ''' spaces to the definition length when padvalues is True. A box that fails leaves its entry as Nothing.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next
        Dim ss(Count - 1) As String
        For i = 1 To Count
            Dim ctlName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctlName) Then
                Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    ss(i - 1) = FormatNumericTextBox(currCtl)
                ElseIf padvalues Then
                    ' Non-numeric text is padded with spaces to CurrCodeDef.Length, so callers get
                    ' fixed-width codes.
                    ss(i - 1) = GetFixedLengthString(currCtl.Text, Me.CurrCodeDef.Length, " "c, True)
                Else
                    ss(i - 1) = currCtl.Text
                End If

            End If
        Next
        Return ss
    End Function

    ''' <summary>
    ''' Applies to every code type except Alphanumeric: any character outside ASCII 48 to 57 ('0' to
    ''' '9') is rejected.
    ''' </summary>
    Private Sub NumericKeyPressCheck(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtbCode1.KeyPress,
        qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress,
        qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress, qtbCode10.KeyPress

        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        ' Runs after the digit check on purpose, so Backspace (code 8), which that check rejects,
        ' is allowed again.
        If Asc(e.KeyChar) = Keys.Back Then e.Handled = False
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry means typing replaces the old code instead of appending to
    ''' it.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles qtbCode1.Enter,
         qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter,
         qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter, qtbCode10.Enter
        Dim currCtl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If currCtl Is Nothing Then Exit Sub
        currCtl.SelectAll()
    End Sub
    ''' <summary>
    ''' WithEvents lets ReturnData and SetupData reach the handlers below as soon as the button
    ''' click assigns a new form.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Fills boxes from the first one onward. Unlike SetValues, nothing is cleared first, so a
    ''' shorter array leaves the later boxes as they were. Entries beyond the tenth are ignored.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next
        If s Is Nothing Then Exit Sub
        For i = 0 To s.Length - 1
            Dim ctlName As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(ctlName) Then
                Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                currCtl.Text = s(i)
                If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBox(currCtl)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the selector exactly Count entries through the ByRef array, along with that count.
    ''' Non-numeric entries are always padded here, whereas GetValues pads them only on request.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Me.Count
        For i = 1 To Count
            Dim ctlName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctlName) Then
                Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    s(i - 1) = modGlobal.FormatNumericTextBox(currCtl)
                Else
                    s(i - 1) = GetFixedLengthString(currCtl.Text, Me.CurrCodeDef.Length, " "c, True)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' If the icon cannot be loaded, the button keeps whatever image and text the designer gave it.
    ''' </summary>
    Private Sub ucPayCode_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            Me.btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            Me.btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting the definition reconfigures all ten boxes at once. The key filter, formatting and
    ''' GetValues read it later, so it should be set before the user types.
    ''' </summary>
    Public Property CurrCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            Me.EnforceDataDefinition(value)
        End Set
    End Property
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef

    ''' <summary>
    ''' The table is handed to frmMasterFileSelect as its data when the button is clicked.
    ''' </summary>
    Public Property CurrDataTable As DataTable
        Get
            Return _currDataTable
        End Get
        Set(value As DataTable)
            _currDataTable = value
        End Set
    End Property
    Private _currDataTable As DataTable

    ''' <summary>
    ''' Setting this re-lays out the boxes using the current Count, so set Count first; changing
    ''' Count afterwards does not reposition anything.
    ''' </summary>
    Public Property CurrSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            Me.ChangeSelectionType(value)
        End Set
    End Property
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType

    ''' <summary>
    ''' Alphanumeric codes get left alignment and the no-special-characters spec; every other type
    ''' gets right alignment and the numeric spec. All boxes get MaxLength = def.Length. An
    ''' exception leaves the remaining boxes unchanged.
    ''' </summary>
    Private Sub EnforceDataDefinition(def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Try

            For i = 1 To 10
                Dim ctlName As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(ctlName) Then
                    Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                    With currCtl
                        ' IIf evaluates both branches and returns Object, which is converted on
                        ' assignment.
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                      HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                           TELTANOREnumerations.TELTANORTextSpec.TSPEC_NO_SPECIAL_CHARACTERS, _
                                           TELTANOREnumerations.TELTANORTextSpec.TSPEC_NUMERIC)
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Has an event-handler signature but is called directly by the button click. It formats only
    ''' the visible boxes, 1 to Count.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(sender As Object, e As EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For i = 1 To Me.Count
            Dim ctlName As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(ctlName) Then
                Dim currCtl As TELTANORTextBox = Me.Controls(ctlName)
                FormatNumericTextBox(currCtl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reformats a numeric box each time it passes validation, so values typed by hand end up in
    ''' the same format as loaded ones.
    ''' </summary>
    Private Sub qtbCode1_Validated(sender As Object, e As EventArgs) Handles qtbCode1.Validated,
        qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated,
        qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated, qtbCode10.Validated

        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        Dim cntrl As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
        FormatNumericTextBox(cntrl)

    End Sub

    ''' <summary>
    ''' Formats the boxes, then opens the selector modally. While ShowDialog blocks, the selector
    ''' reads the boxes through SetupData and writes back through ReturnData. The form is disposed
    ''' once it closes.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(sender As Object, e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)
            _SelectorForm = New frmMasterFileSelect("useevents", "race", Me.CurrDataTable, False, Me.CurrSortMode)
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub ChangeSelectionType(selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Try
            ' With these numbers: ctlWidth 25, separatorWidth 34, pad 36, ctl1left 117,
            ' firstDashLeft 142, pairPitch 72.
            Dim controlsWidth As New Size(452, 26), codeRangeControlsWidth As New Size(497, 26)
            Dim ctlWidth As Integer = 25, separatorWidth As Integer = ctlWidth + 9
            Dim pad As Integer = separatorWidth + 2, ctl1left As Integer = 117, Lefttop As Integer = 3
            Dim firstDashLeft As Integer = ctl1left + ctlWidth
            Dim separatorTop As Integer = 7, pairPitch As Integer = (2 * ctlWidth) + 22

            Dim ctlPrefix As String = "qtbCode"
            Dim separatorLabelPrefix As String = "lblRange_"
            Dim visibleSeparator As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range

            Dim ctl As TELTANORTextBox
            ' In Range mode, even box i goes to 117 + (i/2 - 1) * 72 + 36, so box 2 is at 153 and
            ' box 4 at 225. Odd box i goes to 117 + ((i - 1)/2) * 72, so box 3 is at 189. Box 1 is
            ' never moved.
            If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                Me.Size = codeRangeControlsWidth
                For i = 2 To Me.Count
                    ctl = Me.Controls(ctlPrefix & i.ToString)
                    ' A missing box ends the layout immediately; the control has already been
                    ' resized.
                    If ctl Is Nothing Then Exit Sub
                    If i Mod 2 = 0 Then
                        With ctl
                            .Location = New System.Drawing.Point(ctl1left + ((i / 2 - 1) * pairPitch + pad), Lefttop)
                        End With
                        Dim separatorNumber As Integer = i / 2
                        Dim separatorName As String = separatorLabelPrefix & separatorNumber.ToString

                        Dim currLbl As Label = Nothing
                        ' Existing separator labels are reused, so switching modes repeatedly
                        ' never adds duplicates. New labels copy their text and font from
                        ' lblRange. Separator n sits at 142 + 72 * (n - 1), so the first one lands
                        ' between box 1 (ending at 142) and box 2 (starting at 153).
                        If Me.Controls.ContainsKey(separatorName) Then
                            currLbl = DirectCast(Me.Controls(separatorName), Label)
                            currLbl.Visible = visibleSeparator
                            currLbl.BringToFront()
                        Else
                            currLbl = New Label
                            With currLbl
                                .Name = separatorName
                                .Text = lblRange.Text
                                .Font = lblRange.Font
                            End With
                            Me.Controls.Add(currLbl)
                            Dim stp As Integer = firstDashLeft + (pairPitch * (separatorNumber - 1))
                            With currLbl
                                .Location = New System.Drawing.Point(stp, separatorTop)
                                .Visible = visibleSeparator
                                .BringToFront()
                            End With
                        End If
                    Else
                        With ctl
                            .Location = New System.Drawing.Point(ctl1left + (((i - 1) / 2) * pairPitch), Lefttop)
                        End With
                    End If
                    ' Keeps each box above any separator label that overlaps it.
                    ctl.BringToFront()
                Next
            Else
                ' In the plain row, box i goes to 117 + (i - 1) * 34 (box 2 at 151, box 3 at 185).
                ' Existing separators are only hidden here; none are created.
                For i = 2 To Me.Count
                    ctl = Me.Controls(ctlPrefix & i.ToString)
                    If ctl Is Nothing Then Exit For
                    With ctl
                        .Location = New System.Drawing.Point(ctl1left + ((i - 1) * separatorWidth), Lefttop)

                    End With
                    If i Mod 2 = 0 Then
                        Dim separatorNumber As Integer = i / 2
                        Dim separatorName As String = separatorLabelPrefix & separatorNumber.ToString

                        Dim currLbl As Label = Nothing
                        If Me.Controls.ContainsKey(separatorName) Then
                            currLbl = DirectCast(Me.Controls(separatorName), Label)
                            currLbl.Visible = visibleSeparator
                        End If
                    End If

                Next
                ' Resized after the loop, so the size is also set when the loop stops early on a
                ' missing box.
                Me.Size = controlsWidth
            End If

         
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Passed to frmMasterFileSelect as its sort mode when the selector opens.
    ''' </summary>
    Public Property CurrSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            _currSortMode = value
        End Set
    End Property
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
End Class
