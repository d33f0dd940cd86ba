' A user control that shows up to ten code boxes, qtbCode1 to qtbCode10, and reaches each one by
' looking its name up in Controls rather than through a list. Count decides how many boxes are
' visible and how wide the control is. CurrCodeDef decides whether the boxes behave as numeric or
' alphanumeric for key filtering, formatting and value reading, so it should be set before values
' are read or written. CurrSelectionType lays the boxes out either as a single row or as ranged
' pairs with dash labels. The button opens frmMasterFileSelect, which raises SetupData to pull the
' current values in and ReturnData to push the chosen values back.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucSalarySchedule
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        On Error Resume Next

        ' Empties all ten boxes whatever Count is, so a new control starts blank.
        ClearField()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below are bound to whichever
    ''' selector form the button creates.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    Private _Count As Integer = 10

    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.Category("Custom"), _
     System.ComponentModel.DefaultValue(10)> _
    Public Property Count As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The width becomes the right edge of the last visible box plus one pixel. For
            ' example, Count = 3 sizes the control to end just after qtbCode3.
            _Count = value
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

                ' An out-of-range value such as 0 or 11 falls back to all ten boxes, and the width
                ' is left as it was.
                Case Else
                    _Count = 10
            End Select
            On Error Resume Next
            If value <= 0 OrElse value > 10 Then _Count = 10
            Dim sname As String
            ' Boxes 1 to _Count are shown and the rest are hidden below. A missing box name is
            ' skipped instead of failing.
            For i As Integer = 1 To _Count
                sname = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(sname) Then
                    Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                    qtb.Visible = True
                End If
            Next
            ' With all ten boxes shown there is nothing to hide.
            If _Count = 10 Then Exit Property
            For i As Integer = _Count + 1 To 10
                sname = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(sname) Then
                    Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                    qtb.Visible = False
                End If
            Next
        End Set
    End Property

    Public Sub ClearField()
        On Error Resume Next

        Dim values(Count - 1) As String

        ' Clears every box up to ten, including hidden ones, so stale text cannot come back when
        ' Count is raised later.
        For i As Integer = 1 To 10
            Dim sname As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(sname) Then
                Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                qtb.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Element i-1 goes into box i. Elements past the tenth have no matching box and are skipped.
    ''' Boxes that get no element stay cleared.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        If values Is Nothing Then Exit Sub

        Try
            For i As Integer = 1 To values.Length
                Dim sname As String = "qtbCode" & i.ToString
                If Me.Controls.ContainsKey(sname) Then
                    Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                    qtb.Text = values(i - 1)
                    ' Numeric codes are reformatted right after each assignment, so the box shows
                    ' the formatted form rather than the raw string.
                    If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        modGlobal.FormatNumericTextBox(qtb)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The returned array always has Count elements, one per visible box and in box order. Hidden
    ''' boxes are never read.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        On Error Resume Next

        Dim mValues() As String
        ReDim mValues(Count - 1)

        For i As Integer = 1 To Count
            Dim sname As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(sname) Then
                Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        ' For numeric codes the stored value is whatever FormatNumericTextBox
                        ' returns for the box, not the raw Text.
                        mValues(i - 1) = modGlobal.FormatNumericTextBox(qtb)
                    Else
                        ' Text codes are padded with spaces to the code definition's length when padvalues is set.
                        If padvalues Then
                            mValues(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, .Length, " "c, True)
                        Else
                            mValues(i - 1) = qtb.Text
                        End If
                    End If
                End With
            End If
        Next

        Return mValues

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
               Handles qtbCode1.KeyPress, qtbCode10.KeyPress, qtbCode2.KeyPress, qtbCode3.KeyPress, qtbCode4.KeyPress, qtbCode5.KeyPress, qtbCode6.KeyPress, qtbCode7.KeyPress, qtbCode8.KeyPress, qtbCode9.KeyPress

        ' Alphanumeric codes accept any key. Every other code type is limited to the digits 0 to 9
        ' (ASCII 48 to 57) and backspace (8), which is let through again on the next line.
        If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric Then Exit Sub

        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True

        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles qtbCode1.Enter, qtbCode10.Enter, qtbCode2.Enter, qtbCode3.Enter, qtbCode4.Enter, qtbCode5.Enter, qtbCode6.Enter, qtbCode7.Enter, qtbCode8.Enter, qtbCode9.Enter
        Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If qtb Is Nothing Then Exit Sub
        ' Selecting the whole content on entry makes typing replace the old code instead of
        ' appending to it.
        qtb.SelectAll()
    End Sub

    ''' <summary>
    ''' Element i is written to box i+1 without checking Count, so a returned array can fill boxes
    ''' that are currently hidden.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        On Error Resume Next

        If s Is Nothing Then Exit Sub
        For i As Integer = 0 To s.Length - 1
            Dim sname As String = "qtbCode" & (i + 1).ToString
            If Me.Controls.ContainsKey(sname) Then
                Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                qtb.Text = s(i)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        modGlobal.FormatNumericTextBox(qtb)
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both parameters are ByRef so the selector form receives the array and item count built here,
    ''' sized to Count.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        On Error Resume Next
        ReDim s(Count - 1)
        itemCount = Count
        For i As Integer = 1 To Count
            Dim sname As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(sname) Then
                Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                With Me.CurrCodeDef
                    If .Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then
                        s(i - 1) = modGlobal.FormatNumericTextBox(qtb)
                    Else
                        ' Unlike GetValues, text codes are always padded to the definition length
                        ' here. There is no unpadded option.
                        s(i - 1) = CoreRoutines.GetFixedLengthString(qtb.Text, .Length, " "c, True)
                    End If
                End With
            End If
        Next
    End Sub

    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Shows only the icon on the button. A failure to load the icon is ignored and leaves
            ' the button as designed.
            btnPayCodeSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
            btnPayCodeSelections.Text = ""
        Catch ex As Exception

        End Try
    End Sub

    Private _currCodeDef As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
    Public Property CurrCodeDef() As frmEmployeeAdvancedSearchEx.MasterfileCodeDef
        Get
            Return _currCodeDef
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
            ' Setting the definition immediately re-applies alignment and maximum length to all
            ' ten boxes.
            _currCodeDef = value
            EnforceDataDefinition(value)
        End Set
    End Property

    Private _currDataTable As DataTable
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            ' Stored only, and handed to the selector form as its data when the button is clicked.
            _currDataTable = value
        End Set
    End Property
    Private _currSelectionType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
    Public Property CurrSelectionType() As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType
        Get
            Return _currSelectionType
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
            _currSelectionType = value
            ' Setting the selection type moves the boxes and resizes the control at once. This
            ' overrides any width that Count set earlier.
            ChangeSelectionType(value)
        End Set
    End Property

    Private Sub EnforceDataDefinition(ByVal def As frmEmployeeAdvancedSearchEx.MasterfileCodeDef)
        Try
            For Idx As Integer = 1 To 10
                Dim sname As String = "qtbCode" & Idx.ToString
                If Me.Controls.ContainsKey(sname) Then
                    Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                    With qtb
                        ' Alphanumeric codes are left-aligned. Other types are right-aligned, like
                        ' numbers.
                        .TextAlign = IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, HorizontalAlignment.Left, HorizontalAlignment.Right)
                        .ContentSpec = CInt(IIf(def.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Alphanumeric, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None))
                        ' MaxLength follows the definition's Length, the same length GetValues and
                        ' SetupData pad text codes to.
                        .MaxLength = def.Length
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only boxes 1 to Count are reformatted, and the method does nothing unless the code is
    ''' numeric.
    ''' </summary>
    Private Sub FormatNumericTextBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If Me.CurrCodeDef.Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
        For i As Integer = 1 To Me.Count
            Dim sname As String = "qtbCode" & i.ToString
            If Me.Controls.ContainsKey(sname) Then
                Dim qtb As TELTANORTextBox = Me.Controls.Item(sname)
                modGlobal.FormatNumericTextBox(qtb)
            End If
        Next
    End Sub
    Private Sub qtbCode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCode1.Validated, qtbCode10.Validated, qtbCode2.Validated, qtbCode3.Validated, qtbCode4.Validated, qtbCode5.Validated, qtbCode6.Validated, qtbCode7.Validated, qtbCode8.Validated, qtbCode9.Validated
        On Error Resume Next
        With Me.CurrCodeDef
            If .Type <> frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then Exit Sub
            ' The sender is assumed to be one of the code boxes, because only their Validated
            ' events are wired here.
            Dim qtb As TELTANORTextBox = sender
            modGlobal.FormatNumericTextBox(qtb)
        End With
    End Sub
    Private Sub btnPayCodeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        Try

            ' Visible numeric boxes are reformatted before the dialog opens.
            If Me.CurrCodeDef.Type = frmEmployeeAdvancedSearchEx.MasterfileCodeDef.CodeType.Numeric Then FormatNumericTextBoxes(sender, e)

            _SelectorForm = New frmMasterFileSelect("useevents", "salaryschedule", Me.CurrDataTable, False, CType(Me.CurrSortMode, frmMasterFileSelect.SortMode))
            ' The dialog is modal, so SetupData and ReturnData run while ShowDialog is waiting,
            ' and the form is disposed only after it closes.
            _SelectorForm.ShowDialog()
            _SelectorForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChangeSelectionType(ByVal selType As frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType)
        Dim rlbname As String
        Try
            Dim rlblvisible As Boolean

            ' Range mode needs the wider size (454 against 409) to fit the dash labels between the
            ' pairs.
            Dim frmsize As New Size(409, 26)
            Dim frmsize_r As New Size(454, 26)

            ' Derived spacing: qtbStep = 30, qtbFirstLeft = 32, dashLeft = 138 and dxR = 64, all
            ' in pixels from the control's left edge.
            Dim qtbWidth As Integer = 21
            Dim qtbStep As Integer = qtbWidth + 9
            Dim qtbFirstLeft As Integer = qtbStep + 2

            Dim boxesLeft As Integer = 117
            Dim boxesTop As Integer = 3

            Dim dashLeft As Integer = boxesLeft + qtbWidth

            Dim dashTop As Integer = 7
            Dim dxR As Integer = 2 * qtbWidth + 22

            rlbname = "lblRange_"

            rlblvisible = (selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range)

            With Me
                Dim qtbname As String = "qtbCode"
                If selType = frmEmployeeAdvancedSearchEx.MasterfileCodeSelectionType.Range Then

                    'resize
                    .Size = frmsize_r

                    ' Box 1 is never moved. Its designer position is taken to be boxesLeft, and
                    ' every other box is placed relative to it.
                    For Idx As Integer = 2 To 10
                        Dim qtb As TELTANORTextBox = .Controls.Item(qtbname & Idx.ToString)
                        ' Stops at the first missing box name, so the boxes after a gap keep their
                        ' old positions.
                        If qtb Is Nothing Then Exit For
                        If Idx Mod 2 = 0 Then
                            ' Range layout pairs boxes (1,2), (3,4) and so on. With dxR = 2*21+22 =
                            ' 64, box 2 lands at 117+0*64+32 = 149 and box 4 at 117+64+32 = 213.
                            qtb.Location = New Point(boxesLeft + ((CInt(Idx / 2) - 1) * dxR + qtbFirstLeft), boxesTop)
                            Dim Idxr As Integer = CInt(Idx / 2)
                            Dim rname As String = rlbname & Idxr.ToString
                            Dim rlb As Label = Nothing
                            ' Each dash label is created once and reused afterwards. Later calls
                            ' only change its visibility and z-order.
                            If .Controls.ContainsKey(rname) Then
                                rlb = .Controls(rname)
                                rlb.Visible = rlblvisible
                                rlb.BringToFront()
                            Else
                                rlb = New Label
                                With rlb
                                    .Name = rname
                                    ' New dash labels copy the text and font of the designer label
                                    ' lblRange.
                                    .Text = lblRange.Text
                                    .Font = lblRange.Font
                                End With
                                .Controls.Add(rlb)
                                With rlb
                                    ' The dash sits just right of the pair's first box: pair 1 at
                                    ' X 138 (117+21), pair 2 at 202.
                                    Dim rlbLeft As Integer = dashLeft + dxR * (Idxr - 1)
                                    .Location = New Point(rlbLeft, dashTop)
                                    .Visible = rlblvisible
                                    .BringToFront()
                                End With
                            End If
                        Else
                            ' The first box of each pair starts a new 64-pixel block. Box 3 lands
                            ' at 117 + 1*64 = 181 and box 5 at 245.
                            qtb.Location = New Point(boxesLeft + CInt((Idx - 1) / 2) * dxR, boxesTop)
                        End If
                        qtb.BringToFront()
                    Next
                    ' Leaves early so the row-mode resize at the end does not undo the range size.
                    Exit Sub
                End If

                For Idx As Integer = 2 To 10
                    Dim qtb As TELTANORTextBox = .Controls.Item(qtbname & Idx.ToString)
                    If qtb Is Nothing Then Exit For
                    ' Row mode spaces the boxes 30 pixels apart: box 2 at 147 and box 10 at 117 +
                    ' 9*30 = 387.
                    qtb.Location = New Point(boxesLeft + (Idx - 1) * qtbStep, boxesTop)
                    If Idx Mod 2 = 0 Then
                        Dim Idxr As Integer = CInt(Idx / 2)
                        Dim rname As String = rlbname & Idxr.ToString
                        Dim rlb As Label = Nothing
                        ' Row mode never creates dash labels. It only hides the ones an earlier
                        ' range layout made.
                        If .Controls.ContainsKey(rname) Then
                            rlb = .Controls(rname)
                            rlb.Visible = rlblvisible
                        End If
                    End If
                Next

                'resize
                .Size = frmsize
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private _currSortMode As frmEmployeeAdvancedSearchEx.MasterfileSortMode
    Public Property CurrSortMode() As frmEmployeeAdvancedSearchEx.MasterfileSortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As frmEmployeeAdvancedSearchEx.MasterfileSortMode)
            ' Stored only, and cast to frmMasterFileSelect.SortMode when the selector form is
            ' created.
            _currSortMode = value
        End Set
    End Property

End Class
