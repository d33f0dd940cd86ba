''' <summary>
''' Lets the user set how many employee colour slots are active and pick a back colour and fore
''' colour for each, plus the grid's selection back and fore colours. Load copies the global colour
''' arrays and settings into private working fields, and the buttons in GroupBox2 are painted from
''' those fields. Colour edits change only the working copies. OK validates the copies for the
''' active colour mode and only then writes them back to the globals, the settings strings and the
''' main form's grid, so Cancel simply discards them. Windows mode and basic 16-colour mode each
''' keep their own pair of arrays.
''' </summary>
Friend Class frmEmployeeSettings

    ''' <summary>
    ''' Highest count offered in cmbMaxEmployees, read from the settings at load.
    ''' </summary>
    Private _MaxEmployeesLimit As Integer
    ''' <summary>
    ''' Number of active employee slots (1-based count). It bounds the painting loops, button
    ''' visibility and the duplicate checks.
    ''' </summary>
    Private _MaxEmployees As Integer

    ''' <summary>
    ''' Working copy for Windows colour mode, indexed by employee number minus one (button Tag - 1).
    ''' Load fills it with Array.Copy, so edits stay off the global array until SaveData.
    ''' </summary>
    Private _EmployeeColors() As Color
    ''' <summary>
    ''' Working copy for basic 16-colour mode, indexed the same way; only the array for the active
    ''' mode is validated on save, but all four arrays are written back.
    ''' </summary>
    Private _Employee16Colors() As Color
    Private _EmployeeForeColors() As Color
    Private _Employee16ForeColors() As Color


    ''' <summary>
    ''' Loaded from the settings strings; while the form is open the live values sit in the
    ''' highlight buttons' BackColor, and SaveData copies them back here before validating.
    ''' </summary>
    Private _GridHighlightBackColor As Color
    Private _GridHighlightForeColor As Color

    ''' <summary>
    ''' A single dialog is shared by every colour button; the handler seeds it with the clicked
    ''' button's current colour each time.
    ''' </summary>
    Private WithEvents _CDL As New System.Windows.Forms.ColorDialog
    Private _16ColorPicker As New frm16ColorPicker
    Const ERR As String = "Duplicate colors found. Please choose unique colors."
    ''' <summary>
    ''' Stays False until Load finishes, so the combo and radio events raised during setup do not
    ''' repaint before the arrays and the mode are ready.
    ''' </summary>
    Private _CallShowColors As Boolean = False
    ''' <summary>
    ''' Set by ShowForm before the dialog opens, so Load and ShowColors see the caller's mode.
    ''' </summary>
    Private _EmpColorMode As modGlobal.ColorMode = ColorMode.WindowsColors

    ''' <summary>
    ''' Order matters: data first, then the combo (whose SelectedIndex assignment raises
    ''' SelectedIndexChanged), then the radio button, and only after the guard is raised a single
    ''' ShowColors.
    ''' </summary>
    Private Sub frmEmployeeSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeData()
        ShowMaxEmps()
        If _EmpColorMode = ColorMode.WindowsColors Then
            optWindows.Checked = True
        Else
            optBasic.Checked = True
        End If

        ' From here on, combo and radio changes repaint the employee buttons immediately.
        _CallShowColors = True
        ShowColors()
        ShowHighlightColors()
        ShowPreview()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps the zero-based list index to a count, e.g. index 4 gives 5 active employees.
    ''' </summary>
    Private Sub cmbMaxEmployees_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaxEmployees.SelectedIndexChanged
        Dim Index As Integer
        Index = cmbMaxEmployees.SelectedIndex
        ' Index -1 (no selection) leaves the previous count unchanged.
        If Index >= 0 Then
            _MaxEmployees = Index + 1
        End If

        If Not _CallShowColors Then Return

        ShowColors()
    End Sub



    ''' <summary>
    ''' A failed validation returns before Close, so the form stays open with the user's edits
    ''' intact.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not SaveData() Then
            Return
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Finds groups of active employees sharing a back colour in _EmployeeColors, plus clashes
    ''' involving the highlight colours, and shows one message listing each group. Returns True only
    ''' when no clash is found.
    ''' </summary>
    Private Function ValidateColors() As Boolean
        Dim Cnt As Integer = 0
        Dim ColorToCheck As Color
        ' Rows 0 to Length (one spare row), two columns: column 0 holds each slot's colour, column
        ' 1 collects a group's labels as "label, label, " text. A group is stored in the row of
        ' its lowest-numbered member.
        Dim DuplicateArray(_EmployeeColors.Length, 1) As Object
        Dim HasError As Boolean = False
        Dim i As Integer
        Dim j As Integer

        Dim rowsColorentryString As String
        Dim HighlightentryString As String
        Dim FCentryString As String

        Dim pos As Integer

        Dim ColorErrorMessage As String

        For Each ColorToCheck In _EmployeeColors
            DuplicateArray(Cnt, 0) = ColorToCheck
            Cnt = Cnt + 1
        Next

        ' Only the first _MaxEmployees slots are compared; colours in hidden slots are ignored.
        Cnt = _MaxEmployees - 1

        For i = 0 To Cnt - 1
            For j = i + 1 To Cnt

                ' Every pair i < j is tested and both labels go into row i. Example: slots 0, 2
                ' and 4 share a colour. Pair (0,2) puts labels 1 and 3 in row 0, pair (0,4) adds
                ' label 5, and pair (2,4) adds nothing because IsAlreadyAdded finds both labels in
                ' row 0, giving one group of three.
                If _EmployeeColors(i) = _EmployeeColors(j) Then
                    rowsColorentryString = "btnEmp" & CStr(i + 1)
                    rowsColorentryString = GroupBox2.Controls.Item(rowsColorentryString).Text
                    ' The label text comes from the employee button's caption; the IsAlreadyAdded
                    ' test stops the same label from showing up in two groups.
                    If DuplicateArray(i, 1) Is Nothing OrElse Not CStr(DuplicateArray(i, 1)).Contains(rowsColorentryString) Then
                        If Not IsAlreadyAdded(DuplicateArray, rowsColorentryString) Then
                            DuplicateArray(i, 1) = CStr(DuplicateArray(i, 1)) + rowsColorentryString + ", "
                        End If
                    End If

                    rowsColorentryString = "btnEmp" & CStr(j + 1)
                    rowsColorentryString = GroupBox2.Controls.Item(rowsColorentryString).Text
                    If DuplicateArray(i, 1) Is Nothing OrElse Not CStr(DuplicateArray(i, 1)).Contains(rowsColorentryString) Then
                        If Not IsAlreadyAdded(DuplicateArray, rowsColorentryString) Then
                            DuplicateArray(i, 1) = CStr(DuplicateArray(i, 1)) + rowsColorentryString + ", "
                        End If
                    End If

                    If Not HasError Then
                        HasError = True
                    End If

                End If

            Next
        Next

        'Check if highlight back color is valid or not

        pos = Array.IndexOf(_EmployeeColors, _GridHighlightBackColor)
        ' IndexOf returns the first matching slot, which is the same row that anchors any
        ' duplicate group of that colour, so "RowColor" joins that group. Matches in inactive
        ' slots are ignored.
        If pos >= 0 AndAlso pos <= _MaxEmployees - 1 Then
            'Then there is a duplicate with one of the selected employees
            HighlightentryString = "btnEmp" & CStr(pos + 1)
            HighlightentryString = GroupBox2.Controls.Item(HighlightentryString).Text
            If DuplicateArray(pos, 1) Is Nothing OrElse Not CStr(DuplicateArray(pos, 1)).Contains(HighlightentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, HighlightentryString) Then
                    DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + HighlightentryString + ", "
                End If
            End If

            HighlightentryString = "RowColor"
            If DuplicateArray(pos, 1) Is Nothing OrElse Not CStr(DuplicateArray(pos, 1)).Contains(HighlightentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, HighlightentryString) Then
                    DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + HighlightentryString + ", "
                End If
            End If

            If Not HasError Then
                HasError = True
            End If
        End If

        ' Equal highlight back and fore colours: "RowColor" goes into the row at UBound - 1 unless
        ' some row already holds it. GetPositionForEntry then finds whichever row holds it, and
        ' "FontColor" is appended there, so both names are listed in one group.
        If _GridHighlightBackColor = _GridHighlightForeColor Then
            FCentryString = "RowColor"
            If DuplicateArray(UBound(DuplicateArray) - 1, 1) Is Nothing OrElse Not CStr(DuplicateArray(UBound(DuplicateArray) - 1, 1)).Contains(FCentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, FCentryString) Then
                    DuplicateArray(UBound(DuplicateArray) - 1, 1) = CStr(DuplicateArray(UBound(DuplicateArray) - 1, 1)) + FCentryString + ", "
                End If
            End If

            pos = GetPositionForEntry(DuplicateArray, FCentryString)
            FCentryString = "FontColor"
            DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + FCentryString + ", "

            If Not HasError Then
                HasError = True
            End If
        End If

        ' All clashes are collected before one message is shown, so the user sees every group at
        ' once.
        If HasError Then
            ColorErrorMessage = GenerateErrorMessage(DuplicateArray)
            MsgBox(ColorErrorMessage, MsgBoxStyle.Exclamation)
        End If

        Return Not (HasError)

    End Function

    ''' <summary>
    ''' Same algorithm as ValidateColors, applied to the basic 16-colour array. The captions and the
    ''' highlight checks are shared with Windows mode.
    ''' </summary>
    Private Function Validate16Colors() As Boolean
        Dim Cnt As Integer = 0
        Dim ColorToCheck As Color
        Dim DuplicateArray(_Employee16Colors.Length, 1) As Object
        Dim HasError As Boolean = False
        Dim i As Integer
        Dim j As Integer

        Dim rowsColorentryString As String
        Dim HighlightentryString As String
        Dim FCentryString As String

        Dim pos As Integer

        Dim ColorErrorMessage As String

        For Each ColorToCheck In _Employee16Colors
            DuplicateArray(Cnt, 0) = ColorToCheck
            Cnt = Cnt + 1
        Next

        Cnt = _MaxEmployees - 1

        For i = 0 To Cnt - 1
            For j = i + 1 To Cnt

                If _Employee16Colors(i) = _Employee16Colors(j) Then
                    rowsColorentryString = "btnEmp" & CStr(i + 1)
                    rowsColorentryString = GroupBox2.Controls.Item(rowsColorentryString).Text
                    If DuplicateArray(i, 1) Is Nothing OrElse Not CStr(DuplicateArray(i, 1)).Contains(rowsColorentryString) Then
                        If Not IsAlreadyAdded(DuplicateArray, rowsColorentryString) Then
                            DuplicateArray(i, 1) = CStr(DuplicateArray(i, 1)) + rowsColorentryString + ", "
                        End If
                    End If

                    rowsColorentryString = "btnEmp" & CStr(j + 1)
                    rowsColorentryString = GroupBox2.Controls.Item(rowsColorentryString).Text
                    If DuplicateArray(i, 1) Is Nothing OrElse Not CStr(DuplicateArray(i, 1)).Contains(rowsColorentryString) Then
                        If Not IsAlreadyAdded(DuplicateArray, rowsColorentryString) Then
                            DuplicateArray(i, 1) = CStr(DuplicateArray(i, 1)) + rowsColorentryString + ", "
                        End If
                    End If

                    If Not HasError Then
                        HasError = True
                    End If

                End If

            Next
        Next

        'Check if highlight back color is valid or not

        pos = Array.IndexOf(_Employee16Colors, _GridHighlightBackColor)
        If pos >= 0 AndAlso pos <= _MaxEmployees - 1 Then
            'Then there is a duplicate with one of the selected employees
            HighlightentryString = "btnEmp" & CStr(pos + 1)
            HighlightentryString = GroupBox2.Controls.Item(HighlightentryString).Text
            If DuplicateArray(pos, 1) Is Nothing OrElse Not CStr(DuplicateArray(pos, 1)).Contains(HighlightentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, HighlightentryString) Then
                    DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + HighlightentryString + ", "
                End If
            End If

            HighlightentryString = "RowColor"
            If DuplicateArray(pos, 1) Is Nothing OrElse Not CStr(DuplicateArray(pos, 1)).Contains(HighlightentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, HighlightentryString) Then
                    DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + HighlightentryString + ", "
                End If
            End If

            If Not HasError Then
                HasError = True
            End If
        End If

        If _GridHighlightBackColor = _GridHighlightForeColor Then
            FCentryString = "RowColor"
            If DuplicateArray(UBound(DuplicateArray) - 1, 1) Is Nothing OrElse Not CStr(DuplicateArray(UBound(DuplicateArray) - 1, 1)).Contains(FCentryString) Then
                If Not IsAlreadyAdded(DuplicateArray, FCentryString) Then
                    DuplicateArray(UBound(DuplicateArray) - 1, 1) = CStr(DuplicateArray(UBound(DuplicateArray) - 1, 1)) + FCentryString + ", "
                End If
            End If

            pos = GetPositionForEntry(DuplicateArray, FCentryString)
            FCentryString = "FontColor"
            DuplicateArray(pos, 1) = CStr(DuplicateArray(pos, 1)) + FCentryString + ", "

            If Not HasError Then
                HasError = True
            End If
        End If

        If HasError Then
            ColorErrorMessage = GenerateErrorMessage(DuplicateArray)
            MsgBox(ColorErrorMessage, MsgBoxStyle.Exclamation)
        End If

        Return Not (HasError)

    End Function

    ''' <summary>
    ''' Returns the first row whose label text contains entry. Rows with no labels are skipped. If
    ''' nothing matches, the function falls through and returns the Integer default 0.
    ''' </summary>
    Private Function GetPositionForEntry(ByVal DuplicateArray(,) As Object, ByVal entry As String) As Integer
        For Cnt As Integer = 0 To UBound(DuplicateArray) - 1
            If DuplicateArray(Cnt, 1) Is Nothing Then Continue For
            If (CStr(DuplicateArray(Cnt, 1)).Contains(entry)) Then
                Return Cnt
            End If
        Next
    End Function

    ''' <summary>
    ''' Searches column 1 of all rows but the last for entry followed by ", ", the separator every
    ''' append writes. Returns False (the Boolean default) when nothing matches.
    ''' </summary>
    Private Function IsAlreadyAdded(ByVal DuplicateArray(,) As Object, ByVal entry As String) As Boolean
        For Cnt As Integer = 0 To UBound(DuplicateArray) - 1
            If DuplicateArray(Cnt, 1) Is Nothing Then Continue For

            If (CStr(DuplicateArray(Cnt, 1)).Contains(entry & ", ")) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Lists each non-empty row as a lettered line ("a) ", "b) ", and so on, taken from ID) and
    ''' drops the trailing ", " with Length - 2. Rows with no labels give Nothing from CStr and are
    ''' skipped.
    ''' </summary>
    Private Function GenerateErrorMessage(ByVal ErrArray(,) As Object) As String
        Dim Cnt As Integer
        Dim sbuilder As Text.StringBuilder = New Text.StringBuilder()
        Dim i As Integer = 0
        Dim ID As String = "abcdefghijkl"
        Dim entry As String

        Cnt = 0

        sbuilder.AppendLine("The following group(s) of selections have duplicate colors.")
        sbuilder.AppendLine("Please ensure that unique colors are selected for these group(s) :")
        sbuilder.AppendLine()

        For Cnt = 0 To UBound(ErrArray)
            entry = CStr(ErrArray(Cnt, 1))

            If Not entry Is Nothing Then
                i = i + 1
                sbuilder.AppendLine(ID.Substring(i - 1, 1) & ") " + entry.Substring(0, entry.Length - 2))
                sbuilder.AppendLine()
            End If

        Next

        Return sbuilder.ToString()
    End Function

    ''' <summary>
    ''' Takes copies rather than references, so edits made here stay local until SaveData assigns
    ''' them back.
    ''' </summary>
    Private Sub InitializeData()

        ReDim _EmployeeColors(0 To _HatchColors.Length - 1)
        Array.Copy(_HatchColors, _EmployeeColors, _HatchColors.Length)

        ReDim _Employee16Colors(0 To _Hatch16Colors.Length - 1)
        Array.Copy(_Hatch16Colors, _Employee16Colors, _Hatch16Colors.Length)

        ReDim _EmployeeForeColors(0 To _HatchForeColors.Length - 1)
        Array.Copy(_HatchForeColors, _EmployeeForeColors, _HatchForeColors.Length)

        ReDim _Employee16ForeColors(0 To _Hatch16ForeColors.Length - 1)
        Array.Copy(_Hatch16ForeColors, _Employee16ForeColors, _Hatch16ForeColors.Length)

        _MaxEmployeesLimit = CInt(SettingsMaxEmployeesLimit)
        _MaxEmployees = CInt(SettingsMaxEmployees)

        Dim cc As New ColorConverter

        ' The settings hold colours as strings; ColorConverter turns them back into Color values,
        ' the reverse of the ConvertToString calls in SaveData.
        _GridHighlightBackColor = cc.ConvertFromString(SettingsGridHighlightBackColor)

        cc = New ColorConverter

        _GridHighlightForeColor = cc.ConvertFromString(SettingsGridHighlightForeColor)

    End Sub

    ''' <summary>
    ''' Resets every employee button to the group box's colours and shows only those whose Tag
    ''' (1-based slot number) is within _MaxEmployees. ShowColors then repaints the active ones.
    ''' </summary>
    Private Sub DisableExtraButtons()
        'Disable buttons which are beyond the
        Dim ctrl As Control

        For Each ctrl In GroupBox2.Controls()
            ' "btnEmpFC" also contains "btnEmp", so the fore-colour buttons must be excluded here
            ' and handled in the ElseIf.
            If ctrl.Name.Contains("btnEmp") AndAlso Not ctrl.Name.Contains("btnEmpFC") Then
                ctrl.BackColor = ctrl.Parent.BackColor
                ' Example: with _MaxEmployees = 3, buttons tagged 1 to 3 stay enabled and visible
                ' and those tagged 4 and up are hidden.
                ctrl.Enabled = CInt(ctrl.Tag) <= _MaxEmployees

                ctrl.Visible = ctrl.Enabled
            ElseIf ctrl.Name.Contains("btnEmpFC") Then

                ctrl.ForeColor = ctrl.Parent.ForeColor
                ctrl.Enabled = CInt(ctrl.Tag) <= _MaxEmployees
                ctrl.Visible = ctrl.Enabled
            End If

        Next
    End Sub

    Private Sub ShowMaxEmps()
        With cmbMaxEmployees
            Dim Cnt As Integer
            .Items.Clear()
            For Cnt = 1 To _MaxEmployeesLimit
                .Items.Add(CStr(Cnt))
            Next
            ' Assigning SelectedIndex raises SelectedIndexChanged, which sets _MaxEmployees to the
            ' same value; during Load the guard stops it from painting.
            .SelectedIndex = _MaxEmployees - 1

        End With
    End Sub

    ''' <summary>
    ''' Paints the first _MaxEmployees entries of the active mode's two arrays onto the btnEmpN back
    ''' colours and the btnEmpFCN fore colours. Setting a btnEmp back colour also triggers
    ''' btnEmp1_BackColorChanged, which copies it to the matching fore-colour button.
    ''' </summary>
    Private Sub ShowColors()
        DisableExtraButtons()
        Dim x As Integer
        Dim currentColor As Color
        Dim ctrlName As String
        Dim ctrlColor As Color

        If _EmpColorMode = ColorMode.WindowsColors Then

            x = 0

            ' x becomes the 1-based slot number used to build the button name, so array index 0
            ' paints btnEmp1.
            For Each currentColor In _EmployeeColors
                x = x + 1
                If x > _MaxEmployees Then Exit For
                GroupBox2.Controls("btnEmp" & CStr(x)).BackColor = currentColor
            Next

            x = 0

            For Each ctrlColor In _EmployeeForeColors
                x = x + 1
                If x > _MaxEmployees Then Exit For
                ctrlName = "btnEmpFC" & CStr(x)
                GroupBox2.Controls(ctrlName).ForeColor = ctrlColor
            Next


        Else
            'Basic Colors
            x = 0

            For Each currentColor In _Employee16Colors
                x = x + 1
                If x > _MaxEmployees Then Exit For
                GroupBox2.Controls("btnEmp" & CStr(x)).BackColor = currentColor
            Next

            x = 0

            For Each ctrlColor In _Employee16ForeColors
                x = x + 1
                If x > _MaxEmployees Then Exit For
                ctrlName = "btnEmpFC" & CStr(x)
                GroupBox2.Controls(ctrlName).ForeColor = ctrlColor
            Next


        End If


    End Sub

    ''' <summary>
    ''' Loads the highlight colours into the two buttons; from then on those buttons hold the live
    ''' values.
    ''' </summary>
    Private Sub ShowHighlightColors()

        With Me
            .btnHighlightBackColor.BackColor = _GridHighlightBackColor
            .btnHighlightForeColor.BackColor = _GridHighlightForeColor
        End With

    End Sub

    ''' <summary>
    ''' The preview label shows the selection fore colour as text on the selection back colour, both
    ''' read from the highlight buttons.
    ''' </summary>
    Private Sub ShowPreview()
        With Me
            .lblPreview.BackColor = btnHighlightBackColor.BackColor
            .lblPreview.ForeColor = btnHighlightForeColor.BackColor
        End With

    End Sub

    ''' <summary>
    ''' Runs for every colour button. The button's name selects the role: "btnEmpFC" edits a fore
    ''' colour, other "btnEmp" buttons a back colour, and the highlight buttons only their own
    ''' BackColor. Tag - 1 gives the array index.
    ''' </summary>
    Private Sub ChangeColorHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button = DirectCast(sender, Button)

        If _EmpColorMode = ColorMode.WindowsColors Then
            With _CDL
                ' The dialog starts from the colour being edited, the fore colour for text-colour
                ' buttons and the back colour for all others.
                .Color = If(btn.Name.Contains("btnEmpFC"), btn.ForeColor, btn.BackColor)

                If .ShowDialog() = DialogResult.OK Then
                    If btn.Name.Contains("btnEmpFC") Then
                        btn.ForeColor = .Color
                        ' Only the Windows-mode arrays change here; the 16-colour arrays stay as
                        ' they were.
                        _EmployeeForeColors(CInt(btn.Tag) - 1) = .Color
                    Else
                        btn.BackColor = .Color
                        If btn.Name.Contains("btnEmp") Then
                            _EmployeeColors(CInt(btn.Tag) - 1) = .Color
                        End If
                    End If

                    ' Highlight colours are kept only in the buttons, so refreshing the preview is
                    ' their only extra step.
                    If btn.Name.Contains("btnHighlight") Then
                        ShowPreview()
                    End If
                End If
            End With
        Else
            'Basic Colors

            If btn.Name.Contains("btnEmp") AndAlso Not btn.Name.Contains("btnEmpFC") Then

                ' ShowForm(Me) is used as a blocking call: SelectedColor is seeded before it and
                ' read after it returns, and the value read is written to both the button and the
                ' array.
                With _16ColorPicker
                    .SelectedColor = btn.BackColor
                    .ShowForm(Me)
                    btn.BackColor = .SelectedColor
                    _Employee16Colors(CInt(btn.Tag) - 1) = .SelectedColor
                End With

            ElseIf btn.Name.Contains("btnEmpFC") Then
                With _16ColorPicker
                    .SelectedColor = btn.ForeColor
                    .ShowForm(Me)
                    btn.ForeColor = .SelectedColor
                    _Employee16ForeColors(CInt(btn.Tag) - 1) = .SelectedColor
                End With

            Else
                'Highlight colors - use windows color dialog
                With _CDL
                    ' In basic mode the highlight buttons still use the full Windows dialog and
                    ' are not restricted to the 16-colour picker.
                    .Color = btn.BackColor
                    If .ShowDialog() = DialogResult.OK Then
                        btn.BackColor = .Color
                        If btn.Name.Contains("btnHighlight") Then
                            ShowPreview()
                        End If
                    End If
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns False, having changed no global or setting, when validation fails; otherwise it
    ''' publishes every working value and returns True.
    ''' </summary>
    Private Function SaveData() As Boolean

        ' Pulled from the buttons first, because the validators compare these fields.
        _GridHighlightForeColor = btnHighlightForeColor.BackColor
        _GridHighlightBackColor = btnHighlightBackColor.BackColor

        If _EmpColorMode = ColorMode.WindowsColors Then
            If Not ValidateColors() Then Return False
        Else
            If Not Validate16Colors() Then Return False
        End If


        ' Plain array assignment, so each global now refers to the form's working array rather
        ' than a copy.
        _HatchColors = _EmployeeColors
        _Hatch16Colors = _Employee16Colors
        _HatchForeColors = _EmployeeForeColors
        _Hatch16ForeColors = _Employee16ForeColors
        SettingsMaxEmployees = CStr(_MaxEmployees)

        Dim cc As New ColorConverter

        SettingsGridHighlightBackColor = cc.ConvertToString(_GridHighlightBackColor)

        cc = New ColorConverter

        SettingsGridHighlightForeColor = cc.ConvertToString(_GridHighlightForeColor)

        ' Rows and alternating rows both get the selection colours so that every selected row
        ' looks alike.
        With _mainForm.grdResults
            .RowsDefaultCellStyle.SelectionBackColor = _GridHighlightBackColor
            .RowsDefaultCellStyle.SelectionForeColor = _GridHighlightForeColor

            .AlternatingRowsDefaultCellStyle.SelectionBackColor = _GridHighlightBackColor
            .AlternatingRowsDefaultCellStyle.SelectionForeColor = _GridHighlightForeColor

        End With

        Return True

    End Function
    ''' <summary>
    ''' Sets the colour mode before the modal ShowDialog so that Load sees it. The sender becomes
    ''' the owner window only when it implements IWin32Window.
    ''' </summary>
    Friend Overloads Sub ShowForm(ByVal sender As Object, ByVal pColorMode As modGlobal.ColorMode)

        Dim iWin32Window As System.Windows.Forms.IWin32Window = Nothing

        _EmpColorMode = pColorMode
        iWin32Window = TryCast(sender, System.Windows.Forms.IWin32Window)


        If Not iWin32Window Is Nothing Then
            Me.ShowDialog(iWin32Window)

        Else
            Me.ShowDialog()

        End If

    End Sub

    Private Sub btnEmp1_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmp1.BackColorChanged, btnEmp10.BackColorChanged, btnEmp2.BackColorChanged, btnEmp3.BackColorChanged, btnEmp4.BackColorChanged, btnEmp5.BackColorChanged, btnEmp6.BackColorChanged, btnEmp7.BackColorChanged, btnEmp8.BackColorChanged, btnEmp9.BackColorChanged
        ' Substring(6) drops the "btnEmp" prefix and keeps the number, e.g. "btnEmp10" gives
        ' "btnEmpFC10". The fore-colour button then shows its text colour on that employee's back
        ' colour.
        Dim ctrlName As String = "btnEmpFC" & CType(sender, Button).Name.Substring(6)
        GroupBox2.Controls(ctrlName).BackColor = CType(sender, Button).BackColor
    End Sub

    ''' <summary>
    ''' One handler is wired to every employee, fore-colour and highlight button, and
    ''' ChangeColorHandler tells them apart by name.
    ''' </summary>
    Private Sub btnEmp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp1.Click, btnEmp10.Click, btnEmp2.Click, btnEmp3.Click, btnEmp4.Click, btnEmp5.Click, btnEmp6.Click, btnEmp7.Click, btnEmp8.Click, btnEmp9.Click, btnHighlightBackColor.Click, btnHighlightForeColor.Click, btnEmpFC1.Click, btnEmpFC10.Click, btnEmpFC2.Click, btnEmpFC3.Click, btnEmpFC4.Click, btnEmpFC5.Click, btnEmpFC6.Click, btnEmpFC7.Click, btnEmpFC8.Click, btnEmpFC9.Click
        ChangeColorHandler(sender, e)
    End Sub

    ''' <summary>
    ''' Wired to both radio buttons, so a switch raises it twice; each call reads
    ''' optWindows.Checked, so both calls set the same mode.
    ''' </summary>
    Private Sub optWindows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBasic.CheckedChanged, optWindows.CheckedChanged
        If optWindows.Checked Then
            _EmpColorMode = ColorMode.WindowsColors
        Else
            _EmpColorMode = ColorMode.BasicColors
        End If

        ' Repaints from the other mode's arrays; the arrays of the mode being left keep their
        ' edits.
        If Not _CallShowColors Then Return
        ShowColors()
    End Sub
End Class
