''' <summary>a pay code control to input/identify the pay code</summary>
''' <remarks>this control displays 1 to 10 pay code inputs with 
''' controls to choose the pay codes in the payroll masterfiles</remarks>
Public Class ucStatDedProfile
#Region "class Variables"
    ''' <summary>
    ''' Created anew on each click of btnPayCodeSelections. WithEvents lets the SetupData and
    ''' ReturnData handlers below run while that dialog is open.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Number of visible boxes, 1 to 10. GetValues, SetupData, FormatNumericTextBoxes and
    ''' ChangeSelectionType only loop up to this value, so boxes past it are neither read nor moved.
    ''' </summary>
    Private _Count As Integer = 10
    Private _currDataTable As DataTable
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    ''' <summary>
    ''' The code definition decides numeric or alphanumeric behaviour for key filtering, formatting
    ''' and padding. Through EnforceDataDefinition it also sets each box's MaxLength.
    ''' </summary>
    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
#End Region

#Region "Public Properties"
    ''' <summary>the pay code control count property; sets/gets the 
    ''' number of displayed pay code input controls</summary>
    <System.ComponentModel.Browsable(True) _
    , System.ComponentModel.Category("Custom") _
    , System.ComponentModel.DefaultValue(10)> _
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The value is stored before it is checked; values outside 1 to 10 are corrected to 10
            ' in the Case Else and again below.
            _Count = value
            ' The width is fitted so the control ends one pixel past the last visible box, e.g.
            ' Count 3 gives qtbCode3.Left + qtbCode3.Width + 1. For an out-of-range value the
            ' width is left as it was.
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
                    _Count = 10 'reset to default value
            End Select
            With Me
                ' Errors while toggling visibility are skipped, so a box that cannot be found or
                ' cast does not stop the rest of the setter.
                On Error Resume Next
                'show the first n controls
                If value <= 0 OrElse value > 10 Then
                    _Count = 10
                End If
                ' Boxes are found by the names qtbCode1 to qtbCode10; every loop in this class
                ' relies on that naming.
                For i As Integer = 1 To _Count
                    Dim curr As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(curr) Then
                        With CType(.Controls(curr), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                            .Visible = True
                        End With
                    End If
                Next
                ' With all ten boxes visible there is nothing to hide.
                If _Count = 10 Then Exit Property
                'hide the last 10 - n control
                For i As Integer = _Count + 1 To 10
                    Dim curr As String = "qtbCode" & i.ToString
                    If .Controls.ContainsKey(curr) Then
                        With CType(.Controls(curr), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                            .Visible = False
                        End With
                    End If
                Next
            End With
        End Set
    End Property


#End Region

#Region "Public Methods"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With Me
            On Error Resume Next
            ' Empties every box at construction; any error is skipped.
            .ClearField()
        End With
    End Sub

    ''' <summary>clears all the pay code fields</summary>
    Public Sub ClearField()
        With Me
            On Error Resume Next
            Dim fields(Count - 1) As String
            ' All ten boxes are cleared, not only the first Count, so hidden boxes lose their old
            ' values too.
            For n As Integer = 1 To 10
                Dim fname As String = "qtbCode" & n.ToString
                If .Controls.ContainsKey(fname) Then
                    Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                    currfield.Clear()
                End If
            Next
        End With
    End Sub

    ''' <summary>sets the pay code values on the control</summary>
    Public Sub SetValues(ByVal values() As String)
        ' Clearing first means boxes past values.Length end up empty instead of keeping earlier
        ' content.
        ClearField()
        If values Is Nothing Then Exit Sub
        Try
            With Me
                'loops through all the defined array values
                'even if count is less than the actual value, it assigns
                'only the first set of values
                For n As Integer = 1 To values.Length
                    Dim fname As String = "qtbCode" & n.ToString
                    ' A value past the tenth has no matching box and is skipped. Values past Count
                    ' are still written into hidden boxes.
                    If .Controls.ContainsKey(fname) Then
                        Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                        Dim value As String = values(n - 1)
                        currfield.Text = value
                        'format the numeric value
                        If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            ' Numeric codes are reformatted in place as soon as they are assigned;
                            ' the returned string is not used here.
                            FormatNumericTextBox(currfield)
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            'ignore
        End Try
    End Sub

    ''' <summary>gets the pay code values from the control</summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        With Me
            ' With Resume Next, an error on one box leaves its slot as Nothing and the loop
            ' carries on with the next box.
            On Error Resume Next
            ' The array holds exactly Count elements, so values in hidden boxes are never
            ' returned, e.g. Count 3 gives indices 0 to 2.
            Dim values((Count - 1)) As String
            For n As Integer = 1 To Count
                Dim fname As String = "qtbCode" & n.ToString
                If .Controls.ContainsKey(fname) Then
                    Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                    'check if the pay has to be formatted
                    With .CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            ' Numeric codes take the string that FormatNumericTextBox returns for
                            ' the box.
                            values(n - 1) = FormatNumericTextBox(currfield)
                        Else
                            ' When padvalues is True, alphanumeric codes are padded with spaces to the code definition's
                            ' Length.
                            If padvalues Then
                                values(n - 1) = _
                                    TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(currfield.Text, .Length, " "c, True)
                            Else
                                ' Raw text with no padding, so its length may be shorter than the
                                ' code definition's Length.
                                values(n - 1) = currfield.Text
                            End If
                        End If
                    End With
                End If
            Next
            Return values
        End With
    End Function
#End Region

#Region "Controls Functions"

    ''' <summary>
    ''' For numeric codes, only the digits 0 to 9 (character codes 48 to 57) and backspace reach the
    ''' box; every other key is marked handled and dropped.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
                qtbCode10.KeyPress, _
                qtbCode9.KeyPress, _
                qtbCode8.KeyPress, _
                qtbCode7.KeyPress, _
                qtbCode6.KeyPress, _
                qtbCode5.KeyPress, _
                qtbCode4.KeyPress, _
                qtbCode3.KeyPress, _
                qtbCode2.KeyPress, _
                qtbCode1.KeyPress
        'do nothing if the value is alphanumeric
        If CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (code 8) is outside the digit range and was just marked handled. This check
        ' must come after the digit test so that it allows backspace again.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub


    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                qtbCode10.Enter, _
                qtbCode9.Enter, _
                qtbCode8.Enter, _
                qtbCode7.Enter, _
                qtbCode6.Enter, _
                qtbCode5.Enter, _
                qtbCode4.Enter, _
                qtbCode3.Enter, _
                qtbCode2.Enter, _
                qtbCode1.Enter
        Dim ctlBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If ctlBox Is Nothing Then Exit Sub
        ' Selecting the whole text on entry lets a typed code replace the old one instead of being
        ' appended to it.
        ctlBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Receives the codes chosen in the selector dialog and writes them into the boxes in order,
    ''' starting at qtbCode1.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        With Me
            On Error Resume Next
            ' A Nothing result exits before ClearField, so the current boxes are kept unchanged.
            If s Is Nothing Then Exit Sub
            .ClearField()
            ' Boxes past the returned count are left empty. Returned items beyond ten are
            ' dropped because no such box exists, and items past Count still land in hidden boxes.
            For n As Integer = 0 To s.Length - 1
                Dim fname As String = "qtbCode" & (n + 1).ToString
                If .Controls.ContainsKey(fname) Then
                    Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                    currfield.Text = s(n)
                    'check if the pay has to be formatted
                    With .CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            FormatNumericTextBox(currfield)
                        End If
                    End With
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Raised by the selector dialog to get the current values before it shows them. The values are
    ''' built the same way as GetValues with padding always on.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        With Me
            On Error Resume Next
            ' s is ByRef, so this ReDim replaces the caller's array with one of exactly Count
            ' elements, and itemCount reports the same number.
            ReDim s((Count - 1))
            itemCount = Count
            For n As Integer = 1 To Count
                Dim fname As String = "qtbCode" & n.ToString
                If .Controls.ContainsKey(fname) Then
                    Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                    With .CurrCodeDef
                        If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                            s(n - 1) = FormatNumericTextBox(currfield)
                        Else
                            ' Alphanumeric codes are always padded here, unlike GetValues, where
                            ' the caller can turn padding off.
                            s(n - 1) = _
                                TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(currfield.Text, .Length, " "c, True)
                        End If
                    End With
                End If
            Next
        End With
    End Sub

    Private Sub ucPayCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            With Me
                ' Swaps the button caption for an icon. If loading the icon fails, the button
                ' keeps its designer image and text.
                .btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
                .btnPayCodeSelections.Text = ""
            End With
        Catch ex As Exception
            'ignore
        End Try
    End Sub
#End Region

#Region "Other Functions"
    ''' <summary>
    ''' The setter pushes the definition into the boxes at once. It should be set before SetValues
    ''' or any typing so that numeric filtering and formatting apply.
    ''' </summary>
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            _currCodeDef = value
            'set the data dictionary for any pay code
            EnforceDataDefinition(value)
        End Set
    End Property

    ''' <summary>
    ''' Only stored here; btnPayCodeSelections_Click hands it to the selector dialog as its data
    ''' source.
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
    ''' The setter re-lays-out the boxes and range labels at once, using the current Count.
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
    ''' Applies the definition to all ten boxes, not only the visible ones: left alignment for
    ''' alphanumeric codes, right alignment otherwise.
    ''' </summary>
    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        With Me
            Try
                For idx As Integer = 1 To 10
                    Dim fname As String = "qtbCode" & idx.ToString
                    If .Controls.ContainsKey(fname) Then
                        Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                        With currfield
                            .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                HorizontalAlignment.Left, _
                                HorizontalAlignment.Right)
                            .ContentSpec = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, _
                                TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.teltanorTxsNoSpecificContent, _
                                TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.teltanorTxsNoSpecificContent)
                            ' MaxLength matches the Length that GetValues and SetupData pad
                            ' alphanumeric codes to, so typed codes never exceed the padded width.
                            .MaxLength = def.Length
                        End With
                    End If
                Next
            Catch ex As Exception
                'ignore and exit
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Has event-handler parameters but is called directly from the button click. It reformats only
    ''' the first Count boxes and exits at once for alphanumeric codes.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me
            On Error Resume Next
            If .CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            For i As Integer = 1 To .Count
                Dim fname As String = "qtbCode" & i.ToString
                If .Controls.ContainsKey(fname) Then
                    Dim currfield As TELTANORSystem.GUI.Controls.TELTANORTextBox = .Controls.Item(fname)
                    FormatNumericTextBox(currfield)
                End If
            Next
        End With
    End Sub

    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                qtbCode10.Validated, _
                qtbCode9.Validated, _
                qtbCode8.Validated, _
                qtbCode7.Validated, _
                qtbCode6.Validated, _
                qtbCode5.Validated, _
                qtbCode4.Validated, _
                qtbCode3.Validated, _
                qtbCode2.Validated, _
                qtbCode1.Validated
        With Me
            On Error Resume Next
            ' Reformatting after validation happens only for numeric code definitions.
            If .CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            ' The sender is always one of the ten code boxes listed in Handles, so the implicit
            ' conversion holds.
            Dim currctl As TELTANORSystem.GUI.Controls.TELTANORTextBox = sender
            FormatNumericTextBox(currctl)
        End With
    End Sub

    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        With Me
            Try
                'check if the old value has to be reformatted
                If .CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                    .FormatNumericTextBoxes(sender, e)
                End If
                ' The sort mode is converted from this control's enumeration to the dialog's. The
                ' dialog's events run while ShowDialog blocks.
                _SelectorForm = New frmMasterFileSelect("useevents", "statdedprofile", .CurrDataTable, False, CType(.CurrSortMode, frmMasterFileSelect.SortMode))
                _SelectorForm.ShowDialog()
                ' Disposed once the modal dialog closes. _SelectorForm keeps the reference until
                ' the next click replaces it.
                _SelectorForm.Dispose()
            Catch ex As Exception
                'ignore
            End Try
        End With
    End Sub

    ''' <summary>change the selection type of the control</summary>
    ''' <remarks>it will switch between one code selection per textbox
    ''' or hyphenated ranges</remarks>
    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        With Me
            Try
                'resize the control
                Dim s1 As New System.Drawing.Size(930, 26) 'default size
                Dim s2 As New System.Drawing.Size(964, 26)
                'calculate dinamically the defaults
                Dim w As Integer = 73 'textbos width
                ' Step between single-code boxes: box width 73 plus a 9-pixel gap gives 82.
                Dim s As Integer = w + 9 'left spacing
                Dim lw As Integer = s + 2 'left spacing for the labels
                Dim leftref As Integer = 117 'reference value for the left location for the text box
                Dim topref As Integer = 3 'reference value for the top location for the text box
                ' The first range label sits right after box 1's reference position: 117 + 73 =
                ' 190.
                Dim lleftref As Integer = leftref + w 'reference value for the left location for the label
                Dim ltopref As Integer = 7 'reference value for the top location for the label
                ' One range pair takes two boxes plus 22 pixels: 73 * 2 + 22 = 168.
                Dim step1 As Integer = (w * 2) + 22  ' width of the step between two ranges
                Dim i As Integer
                Dim tboxname As String = "qtbCode"
                Dim lblname As String = "lblRange_"
                Dim visible As Boolean = selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range
                'if the control is to support the selection of a range of values
                'then loops through the controls and change the samples
                If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then
                    ' Box 1 is never moved; the loop starts at 2 and pairs box 1 with 2, 3 with 4,
                    ' and so on. Only the first Count boxes move, so hidden boxes keep their old
                    ' positions.
                    .Size = s2
                    For i = 2 To .Count
                        Dim ctl As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(.Controls.Item(tboxname & (i).ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                        ' Controls.Item returns Nothing for a name it cannot find, which ends the
                        ' layout loop.
                        If ctl Is Nothing Then Exit For
                        'moves the control
                        If i Mod 2 = 0 Then
                            '*** Case for each PairI(2,4,6....)
                            With ctl
                                ' The even box is the end of a range, e.g. i = 2 gives 117 + 0 *
                                ' 168 + 84 = 201, and i = 4 gives 117 + 168 + 84 = 369.
                                .Location = New System.Drawing.Point(leftref + (((CType(i / 2, Integer) - 1) * step1) + lw), topref)
                            End With
                            ' i is even here, so i / 2 is exact: box 4 belongs to pair and label
                            ' 2.
                            Dim n As Integer = i / 2
                            Dim nlblname As String = lblname & n.ToString
                            'crete the control
                            Dim lctl As System.Windows.Forms.Label = Nothing
                            ' A label made on an earlier switch to range mode is reused, so
                            ' repeated switches do not add duplicate labels.
                            If .Controls.ContainsKey(nlblname) Then
                                lctl = DirectCast(.Controls.Item(nlblname), System.Windows.Forms.Label)
                                lctl.Visible = visible
                                lctl.BringToFront()
                            Else
                                'create dinamically a control
                                lctl = New System.Windows.Forms.Label
                                With lctl
                                    .Name = nlblname
                                    .Text = lblRange.Text
                                    .Font = Me.lblRange.Font
                                End With
                                .Controls.Add(lctl)
                                ' Label n sits at 190 + 168 * (n - 1), e.g. label 2 at 358, just
                                ' before box 4 at 369.
                                Dim nleftref As Integer = lleftref + (step1 * (n - 1))
                                With lctl
                                    .Location = New Point(nleftref, ltopref)
                                    .Visible = visible
                                    .BringToFront()
                                End With
                            End If
                        Else
                            'moves the first text box and label following it
                            ctl.Location = New System.Drawing.Point(leftref + (CType((i - 1) / 2, Integer) * step1), topref)
                        End If
                        'always bring the control on top of each other
                        ctl.BringToFront()
                    Next
                Else
                    'otherwise, set up only the value
                    For i = 2 To .Count
                        ' Same lookup as in range mode; a missing box ends the loop.
                        Dim ctl As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(.Controls.Item(tboxname & (i).ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                        If ctl Is Nothing Then Exit For
                        'moves the control
                        With ctl
                            ' Evenly spaced single codes: box i sits at 117 + (i - 1) * 82, e.g.
                            ' box 2 at 199 and box 3 at 281.
                            .Location = New System.Drawing.Point(leftref + ((i - 1) * s), topref)
                        End With
                        If i Mod 2 = 0 Then
                            'handles the label
                            Dim nlblname As String = lblname & CType(i / 2, Integer).ToString
                            Dim lctl As System.Windows.Forms.Label = Nothing
                            'only change the visibility of the label
                            If .Controls.ContainsKey(nlblname) Then
                                lctl = DirectCast(.Controls.Item(nlblname), System.Windows.Forms.Label)
                                lctl.Visible = visible
                            End If
                        End If
                    Next
                    'set the control size
                    .Size = s1
                End If
            Catch ex As Exception
                'ignore and exit
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Only stored here; it is passed to the selector dialog as that dialog's sort mode.
    ''' </summary>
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
